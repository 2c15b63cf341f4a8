Imports GALRARIX.Registration
Imports GALRARIX.Unikeys

''' <summary>
''' Trial registration as a new user's computer sees it: no USB key, no password. The registry values
''' the checks write (FirstRun, LastRun, ComputerPassword) are put back as they were.
''' </summary>
Public Class RegistrationTests
    Implements IDisposable

    ''' <summary>
    ''' Section is the program name for SaveSetting and GetSetting. Values builds the same registry
    ''' path from it.
    ''' </summary>
    Private Const Section As String = "M & D Registrations"
    ''' <summary>
    ''' TestReg registers under TestCode, so its trial values sit under a key of their own. The
    ''' constructor clears that key.
    ''' </summary>
    Private Const TestCode As Long = &HF000
    ''' <summary>
    ''' Each entry holds a program code, a value name and the old value. The old value is Nothing
    ''' when the value was absent.
    ''' </summary>
    Private ReadOnly Saved As New List(Of String())

    Public Sub New()
        ' 1056 and 1061 are the codes ProgramStartsOnTheTrial registers, so their values are saved
        ' as well.
        For Each Code In {"1056", "1061", CStr(TestCode)}
            For Each Key In {"FirstRun", "LastRun", "ComputerPassword"}
                ' GetValue gives Nothing for a missing value and CStr keeps it Nothing. Dispose
                ' treats that as "delete".
                Saved.Add({Code, Key, CStr(Values(Code).GetValue(Key))})
            Next
        Next
        ' Clearing the test code means every test starts with no first or last run recorded.
        ClearTestCode()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s In Saved
            ' Each value is written back, or deleted if it was absent. The False argument means no
            ' exception when it is already missing.
            If s(2) IsNot Nothing Then Values(s(0)).SetValue(s(1), s(2)) Else Values(s(0)).DeleteValue(s(1), False)
        Next
        ' Values creates the key if needed, so an empty TestCode key is deleted afterwards instead
        ' of left behind.
        If Values(CStr(TestCode)).ValueCount = 0 Then Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\VB and VBA Program Settings\" & Section & "\" & CStr(TestCode), False)
    End Sub

    ''' <summary>Where GetSetting / SaveSetting keep the values of a program code.</summary>
    Private Function Values(Code As String) As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key or makes it, so the result is never Nothing. It is opened
        ' writable, which SetValue and DeleteValue need.
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VB and VBA Program Settings\" & Section & "\" & Code)
    End Function

    Private Sub ClearTestCode()
        For Each Key In {"FirstRun", "LastRun", "ComputerPassword"}
            Values(CStr(TestCode)).DeleteValue(Key, False)
        Next
    End Sub

    Private Function TestReg(FirstRun As Date?) As RegMain
        ' FirstRun is written as GeneralDate text, the same form the tests use for LastRun.
        ' Passing Nothing writes nothing, so RegMain finds no first run.
        If FirstRun.HasValue Then SaveSetting(Section, CStr(TestCode), "FirstRun", FormatDateTime(FirstRun.Value, DateFormat.GeneralDate))
        Dim Reg As New RegMain("Test", TestCode, "", "1.0")
        Reg.TrialUnlimited()
        Return Reg
    End Function

    <Fact>
    Public Sub ProgramStartsOnTheTrial()
        Dim Reg As New RegMain("Auction Tote Board", 1056, "www.vendor.example", "2.1.3.0")
        Reg.AddLowerProgramCode(1061)
        Reg.TrialUnlimited()

        Assert.Equal(RegMain.RegistrationStatusEnum.Unregistered, Reg.RegistrationStatus)
        Assert.Equal(RegMain.RegistrationStatusEnum.Unregistered, Reg(1056))
        Assert.Equal(RegMain.RegistrationStatusEnum.Unregistered, Reg.RegistrationStatus(1061))
        Assert.Equal(RegMain.FeatureStateReturn.Enable, Reg.FeatureEnable(1056, "Auction List"))
        ' The first run of code 1056 may be today or an earlier day, so only a count of zero or
        ' more is checked.
        Assert.True(Reg.UsedDays >= 0)
        Assert.NotNull(Reg.UnlicensedNoticeContainers)

        ' The computer serial: source 10, program code 0420 (1056), 8 hex of the computer, Luhn digit.
        Dim Serial As String = Reg.ComputerSerialNumber(Reg.ProgramCodePrimary)
        Assert.Matches("^100420[0-9A-F]{9}$", Serial)
        Assert.True(RegLuhn.LuhnCheckValue(Serial))
        ' The serial depends on the program code: the lower code 1061 gets a different one.
        Assert.Equal(Serial, Reg.ComputerSerialNumber(1056))
        Assert.NotEqual(Serial, Reg.ComputerSerialNumber(1061))
    End Sub

    <Fact>
    Public Sub TrialDaysCountFromFirstRun()
        Dim Reg As RegMain = TestReg(Now.AddDays(-5))
        ' A first run five days back gives 5, and the start-up message quotes the same count.
        Assert.Equal(5L, Reg.UsedDays)
        Assert.Equal(RegMain.RegistrationStatusEnum.Unregistered, Reg.RegistrationStatus)
        Using frm As New StartUp(Reg)
            Assert.Equal("You have been trying Test for 5 day(s).", frm.lblMessage.Text)
            Assert.True(frm.cmdRun.Enabled)
        End Using

        ClearTestCode()
        Reg = TestReg(Nothing)
        ' With no FirstRun saved, the count is 0, and a FirstRun value is written for later runs.
        Assert.Equal(0L, Reg.UsedDays)
        Assert.NotEqual("", GetSetting(Section, CStr(TestCode), "FirstRun", ""))
    End Sub

    <Fact>
    Public Sub ClockRolledBackIsNoticed()
        Dim Reg As RegMain = TestReg(Now.AddDays(3))
        ' A first run three days ahead gives a negative count.
        Assert.True(Reg.UsedDays < 0)
        Using frm As New StartUp(Reg)
            Assert.StartsWith("The system date has been tampered with.", frm.lblMessage.Text)
        End Using

        ' Last run later than now: rolled back after the first run.
        ClearTestCode()
        Reg = TestReg(Now.AddDays(-10))
        SaveSetting(Section, CStr(TestCode), "LastRun", FormatDateTime(Now.AddDays(2), DateFormat.GeneralDate))
        ' LastRun is saved after the checks ran. The expected -2 comes from that LastRun, two days
        ' ahead, not from the first run ten days back.
        Assert.Equal(-2L, Reg.UsedDays)
        Assert.Equal(RegMain.RegistrationStatusEnum.Unregistered, Reg.RegistrationStatus)
    End Sub

    <Fact>
    Public Sub CheckPasswordRefusesWrongEmptyAndMalformed()
        Dim Serial As String = TestReg(Nothing).ComputerSerialNumber(TestCode)
        Dim Expiry As Date
        ' A well-formed password with a valid check digit still fails on its base. An empty
        ' password fails the same way. A wrong check digit gives FailLuhn instead.
        Assert.Equal(CheckPasswordEnum.FailPassBase, CheckPassword(Serial, RegLuhn.LuhnAddCheckDigit("123456789ABCDEF"), Expiry))
        Assert.Equal(CheckPasswordEnum.FailPassBase, CheckPassword(Serial, "", Expiry))
        Assert.Equal(CheckPasswordEnum.FailLuhn, CheckPassword(Serial, "1234567890ABCDEF", Expiry))
        ' Expiry stays at the Date default, and no ComputerPassword is stored.
        Assert.Equal(Nothing, Expiry)
        Assert.Equal("", GetSetting(Section, CStr(TestCode), "ComputerPassword", ""))
    End Sub

    <Fact>
    Public Sub LuhnCheckDigit()
        Dim WithDigit As String = RegLuhn.LuhnAddCheckDigit("10042096FCD9C4")
        ' The 14 hex characters gain one check digit, making 15.
        Assert.Equal(15, WithDigit.Length)
        Assert.True(RegLuhn.LuhnCheckValue(WithDigit))
        ' Changing the last payload character fails the check. So does raising the check digit by
        ' one, where Mod 16 wraps F to 0.
        Assert.False(RegLuhn.LuhnCheckValue("10042096FCD9C5" & WithDigit.Substring(14)))
        Assert.False(RegLuhn.LuhnCheckValue(WithDigit.Substring(0, 14) & Hex((Convert.ToInt32(WithDigit.Substring(14), 16) + 1) Mod 16)))
    End Sub

    <Fact>
    Public Sub KeySearchFindsNoKey()
        Assert.Empty(Dongles.FindKeys())
        ' With no key attached, both searches come back empty and UnikeysRegistered is False.
        Assert.Empty(Dongles.LogonKeys(4029, 35433, 0, 0))
        Dim Expiry As Date
        Assert.False(TestReg(Nothing).UnikeysRegistered(Expiry, TestCode))
    End Sub

End Class
