' Supplies a tab character as the field delimiter for the shared delimited-text parser.
Namespace GALRARIX.Import
Friend Class ParserDelimitedTab
    Inherits ParserDelimited

    Protected Overrides ReadOnly Property ParseDelimiterField() As String
        Get
            Return vbTab
        End Get
    End Property
End Class
End Namespace
