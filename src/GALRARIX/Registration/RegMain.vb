Imports System.Runtime.InteropServices
Imports HostServices.Management
Imports GALRARIX.Unikeys

Namespace GALRARIX.Registration

	Friend Class RegMain

		Friend Const REGISTRATION_VERSION As Long = 2

#Region " Configuration Methods (Public) "

		Public Event VerifyRegDuringRunVisibleChanged(ByVal Visible As Boolean)

		Public Sub AddLowerProgramCode(ByVal ProgramCode As Long)
			If Not m_oProgramCodes.Contains(CStr(ProgramCode)) Then m_oProgramCodes.Add(ProgramCode, CStr(ProgramCode))
		End Sub

		Private m_oSiteLicenseInfos As Collection
		Private Class SiteLicenseInfo
			Public SiteProgramCode As Long
			Public LicenseDays As Long
			Public LicenseAsProgramCode As Long
			Public Sub New(ByVal SiteProgramCode As Long, ByVal LicenseDays As Long, ByVal LicenseAsProgramCode As Long)
				Me.SiteProgramCode = SiteProgramCode
				Me.LicenseDays = LicenseDays
				Me.LicenseAsProgramCode = LicenseAsProgramCode
			End Sub
		End Class
		Public Sub AddSiteLicenseProgramCode(ByVal SiteProgramCode As Long, ByVal LicenseDays As Long, ByVal LicenseAsProgramCode As Long)
			Dim o As New SiteLicenseInfo(SiteProgramCode, LicenseDays, LicenseAsProgramCode)
			m_oSiteLicenseInfos.Add(o)
		End Sub

		Public Sub TrialUnlimited()
			m_TrialDuration = TrialDurationEnum.TrialDurationUnlimited
		End Sub
		Public Sub TrialDays(ByVal TrialDays As Long)
			m_TrialDuration = TrialDurationEnum.TrialDurationDays
			m_lTrialDurationDays = TrialDays
		End Sub
		Public Sub TrialNone()
			m_TrialDuration = TrialDurationEnum.TrialDurationNone
		End Sub

		Public Property HideSerialReg() As Boolean
			Get
				Return m_HideSerialReg
			End Get
			Set(ByVal value As Boolean)
				m_HideSerialReg = value
			End Set
		End Property

		Private m_sRegisterNowURL As String
		Public Property RegisterNowURL() As String
			Get
				Return m_sRegisterNowURL
			End Get
			Set(ByVal value As String)
				m_sRegisterNowURL = value
			End Set
		End Property

		''' <summary>
		''' <para>Set time that dongle passwords are cached in memory for to avoid repeated dongle operations.</para>
		''' </summary>
		Public Property DongleCacheDuration() As TimeSpan
			Get
				Return m_oDongleCacheDuration
			End Get
			Set(ByVal value As TimeSpan)
				m_oDongleCacheDuration = value
			End Set
		End Property

		''' <summary>
		''' If DongleCacheDuration is set, this resets time that dongle passwords were cached so next check queries dongle again.
		''' </summary>
		Public Sub DongleCacheClear()
			m_oDongleCache = Nothing
		End Sub

#End Region

