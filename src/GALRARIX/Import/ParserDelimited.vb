Namespace GALRARIX.Import
Friend MustInherit Class ParserDelimited
    Inherits ParserTable

    Public Sub LoadRowsFromFile(ByVal FilePath As String)
        LoadRows(ParseFileToRows(FilePath))
    End Sub

    ''' <summary>
    ''' Rows that TextFieldParser rejects as malformed are skipped without notice, so there can be
    ''' fewer rows than lines. Quoted fields may contain the delimiter.
    ''' </summary>
    Private Function ParseFileToRows(ByVal FilePath As String) As List(Of List(Of String))
        Dim oRows As New List(Of List(Of String))
        Dim oParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(FilePath)
        With oParser
            .SetDelimiters(ParseDelimiterField)
            .HasFieldsEnclosedInQuotes = True
        End With
        While Not oParser.EndOfData
            Try
                Dim oFields As String() = oParser.ReadFields()
                Dim oRow As New List(Of String)(oFields)
                oRows.Add(oRow)
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
            End Try
        End While
        Return oRows
    End Function

    ''' <summary>
    ''' The delimiter string each subclass passes to TextFieldParser.
    ''' </summary>
    Protected MustOverride ReadOnly Property ParseDelimiterField() As String
End Class
End Namespace
