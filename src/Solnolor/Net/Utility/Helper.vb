' Converts a string to bytes using the platform's default text encoding.
Namespace Solnolor.Net.Utility
    Friend Module Helper
        Friend Function StringToByteArray(ByVal aString As String) As Byte()
            Return System.Text.Encoding.Default.GetBytes(aString)
        End Function
    End Module
End Namespace
