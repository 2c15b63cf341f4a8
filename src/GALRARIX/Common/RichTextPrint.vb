Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices

Namespace modRichTextPrint
''' <summary>
''' Prints the text of a RichTextBox through a PrintDocument, line by line in each line's font and
''' colour, wrapped to the page margins and carried over as many pages as it needs.
''' </summary>
Friend Module RichTextBoxExtensions
    <Extension()> _
    Public Sub Print(ByVal TheRichTextBox As RichTextBox, ByVal TheDocument As PrintDocument)
        Dim sLines() As String = TheRichTextBox.Lines
        Dim oFonts(sLines.Length) As Font
        Dim oColors(sLines.Length) As Color
        Dim lSelStart As Integer = TheRichTextBox.SelectionStart
        Dim lSelLength As Integer = TheRichTextBox.SelectionLength
        Dim lStart As Integer = 0
        For i As Integer = 0 To sLines.Length - 1
            ' Each line prints in the font and colour of its first character; an empty line in the
            ' box's own.
            oFonts(i) = TheRichTextBox.Font
            oColors(i) = TheRichTextBox.ForeColor
            If sLines(i) <> "" Then
                TheRichTextBox.Select(lStart, 1)
                oFonts(i) = If(TheRichTextBox.SelectionFont, oFonts(i))
                oColors(i) = TheRichTextBox.SelectionColor
            End If
            lStart += sLines(i).Length + 1
        Next
        TheRichTextBox.Select(lSelStart, lSelLength)

        ' LineLimit counts and draws only whole rows, so a row cut by the page bottom goes on the next.
        Dim oFormat As New StringFormat(StringFormatFlags.LineLimit)
        Dim lLine As Integer = 0
        Dim lChar As Integer = 0
        Dim PrintPage As PrintPageEventHandler = _
            Sub(sender As Object, e As PrintPageEventArgs)
                ' The page is laid out on a picture of one pixel a hundredth of an inch, then printed
                ' into the margins: text drawn straight onto Mono's printer graphics lands off place.
                Dim oPage As New Bitmap(e.MarginBounds.Width, e.MarginBounds.Height)
                oPage.SetResolution(100, 100)
                Dim g As Graphics = Graphics.FromImage(oPage)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                Dim r As New Rectangle(0, 0, e.MarginBounds.Width, e.MarginBounds.Height)
                Dim y As Single = r.Top
                Do While lLine < sLines.Length
                    Dim sText As String = sLines(lLine).Substring(lChar)
                    If sText = "" Then sText = " "
                    Dim lFit, lRows As Integer
                    Dim oSize As SizeF = g.MeasureString(sText, oFonts(lLine), New SizeF(r.Width, r.Bottom - y), oFormat, lFit, lRows)
                    If lFit = 0 Then
                        ' A line too tall for an empty page is dropped, so printing always ends.
                        If y = r.Top Then lLine += 1 : lChar = 0 : Continue Do
                        Exit Do
                    End If
                    Using oBrush As New SolidBrush(oColors(lLine))
                        g.DrawString(sText.Substring(0, lFit), oFonts(lLine), oBrush, New RectangleF(r.Left, y, r.Width, oSize.Height), oFormat)
                    End Using
                    y += oSize.Height
                    If lFit < sText.Length Then
                        lChar += lFit
                        Exit Do
                    End If
                    lLine += 1
                    lChar = 0
                Loop
                g.Dispose()
                e.Graphics.DrawImage(oPage, e.MarginBounds)
                oPage.Dispose()
                e.HasMorePages = lLine < sLines.Length
            End Sub
        AddHandler TheDocument.PrintPage, PrintPage
        Try
            TheDocument.Print()
        Finally
            RemoveHandler TheDocument.PrintPage, PrintPage
        End Try
    End Sub
End Module
End Namespace
