' Supplies a comma as the field delimiter for the shared delimited-text parser.
Namespace GALRARIX.Import
Friend Class ParserDelimitedComma
    Inherits ParserDelimited

    Protected Overrides ReadOnly Property ParseDelimiterField() As String
        Get
            Return ","
        End Get
    End Property
End Class
End Namespace
