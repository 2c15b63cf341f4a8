Namespace GALRARIX.Options
''' <summary>
''' Anything that holds a key, so KeyTransfer can name it and take the key from it.
''' </summary>
Friend Interface IKeyUser
    Property KeyName() As String
    Property KeyCode() As Keys
End Interface
End Namespace
