Namespace GALRARIX.Import
''' <summary>
''' Reads the first worksheet of an Excel workbook through Excel automation. Row 0 is the header,
''' as for the other table parsers; every cell is read as text, an empty cell as "".
''' </summary>
Friend Class ParserExcel
    Inherits ParserTable

    ''' <summary>
    ''' True when Excel can be started through automation.
    ''' </summary>
    Public Function IsExcelInstalled() As Boolean
        Try
            Dim oExcel As Object = CreateObject("Excel.Application")
            oExcel.Quit()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks for a workbook and loads the rows of its first worksheet. Cancel loads nothing, so
    ''' parsing then gives no rows.
    ''' </summary>
    Public Sub LoadRowsFromPrompt()
        Dim oDialog As New OpenFileDialog
        With oDialog
            .Title = "Select the Workbook to Import"
            .Filter = "Excel Workbooks (*.xls;*.xlsx)|*.xls;*.xlsx|All Files (*.*)|*.*"
        End With
        If oDialog.ShowDialog() = DialogResult.OK Then
            LoadRowsFromFile(oDialog.FileName)
        End If
    End Sub

    Public Sub LoadRowsFromFile(ByVal FilePath As String)
        LoadRows(ParseWorkbookToRows(FilePath))
    End Sub

    Private Function ParseWorkbookToRows(ByVal FilePath As String) As List(Of List(Of String))
        Dim oRows As New List(Of List(Of String))
        Dim oExcel As Object = CreateObject("Excel.Application")
        Try
            Dim oWorkbook As Object = oExcel.Workbooks.Open(FilePath)
            ' Value of the used range: a 2-D array based at 1, or a single value for one cell.
            Dim oValues As Object = oWorkbook.Worksheets.Item(1).UsedRange.Value
            If IsArray(oValues) Then
                For nRow As Integer = LBound(oValues, 1) To UBound(oValues, 1)
                    Dim oRow As New List(Of String)
                    For nCol As Integer = LBound(oValues, 2) To UBound(oValues, 2)
                        oRow.Add(Convert.ToString(oValues(nRow, nCol)))
                    Next nCol
                    oRows.Add(oRow)
                Next nRow
            Else
                oRows.Add(New List(Of String)(New String() {Convert.ToString(oValues)}))
            End If
            oWorkbook.Close(False)
        Finally
            oExcel.Quit()
        End Try
        Return oRows
    End Function

End Class
End Namespace
