' Holds the name and description of one entry in the screen chooser. The shorter constructors
' chain to the two-argument one and fill any missing part with empty text.
Namespace GALRARIX.Common
Class ScreenChooserOption

    Private m_sName As String = ""
    Private m_sDescription As String = ""

    Public Sub New()
        Me.New("", "")
    End Sub

    Public Sub New(ByVal Name As String)
        Me.New(Name, "")
    End Sub

    Public Sub New(ByVal Name As String, ByVal Description As String)
        m_sName = Name
        m_sDescription = Description
    End Sub

    Public Property Name() As String
        Get
            Return m_sName
        End Get
        Set(ByVal value As String)
            m_sName = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_sDescription
        End Get
        Set(ByVal value As String)
            m_sDescription = value
        End Set
    End Property

End Class
End Namespace
