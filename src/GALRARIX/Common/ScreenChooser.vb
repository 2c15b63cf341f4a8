' Shows a modal dialog for picking a screen and returns the option chosen. The title, heading,
' whether a none choice is offered with its label, and the option list sit in fields with defaults
' and can be changed before the call. ShowChooser hands them all to frmScreenChooser.Initialize
' together, then shows the dialog. The parameterless overload passes no owner.
Namespace GALRARIX.Common
Class ScreenChooser

    Private m_sTitle As String = "Choose Screen"
    Private m_sHeading As String = "Select the screen you would like to use."
    Private m_CanChooseNone As Boolean = True
    Private m_sNoneText As String = "&Exit"
    Private m_oScreenOptions As ScreenChooserOptionList = New ScreenChooserOptionList

    Public Property Title() As String
        Get
            Return m_sTitle
        End Get
        Set(ByVal value As String)
            m_sTitle = value
        End Set
    End Property

    Public Property Heading() As String
        Get
            Return m_sHeading
        End Get
        Set(ByVal value As String)
            m_sHeading = value
        End Set
    End Property

    Public Property CanChooseNone() As Boolean
        Get
            Return m_CanChooseNone
        End Get
        Set(ByVal value As Boolean)
            m_CanChooseNone = value
        End Set
    End Property

    Public Property NoneText() As String
        Get
            Return m_sNoneText
        End Get
        Set(ByVal value As String)
            m_sNoneText = value
        End Set
    End Property

    Public Property ScreenOptions() As ScreenChooserOptionList
        Get
            Return m_oScreenOptions
        End Get
        Set(ByVal value As ScreenChooserOptionList)
            m_oScreenOptions = value
        End Set
    End Property


    Public Function ShowChooser() As ScreenChooserOption
        Return ShowChooser(Nothing)
    End Function

    Public Function ShowChooser(ByVal Owner As System.Windows.Forms.IWin32Window) As ScreenChooserOption

        ' An empty list opens no dialog and returns Nothing, so callers must test the result for
        ' Nothing.
        If m_oScreenOptions.Count = 0 Then Return Nothing

        Dim oChooser As New frmScreenChooser

        With oChooser
            .Initialize(m_sTitle, m_sHeading, m_CanChooseNone, m_sNoneText, m_oScreenOptions)
            ' The placement follows the owner argument: with no owner the dialog centres on the
            ' screen, and with one it centres on that parent window.
            If Owner Is Nothing Then
                .StartPosition = Windows.Forms.FormStartPosition.CenterScreen
                .ShowDialog()
            Else
                .StartPosition = Windows.Forms.FormStartPosition.CenterParent
                .ShowDialog(Owner)
            End If
            .Dispose()
            Return .ScreenChosen
        End With

    End Function

End Class
End Namespace