#Region " Checking Registration State Methods (Public) "

		Public Function ProgramCodeRequiresOverride(ByVal ProgramCode As Long) As Boolean
			Dim bFoundPrimary As Boolean
			For Each l As Long In m_oProgramCodes
				If ProgramCodeRegistered(l) Then
					If bFoundPrimary Then
						Return True
					Else
						Return False
					End If
				Else
					If l = ProgramCode Then bFoundPrimary = True
				End If
			Next
			Return False
		End Function

		''' <summary>Check the registration status for a program code</summary>
		''' <param name="ProgramCode">Program code to check, or if none, the highest level registered</param>
		''' <value>0 is highest level registration, other values are for lower level registrations.</value>
		''' <returns>Registration status for the program code(s)</returns>
		Public ReadOnly Property RegistrationStatus( _
				Optional ByVal ProgramCode As Long = 0 _
				) As RegistrationStatusEnum
			Get
				Dim dtNotUsed As Date = Nothing
				Return Me.RegistrationStatusInternal(dtNotUsed, ProgramCode)
			End Get
		End Property

		''' <summary>Check the registration status for a program code (same as RegistrationStatus)</summary>
		''' <param name="ProgramCode">Program code to check, or if none, the highest level registered</param>
		Default Public ReadOnly Property Item(ByVal ProgramCode As Long) As RegistrationStatusEnum
			Get
				Return Me.RegistrationStatus(ProgramCode)
			End Get
		End Property

		''' <summary>Check the registration status for a program code</summary>
		''' <param name="RetExpirationDate">Set to expiration date, if any</param>
		''' <param name="ProgramCode">Program code to check, or if none, the highest level registered</param>
		''' <value>0 is highest level registration, other values are for lower level registrations.</value>
		''' <returns>Registration status for the program code(s)</returns>
		''' <remarks>If a limited time registration is rolled back, it is treated as expired.</remarks>
		Friend Function RegistrationStatusInternal( _
				Optional ByRef RetExpirationDate As Date = Nothing, _
				Optional ByRef ProgramCode As Long = 0 _
				) As RegistrationStatusEnum
			Dim eStatus As RegistrationStatusEnum = Me.RegistrationStatusInternalWithoutRollbackCheck(RetExpirationDate, ProgramCode)

			'' If the first run date is in the future meaning the system clock was rolled back
			If (Me.UsedDays < 0) AndAlso (eStatus = RegistrationStatusEnum.RegisteredLimited) Then eStatus = RegistrationStatusEnum.RegistrationExpired

			Return eStatus
		End Function

		Private m_FirstRunDate As Date

		''' <summary>Check the registration status for a program code without checking for a clock rollback. Used internally.</summary>
		''' <param name="RetExpirationDate">Set to expiration date, if any</param>
		''' <param name="ProgramCode">Program code to check, or if none, the highest level registered</param>
		''' <value>0 is highest level registration, other values are for lower level registrations.</value>
		''' <returns>Registration status for the program code(s)</returns>
		Friend Function RegistrationStatusInternalWithoutRollbackCheck( _
				Optional ByRef RetExpirationDate As Date = Nothing, _
				Optional ByRef ProgramCode As Long = 0 _
				) As RegistrationStatusEnum
			Dim eStatus As RegistrationStatusEnum = RegistrationStatusEnum.Unregistered
			Dim LicensedExpirationDate As Date
			Dim LicensedExpirationProgramCode As Long
			RetExpirationDate = Nothing

			' Update all site licenses ComputerPassword for site program code
			Dim dtProgramCodeExpiration As Date
			For Each o As SiteLicenseInfo In m_oSiteLicenseInfos
				dtProgramCodeExpiration = Nothing
				If UnikeysRegistered(dtProgramCodeExpiration, o.SiteProgramCode) Then
					Dim dtToday As Date = Today
					Dim dtSiteLicenseExpiration As Date = dtToday.AddDays(o.LicenseDays)
					If dtProgramCodeExpiration < dtSiteLicenseExpiration Then dtSiteLicenseExpiration = dtProgramCodeExpiration
					If CheckExpirationDate(dtSiteLicenseExpiration, Now) Then
						Dim l As Long = o.LicenseAsProgramCode
						Dim s As String = Me.ComputerSerialNumber(l)
						Me.ComputerPassword(l) = EncryptSerial(s, dtSiteLicenseExpiration)
					End If
				End If
			Next

			' check registration status for each program code
			For Each l As Long In m_oProgramCodes

				' build status
				dtProgramCodeExpiration = Me.ProgramCodeRegistrationExpiration(l)
				If dtProgramCodeExpiration <> Nothing Then
					If dtProgramCodeExpiration.Year >= 9000 Then
						If eStatus >= RegistrationStatusEnum.RegisteredLimited Then
							eStatus = RegistrationStatusEnum.RegisteredUnlimited
							LicensedExpirationDate = dtProgramCodeExpiration
							LicensedExpirationProgramCode = l
						End If
					ElseIf CheckExpirationDate(dtProgramCodeExpiration, Now) Then
						If eStatus > RegistrationStatusEnum.RegisteredLimited Then
							eStatus = RegistrationStatusEnum.RegisteredLimited
							LicensedExpirationDate = dtProgramCodeExpiration
							LicensedExpirationProgramCode = l
						End If
					Else
						If eStatus > RegistrationStatusEnum.RegistrationExpired Then
							eStatus = RegistrationStatusEnum.RegistrationExpired
							LicensedExpirationDate = dtProgramCodeExpiration
							LicensedExpirationProgramCode = l
						End If
					End If
				End If

				' if checking a specific program code, return once it is reached
				If (ProgramCode > 0) AndAlso (l = ProgramCode) Then
					RetExpirationDate = LicensedExpirationDate
					Return eStatus
				End If
			Next

			RetExpirationDate = LicensedExpirationDate
			ProgramCode = LicensedExpirationProgramCode
			Return eStatus
		End Function

		Friend Property ComputerPassword(ByVal ProgramCode As Long) As String
			Get
				Return GetSetting("M & D Registrations", CStr(ProgramCode), "ComputerPassword", "")
			End Get
			Set(ByVal value As String)
				SaveSetting("M & D Registrations", CStr(ProgramCode), "ComputerPassword", value)
			End Set
		End Property

		Private Function ComputerRegistered(ByRef RetExpirationDate As Date, ByVal ProgramCode As Long) As Boolean

			' Get password for computer
			Dim sSerialNumber As String = Me.ComputerSerialNumber(ProgramCode)
			Select Case CheckPassword(sSerialNumber, Me.ComputerPassword(ProgramCode), RetExpirationDate)
				Case CheckPasswordEnum.Success
					Return True

				Case Else
					Return False

			End Select

		End Function

		Friend Function UnikeysRegistered(ByRef RetExpirationDate As Date, _
				ByVal ProgramCode As Long _
				) As Boolean
			Dim SolnolorInfos As List(Of DongleInfo) = Me.GetDongleInfos
			Dim dtLicenseExpirationDateThisDongle As Date
			Dim bRegistered As Boolean

			For Each TheDongle As DongleInfo In SolnolorInfos
				If Me.SolnolorRegistered(TheDongle, dtLicenseExpirationDateThisDongle, ProgramCode) Then
					bRegistered = True
					If dtLicenseExpirationDateThisDongle > RetExpirationDate Then RetExpirationDate = dtLicenseExpirationDateThisDongle
				End If
			Next TheDongle
			Return bRegistered
		End Function

		Private Function SolnolorRegistered(ByRef TheDongle As DongleInfo, _
				ByRef RetExpirationDate As Date, _
				ByVal ProgramCode As Long _
				) As Boolean
			Dim bRegistered As Boolean
			RetExpirationDate = Nothing
			Dim arrPasswords() As String = TheDongle.Passwords
			Dim sSerialNumber As String = SolnolorSerial(TheDongle.HardwareID, ProgramCode)
			Dim lIndex As Long
			For lIndex = 0 To arrPasswords.GetUpperBound(0)
				Dim dtPasswordExpiration As Date
				If CheckPassword(sSerialNumber, arrPasswords(lIndex), dtPasswordExpiration) = CheckPasswordEnum.Success Then
					bRegistered = True
					If dtPasswordExpiration > RetExpirationDate Then RetExpirationDate = dtPasswordExpiration
				End If
			Next
			Return bRegistered
		End Function

		'*** Solnolor Temp Registration Methods ***

		Private Class DongleInfo
			Public HardwareID As Long
			Public Passwords() As String
			Public Sub New(ByVal HardwareID As Long, ByVal Passwords() As String)
				Me.HardwareID = HardwareID
				Me.Passwords = Passwords
			End Sub
		End Class

		''' <summary>Returns duration solnolor passwords cached after retrieved (or 0 for uncached)</summary>
		Private m_oDongleCacheDuration As TimeSpan
		Private m_oDongleCache As List(Of DongleInfo)
		Private m_oDongleCacheStopwatch As Stopwatch

		Private Function GetDongleInfos() As List(Of DongleInfo)

			' Cache duration
			If m_oDongleCacheDuration > TimeSpan.Zero Then

				' Cache if not cached
				If m_oDongleCache Is Nothing Then Return Me.GetDongleInfosFromDonglesAndCache

				' Return cache if not expired
				If m_oDongleCacheStopwatch.Elapsed <= m_oDongleCacheDuration Then Return m_oDongleCache
				Return Me.GetDongleInfosFromDonglesAndCache

				' No cache duration, read dongles
			Else : Return GetDongleInfosFromDongles
			End If
		End Function

		Private Function GetDongleInfosFromDongles() As List(Of DongleInfo)
			Dim oDongleInfos As New List(Of DongleInfo)

			' log on to all keys at once
			Dim colDongles As Dongle() = Dongles.LogonKeys(4029, 35433, 0, 0)

			' enumerate dongles
			For Each TheDongle As Dongle In colDongles

				' get passwords
				Dim arrPasswords() As String = SolnolorPasswords(TheDongle)

				' add to cache
				Dim oDongleInfo As New DongleInfo(TheDongle.HardwareID, arrPasswords)
				oDongleInfos.Add(oDongleInfo)
				TheDongle.LogOff()
			Next

			' return results
			Return oDongleInfos

		End Function

		Private Function GetDongleInfosFromDonglesAndCache() As List(Of DongleInfo)
			m_oDongleCache = GetDongleInfosFromDongles()
			With m_oDongleCacheStopwatch
				.Reset()
				.Start()
			End With
			Return m_oDongleCache
		End Function

		Friend ReadOnly Property ComputerSerialNumber(ByVal ProgramCode As Long) As String
			Get
				Return BuildFullSerialFromBase(SerialSourceEnum.Computer, ProgramCode, Me.GetCachedComputerSerialBase)
			End Get
		End Property

		Private Function GetCachedComputerSerialBase() As Long
			If m_lComputerSerialBase = 0 Then m_lComputerSerialBase = ComputerSerialBase
			Return m_lComputerSerialBase
		End Function
		Private ReadOnly Property ComputerSerialBase() As Long
			Get
				Dim sBIOSSerial As String = ""
				Dim oSystemInfo As HostServices.Kernel32.SYSTEM_INFO
				HostServices.Kernel32.GetSystemInfo(oSystemInfo)

				Dim lHash As Long = CInt(oSystemInfo.wProcessorRevision)
				Dim bios As ManagementClass = New ManagementClass("Win32_BIOS")
				Dim colBIOS As ManagementObjectCollection = bios.GetInstances
				For Each mbo As ManagementObject In colBIOS
					sBIOSSerial = CStr(mbo.Properties("SerialNumber").Value)
					Exit For
				Next
				sBIOSSerial = Right(Trim(sBIOSSerial), 100)

				Dim i As Long
				For i = 1 To Len(sBIOSSerial)
					Dim lLetter As Long
					lLetter = Asc(Mid(sBIOSSerial, CInt(i), 1))
					lHash = CLng(lHash + (lLetter * (10 ^ ((i - 1) Mod 12))))
					lHash = CLng(lHash Mod 10 ^ 12)
				Next i

				Return lHash

			End Get

		End Property

