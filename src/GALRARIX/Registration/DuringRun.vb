' Shows a notice while the program runs unregistered or in trial mode, and blocks the user from
' dismissing it until a countdown ends. The constructor builds the message from the trial duration
' and registration status, then sets the close button's first state. After the form is shown, it
' stays pinned at its first location. One timer counts down the lock, and another polls
' registration status so that inserting a registered USB key hides the form. The register-info and
' enter-password buttons pause that polling while their dialogs run.
Namespace GALRARIX.Registration
Friend Class DuringRun

    Private m_oRegMain As RegMain
    ''' <summary>
    ''' Set only by EnableCloseButton. It gates both the Close button and user-initiated closing of
    ''' the window.
    ''' </summary>
    Private m_CanClose As Boolean
    Private m_Shown As Boolean
    Private m_OriginalLocation As Point
    ''' <summary>
    ''' Decremented once per tmrContinue tick. Closing unlocks when this reaches zero or below.
    ''' </summary>
    Private m_lLockSecondsRemaining As Long
    ''' <summary>
    ''' Passed to RegistrationStatus in the later password and USB-key checks. The constructor's own
    ''' status check uses 0 instead.
    ''' </summary>
    Private m_lMinProgramCode As Long

    Public Sub New(ByRef MyRegMain As RegMain, ByVal LockSeconds As Long, ByVal ProgramCode As Long, _
                   ByRef FeaturesNotPurchasedMessages As Collection, ByVal AdditionalMessage As String)
        Dim sNewText As String
        Dim eStatus As RegMain.RegistrationStatusEnum
        Dim sFeaturesNotPurchasedMessages As String = ""

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Set text on form
        m_oRegMain = MyRegMain
        If Not m_oRegMain Is Nothing Then
            ' Only decides between the registered-but-trial wording and the unregistered wording
            ' in the Case Else branch below.
            eStatus = m_oRegMain.RegistrationStatus(0)
            Select Case m_oRegMain.TrialDuration
                Case RegMain.TrialDurationEnum.TrialDurationNone
                    Me.Text = m_oRegMain.ProgramName & " - Unregistered"
                    sNewText = "This copy of " & m_oRegMain.ProgramName & " is unregistered." & vbCrLf & vbCrLf
                    If m_oRegMain.HideSerialReg Then
                        sNewText = sNewText & "To continue using this program, you must have a registration for this program."
                    Else
                        sNewText = sNewText & "To continue using this program, you must purchase a registration."
                    End If
                    Me.lblMessage.Text = sNewText
                Case Else
                    ' Because the trial duration is not none, either registered status here means
                    ' a registration that lacks some enabled features.
                    If eStatus = RegMain.RegistrationStatusEnum.RegisteredUnlimited Or _
                    eStatus = RegMain.RegistrationStatusEnum.RegisteredLimited Then
                        Me.Text = m_oRegMain.ProgramName & " - Registered - Trial Mode"
                        ' Build up a list of features
                        If Not FeaturesNotPurchasedMessages Is Nothing Then
                            ' The separator is added only once text has accumulated. For example,
                            ' messages "A" and "B" give "   - A", a line break, then "   - B",
                            ' with no leading or trailing break.
                            For Each vMessage In FeaturesNotPurchasedMessages
                                Dim sMessage As String = vMessage
                                If sFeaturesNotPurchasedMessages <> "" Then
                                    sFeaturesNotPurchasedMessages &= vbCrLf
                                End If
                                sFeaturesNotPurchasedMessages = sFeaturesNotPurchasedMessages & "   - " & sMessage
                            Next
                        End If
                        ' With no feature messages, the sentence ends in a period. Otherwise it
                        ' says "the following" and ends in a colon, so the list can follow on the
                        ' next lines.
                        sNewText = "This copy of " & m_oRegMain.ProgramName & " is registered, but is currently in trial mode because you have enabled " & _
                                  IIf(sFeaturesNotPurchasedMessages = "", "", "the following ") & _
                                  "features that are not included in your registration" & _
                                  IIf(sFeaturesNotPurchasedMessages = "", ".", ":")
                        If sFeaturesNotPurchasedMessages <> "" Then
                            sNewText = sNewText & vbCrLf & sFeaturesNotPurchasedMessages
                        End If
                        sNewText &= vbCrLf & vbCrLf & "To run this program without this trial notice, upgrade to a registration that includes these features or disable the " & IIf(sFeaturesNotPurchasedMessages = "", "", "above ") & "features."
                        Me.lblMessage.Text = sNewText
                    Else
                        Me.Text = m_oRegMain.ProgramName & " - Unregistered"
                        sNewText = "This copy of " & m_oRegMain.ProgramName & " is unregistered." & vbCrLf & vbCrLf & "To remove this trial notice, please purchase (register) your copy of this program."
                        Me.lblMessage.Text = sNewText
                    End If
            End Select
            If Not m_oRegMain.Icon Is Nothing Then
                Me.Icon = m_oRegMain.Icon
            End If
        End If

        ' Set additional message
        If AdditionalMessage <> "" Then
            Me.lblAdditionalMessage.Text = AdditionalMessage
            Me.lblAdditionalMessage.Visible = True
        End If

        ' Sets up the countdown before closing is allowed
        m_lLockSecondsRemaining = LockSeconds
        m_lMinProgramCode = ProgramCode
        ' Called now so the button is right before the form appears. With TrialDurationNone it
        ' reads Exit and is enabled at once. With LockSeconds of 0 or less it reads Continue at
        ' once.
        UpdateCloseButton()

        ' Show/Hide controls based on HideSerialReg
        If m_oRegMain.HideSerialReg Then
            Me.cmdRegInfo.Visible = False
            Me.cmdEnterPass.Visible = False
        End If

    End Sub

    Private Sub DuringRun_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes started by the user are cancelled. Closes from code or from the system
        ' always go through.
        If e.CloseReason = CloseReason.UserClosing Then
            If m_CanClose Then
                ' Stops polling so the USB-key check cannot fire while the form is going away.
                Me.tmrDongleCheck.Enabled = False
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DuringRun_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' m_Shown is set only after the Shown event records the location, so positioning before
        ' display is kept. Any later drag snaps the window back.
        If m_Shown Then Me.Location = m_OriginalLocation
    End Sub

    Private Sub DuringRun_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.m_OriginalLocation = Me.Location
        Me.m_Shown = True
        ' The countdown runs only when there is a trial duration. With none, the constructor has
        ' already enabled the close button.
        If Me.m_oRegMain.TrialDuration <> RegMain.TrialDurationEnum.TrialDurationNone Then Me.tmrContinue.Enabled = True
        Me.tmrDongleCheck.Enabled = True
    End Sub

    Private Sub tmrContinue_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrContinue.Tick

        ' Causes timer to count down
        m_lLockSecondsRemaining = m_lLockSecondsRemaining - 1
        UpdateCloseButton()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Hides rather than closes, so the FormClosing cancellation is not involved and the
        ' instance stays usable.
        If m_CanClose Then Me.Hide()
    End Sub

    Private Sub cmdRegInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegInfo.Click
        ' Polling is paused so the USB-key check and its message box do not run while the
        ' registration dialog is open.
        tmrDongleCheck.Enabled = False
        m_oRegMain.ShowRegInfo()
        tmrDongleCheck.Enabled = True
    End Sub

    Private Sub cmdEnterPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnterPass.Click
        tmrDongleCheck.Enabled = False
        m_oRegMain.ShowEnterPass()
        ' If the new status counts as registered, the notice is dismissed. Otherwise polling
        ' resumes.
        Dim eStatus As RegMain.RegistrationStatusEnum = m_oRegMain.RegistrationStatus(m_lMinProgramCode)
        If eStatus = RegMain.RegistrationStatusEnum.RegisteredUnlimited Or _
        eStatus = RegMain.RegistrationStatusEnum.RegisteredLimited Then
            Me.Hide()
        Else
            tmrDongleCheck.Enabled = True
        End If
    End Sub

    Private Sub UpdateCloseButton()

        Select Case m_oRegMain.TrialDuration
            Case RegMain.TrialDurationEnum.TrialDurationNone
                EnableCloseButton("&Exit")
            Case Else
                ' If the timer has hit zero, stop it and allow the form to close
                If m_lLockSecondsRemaining > 0 Then
                    ' While counting, the button shows the remaining count and m_CanClose stays
                    ' false.
                    cmdClose.Text = CStr(m_lLockSecondsRemaining)
                Else
                    ' Stops the timer from running any longer
                    tmrContinue.Enabled = False
                    EnableCloseButton("&Continue")
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The only place m_CanClose becomes true. It also restores the window's control box.
    ''' </summary>
    Private Sub EnableCloseButton(ByVal ButtonText As String)
        m_CanClose = True
        cmdClose.Text = ButtonText
        cmdClose.Enabled = True
        ControlBox = True
    End Sub

    Private Sub tmrDongleCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDongleCheck.Tick
        ' MsgBox runs a message loop, so timer ticks keep arriving while it is open. This flag
        ' makes those nested ticks return at once instead of stacking more checks and message
        ' boxes.
        Static bCheckRunning As Boolean
        If bCheckRunning Then Exit Sub
        bCheckRunning = True

        ' Clearing the cache makes each tick read the current key state, so a key inserted after
        ' the form opened is detected.
        m_oRegMain.DongleCacheClear()
        Dim eStatus As RegMain.RegistrationStatusEnum = m_oRegMain.RegistrationStatus(m_lMinProgramCode)
        If eStatus = RegMain.RegistrationStatusEnum.RegisteredUnlimited Or _
        eStatus = RegMain.RegistrationStatusEnum.RegisteredLimited Then
            MsgBox("The USB key that you inserted is registered for this program.", MsgBoxStyle.Information, "USB Key Inserted")
            Me.Hide()
        End If

        bCheckRunning = False
    End Sub

End Class
End Namespace
