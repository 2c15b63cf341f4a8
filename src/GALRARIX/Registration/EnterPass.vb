Namespace GALRARIX.Registration
Friend Class EnterPass
    ''' <summary>
    ''' Registration object supplied by the caller; it provides the program name, icon, program
    ''' codes, per-code serial numbers and password storage.
    ''' </summary>
    Private m_oRegMain As GALRARIX.Registration.RegMain
    ''' <summary>
    ''' Counts progress steps since Register was clicked; UpdateProcessing increments it and runs
    ''' the check once it reaches 10.
    ''' </summary>
    Private m_lTickCount As Long
    Public Sub New(ByRef MyRegMain As GALRARIX.Registration.RegMain)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_oRegMain = MyRegMain

        ' The title and icon are set only when a registration object was passed in.
        If Not (m_oRegMain Is Nothing) Then
            Me.Text = m_oRegMain.ProgramName & " - Enter Registration Password"
            If Not (m_oRegMain.Icon Is Nothing) Then Me.Icon = m_oRegMain.Icon
        End If

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        MyBase.Hide()
    End Sub

    Private Sub cmdRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        ' The form stays disabled while the dots animate and the check runs; UpdateProcessing
        ' re-enables it afterwards.
        MyBase.Enabled = False

        ' Resetting to 0 and calling UpdateProcessing directly makes this step 1, so "Processing."
        ' is shown before the timer's first tick.
        m_lTickCount = 0
        UpdateProcessing()

        lblProcessing.Visible = True
        lblProcessing.BringToFront()
        tmrProcessing.Enabled = True
    End Sub
    ''' <summary>
    ''' Tries the password against the serial number of each program code in turn and stops at the
    ''' first Luhn failure or successful match.
    ''' </summary>
    Private Sub DoRegResult()
        Dim sPassword As String
        Dim lKey As Long
        Dim sThisCompSerialNumber As String
        Dim nResults As RegEncrypt.CheckPasswordEnum
        Dim dtExpire As Date

        sPassword = Me.txtPasswordValue.Text
        ' Results other than FailLuhn and Success fall through to the next code.
        For Each lKey In m_oRegMain.ProgramCodes
            sThisCompSerialNumber = m_oRegMain.ComputerSerialNumber(lKey)

            nResults = RegEncrypt.CheckPassword(sThisCompSerialNumber, sPassword, dtExpire)
            Select Case nResults
                Case RegEncrypt.CheckPasswordEnum.FailLuhn
                    MsgBox("The password entered is not valid.  Please correct and try again.", MsgBoxStyle.Exclamation, "Invalid Password")
                    Exit Sub
                Case RegEncrypt.CheckPasswordEnum.Success
                    If RegEncrypt.CheckExpirationDate(dtExpire, Now) = False Then
                        MsgBox("The password entered has expired.  Please correct or purchase a new password.", MsgBoxStyle.Exclamation, "Expired Password")
                        Exit Sub
                    End If

                    ' The password is stored and the dongle cache cleared before the status is
                    ' read through m_oRegMain(0).
                    m_oRegMain.ComputerPassword(lKey) = sPassword

                    m_oRegMain.DongleCacheClear()

                    Select Case m_oRegMain(0)
                        Case RegMain.RegistrationStatusEnum.RegisteredUnlimited, RegMain.RegistrationStatusEnum.RegisteredLimited
                            MsgBox("Your registration has been successful.", MsgBoxStyle.Information, "Registration Successful")
                            MyBase.Hide()
                        Case Else
                            MsgBox("The entered password is not valid.", MsgBoxStyle.Exclamation, "Incorrect Password")
                    End Select
                    ' After any Success, remaining codes are not tried, whatever the status was.
                    Exit Sub

            End Select
        Next
        ' Reached only when no code produced FailLuhn or Success.
        MsgBox("The password entered is not valid for this computer.  Please make sure that the password is for this computer and try again.", MsgBoxStyle.Exclamation, "Incorrect Password")
    End Sub

    Private Sub txtPasswordValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasswordValue.TextChanged
        ' Every position of the mask is required, so Register is only enabled once all 16
        ' characters are entered. (Under Mono, Text read here still holds the dashes and prompts.)
        cmdRegister.Enabled = txtPasswordValue.MaskCompleted
    End Sub

    Private Sub tmrProcessing_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrProcessing.Tick
        UpdateProcessing()
    End Sub
    Private Sub UpdateProcessing()
        Dim sTemp As String = ""

        m_lTickCount += 1

        ' Step 1 comes from the click, so the check runs on the ninth timer tick.
        If m_lTickCount >= 10 Then
            tmrProcessing.Enabled = False
            DoRegResult()
            Me.Enabled = True
            lblProcessing.Visible = False
        Else
            Dim lCnt As Long

            '1...2...3...1...2...etc.
            lCnt = ((m_lTickCount - 1) Mod 3) + 1

            sTemp = sTemp.PadRight(CInt(lCnt), "."c)
            sTemp = "Processing" & sTemp
            lblProcessing.Text = sTemp

        End If
    End Sub
End Class
End Namespace
