' Shows a rich text help file in a form titled with the program name, opens clicked links through
' the shell, and prints the text after a print dialog.
Namespace GALRARIX.Common
Friend Class frmHelpForm
    Public Sub New(ByVal HelpFileFullPath As String, ByVal ProgramName As String, ByVal IconPicture As Icon)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.rtfHelp.LoadFile(HelpFileFullPath)
        Me.Text = "Help - " & ProgramName
        Me.Icon = IconPicture

    End Sub

    Private Sub rtfHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtfHelp.LinkClicked
        System.Diagnostics.Process.Start(e.LinkText)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim oPrintDocument As New Printing.PrintDocument

        ' The dialog edits the document's own PrinterSettings, so the printer the user picks is
        ' the one the print call uses.
        Me.PrintDialog1.PrinterSettings = oPrintDocument.PrinterSettings
        If Me.PrintDialog1.ShowDialog() = DialogResult.Cancel Then Return
        modRichTextPrint.RichTextBoxExtensions.Print(rtfHelp, oPrintDocument)

    End Sub
End Class
End Namespace
