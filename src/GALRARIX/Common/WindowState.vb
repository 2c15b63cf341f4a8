Option Explicit On

Namespace GALRARIX.Common
    ''' <summary>
    ''' A class that stores/loads window state for Forms from a registry file.
    ''' </summary>
    Friend Class WindowState

        'Variables specifying the master section key of the program.  Needed to know where in the registry it is stored
        Private m_sProgramName As String = ""
        Private m_sWindowName As String = ""

        'The forms this class can be used with.
        Private WithEvents m_oForm As Windows.Forms.Form = Nothing
        Private WithEvents m_oStretchForm As StretchForm = Nothing

        'Helper object for Full Screen
        Private m_oFullScreen As FullScreen
        'Object(s) representing what we will save.
        Private m_oWindowBounds As Rectangle = Rectangle.Empty
        Private m_Maximized As Boolean = False
        Private m_FullScreen As Boolean = False
        Private m_lDisplayMode As StretchForm.DisplayModeEnum
        Private m_HaveBounds As Boolean = False
        Private m_HaveMaximized As Boolean = False
        Private m_HaveFullScreen As Boolean = False
        Private m_HaveDisplayMode As Boolean = False
        'Variable to skip recording new values
        Private m_lSkipRecordCount As Long = 0

        'Enumeration for the type of form using the class
        Private Enum FormTypeEnum
            None
            NormalForm
            StretchForm
        End Enum
        'Object type of form using the class
        Private m_lFormType As FormTypeEnum = FormTypeEnum.None

        'Constants for registry keys
        Private Const REGISTRY_SECTION As String = "WindowState"
        Private Const SETTING_LEFT As String = "Left"
        Private Const SETTING_TOP As String = "Top"
        Private Const SETTING_WIDTH As String = "Width"
        Private Const SETTING_HEIGHT As String = "Height"
        Private Const SETTING_MAXIMIZED As String = "Maximized"
        Private Const SETTING_FULLSCREEN As String = "FullScreen"
        Private Const SETTING_DISPLAYMODE As String = "DisplayMode"

        ''' <summary>
        ''' Creates a new WindowState.
        ''' </summary>
        ''' <param name="ProgramName">The program name for the registry</param>
        ''' <param name="WindowName">The window name for the registry</param>
        ''' <param name="FormObject">The form we are working with.</param>
        Public Sub New(ByRef ProgramName As String, ByRef WindowName As String, ByRef FormObject As Form)
            m_lFormType = FormTypeEnum.NormalForm

            m_sProgramName = ProgramName
            m_sWindowName = WindowName
            m_oForm = FormObject
            ' The FullScreen helper exists only for normal forms. The full-screen members check
            ' the form type first because the helper is Nothing for a StretchForm.
            m_oFullScreen = New FullScreen(FormObject)
            ' Takes the starting state so Save has values even if no move or resize event fires
            ' before it.
            RecordCurrentState()

        End Sub

        ''' <summary>
        ''' Creates a new WindowState.
        ''' </summary>
        ''' <param name="ProgramName">The program name for the registry</param>
        ''' <param name="WindowName">The window name for the registry</param>
        ''' <param name="StretchFormObject">The stretchform we are working with.</param>
        Friend Sub New(ByRef ProgramName As String, ByRef WindowName As String, ByRef StretchFormObject As StretchForm)
            m_lFormType = FormTypeEnum.StretchForm

            m_sProgramName = ProgramName
            m_sWindowName = WindowName
            m_oStretchForm = StretchFormObject
            ' RecordCurrentState does nothing for a StretchForm. Its state is read only when Save
            ' is called.
            RecordCurrentState()

        End Sub

        ''' <summary>
        ''' Loads the WindowState and restores it to the form
        ''' </summary>
        Public Function Load() As Boolean
            'Load the settings into class variables
            If Not LoadStateToVariables() Then Return False

            'Populate from class variables to the form
            Select Case m_lFormType
                Case FormTypeEnum.NormalForm
                    LoadStateToForm()
                Case FormTypeEnum.StretchForm
                    LoadStateToStretchForm()
            End Select

            Return True

        End Function

        ''' <summary>
        ''' Loads the WindowState and restores it to class level variables
        ''' </summary>
        Private Function LoadStateToVariables() As Boolean
            Dim LoadSuccess As Boolean = True

            Dim CheckLoad As Boolean = True

            Dim TempBounds As Rectangle = Rectangle.Empty
            Dim lTop As Integer
            Dim lLeft As Integer
            Dim lWidth As Integer
            Dim lHeight As Integer
            Dim bMaximized As Boolean
            Dim bFullScreen As Boolean
            Dim lDisplayMode As StretchForm.DisplayModeEnum

            'Get the left top width height
            If Not LoadIntegerFromRegistry(SETTING_LEFT, lLeft) Then CheckLoad = False
            If Not LoadIntegerFromRegistry(SETTING_TOP, lTop) Then CheckLoad = False
            If Not LoadIntegerFromRegistry(SETTING_WIDTH, lWidth) Then CheckLoad = False
            'Width must be greater than 0
            If lWidth <= 0 Then CheckLoad = False
            ' A StretchForm stores no height, so its rectangle keeps Height 0 and ScaleToWidth
            ' sets its size.
            If m_lFormType = FormTypeEnum.NormalForm Then
                If Not LoadIntegerFromRegistry(SETTING_HEIGHT, lHeight) Then CheckLoad = False
                'Height must be greater than 0
                If lHeight <= 0 Then CheckLoad = False
            End If
            'Wrap them into a rectangle
            If CheckLoad Then
                TempBounds = New Rectangle(lLeft, lTop, lWidth, lHeight)
                TempBounds = EnsureBoundsOnScreen(TempBounds)
            Else
                LoadSuccess = False
            End If

            If m_lFormType = FormTypeEnum.NormalForm Then
                If Not LoadBooleanFromRegistry(SETTING_MAXIMIZED, bMaximized) Then LoadSuccess = False
                If Not LoadBooleanFromRegistry(SETTING_FULLSCREEN, bFullScreen) Then LoadSuccess = False
            End If

            If m_lFormType = FormTypeEnum.StretchForm Then
                If Not LoadIntegerFromRegistry(SETTING_DISPLAYMODE, lDisplayMode) Then LoadSuccess = False
            End If

            'If we were succesful so far, store the values permanently
            If LoadSuccess Then
                m_oWindowBounds = TempBounds
                m_Maximized = bMaximized
                m_FullScreen = bFullScreen
                m_lDisplayMode = lDisplayMode
            End If

            'All done, return
            Return LoadSuccess

        End Function

        ''' <summary>
        ''' Loads the registry setting and converts to an integer
        ''' </summary>
        Private Function LoadIntegerFromRegistry(ByRef SettingName As String, ByRef SettingValueReturn As Integer) As Boolean
            'Load the setting
            Dim sFromReg As String = LoadRegistrySetting(SettingName)
            ' An empty string means the setting is missing, or the program or window name is
            ' empty.
            If sFromReg = "" Then
                SettingValueReturn = 0
                Return False
            End If
            'Convert to an integer
            If Not Integer.TryParse(sFromReg, SettingValueReturn) Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Loads the registry setting and converts to a Boolean
        ''' </summary>
        Private Function LoadBooleanFromRegistry(ByRef SettingName As String, ByRef SettingValueReturn As Boolean) As Boolean
            'Load the setting
            Dim sFromReg As String = LoadRegistrySetting(SettingName)
            If sFromReg = "" Then
                SettingValueReturn = False
                Return False
            End If
            'Convert to a boolean
            If Not Boolean.TryParse(sFromReg, SettingValueReturn) Then Return False

            Return True
        End Function

        ''' <summary>
        ''' Ensures the the form are at least on the visible screen
        ''' </summary>
        ''' <param name="CurrentBounds">The current bounds of the form</param>
        Private Function EnsureBoundsOnScreen(ByRef CurrentBounds As Rectangle) As Rectangle
            Dim tmpBounds As Rectangle = CurrentBounds
            Dim vScreen As Rectangle = SystemInformation.VirtualScreen
            'If the right edge is past the right edge of the screen set the x to screen right minus forms width
            If tmpBounds.Right > vScreen.Right Then tmpBounds.X = vScreen.Right - tmpBounds.Width
            'If the bottom edge is past the bottom edge of the screen set the y to screen bottom minus forms height
            If tmpBounds.Bottom > vScreen.Bottom Then tmpBounds.Y = vScreen.Bottom - tmpBounds.Height
            'If the left edge is to the left of the screen set it to screen left
            If tmpBounds.Left < vScreen.Left Then tmpBounds.X = vScreen.X
            'If the top edge is above the screen
            If tmpBounds.Top < vScreen.Top Then tmpBounds.Y = vScreen.Y
            'If the width is bigger than the screen area we want to use the screen width
            If tmpBounds.Width > vScreen.Width Then tmpBounds.Width = vScreen.Width
            'If the height is bigger than the screen area we want to use the screen height
            If tmpBounds.Height > vScreen.Height Then tmpBounds.Height = vScreen.Height

            Return tmpBounds
        End Function

        Private Sub LoadStateToForm()

            SkipRecordStart()

            'Restore the window size to normal before anything else
            'Set changes window size completely and does not trigger a bounds changed event
            If m_oForm.WindowState <> Windows.Forms.FormWindowState.Normal Then
                m_oForm.WindowState = Windows.Forms.FormWindowState.Normal
            End If
            'Set the form bounds next
            m_oForm.Bounds = m_oWindowBounds
            'Set the form to maximized if necessary
            If m_Maximized Then
                m_oForm.WindowState = Windows.Forms.FormWindowState.Maximized
            End If
            'Finally, set the form to fullscreen
            m_oFullScreen.IsFullScreen = m_FullScreen

            'Show that we have a value loaded
            m_HaveBounds = True
            m_HaveMaximized = True
            m_HaveFullScreen = True

            SkipRecordStop()
        End Sub
        Private Sub LoadStateToStretchForm()

            SkipRecordStart()

            'Restore to floating so that the stretch is right
            If m_oStretchForm.DisplayMode <> StretchForm.DisplayModeEnum.Floating Then
                ' Floating is set before the location and width. The saved docking mode is applied
                ' last, on top of the restored floating size.
                m_oStretchForm.DisplayMode = StretchForm.DisplayModeEnum.Floating
            End If
            'Set the location
            m_oStretchForm.Location = m_oWindowBounds.Location
            'Scale to the width
            m_oStretchForm.ScaleToWidth(m_oWindowBounds.Width)
            'Restore the display mode if necessary
            If m_lDisplayMode <> StretchForm.DisplayModeEnum.Floating Then
                m_oStretchForm.DisplayMode = m_lDisplayMode
            End If
            'Show that we have a value loaded
            m_HaveBounds = True
            m_HaveDisplayMode = True

            SkipRecordStop()
        End Sub

        ''' <summary>
        ''' Saves the state of the form to the registry
        ''' </summary>
        Public Function Save() As Boolean
            'Save the state from the form back into the class variables
            If Not SaveStateFromForm() Then Return False

            'Save the state from the class variables to the registry
            Return SaveStateFromVariables()
        End Function

        ''' <summary>
        ''' Loads the form's current state into the class variables
        ''' </summary>
        Private Function SaveStateFromForm() As Boolean
            ' A normal form's values are kept current by the event handlers, so nothing is read
            ' here. A StretchForm is read from the form directly.
            If m_lFormType = FormTypeEnum.StretchForm Then
                m_oWindowBounds = m_oStretchForm.Bounds
                m_HaveBounds = True
                m_lDisplayMode = m_oStretchForm.DisplayMode
                m_HaveDisplayMode = True
            End If
            Return True
        End Function


        ''' <summary>
        ''' Saves the requested value to the registry
        ''' </summary>
        ''' <returns>True if succesful</returns>
        Private Function SaveStateFromVariables() As Boolean

            'I know that you can make this block beautiful by checking enumerations, nesting, and exiting the block
            'However, this is more clear...

            'Make sure we have everything to save.
            If Not m_HaveBounds Then Return False
            If m_lFormType = FormTypeEnum.NormalForm Then
                If Not m_HaveMaximized Then Return False
                If Not m_HaveFullScreen Then Return False
            End If
            If m_lFormType = FormTypeEnum.StretchForm Then
                If Not m_HaveDisplayMode Then Return False
            End If

            If Not SaveRegistrySetting(SETTING_LEFT, m_oWindowBounds.Left) Then Return False
            If Not SaveRegistrySetting(SETTING_TOP, m_oWindowBounds.Top) Then Return False
            If Not SaveRegistrySetting(SETTING_WIDTH, m_oWindowBounds.Width) Then Return False
            If m_lFormType = FormTypeEnum.NormalForm Then
                If Not SaveRegistrySetting(SETTING_HEIGHT, m_oWindowBounds.Height) Then Return False
            End If
            If m_lFormType = FormTypeEnum.NormalForm Then
                If Not SaveRegistrySetting(SETTING_MAXIMIZED, m_Maximized.ToString()) Then Return False
                If Not SaveRegistrySetting(SETTING_FULLSCREEN, m_FullScreen.ToString()) Then Return False
            End If
            If m_lFormType = FormTypeEnum.StretchForm Then
                ' Stored as its integer value and read back by LoadIntegerFromRegistry.
                If Not SaveRegistrySetting(SETTING_DISPLAYMODE, CInt(m_lDisplayMode)) Then Return False
            End If

            Return True

        End Function

        ''' <summary>
        ''' Loads a setting from the registry.  
        ''' </summary>
        ''' <param name="SettingName">The name of the setting to read, relative to the program. </param>
        ''' <returns>The value of the setting or String.Empty if not found</returns>
        ''' <remarks>Returns blank here, unlike others</remarks>
        Private Function LoadRegistrySetting(ByRef SettingName As String) As String
            If m_sProgramName = "" Then Return ""
            If m_sWindowName = "" Then Return ""
            ' GetSetting and SaveSetting read and write the current user's Visual Basic program
            ' settings area in the registry.
            Return GetSetting( _
                m_sProgramName, _
                REGISTRY_SECTION, _
                GetRegistrySettingKey(SettingName), _
                "")
        End Function

        ''' <summary>
        ''' Saves a Setting into the Registry assigned to this program
        ''' </summary>
        ''' <param name="SettingName">The setting to be saved</param>
        ''' <param name="SettingValue">The value of the setting to be saved</param>
        Private Function SaveRegistrySetting(ByRef SettingName As String, ByVal SettingValue As String) As Boolean
            If m_sProgramName = "" Then Return False
            If m_sWindowName = "" Then Return False
            SaveSetting( _
                m_sProgramName, _
                REGISTRY_SECTION, _
                GetRegistrySettingKey(SettingName), _
                SettingValue)
            Return True

        End Function

        ''' <summary>
        ''' Gets a setting key for the registry
        ''' </summary>
        Private Function GetRegistrySettingKey(ByRef SettingName As String) As String
            ' Example: window name "Main" and setting "Left" give the key "Main-Left" in the
            ' "WindowState" section of the program's settings.
            Return m_sWindowName & "-" & SettingName
        End Function

        ''' <summary>
        ''' Gets or sets the current window state and applies it to the form
        ''' </summary>
        ''' <value>True if we are in fullscreen</value>
        Public Property IsFullScreen() As Boolean
            Get
                If m_lFormType <> FormTypeEnum.NormalForm Then Return False
                Return m_oFullScreen.IsFullScreen
            End Get
            Set(ByVal Value As Boolean)
                If m_lFormType <> FormTypeEnum.NormalForm Then Exit Property

                SkipRecordStart()
                m_oFullScreen.IsFullScreen = Value
                SkipRecordStop()

                ' Called after the skip count is back to zero, so the new full-screen state is
                ' recorded exactly once.
                RecordCurrentState()

            End Set
        End Property

        ''' <summary>
        '''  Switches between full screen and normal
        ''' </summary>
        Public Sub FlipFullScreen()
            If m_lFormType <> FormTypeEnum.NormalForm Then Exit Sub

            SkipRecordStart()
            m_oFullScreen.FlipState()
            SkipRecordStop()

            RecordCurrentState()

        End Sub

