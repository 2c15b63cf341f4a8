' Extends the request data with a signature and a message, so one response object also carries the
' request's program code, serial base and check time.
Namespace GALRARIX.Registration
Friend Class RemoteRegistrationResponseData
    Inherits RemoteRegistrationRequestData

    ''' <summary>
    ''' Both strings stay Nothing until set.
    ''' </summary>
    Private m_sSignature As String
    Private m_sMessage As String

    Public Property Signature() As String
        Get
            Return m_sSignature
        End Get

        Set(ByVal Value As String)
            m_sSignature = Value
        End Set
    End Property

    Public Property Message() As String
        Get
            Return m_sMessage
        End Get

        Set(ByVal Value As String)
            m_sMessage = Value
        End Set
    End Property
End Class
End Namespace