#End Region

#Region " Starting Registration Methods (Public)"

		Public Enum VerifyRegReturn
			Quit = 1
			Run = 2
		End Enum
		Public Function VerifyRegStartUp() As VerifyRegReturn

			'' Add a line for each used day
			LogRun()

			'' check registration status
			Dim eStatus As RegistrationStatusEnum = Me.RegistrationStatus

			'' if registered return run
			If eStatus = RegistrationStatusEnum.RegisteredUnlimited Then Return VerifyRegReturn.Run

			'' show startup form
			Dim frm As New StartUp(Me)
			ShowModal(frm)
			Dim eReturn As StartUp.UserActionEnum = CType(frm.UserAction, StartUp.UserActionEnum)
			frm.Dispose()
			Select Case eReturn
				Case StartUp.UserActionEnum.Run : Return VerifyRegReturn.Run
				Case StartUp.UserActionEnum.Quit : Return VerifyRegReturn.Quit
			End Select

		End Function

		''' <summary>Shows the registration notice while running if the program code is not registered.</summary>
		Public Function VerifyRegDuringRun(Optional ByVal LockSeconds As Long = 15, _
				Optional ByVal ProgramCode As Long = 0, _
				Optional ByVal FeaturesNotPurchasedMessages As Collection = Nothing, _
				Optional ByVal AdditionalMessage As String = "" _
				) As RegistrationStatusEnum

			'' Add a line for each used day
			LogRun()

			'' check registration status
			Dim eStatus As RegistrationStatusEnum = Me.RegistrationStatus(ProgramCode)

			'' if already showing don't show again
			If m_bInVerifyRegDuringRun Then Return eStatus

			'' if registered return
			If (eStatus = RegistrationStatusEnum.RegisteredUnlimited) _
					Or (eStatus = RegistrationStatusEnum.RegisteredLimited) _
					Then Return eStatus

			RaiseEvent VerifyRegDuringRunVisibleChanged(True)

			Me.m_bInVerifyRegDuringRun = True
			Dim oDisplayedNoticeInfos As List(Of UnlicensedNoticeInfo) = UnlicensedNoticesShow()
			Dim frm As New DuringRun(Me, LockSeconds, ProgramCode, FeaturesNotPurchasedMessages, AdditionalMessage)
			ShowModal(frm)
			frm.Dispose()
			UnlicensedNoticesHide(oDisplayedNoticeInfos)
			Me.m_bInVerifyRegDuringRun = False

			RaiseEvent VerifyRegDuringRunVisibleChanged(False)
			Return Me.RegistrationStatus(ProgramCode)

		End Function

		Public Function ProgramCodeRegistered(ByVal ProgramCode As Long) As Boolean
			Dim dtLicenseExpirationDate As Date = Me.ProgramCodeRegistrationExpiration(ProgramCode)
			If dtLicenseExpirationDate = Nothing Then Return False
			If Not CheckExpirationDate(dtLicenseExpirationDate, Now) Then Return False
			If dtLicenseExpirationDate.Year >= 9000 Then Return True
			' limited registration is not valid if the system clock was rolled back
			If Me.UsedDays < 0 Then Return False
			Return True
		End Function

		Private Function ProgramCodeRegistrationExpiration(ByVal ProgramCode As Long) As Date
			Dim dtExpiration As Date
			Dim dtLicenseExpirationDate As Date
			If Me.UnikeysRegistered(dtExpiration, ProgramCode) Then dtLicenseExpirationDate = dtExpiration
			If Me.ComputerRegistered(dtExpiration, ProgramCode) AndAlso (dtExpiration > dtLicenseExpirationDate) Then dtLicenseExpirationDate = dtExpiration
			Return dtLicenseExpirationDate
		End Function

		Public Enum RegistrationStatusEnum
			Unknown = 0
			RegisteredUnlimited = 1
			RegisteredLimited = 2
			RegistrationExpired = 3
			Unregistered = 4
		End Enum

#End Region

#Region " Feature Enable/Disable Methods (Public)"

		Public Enum FeatureStateReturn
			Enable = 1
			Disable = 0
		End Enum
		Public Function FeatureEnable(ByVal ProgramCode As Long, ByRef FeatureName As String) As FeatureStateReturn

			'' if registered return
			If Not Me.ProgramCodeRequiresOverride(ProgramCode) Then Return FeatureStateReturn.Enable

			Dim frm As New FeatureNotPurchased(Me, ProgramCode, FeatureName)
			frm.ShowDialog()
			Dim eReturn As FeatureStateReturn = CType(frm.UserAction, FeatureStateReturn)
			frm.Dispose()
			Return eReturn
		End Function

#End Region

#Region " Displaying forms (Public)"

		Public Sub ShowRegInfo()
			Dim frm As New RegInfo(Me)
			ShowModal(frm)
			frm.Dispose()
		End Sub

		Public Sub ShowEnterPass()
			Dim frm As New EnterPass(Me)
			ShowModal(frm)
			frm.Dispose()
		End Sub

		''' <summary>Shows a registration form modally. These forms end by hiding, and a modal form
		''' that hides leaves the other windows disabled under Mono, so those enabled before are enabled again.</summary>
		Private Sub ShowModal(ByVal frm As Form)
			Dim oEnabledForms As New List(Of Form)
			For Each f As Form In Application.OpenForms
				If f.Enabled Then oEnabledForms.Add(f)
			Next
			frm.ShowDialog()
			For Each f As Form In oEnabledForms
				If Not f.IsDisposed Then f.Enabled = True
			Next
		End Sub

#End Region

#Region " Unlicensed notices (Public)"

		Private m_oUnlicensedNoticeContainers As List(Of ContainerControl)
		Public Property UnlicensedNoticeContainers() As List(Of ContainerControl)
			Get
				Return m_oUnlicensedNoticeContainers
			End Get
			Set(ByVal value As List(Of ContainerControl))
				m_oUnlicensedNoticeContainers = value
			End Set
		End Property

		Private m_lUnlicensedNoticeBackColor As System.Drawing.Color
		Public Property UnlicensedNoticeBackColor() As System.Drawing.Color
			Get
				Return m_lUnlicensedNoticeBackColor
			End Get
			Set(ByVal value As System.Drawing.Color)
				m_lUnlicensedNoticeBackColor = value
			End Set
		End Property

		Private m_lUnlicensedNoticeForeColor As System.Drawing.Color
		Public Property UnlicensedNoticeForeColor() As System.Drawing.Color
			Get
				Return m_lUnlicensedNoticeForeColor
			End Get
			Set(ByVal value As System.Drawing.Color)
				m_lUnlicensedNoticeForeColor = value
			End Set
		End Property

		Private Class UnlicensedNoticeInfo
			Public Container As ContainerControl
			Public Notice As UnlicensedNotice
			Public Sub New(ByVal Container As ContainerControl, ByVal Notice As UnlicensedNotice)
				Me.Container = Container
				Me.Notice = Notice
			End Sub
		End Class

		Private Function UnlicensedNoticesShow() As List(Of UnlicensedNoticeInfo)
			Dim oUnlicensedNoticeInfos As New List(Of UnlicensedNoticeInfo)
			If m_oUnlicensedNoticeContainers IsNot Nothing Then
				For Each oContainer As ContainerControl In m_oUnlicensedNoticeContainers
					If Not oContainer.IsDisposed Then
						Dim oNotice As New UnlicensedNotice
						oNotice.Visible = False
						oNotice.BackColor = m_lUnlicensedNoticeBackColor
						oNotice.ForeColor = m_lUnlicensedNoticeForeColor
						oContainer.Controls.Add(oNotice)
						oContainer.Controls.SetChildIndex(oNotice, 0)
						oNotice.UpdateSizeStart()
						oNotice.Visible = True
						oUnlicensedNoticeInfos.Add(New UnlicensedNoticeInfo(oContainer, oNotice))
					End If
				Next
			End If
			Return oUnlicensedNoticeInfos
		End Function

		Private Sub UnlicensedNoticesHide( _
				ByVal DisplayedNoticeInfos As List(Of UnlicensedNoticeInfo) _
				)
			If DisplayedNoticeInfos Is Nothing Then Return
			For Each oNoticeInfo As UnlicensedNoticeInfo In DisplayedNoticeInfos
				With oNoticeInfo
					If Not .Container.IsDisposed Then
						.Notice.Visible = False
						.Notice.UpdateSizeEnd()
						.Container.Controls.Remove(.Notice)
						.Notice.Dispose()
					End If
				End With
			Next
		End Sub

#End Region

#Region " State Variables (Private) "

		Private m_sWebsiteURL As String
		Private m_sProgramName As String
		Private m_lProgramCode As Long
		Private m_oProgramCodes As Collection
		Private m_sProgramVersion As String
		Friend ReadOnly Property WebsiteURL() As String
			Get
				Return m_sWebsiteURL
			End Get
		End Property
		Friend ReadOnly Property ProgramName() As String
			Get
				Return m_sProgramName
			End Get
		End Property
		Friend ReadOnly Property ProgramCodePrimary() As Long
			Get
				Return m_lProgramCode
			End Get
		End Property
		Friend ReadOnly Property ProgramCodes() As Collection
			Get
				Return m_oProgramCodes
			End Get
		End Property
		Friend ReadOnly Property ProgramVersion() As String
			Get
				Return m_sProgramVersion
			End Get
		End Property
		Friend Enum TrialDurationEnum
			TrialDurationUnknown = 0
			TrialDurationUnlimited
			TrialDurationDays
			TrialDurationNone
		End Enum
		Private m_TrialDuration As TrialDurationEnum
		Private m_lTrialDurationDays As Long
		Friend ReadOnly Property TrialDuration() As TrialDurationEnum
			Get
				Return m_TrialDuration
			End Get
		End Property
		Friend ReadOnly Property TrialDurationDays() As Long
			Get
				Return m_lTrialDurationDays
			End Get
		End Property

		Private m_bInVerifyRegDuringRun As Boolean
		Private m_HideSerialReg As Boolean
		Private m_lComputerSerialBase As Long
		Private m_oIcon As Drawing.Icon
		Public Property Icon() As System.Drawing.Icon
			Get
				Return m_oIcon
			End Get
			Set(ByVal value As System.Drawing.Icon)
				m_oIcon = value
			End Set
		End Property

#End Region

#Region " Math Routines (Private)"

		Private Sub LogRun()
			If Me.UsedDays < 0 Then Exit Sub
			SaveSetting("M & D Registrations", CStr(m_lProgramCode), "LastRun", DateToString(Now))
		End Sub

		Friend Function UsedDays() As Long

			'' get first run date
			If Not GetFirstRunDate(m_FirstRunDate) Then Return -1

			'' if rolled back return negative date
			If Not LastRunDateValid() Then Return -2

			'' return now minus first run
			Return DateDiff(DateInterval.Day, m_FirstRunDate, Now)

		End Function

		Private Function GetFirstRunDate(ByRef RetDate As Date) As Boolean
			Dim sDate As String = GetSetting("M & D Registrations", CStr(m_lProgramCode), "FirstRun", "")

			'' if no first run date set now as first run
			Dim dt As Date
			If sDate = "" Then
				dt = Now
				SaveSetting("M & D Registrations", CStr(m_lProgramCode), "FirstRun", DateToString(dt))

				'' convert date string to date
			Else
				On Error GoTo ResetFirstRunDate
				dt = StringToDate(sDate)
				On Error GoTo 0

				'' if date rolled back set now as first run
				If DateRanBackwards(dt, Now) Then GoTo ResetFirstRunDate
			End If

			'' return date ok
			RetDate = dt
			Return True

			'' return bad date
ResetFirstRunDate:
			RetDate = Nothing
			Return False

		End Function

		Private Function LastRunDateValid() As Boolean

			'' get last run
			Dim sDate As String = GetSetting("M & D Registrations", CStr(m_lProgramCode), "LastRun", "")

			Dim dt As Date
			If sDate = "" Then

				'' convert date string to date
			Else
				On Error GoTo ResetLastRunDate
				dt = StringToDate(sDate)
				On Error GoTo 0

				'' if last run in the future then was rolled back
				If DateRanBackwards(dt, Now) Then GoTo ResetLastRunDate

				'' if last run before first run then was rolled back
				If m_FirstRunDate = Nothing AndAlso Not GetFirstRunDate(m_FirstRunDate) Then GoTo ResetLastRunDate
				If DateRanBackwards(m_FirstRunDate, dt) Then GoTo ResetLastRunDate

			End If

			'' return valid
			Return True

			'' return invalid
ResetLastRunDate:
			Return False

		End Function

		Private Function DateToString(ByVal TheDate As Date) As String
			Return FormatDateTime(TheDate, vbGeneralDate)
		End Function

		Private Function StringToDate(ByVal TheString As String) As Date
			Dim dtReturns As Date = Nothing
			If Date.TryParseExact(TheString, "G", Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, dtReturns) Then Return dtReturns

			' fall back to old code for earlier format

			Return CDate(TheString)
		End Function

		Private Function DateRanBackwards(ByVal DateThatShouldBeEarlier As Date, ByVal DateThatShouldBeLater As Date) As Boolean
			Return DateThatShouldBeLater.AddMinutes(1435) < DateThatShouldBeEarlier
		End Function

#End Region

#Region " Class Construction/Destruction (Private) "

		Friend Sub New()

			'' Init Collections
			m_oProgramCodes = New Collection
			m_oSiteLicenseInfos = New Collection

			'' Init Dongle Cache Stopwatch
			m_oDongleCacheStopwatch = New Stopwatch

		End Sub

		''' <summary>Sets up the registration for a program.</summary>
		''' <param name="ProgramName">Name shown on the registration forms</param>
		''' <param name="ProgramCode">Primary (highest level) program code, checked before lower codes</param>
		''' <param name="WebsiteURL">Website shown on the registration forms, or empty for none</param>
		''' <param name="ProgramVersion">Version shown on the purchase information form</param>
		Friend Sub New(ByVal ProgramName As String, ByVal ProgramCode As Long, ByVal WebsiteURL As String, ByVal ProgramVersion As String)
			Me.New()
			m_sProgramName = ProgramName
			m_lProgramCode = ProgramCode
			m_sWebsiteURL = WebsiteURL
			m_sProgramVersion = ProgramVersion
			m_oUnlicensedNoticeContainers = New List(Of ContainerControl)
			Me.AddLowerProgramCode(ProgramCode)
		End Sub

