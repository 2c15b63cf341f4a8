' Keeps a module-wide list of error codes. Reporting success clears it, each failure appends to
' it, and the caller gets back the resulting count.
Namespace Solnolor.Net.ErrorHandler
    Friend Module ErrorCodeHandler
        Friend Function ErrorHandler_AddError(ByVal [error] As ErrorCode) As Int64
            If [error] = ErrorCode.E_Successfully Then
                m_Errors.Clear()
            Else
                m_Errors.Add([error])
            End If
            Return m_Errors.Count
        End Function

        Friend Function ErrorHandler_GetLastError() As Int64
            If m_Errors.Count > 0 Then
                ' Returns the oldest error recorded since the last success, not the newest.
                Return CInt(m_Errors(0))
            End If
            ' 0 means no error has been recorded since the last success.
            Return 0
        End Function

        Private m_Errors As New List(Of ErrorCode)
    End Module
End Namespace
