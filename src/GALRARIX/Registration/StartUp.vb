' Shows a start-up reminder that describes the current trial or registration state and records
' whether the caller should run the program or quit. The constructor fills labels from the RegMain
' settings and calls UpdateText. UpdateText picks a message from the trial mode and registration
' status, and calls SetupActions to set the run button's state, caption and default button. A
' timer, started once the form is shown, keeps re-querying registration so that an inserted USB
' key can unlock the program while the dialog is open. The buttons set UserAction and hide the
' form, a real close sets Quit, and the caller reads UserAction afterwards.
Namespace GALRARIX.Registration
Friend Class StartUp

    ''' <summary>
    ''' Values start at 1, so an unset UserAction (0) is neither Run nor Quit.
    ''' </summary>
    Public Enum UserActionEnum
        Run = 1
        Quit = 2
    End Enum

    ''' <summary>
    ''' Stays 0 until a button, the dongle timer or the FormClosed handler assigns it.
    ''' </summary>
    Private m_UserAction As UserActionEnum
    Private m_oRegMain As RegMain
    ''' <summary>
    ''' Written only by SetupActions; cmdRun_Click reads it to decide between Run and Quit.
    ''' </summary>
    Private m_CanRun As Boolean
    ''' <summary>
    ''' Passed to the status queries, which fill it, and then shown in the messages; the timer
    ''' compares newer dates against it.
    ''' </summary>
    Private m_CurExpirationDate As Date
    ''' <summary>
    ''' Re-entrancy guard: MsgBox inside the tick pumps messages, so another Tick can arrive before
    ''' the first returns, and this flag makes that nested tick exit at once.
    ''' </summary>
    Private m_CheckingDongles As Boolean

    Public ReadOnly Property UserAction() As UserActionEnum
        Get
            Return m_UserAction
        End Get
    End Property

    Public Sub New(ByRef MyRegMain As RegMain)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_oRegMain = MyRegMain
        Me.Text = m_oRegMain.ProgramName & " - Reminder"

        If m_oRegMain.WebsiteURL = "" Then
            lblWebsite.Visible = False
        Else
            lblWebsite.Visible = True
            lblWebsite.Text = "Visit our website at " & m_oRegMain.WebsiteURL
            ' Only the URL part is clickable: "Visit our website at " is 21 characters, so a
            ' 15-character URL gives a total of 36, a start of 36 - 15 = 21 and a length of 15.
            lblWebsite.LinkArea = New System.Windows.Forms.LinkArea((Len(lblWebsite.Text) - Len(m_oRegMain.WebsiteURL)), Len(m_oRegMain.WebsiteURL))
        End If

        lblRegInfo.Text = "I want to purchase (register) " & m_oRegMain.ProgramName

        ' Needs m_oRegMain assigned first, since it reads the status, the used days and the
        ' program name.
        UpdateText()

        ' Hides both the purchase and the enter-code controls together with their labels.
        If m_oRegMain.HideSerialReg Then
            cmdRegInfo.Visible = False
            lblRegInfo.Visible = False
            cmdEnterPass.Visible = False
            lblRegister.Visible = False
        End If

        If Not m_oRegMain.Icon Is Nothing Then Me.Icon = m_oRegMain.Icon

    End Sub

    Private Sub UpdateText()
        Dim szTextToDisplay As String = ""
        Dim eRegStatus As RegMain.RegistrationStatusEnum = m_oRegMain.RegistrationStatusInternalWithoutRollbackCheck(m_CurExpirationDate, 0)
        Dim lUsedDays As Long = m_oRegMain.UsedDays()
        ' A negative day count is taken to mean the system clock was set back; this flag changes
        ' the wording in every mode and adds the warning at the end.
        Dim bFutureDateFound As Boolean = (lUsedDays < 0)

        Select Case m_oRegMain.TrialDuration
            Case RegMain.TrialDurationEnum.TrialDurationUnlimited
                Select Case eRegStatus
                    Case RegMain.RegistrationStatusEnum.Unregistered
                        'Expired Trial
                        If bFutureDateFound Then
                            szTextToDisplay &= "The number of days you have been trying " & m_oRegMain.ProgramName & " cannot be determined."
                        Else
                            szTextToDisplay &= "You have been trying " & m_oRegMain.ProgramName & " for " & lUsedDays & " day(s)."
                        End If
                        ' With an unlimited trial, an unregistered user may always run, with the
                        ' trial captions.
                        SetupActions(True, True)
                    Case RegMain.RegistrationStatusEnum.RegisteredLimited
                        'Expired Registration
                        If bFutureDateFound Then
                            szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        Else
                            ' Counts today as well: an expiration five day boundaries after Now
                            ' makes DateDiff return 5, and the message shows 6 day(s).
                            szTextToDisplay &= "You have " & (DateDiff(DateInterval.Day, Now, m_CurExpirationDate) + 1) & " day(s) remaining in your registration that expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        End If
                        ' A limited registration can run here; the trial caption is used only when
                        ' the clock looks set back.
                        SetupActions(True, bFutureDateFound)
                    Case RegMain.RegistrationStatusEnum.RegistrationExpired
                        szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expired on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        SetupActions(True, True)
                    Case RegMain.RegistrationStatusEnum.Unknown
                        Debug.Assert(False) 'never should get here
                    Case RegMain.RegistrationStatusEnum.RegisteredUnlimited
                        Debug.Assert(False) 'never should get here
                End Select

            Case RegMain.TrialDurationEnum.TrialDurationDays
                'Start Eval
                Select Case eRegStatus
                    ' No text here; the shared block after this Select writes the trial-days
                    ' message and calls SetupActions.
                    Case RegMain.RegistrationStatusEnum.Unregistered
                        'Expired Trial
                        'Dont print message, will follow this case block
                    Case RegMain.RegistrationStatusEnum.RegisteredLimited
                        'Expired Registration
                        If bFutureDateFound Then
                            szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        Else
                            szTextToDisplay &= "You have " & (DateDiff(DateInterval.Day, Now, m_CurExpirationDate) + 1) & " day(s) remaining in your registration that expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                            ' In this mode SetupActions is called here only for a limited
                            ' registration with a sane clock; every other status gets it from the
                            ' block below.
                            SetupActions(True, False)
                        End If
                    Case RegMain.RegistrationStatusEnum.RegistrationExpired
                        szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expired on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                    Case RegMain.RegistrationStatusEnum.Unknown
                        Debug.Assert(False) 'never should get here
                    Case RegMain.RegistrationStatusEnum.RegisteredUnlimited
                        Debug.Assert(False) 'never should get here
                End Select
                ' Runs for every status except a limited registration with a sane clock. With
                ' TrialDurationDays 30 and 12 used days it shows "18 day(s) remaining" and allows
                ' running; with 30 or more used days it shows expired and disables Run.
                If (bFutureDateFound Or eRegStatus <> RegMain.RegistrationStatusEnum.RegisteredLimited) Then
                    If szTextToDisplay <> "" Then szTextToDisplay &= vbCrLf
                    If bFutureDateFound Then
                        szTextToDisplay &= "The number of days you have been trying " & m_oRegMain.ProgramName & " cannot be determined."
                        ' A clock that went backwards blocks running while the trial caption
                        ' stays.
                        SetupActions(False, True)
                    Else
                        If lUsedDays < m_oRegMain.TrialDurationDays Then
                            szTextToDisplay &= "You have " & (m_oRegMain.TrialDurationDays - lUsedDays) & " day(s) remaining in your " & m_oRegMain.TrialDurationDays & " day trial period of " & m_oRegMain.ProgramName & "."
                            SetupActions(True, True)
                        Else
                            szTextToDisplay &= "Your " & m_oRegMain.TrialDurationDays & " day trial period of " & m_oRegMain.ProgramName & " has expired."
                            SetupActions(False, True)
                        End If
                    End If
                End If

            Case RegMain.TrialDurationEnum.TrialDurationNone
                'No TRIAL
                Select Case eRegStatus
                    Case RegMain.RegistrationStatusEnum.Unregistered
                        If m_oRegMain.HideSerialReg Then
                            szTextToDisplay &= "In order to use " & m_oRegMain.ProgramName & ", you must have a registration for this program."
                        Else
                            szTextToDisplay &= "In order to use " & m_oRegMain.ProgramName & ", you must purchase a registration."
                        End If
                        ' With no trial, an unregistered user cannot run; Enter then goes to
                        ' cmdEnterPass.
                        SetupActions(False, False)
                    Case RegMain.RegistrationStatusEnum.RegisteredLimited
                        'Expired Registration
                        If bFutureDateFound Then
                            szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        Else
                            szTextToDisplay &= "You have " & (DateDiff(DateInterval.Day, Now, m_CurExpirationDate) + 1) & " day(s) remaining in your registration that expires on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        End If
                        ' A limited registration runs here unless the clock looks set back.
                        SetupActions(Not bFutureDateFound, False)
                    Case RegMain.RegistrationStatusEnum.RegistrationExpired
                        szTextToDisplay &= "Your registration of " & m_oRegMain.ProgramName & " expired on " & FormatDateTime(m_CurExpirationDate, DateFormat.LongDate) & "."
                        SetupActions(False, False)
                    Case RegMain.RegistrationStatusEnum.Unknown
                        Debug.Assert(False) 'never should get here
                    Case RegMain.RegistrationStatusEnum.RegisteredUnlimited
                        Debug.Assert(False) 'never should get here
                End Select
            ' An unrecognised mode is treated as an expired trial.
            Case Else 'Some Undefined reason
                Debug.Assert(False)
                szTextToDisplay &= "Your trial has expired."
                SetupActions(False, True)
        End Select
        If bFutureDateFound Then
            ' The warning is put before any existing text, with a blank line between them.
            If szTextToDisplay <> "" Then szTextToDisplay = vbCrLf & vbCrLf & szTextToDisplay
            ' Shows the size of the backwards jump, so UsedDays of -4 appears as "(4)".
            szTextToDisplay = "The system date has been tampered with.  If you have changed the system date, please set it back to the correct date. (" & System.Math.Abs(lUsedDays) & ")" & szTextToDisplay
        End If

        lblMessage.Text = szTextToDisplay
    End Sub

    ''' <summary>
    ''' CanRun sets whether Run is enabled and is the Enter (accept) button; RunIsTry picks trial or
    ''' normal captions. A later call overwrites an earlier one, so the last call in UpdateText
    ''' decides.
    ''' </summary>
    Private Sub SetupActions(ByVal CanRun As Boolean, ByVal RunIsTry As Boolean)
        m_CanRun = CanRun
        If CanRun Then
            Me.AcceptButton = cmdRun
            cmdRun.Enabled = True
        Else
            Me.AcceptButton = cmdEnterPass
            cmdRun.Enabled = False
        End If

        If RunIsTry Then
            cmdRun.Text = "&Continue Trial"
            If CanRun Then
                lblRun.Text = "I want to continue my trial of " & m_oRegMain.ProgramName
            Else
                ' The run button stays disabled, so this label only tells the user to purchase.
                lblRun.Text = "Your trial has expired, please purchase to continue using this program"
            End If
        Else
            cmdRun.Text = "&Continue Running"
            lblRun.Text = "I want to continue using " & m_oRegMain.ProgramName
        End If
    End Sub

    Private Sub tmrDongleCheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDongleCheck.Tick
        If m_CheckingDongles = True Then Exit Sub
        m_CheckingDongles = True

        ' Clears the dongle cache so that a key inserted since the last tick is read again rather
        ' than served from the cache.
        m_oRegMain.DongleCacheClear()
        Dim uStatusNew As RegMain.RegistrationStatusEnum
        Dim dCurTrialEndsNew As Date
        uStatusNew = m_oRegMain.RegistrationStatusInternal(dCurTrialEndsNew, 0)
        ' Only a later expiration date counts as a newly inserted key; a removed key or an
        ' unchanged date does nothing.
        If dCurTrialEndsNew > m_CurExpirationDate Then
            m_CurExpirationDate = dCurTrialEndsNew
            MsgBox("The USB key that you inserted is registered for this program.", MsgBoxStyle.Information, "USB Key Inserted")
            ' An unlimited registration ends the dialog with Run; a time-limited key only
            ' refreshes the message and buttons.
            If uStatusNew = RegMain.RegistrationStatusEnum.RegisteredUnlimited Then
                m_UserAction = UserActionEnum.Run
                Me.Hide()
            Else
                UpdateText()
            End If
        End If
        m_CheckingDongles = False
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        m_UserAction = UserActionEnum.Quit
        Me.Hide()
    End Sub

    Private Sub cmdRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        ' Falls back to Quit whenever SetupActions last disallowed running.
        If m_CanRun Then
            m_UserAction = UserActionEnum.Run
        Else
            m_UserAction = UserActionEnum.Quit
        End If
        Me.Hide()
    End Sub

    Private Sub StartUp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hide does not raise FormClosed, so a Run set by the buttons survives; only a real close,
        ' such as the title-bar close box, forces Quit.
        m_UserAction = UserActionEnum.Quit
    End Sub

    Private Sub lblWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWebsite.LinkClicked
        ' Hands the URL to the shell, which opens it with the default handler.
        Process.Start(m_oRegMain.WebsiteURL)
    End Sub

    Private Sub cmdRegInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegInfo.Click
        ' Pauses the dongle timer during the modal dialog so that tick messages cannot pop up over
        ' it.
        tmrDongleCheck.Enabled = False
        m_oRegMain.ShowRegInfo()
        tmrDongleCheck.Enabled = True
    End Sub

    Private Sub cmdEnterPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnterPass.Click
        tmrDongleCheck.Enabled = False
        m_oRegMain.ShowEnterPass()
        ' Only an unlimited registration ends the dialog; any other result refreshes the text and
        ' restarts the timer, which stays off once the form is hidden.
        If m_oRegMain.RegistrationStatus(Nothing) = RegMain.RegistrationStatusEnum.RegisteredUnlimited Then
            m_UserAction = UserActionEnum.Run
            Me.Hide()
        Else
            UpdateText()
            tmrDongleCheck.Enabled = True
        End If
    End Sub

    Private Sub StartUp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Started here rather than in the constructor, so no tick can fire before the form is
        ' visible.
        tmrDongleCheck.Enabled = True
    End Sub

End Class
End Namespace
