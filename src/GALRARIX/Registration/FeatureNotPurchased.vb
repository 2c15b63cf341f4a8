' A dialog that appears when the user turns on a feature that their registration does not cover,
' and records whether that feature should be enabled. The caller reads the result from UserAction
' after the form closes. The Continue and Cancel buttons set the choice and close the form.
' Purchase info and password entry hand off to RegMain and pause the dongle timer during the call.
' Once the form is shown, the timer keeps checking the registration status for the program code.
' It closes the form with Enable as soon as that status is registered limited or unlimited.
Namespace GALRARIX.Registration
Friend Class FeatureNotPurchased
    Private m_oRegMain As RegMain
    Private m_lMinProgramCode As Long
    Private m_sFeatureName As String
    ''' <summary>
    ''' Because the default is Enable, closing the form any other way, such as from the title bar,
    ''' also reports Enable.
    ''' </summary>
    Private m_lUserAction As RegMain.FeatureStateReturn = RegMain.FeatureStateReturn.Enable

    Public Sub New(ByRef MyRegMain As RegMain, ByVal ProgramCode As Long, ByRef FeatureName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_oRegMain = MyRegMain
        m_lMinProgramCode = ProgramCode
        m_sFeatureName = FeatureName

        If m_oRegMain IsNot Nothing Then
            Me.Text = m_oRegMain.ProgramName & " - " & m_sFeatureName
            If Not (m_oRegMain.Icon Is Nothing) Then Me.Icon = m_oRegMain.Icon
        End If

        lblMessage.Text = "You have enabled the " & m_sFeatureName & " feature, but this feature is not included in your purchased registration."
        lblContinue.Text = "Enable the " & m_sFeatureName & " feature and switch to trial mode"
        lblCancel.Text = "Do not enable the " & m_sFeatureName & " feature"
    End Sub

    Public ReadOnly Property UserAction() As RegMain.FeatureStateReturn
        Get
            Return m_lUserAction
        End Get
    End Property

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        m_lUserAction = RegMain.FeatureStateReturn.Enable
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_lUserAction = RegMain.FeatureStateReturn.Disable
        Me.Close()
    End Sub

    Private Sub btnPurchaseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseInfo.Click
        ' This stops the tick handler from querying registration or popping a message box during
        ' the ShowRegInfo call.
        tmrDongleCheck.Enabled = (False)

        m_oRegMain.ShowRegInfo()

        tmrDongleCheck.Enabled = (True)
    End Sub

    Private Sub btnEnterPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterPass.Click
        tmrDongleCheck.Enabled = (False)

        m_oRegMain.ShowEnterPass()

        ' The status is checked again after password entry. A registered status ends the dialog
        ' with Enable. Any other status resumes polling.
        Select Case m_oRegMain.Item(m_lMinProgramCode)
            Case RegMain.RegistrationStatusEnum.RegisteredLimited, RegMain.RegistrationStatusEnum.RegisteredUnlimited
                m_lUserAction = RegMain.FeatureStateReturn.Enable
                Me.Close()
            Case Else
                tmrDongleCheck.Enabled = (True)
        End Select
    End Sub

    Private m_bDongleInserted As Boolean

    Private Sub tmrDongleCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDongleCheck.Tick
        ' This is a re-entrancy guard. MsgBox runs a modal message loop, so the timer can tick
        ' again while the box is open, and this flag skips those nested ticks.
        If m_bDongleInserted Then Exit Sub

        m_bDongleInserted = True

        m_oRegMain.DongleCacheClear()

        Select Case m_oRegMain.Item(m_lMinProgramCode)
            Case RegMain.RegistrationStatusEnum.RegisteredLimited, RegMain.RegistrationStatusEnum.RegisteredUnlimited
                MsgBox("The USB key that you inserted is registered for this program.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "USB Key Inserted")
                m_lUserAction = RegMain.FeatureStateReturn.Enable
                Me.Close()
        End Select

        m_bDongleInserted = False
    End Sub

    Private Sub FeatureNotPurchased_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Polling starts only once the form is visible, not in the constructor.
        tmrDongleCheck.Enabled = (True)
    End Sub
End Class
End Namespace
