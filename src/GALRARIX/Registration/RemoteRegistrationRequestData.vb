' Carries a remote registration request as three plain values, each held in a private field behind
' a read-write property that stores any value given, with no checks.
Namespace GALRARIX.Registration
Friend Class RemoteRegistrationRequestData
    Private m_lProgramCode As Long
    Private m_lComputerSerialBase As Long
    ''' <summary>
    ''' Left unset, this keeps DateTime.MinValue and the two Long fields keep 0.
    ''' </summary>
    Private m_oCheckDateTime As DateTime

    Public Property ProgramCode() As Long
        Get
            Return m_lProgramCode
        End Get

        Set(ByVal Value As Long)
            m_lProgramCode = Value
        End Set
    End Property

    Public Property ComputerSerialBase() As Long
        Get
            Return m_lComputerSerialBase
        End Get

        Set(ByVal Value As Long)
            m_lComputerSerialBase = Value

        End Set
    End Property

    Public Property CheckDateTime() As DateTime
        Get
            Return m_oCheckDateTime
        End Get

        Set(ByVal Value As DateTime)
            m_oCheckDateTime = Value
        End Set
    End Property
End Class
End Namespace