#Region " Record Current State "
        'Keep track of whether we want to skip recording the current state.
        'This will happen when the form returns to normal from full screen.
        'Should be called just before changing the window state
        Private Sub SkipRecordStart()
            m_lSkipRecordCount += 1
        End Sub
        'Should be called after changing the window state
        Private Sub SkipRecordStop()
            m_lSkipRecordCount -= 1
        End Sub

        ''' <summary>
        ''' Save the current state into the state variables we will save.
        ''' </summary>
        Private Sub RecordCurrentState()
            If m_lFormType <> FormTypeEnum.NormalForm Then Exit Sub

            ' The class changes the window itself while loading and toggling full screen, and
            ' those changes raise the same events as user moves. While the count is above zero
            ' they are not recorded. Every SkipRecordStart must be matched by a SkipRecordStop, or
            ' recording stays off for the life of this object.
            If m_lSkipRecordCount > 0 Then Exit Sub
            'Minimized states should not be recorded
            If m_oForm.WindowState = Windows.Forms.FormWindowState.Minimized Then Exit Sub
            'If we are in Normal window state, record the bounds
            If m_oForm.WindowState = Windows.Forms.FormWindowState.Normal AndAlso Not m_oFullScreen.IsFullScreen Then
                ' Bounds are taken only in the Normal state out of full screen (under Mono a full-screen
                ' window stays Normal), so a maximized or full-screen size never replaces the size the
                ' window goes back to.
                m_oWindowBounds = m_oForm.Bounds
                m_HaveBounds = True
            End If

            'If we are not full screen, record maximized state
            If Not m_oFullScreen.IsFullScreen Then
                m_Maximized = (m_oForm.WindowState = Windows.Forms.FormWindowState.Maximized)
                m_HaveMaximized = True
            End If

            'Record if our form is full screen.
            m_FullScreen = m_oFullScreen.IsFullScreen
            m_HaveFullScreen = True

        End Sub

        ''' <summary>
        ''' The move and resize events keep the recorded state current as the user changes the
        ''' window.
        ''' </summary>
        Private Sub m_oForm_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oForm.LocationChanged
            RecordCurrentState()
        End Sub

        Private Sub m_oForm_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oForm.ResizeBegin

        End Sub

        Private Sub m_oForm_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oForm.ResizeEnd
            RecordCurrentState()
        End Sub

        Private Sub m_oForm_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_oForm.SizeChanged
            RecordCurrentState()
        End Sub

#End Region


    End Class
End Namespace