#End Region

#Region " Remote System Registration Checking "

		Public Function RemoteRegistrationCreateRequest(ByVal ProgramCode As Long) As RemoteRegistrationRequestData
			Dim oRequestData As New RemoteRegistrationRequestData
			With oRequestData
				.ProgramCode = ProgramCode
				.ComputerSerialBase = Me.GetCachedComputerSerialBase
				.CheckDateTime = Now
			End With
			Return oRequestData
		End Function

		Public Function RemoteRegistrationProcessRequest(ByVal RequestData As RemoteRegistrationRequestData) As RemoteRegistrationResponseData
			Dim oResponseData As New RemoteRegistrationResponseData
			With oResponseData
				.ProgramCode = RequestData.ProgramCode
				.ComputerSerialBase = RequestData.ComputerSerialBase
				.CheckDateTime = RequestData.CheckDateTime
				.Signature = ""
				If Me.RemoteRegistrationComputerLimitExceeded(RequestData.ComputerSerialBase) Then
					.Message = "The computer limit has been exceeded."
				ElseIf Me.ProgramCodeRegistered(RequestData.ProgramCode) Then
					.Signature = Me.RemoteRegistrationGetSignatureForRequest(RequestData)
					.Message = "This program is registered."
				Else
					.Message = "This program is not registered."
				End If
			End With
			Return oResponseData
		End Function

		''' <summary>Return true if the registration response is valid for this computer.</summary>
		''' <param name="ResponseData">Response data.</param>
		''' <param name="ProgramCode">Expected program code.</param>
		''' <param name="ErrorMessage">Error message or empty if valid.</param>
		''' <returns>True if response is valid for this computer.</returns>
		Public Function RemoteRegistrationIsResponseRegistered(ByVal ResponseData As RemoteRegistrationResponseData, ByVal ProgramCode As Long, Optional ByRef ErrorMessage As String = "") As Boolean
			Dim oTimeSpanAllowed As New TimeSpan(0, 5, 0)
			ErrorMessage = ""

			' If response to request time expired
			Dim oTimeSpanDifference As TimeSpan = Now.Subtract(ResponseData.CheckDateTime)
			oTimeSpanDifference = New TimeSpan(System.Math.Abs(oTimeSpanDifference.Ticks))
			If oTimeSpanDifference > oTimeSpanAllowed Then
				ErrorMessage = "The response is expired or not yet valid."
				Return False
			End If

			' If response to expected program code
			If ResponseData.ProgramCode <> ProgramCode Then
				ErrorMessage = "The response is not for this program."
				Return False
			End If

			' If response to this computer
			If ResponseData.ComputerSerialBase <> Me.GetCachedComputerSerialBase Then
				ErrorMessage = "The response is not for this computer."
				Return False
			End If

			' if response is not registered
			If ResponseData.Signature = "" Then
				ErrorMessage = ResponseData.Message
				Return False
			End If

			' Valid registration on other computer
			Dim sSignature As String = Me.RemoteRegistrationGetSignatureForRequest(ResponseData)
			If ResponseData.Signature <> sSignature Then
				ErrorMessage = "The response signature is incorrect."
				Return False
			End If

			Return True
		End Function

		Private Function RemoteRegistrationGetSignatureForRequest(ByVal RequestData As RemoteRegistrationRequestData) As String

			' Create HMAC-SHA1 signature key (placeholder: set the 64 byte signature key)
			Dim bytKey(63) As Byte

			'' Add values to text for signature
			Dim sBaseValues As String = ""
			With RequestData
				sBaseValues &= .ProgramCode
				sBaseValues &= .ComputerSerialBase
				sBaseValues &= .CheckDateTime.ToFileTimeUtc
			End With

			'' Add binary values for signature
			Dim oHMACSHA1 As Security.Cryptography.HMACSHA1 = New Security.Cryptography.HMACSHA1(bytKey)
			Dim bytBaseValues() As Byte = System.Text.Encoding.ASCII.GetBytes(sBaseValues)
			Dim bytSignature() As Byte = oHMACSHA1.ComputeHash(bytBaseValues)
			Dim sSignature As String = Convert.ToBase64String(bytSignature)

			' Return signature
			Return sSignature

		End Function

		Private m_oRemoteRegistrationRecentChecks As New Dictionary(Of Long, DateTime)

		Private Function RemoteRegistrationComputerLimitExceeded(ByVal ComputerSerialBase As Long) As Boolean

			' create list of computers to remove because expired
			Dim lRemove As New List(Of Long)
			For Each oItem As KeyValuePair(Of Long, DateTime) In m_oRemoteRegistrationRecentChecks
				If Now.Subtract(oItem.Value) >= New TimeSpan(0, 1, 0) Then lRemove.Add(oItem.Key)
			Next

			' remove expired computers
			For Each l As Long In lRemove
				m_oRemoteRegistrationRecentChecks.Remove(l)
			Next

			' save last check time for this computer
			m_oRemoteRegistrationRecentChecks(ComputerSerialBase) = Now

			' Check if computer limit has been exceeded, if so return no signature
			' No need to check computer already there in list because of update above
			Return m_oRemoteRegistrationRecentChecks.Count > 3

		End Function

#End Region

#Region " System Info "

		<StructLayout(LayoutKind.Sequential)> Private Structure SYSTEM_INFO
			Dim dwOemID As Integer
			Dim dwPageSize As Integer
			Dim lpMinimumApplicationAddress As Integer
			Dim lpMaximumApplicationAddress As Integer
			Dim dwActiveProcessorMask As Integer
			Dim dwNumberOfProcessors As Integer
			Dim dwProcessorType As Integer
			Dim dwAllocationGranularity As Integer
			Dim wProcessorLevel As Short
			Dim wProcessorRevision As Short
		End Structure

		<DllImport("kernel32", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> Private Shared Sub GetSystemInfo(ByRef lpSystemInfo As SYSTEM_INFO)
		End Sub

#End Region

	End Class

End Namespace
