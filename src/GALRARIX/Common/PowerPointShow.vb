' Embeds a PowerPoint slide show inside a Windows Forms control by driving PowerPoint through COM
' interop and moving its windows with Win32 calls. Setting a path closes any current show and
' opens the file as a looping windowed show. The show window is then moved into the container
' panel, its frame is stripped, and it is sized to fill the control, while Running switches it
' between playing and paused. The background-thread variants share m_oShowLock and use Invoke to
' send UI updates and events back to the control's thread. Keyboard focus is saved before each
' PowerPoint call that may take it and restored afterwards.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security
Imports System.Threading

Namespace GALRARIX.Common
Partial Class PowerPointShow
    Implements CommonInterfaces.ISkipChildControls

    ''' <summary>
    ''' Created lazily by InitializePptApp and reused for later shows until CloseApp quits it and
    ''' sets it to Nothing.
    ''' </summary>
    Private m_oPptApp As Microsoft.Office.Interop.PowerPoint.Application
    ''' <summary>
    ''' The live slide show window; Nothing means no show, and each show-dependent member checks
    ''' this before touching it.
    ''' </summary>
    Private m_oPptWindow As Microsoft.Office.Interop.PowerPoint.SlideShowWindow
    ''' <summary>
    ''' Parents returned by SetParent when reparenting, so CloseApp and CloseShow can give the
    ''' windows back to them.
    ''' </summary>
    Private m_lPrevParentApp As IntPtr
    Private m_lPrevParentWindow As IntPtr
    ''' <summary>
    ''' Panel handle that PowerPoint's windows are reparented into; SetupControl sets it and must
    ''' run before any show opens.
    ''' </summary>
    Private m_lPptContainerHandle As IntPtr
    ''' <summary>
    ''' Window that had keyboard focus, saved by InputWindowRecord and given focus again by
    ''' InputWindowRestore.
    ''' </summary>
    Private m_lInputHwnd As IntPtr
    ''' <summary>
    ''' Cleared to empty when opening fails or PowerPoint quits, so a later call with the same path
    ''' is not skipped as unchanged.
    ''' </summary>
    Private m_sSlideShowPath As String
    ''' <summary>
    ''' Desired play state; SetRunningState applies it to the current show and to each new show.
    ''' </summary>
    Private m_Running
    ''' <summary>
    ''' Taken only by the background-thread path change and reload, so two such operations cannot
    ''' overlap.
    ''' </summary>
    Private ReadOnly m_oShowLock As New Object

#Region "Declarations"
    Public ReadOnly HWND_BOTTOM As IntPtr
    Public ReadOnly HWND_NOTOPMOST As IntPtr
    Public ReadOnly HWND_TOP As IntPtr
    Public ReadOnly HWND_TOPMOST As IntPtr

    <DllImport("User32", ExactSpelling:=True, CharSet:=CharSet.Auto, SetLastError:=False)> _
    Private Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndParent As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As SetWindowPosFlags) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=False)> _
    Private Shared Function GetClientRect(ByVal hWnd As IntPtr, ByRef lpRECT As RECT) As Integer
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function ClientToScreen(ByVal hWnd As IntPtr, ByRef lpPoint As POINT) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
    End Function

    ''' <summary>
    ''' Same field order as the Win32 RECT (left, top, right, bottom) so it can be passed ByRef to
    ''' GetClientRect and GetWindowRect; Width and Height are computed from the edges.
    ''' </summary>
    Private Structure RECT
        Public Sub New(ByVal Rectangle As System.Drawing.Rectangle)
            Me.New(Rectangle.Left, Rectangle.Top, Rectangle.Right, Rectangle.Bottom)
        End Sub
        Public Sub New(ByVal Left As Integer, ByVal Top As Integer, ByVal Right As Integer, ByVal Bottom As Integer)
            _Left = Left
            _Top = Top
            _Right = Right
            _Bottom = Bottom
        End Sub
        Public Property X() As Integer
            Get
                Return _Left
            End Get
            Set(ByVal value As Integer)
                ' X moves the rectangle and keeps its width: with Left 10 and Right 50, setting X
                ' to 30 gives Right 70.
                _Right = (_Right - _Left) + value
                _Left = value
            End Set
        End Property
        Private _Left As Integer

        Public Property Y() As Integer
            Get
                Return _Top
            End Get
            Set(ByVal value As Integer)
                _Bottom = (_Bottom - _Top) + value
                _Top = value
            End Set
        End Property
        Public Property Left() As Integer
            Get
                Return _Left
            End Get
            Set(ByVal value As Integer)
                _Left = value
            End Set
        End Property
        Public Property Top() As Integer
            Get
                Return _Top
            End Get
            Set(ByVal value As Integer)
                _Top = value
            End Set
        End Property
        Private _Top As Integer
        Public Property Right() As Integer
            Get
                Return _Right
            End Get
            Set(ByVal value As Integer)
                _Right = value
            End Set
        End Property
        Private _Right As Integer
        Public Property Bottom() As Integer
            Get
                Return _Bottom
            End Get
            Set(ByVal value As Integer)
                _Bottom = value
            End Set
        End Property
        Private _Bottom As Integer
        Public Property Height() As Integer
            Get
                Return _Bottom - _Top
            End Get
            Set(ByVal value As Integer)
                _Bottom = value + _Top
            End Set
        End Property
        Public Property Width() As Integer
            Get
                Return _Right - _Left
            End Get
            Set(ByVal value As Integer)
                _Right = value + _Left
            End Set
        End Property
        Public Property Location() As POINT
            Get
                Return New POINT(Me.Left, Me.Top)
            End Get
            Set(ByVal value As POINT)
                ' Right and Bottom are shifted first because they need the old Left and Top
                ' values, which are overwritten next.
                _Right = _Right - _Left + value.X
                _Bottom = _Bottom - _Top + value.Y
                _Left = value.X
                _Top = value.Y
            End Set
        End Property
        Public Property Size() As System.Drawing.Size
            Get
                Return New System.Drawing.Size(Me.Width, Me.Height)
            End Get
            Set(ByVal value As System.Drawing.Size)
                ' Size keeps the top-left corner fixed and moves only Right and Bottom.
                _Right = value.Width + _Left
                _Bottom = value.Height + _Top
            End Set
        End Property
        Public Overloads Shared Widening Operator CType(ByVal Rectangle As RECT) As System.Drawing.Rectangle
            Return New System.Drawing.Rectangle(Rectangle.Left, Rectangle.Top, Rectangle.Width, Rectangle.Height)
        End Operator
        Public Overloads Shared Widening Operator CType(ByVal Rectangle As System.Drawing.Rectangle) As RECT
            Return New RECT(Rectangle.Left, Rectangle.Top, Rectangle.Right, Rectangle.Bottom)
        End Operator
        Public Overloads Shared Operator =(ByVal Rectangle1 As RECT, ByVal Rectangle2 As RECT) As Boolean
            Return Rectangle1.Equals(Rectangle2)
        End Operator
        Public Overloads Shared Operator <>(ByVal Rectangle1 As RECT, ByVal Rectangle2 As RECT) As Boolean
            Return Not Rectangle1.Equals(Rectangle2)
        End Operator
        Public Overrides Function ToString() As String
            Return "{Left: " & _Left & "; " & "Top: " & _Top & "; Right: " & _Right & "; Bottom: " & _Bottom & "}"
        End Function
        Public Overloads Function Equals(ByVal Rectangle As RECT) As Boolean
            Return Rectangle.Left = _Left AndAlso Rectangle.Top = _Top AndAlso Rectangle.Right = _Right AndAlso Rectangle.Bottom = _Bottom
        End Function
        ''' <summary>
        ''' A System.Drawing.Rectangle is compared by its edges; any other type compares unequal.
        ''' </summary>
        Public Overloads Overrides Function Equals(ByVal [Object] As Object) As Boolean
            If TypeOf [Object] Is RECT Then
                Return Equals(DirectCast([Object], RECT))
            ElseIf TypeOf [Object] Is Rectangle Then
                Return Equals(New RECT(DirectCast([Object], Rectangle)))
            End If
            Return False
        End Function
    End Structure

    Private Structure POINT
        Public Sub New(ByVal X As Integer, ByVal Y As Integer)
            Me.X = X
            Me.Y = Y
        End Sub
        Public X As Integer
        Public Y As Integer
    End Structure
    ''' <summary>
    ''' Layout for GetGUIThreadInfo; cbSize has to hold the structure size before the call.
    ''' </summary>
    Private Structure GUITHREADINFO
        Public cbSize As Integer
        Public flags As Integer
        Public hwndActive As IntPtr
        Public hwndFocus As IntPtr
        Public hwndCapture As IntPtr
        Public hwndMenuOwner As IntPtr
        Public hwndMoveSize As IntPtr
        Public hwndCaret As IntPtr
        Public rcCaret As RECT
    End Structure

    <DllImport("user32.dll")> _
    Private Shared Function GetGUIThreadInfo(ByVal idThread As Integer, ByRef lpgui As GUITHREADINFO) As Boolean
    End Function

    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function SetFocus(ByVal hwnd As IntPtr) As IntPtr
    End Function
#End Region

#Region "Constants"
    Public WM_SYSCOMMAND As Integer

    ''' <summary>
    ''' Values match the Win32 SWP_ flags; some names share a value, such as DrawFrame and
    ''' FrameChanged.
    ''' </summary>
    <Flags()> _
    Public Enum SetWindowPosFlags As UInteger
        SynchronousWindowPosition = &H4000
        DeferErase = &H2000
        DrawFrame = &H20
        FrameChanged = &H20
        HideWindow = &H80
        DoNotActivate = &H10
        DoNotCopyBits = &H100
        IgnoreMove = &H2
        DoNotChangeOwnerZOrder = &H200
        DoNotRedraw = &H8
        DoNotReposition = &H200
        DoNotSendChangingEvent = &H400
        IgnoreResize = &H1
        IgnoreZOrder = &H4
        ShowWindow = &H40
    End Enum

    <Flags()> _
    Public Enum WindowStyles As Long
        Todo1 = &H2
        Todo2 = &H800
        Todo3 = &H8000
        WS_OVERLAPPED = &H0
        WS_POPUP = &H80000000L
        WS_CHILD = &H40000000
        WS_MINIMIZE = &H20000000
        WS_VISIBLE = &H10000000
        WS_DISABLED = &H8000000
        WS_CLIPSIBLINGS = &H4000000
        WS_CLIPCHILDREN = &H2000000
        WS_MAXIMIZE = &H1000000
        WS_BORDER = &H800000
        WS_DLGFRAME = &H400000
        WS_VSCROLL = &H200000
        WS_HSCROLL = &H100000
        WS_SYSMENU = &H80000
        WS_THICKFRAME = &H40000
        WS_GROUP = &H20000
        WS_TABSTOP = &H10000
        WS_MINIMIZEBOX = &H20000
        WS_MAXIMIZEBOX = &H10000
        ''' <summary>
        ''' WS_CAPTION is border plus dialog frame; SetupShowWindow clears it together with the
        ''' single frame bits.
        ''' </summary>
        WS_CAPTION = WS_BORDER Or WS_DLGFRAME
        WS_TILED = WS_OVERLAPPED
        WS_ICONIC = WS_MINIMIZE
        WS_SIZEBOX = WS_THICKFRAME
        WS_TILEDWINDOW = WS_OVERLAPPEDWINDOW
        WS_OVERLAPPEDWINDOW = WS_OVERLAPPED Or WS_CAPTION Or WS_SYSMENU Or WS_THICKFRAME Or WS_MINIMIZEBOX Or WS_MAXIMIZEBOX
        WS_POPUPWINDOW = WS_POPUP Or WS_BORDER Or WS_SYSMENU
        WS_CHILDWINDOW = WS_CHILD
        WS_EX_DLGMODALFRAME = &H1
        WS_EX_NOPARENTNOTIFY = &H4
        WS_EX_TOPMOST = &H8
        WS_EX_ACCEPTFILES = &H10
        WS_EX_TRANSPARENT = &H20
        WS_EX_MDICHILD = &H40
        WS_EX_TOOLWINDOW = &H80
        WS_EX_WINDOWEDGE = &H100
        WS_EX_CLIENTEDGE = &H200
        WS_EX_CONTEXTHELP = &H400
        WS_EX_RIGHT = &H1000
        WS_EX_LEFT = &H0
        WS_EX_RTLREADING = &H2000
        WS_EX_LTRREADING = &H0
        WS_EX_LEFTSCROLLBAR = &H4000
        WS_EX_RIGHTSCROLLBAR = &H0
        WS_EX_CONTROLPARENT = &H10000
        WS_EX_STATICEDGE = &H20000
        WS_EX_APPWINDOW = &H40000
        WS_EX_OVERLAPPEDWINDOW = WS_EX_WINDOWEDGE Or WS_EX_CLIENTEDGE
        WS_EX_PALETTEWINDOW = WS_EX_WINDOWEDGE Or WS_EX_TOOLWINDOW Or WS_EX_TOPMOST
        WS_EX_LAYERED = &H80000
        WS_EX_NOINHERITLAYOUT = &H100000
        WS_EX_LAYOUTRTL = &H400000
        WS_EX_COMPOSITED = &H2000000
        WS_EX_NOACTIVATE = &H8000000
    End Enum

    Public Enum SysCommands As Integer
        SC_SIZE = &HF000
        SC_MOVE = &HF010
        SC_MINIMIZE = &HF020
        SC_MAXIMIZE = &HF030
        SC_NEXTWINDOW = &HF040
        SC_PREVWINDOW = &HF050
        SC_CLOSE = &HF060
        SC_VSCROLL = &HF070
        SC_HSCROLL = &HF080
        SC_MOUSEMENU = &HF090
        SC_KEYMENU = &HF100
        SC_ARRANGE = &HF110
        SC_RESTORE = &HF120
        SC_TASKLIST = &HF130
        SC_SCREENSAVE = &HF140
        SC_HOTKEY = &HF150
        SC_DEFAULT = &HF160
        SC_MONITORPOWER = &HF170
        SC_CONTEXTHELP = &HF180
        SC_SEPARATOR = &HF00F
        SCF_ISSECURE = &H1
        SC_ZOOM = SC_MAXIMIZE
    End Enum

#End Region

#Region "Properties"
    ''' <summary>
    ''' Raised on the UI thread after every path change that reaches CloseInitializeShow, even when
    ''' opening the file failed.
    ''' </summary>
    Public Event SlideShowPathSet(ByVal sender As Object, ByVal e As System.EventArgs)
    Public ReadOnly Property SlideShowPath() As String
        Get
            Return m_sSlideShowPath
        End Get
    End Property
    ''' <summary>
    ''' Runs on the calling thread; does nothing if PowerPoint is not registered or the path is
    ''' unchanged.
    ''' </summary>
    Public Sub SetSlideShowPath(ByVal Path As String)
        If Not IsPowerPointInstalledAndUpdateControl() Then Exit Sub
        If Path = m_sSlideShowPath Then Exit Sub
        m_sSlideShowPath = Path
        CloseInitializeShow()
    End Sub
    ''' <summary>
    ''' The checks run on the caller's thread, so the not-installed label updates at once. The field
    ''' is set before the worker starts, so SlideShowPath already reports the new path while the old
    ''' show may still be visible.
    ''' </summary>
    Public Sub SetSlideShowPathAsync(ByVal Path As String)
        If Not IsPowerPointInstalledAndUpdateControl() Then Exit Sub
        If Path = m_sSlideShowPath Then Exit Sub
        m_sSlideShowPath = Path
        Dim Thread As New Thread(AddressOf CloseInitializeShowLocked)
        Thread.Start()
    End Sub
    Private Sub CloseInitializeShowLocked()
        SyncLock m_oShowLock
            CloseInitializeShow()
        End SyncLock
    End Sub
    ''' <summary>
    ''' The old show has to be closed and its window handed back before the new one is reparented
    ''' into the panel. The event goes through Invoke so handlers run on the UI thread even when
    ''' this runs on a worker.
    ''' </summary>
    Private Sub CloseInitializeShow()
        CloseShow()
        InitializeShow()
        Me.Invoke(New RaiseSlideShowPathSetDelegate(AddressOf RaiseSlideShowPathSet))
    End Sub
    Private Delegate Sub RaiseSlideShowPathSetDelegate()
    Private Sub RaiseSlideShowPathSet()
        RaiseEvent SlideShowPathSet(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Setting the current value does nothing; otherwise the state goes to the live show, or is
    ''' kept until InitializeShow starts the next one.
    ''' </summary>
    Public Property Running() As Boolean
        Get
            Return m_Running
        End Get
        Set(ByVal value As Boolean)
            If value = m_Running Then Exit Property
            m_Running = value
            SetRunningState()
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 when there is no show or the COM call throws.
    ''' </summary>
    Public ReadOnly Property SlideCount() As Integer
        Get
            If m_oPptWindow Is Nothing Then Return 0
            Try
                Return m_oPptWindow.Presentation.Slides.Count
            Catch ex As Exception

            End Try
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 under the same conditions as SlideCount.
    ''' </summary>
    Public ReadOnly Property SlideNumber() As Integer
        Get
            If m_oPptWindow Is Nothing Then Return 0
            Try
                Return m_oPptWindow.View.CurrentShowPosition
            Catch ex As Exception

            End Try
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Indices outside 1..SlideCount are ignored: with 5 slides, 0 and 6 do nothing. After the jump
    ''' the Running setting is applied again.
    ''' </summary>
    Public Sub SetSlideNumber(ByVal Index As Integer)
        If m_oPptWindow Is Nothing Then Exit Sub
        If Index > 0 AndAlso Index <= SlideCount Then
            Try
                m_oPptWindow.View.GotoSlide(Index, Microsoft.Office.Core.MsoTriState.msoTrue)
            Catch ex As Exception

            End Try
            SetRunningState()
        End If
    End Sub

    ''' <summary>
    ''' Raised on the UI thread at the end of every reload.
    ''' </summary>
    Public Event ReloadComplete(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Overloads Sub QuitPowerPoint()
        CloseApp()
    End Sub
    Public Overloads Sub Reload()
        ReloadInternal()
    End Sub
    ''' <summary>
    ''' The whole reload, including reopening the file, runs on a new thread under m_oShowLock.
    ''' </summary>
    Public Sub ReloadAsync()
        Dim Thread = New Thread(AddressOf ReloadInternalLocked)
        Thread.Start()
    End Sub
    Private Sub ReloadInternalLocked()
        SyncLock m_oShowLock
            ReloadInternal()
        End SyncLock
    End Sub
    ''' <summary>
    ''' Slide and path are read before QuitPowerPoint because CloseApp clears m_sSlideShowPath. The
    ''' same file is then reopened in a new PowerPoint instance and moved to the saved slide. With
    ''' an empty path, SetSlideShowPath sees no change and exits, so SlideShowPathSet is not raised
    ''' and no show opens.
    ''' </summary>
    Private Sub ReloadInternal()
        Dim CurrentSlide = SlideNumber
        Dim CurrentPath = SlideShowPath
        QuitPowerPoint()
        SetSlideShowPath(CurrentPath)
        SetSlideNumber(CurrentSlide)
        Me.Invoke(New RaiseReloadCompleteDelegate(AddressOf RaiseReloadComplete))
    End Sub
    Private Delegate Sub RaiseReloadCompleteDelegate()
    Private Sub RaiseReloadComplete()
        RaiseEvent ReloadComplete(Me, New System.EventArgs)
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Creates PowerPoint only once, saving and restoring focus around startup, and reparents its
    ''' main window into the panel. Errors are swallowed, so m_oPptApp may be set even if
    ''' reparenting failed.
    ''' </summary>
    Private Sub InitializePptApp()
        If Not m_oPptApp Is Nothing Then Exit Sub
        Try
            m_oPptApp = New Microsoft.Office.Interop.PowerPoint.Application
            InputWindowRecord()
            m_lPrevParentApp = SetParent(m_oPptApp.HWND, m_lPptContainerHandle)
            InputWindowRestore()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closes the show first, then hands back the main window, closes every open presentation and
    ''' quits. m_oPptApp is cleared even if those COM calls throw, so the next InitializeShow starts
    ''' a new instance.
    ''' </summary>
    Private Sub CloseApp()
        CloseShow()
        If m_oPptApp Is Nothing Then Exit Sub
        InputWindowRecord()
        Try
            SetParent(m_oPptApp.HWND, m_lPrevParentApp)
            For Each Presentation As Microsoft.Office.Interop.PowerPoint.Presentation In m_oPptApp.Presentations
                Presentation.Close()
            Next
            m_oPptApp.Quit()
        Catch ex As Exception

        End Try
        m_oPptApp = Nothing
        InputWindowRestore()
        m_sSlideShowPath = ""
    End Sub
    ''' <summary>
    ''' Returns silently if the file does not exist, leaving the panel hidden.
    ''' </summary>
    Private Sub InitializeShow()
        If Not My.Computer.FileSystem.FileExists(m_sSlideShowPath) Then Exit Sub
        InitializePptApp()
        Try
            ' The three msoFalse arguments open the file as not read-only, not untitled and
            ' without an editing window.
            Dim oPresentation = m_oPptApp.Presentations.Open( _
                m_sSlideShowPath, _
                Microsoft.Office.Core.MsoTriState.msoFalse, _
                Microsoft.Office.Core.MsoTriState.msoFalse, _
                Microsoft.Office.Core.MsoTriState.msoFalse)
            ' Slide timings, looping and a windowed show without a scrollbar let the show play
            ' unattended in a plain window that can be reparented.
            oPresentation.SlideShowSettings.AdvanceMode = Microsoft.Office.Interop.PowerPoint.PpSlideShowAdvanceMode.ppSlideShowUseSlideTimings
            oPresentation.SlideShowSettings.LoopUntilStopped = Microsoft.Office.Core.MsoTriState.msoTrue
            oPresentation.SlideShowSettings.ShowType = Microsoft.Office.Interop.PowerPoint.PpSlideShowType.ppShowTypeWindow
            oPresentation.SlideShowSettings.ShowScrollbar = Microsoft.Office.Core.MsoTriState.msoFalse
            InputWindowRecord()
            ' Run returns the show window, and its state is set at once so a paused control does
            ' not let it advance.
            m_oPptWindow = oPresentation.SlideShowSettings.Run()
            SetRunningState()
            ' The show moves into the panel; its old parent is kept for CloseShow.
            m_lPrevParentWindow = SetParent(m_oPptWindow.HWND, m_lPptContainerHandle)
            SetupShowWindow()
            SetShowBounds()
            ' Hides PowerPoint's main window without activating it; the ignore flags make the
            ' position, size and insert-after arguments unused.
            SetWindowPos(m_oPptApp.HWND, HWND_BOTTOM, 0, 0, 1, 1, SetWindowPosFlags.HideWindow Or SetWindowPosFlags.DoNotActivate Or SetWindowPosFlags.IgnoreMove Or SetWindowPosFlags.IgnoreResize Or SetWindowPosFlags.IgnoreZOrder)
            InputWindowRestore()
        Catch ex As Exception
            ' Clearing the path lets a retry with the same path go through; the container is not
            ' made visible.
            m_sSlideShowPath = ""
            Exit Sub
        End Try
        SetPptContainerVisible(True)
    End Sub
    ''' <summary>
    ''' Hides the panel first, then returns the window to its old parent before ending the show.
    ''' </summary>
    Private Sub CloseShow()
        If m_oPptWindow Is Nothing Then Exit Sub
        SetPptContainerVisible(False)
        Try
            SetParent(m_oPptWindow.HWND, m_lPrevParentWindow)
            m_oPptWindow.View.Exit()
        Catch ex As Exception

        End Try
        m_oPptWindow = Nothing
    End Sub
    ''' <summary>
    ''' Sends a restore command to the show window, then clears the caption and frame style bits so
    ''' only slide content fills the panel.
    ''' </summary>
    Private Sub SetupShowWindow()
        If m_oPptWindow Is Nothing Then Exit Sub
        SendMessage(m_oPptWindow.HWND, WM_SYSCOMMAND, SysCommands.SC_RESTORE, 0)
        Dim lStyles As Integer = GetWindowLongPtr(m_oPptWindow.HWND, WindowLongFlags.GWL_STYLE)
        lStyles = lStyles And Not (WindowStyles.WS_DLGFRAME _
                                Or WindowStyles.WS_CAPTION _
                                Or WindowStyles.WS_BORDER _
                                Or WindowStyles.WS_THICKFRAME)
        SetWindowLongPtr(m_oPptWindow.HWND, WindowLongFlags.GWL_STYLE, lStyles)
    End Sub
    ''' <summary>
    ''' Places the show window so that its client area exactly covers this control, with the frame
    ''' lying outside the panel's visible area.
    ''' </summary>
    Private Sub SetShowBounds()
        If m_oPptWindow Is Nothing Then Exit Sub
        Dim rcClientPpt As RECT
        Dim ptClientToScreenOffsetPpt As POINT
        Dim rcScreenPpt As RECT
        GetClientRect(m_oPptWindow.HWND, rcClientPpt)
        ClientToScreen(m_oPptWindow.HWND, ptClientToScreenOffsetPpt)
        GetWindowRect(m_oPptWindow.HWND, rcScreenPpt)
        Dim rcScreen As Rectangle
        ' Window left minus client-origin screen X is minus the left frame width. If the window
        ' starts at screen x 0 and its client at x 10, X becomes -10, putting the client area at
        ' the panel's left edge.
        rcScreen.X = rcScreenPpt.Left - ptClientToScreenOffsetPpt.X
        rcScreen.Y = rcScreenPpt.Top - ptClientToScreenOffsetPpt.Y
        ' Window width plus control width minus client width: an 820-wide window with an 800-wide
        ' client in a 640-wide control gives 660, so the client is 640 wide.
        rcScreen.Width = (rcScreenPpt.Width + Me.Width) - rcClientPpt.Width
        rcScreen.Height = (rcScreenPpt.Height + Me.Height) - rcClientPpt.Height
        ' IgnoreZOrder makes the insert-after handle unused.
        SetWindowPos(m_oPptWindow.HWND, 0, rcScreen.X, rcScreen.Y, rcScreen.Width, rcScreen.Height, SetWindowPosFlags.DoNotActivate Or SetWindowPosFlags.IgnoreZOrder)
    End Sub
    ''' <summary>
    ''' Without a show there is nothing to update; otherwise m_Running is mirrored to the view
    ''' state.
    ''' </summary>
    Private Sub SetRunningState()
        If m_oPptWindow Is Nothing Then Exit Sub
        If m_Running Then
            m_oPptWindow.View.State = Microsoft.Office.Interop.PowerPoint.PpSlideShowState.ppSlideShowRunning
        Else
            m_oPptWindow.View.State = Microsoft.Office.Interop.PowerPoint.PpSlideShowState.ppSlideShowPaused
        End If
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub PowerPointShow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panel stays hidden until a show opens successfully.
        pnlPptContainer.Visible = False
    End Sub
    ''' <summary>
    ''' Resizes the embedded show with the control; COM or window errors are ignored.
    ''' </summary>
    Private Sub PowerPointShow_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            SetShowBounds()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When the panel's handle goes away, PowerPoint is closed and quit so its windows are not left
    ''' under a destroyed parent.
    ''' </summary>
    Private Sub pnlPptContainer_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPptContainer.HandleDestroyed
        CloseApp()
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Looks for the PowerPoint.Application ProgID under HKEY_CLASSES_ROOT; finding it only means
    ''' COM creation can be tried.
    ''' </summary>
    Public Shared Function IsPowerPointInstalled() As Boolean
        Dim key As Object = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("PowerPoint.Application", False)
        If Not key Is Nothing Then
            key.Close()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Shows the label exactly when PowerPoint is missing, using Invoke when called from a worker
    ''' thread. It uses SetPptContainerVisibleDelegate because the signature, one Boolean, is the
    ''' same.
    ''' </summary>
    Private Function IsPowerPointInstalledAndUpdateControl() As Boolean
        Dim bIsPowerPointInstalled = IsPowerPointInstalled()
        If Me.InvokeRequired Then
            Me.Invoke(New SetPptContainerVisibleDelegate(AddressOf SetPptNotInstalledVisible), Not bIsPowerPointInstalled)
        Else
            SetPptNotInstalledVisible(Not bIsPowerPointInstalled)
        End If
        Return bIsPowerPointInstalled
    End Function
    Private Sub SetPptNotInstalledVisible(ByVal IsVisible As Boolean)
        lblPptNotInstalled.Visible = IsVisible
    End Sub
    ''' <summary>
    ''' Reading Handle forces the panel's window handle to be created, which later reparenting
    ''' needs.
    ''' </summary>
    Private Sub SetupControl()
        m_lPptContainerHandle = Me.Handle
        m_lPptContainerHandle = pnlPptContainer.Handle
        pnlCoverTransparent.Dock = DockStyle.Fill
        lblPptNotInstalled.Dock = DockStyle.Fill
        pnlPptContainer.Dock = DockStyle.Fill
        ApplyPptFix()
        IsPowerPointInstalledAndUpdateControl()
    End Sub
    ''' <summary>
    ''' Writes two PowerPoint option values under the current user's Office options key. If the key
    ''' is missing or cannot be opened for writing, nothing happens.
    ''' </summary>
    Private Sub ApplyPptFix()
        Dim key As RegistryKey
        Try
            key = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\14.0\PowerPoint\Options", True)
        Catch ex As SecurityException
            Exit Sub
        End Try
        If key Is Nothing Then Exit Sub
        SetRegKeyValueIfNotPresent(key, "AbortTransitionOnCOMCall", 1, RegistryValueKind.DWord)
        SetRegKeyValueIfNotPresent(key, "BlockWhileInTransition", 1, RegistryValueKind.DWord)
        key.Close()
    End Sub
    ''' <summary>
    ''' Only missing values are written, so values already set are left unchanged.
    ''' </summary>
    Private Sub SetRegKeyValueIfNotPresent(ByVal RegKey As RegistryKey, ByVal ValueName As String, ByVal Value As Object, ByVal ValueKind As RegistryValueKind)
        Dim rv = RegKey.GetValue(ValueName)
        If rv Is Nothing Then RegKey.SetValue(ValueName, Value, ValueKind)
    End Sub

    ''' <summary>
    ''' Thread id 0 asks about the foreground thread; the window that has keyboard focus there is
    ''' saved.
    ''' </summary>
    Private Sub InputWindowRecord()
        Dim gui As New GUITHREADINFO()
        gui.cbSize = Marshal.SizeOf(gui)
        GetGUIThreadInfo(0, gui)
        m_lInputHwnd = gui.hwndFocus
    End Sub
    ''' <summary>
    ''' SetFocus runs on the UI thread through Invoke, which blocks until it finishes.
    ''' </summary>
    Private Sub InputWindowRestore()
        Me.Invoke(New InputWindowRestoreDelegate(AddressOf InputWindowRestoreInternal))
    End Sub
    Private Delegate Sub InputWindowRestoreDelegate()
    Private Sub InputWindowRestoreInternal()
        SetFocus(m_lInputHwnd)
    End Sub
    ''' <summary>
    ''' Always uses Invoke because callers may be on worker threads.
    ''' </summary>
    Private Sub SetPptContainerVisible(ByVal IsVisible As Boolean)
        Me.Invoke(New SetPptContainerVisibleDelegate(AddressOf SetPptContainerVisibleInternal), IsVisible)
    End Sub
    Private Delegate Sub SetPptContainerVisibleDelegate(ByVal IsVisible As Boolean)
    Private Sub SetPptContainerVisibleInternal(ByVal IsVisible As Boolean)
        pnlPptContainer.Visible = IsVisible
    End Sub

    Private Enum WindowLongFlags As Integer
        GWL_EXSTYLE = -20
        GWLP_HINSTANCE = -6
        GWLP_HWNDPARENT = -8
        GWL_ID = -12
        GWL_STYLE = -16
        GWL_USERDATA = -21
        GWL_WNDPROC = -4
        DWLP_USER = &H8
        DWLP_MSGRESULT = &H0
        DWLP_DLGPROC = &H4
    End Enum
    <DllImport("user32.dll", EntryPoint:="GetWindowLong")> _
    Private Shared Function GetWindowLongPtr32(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As IntPtr
    End Function
    <DllImport("user32.dll", EntryPoint:="GetWindowLongPtr")> _
    Private Shared Function GetWindowLongPtr64(ByVal hWnd As IntPtr, ByVal nIndex As Integer) As IntPtr
    End Function
    ' This static method is required because legacy OSes do not support
    ' GetWindowLongPtr
    Private Shared Function GetWindowLongPtr(ByVal hWnd As IntPtr, ByVal nIndex As WindowLongFlags) As IntPtr
        ' A 64-bit process (pointer size 8) uses the Ptr export; the 32-bit path calls
        ' GetWindowLong instead.
        If IntPtr.Size = 8 Then
            Return GetWindowLongPtr64(hWnd, CInt(nIndex))
        Else
            Return GetWindowLongPtr32(hWnd, CInt(nIndex))
        End If
    End Function
    <DllImport("user32.dll", EntryPoint:="SetWindowLong")> _
    Private Shared Function SetWindowLong32(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As WindowLongFlags, ByVal dwNewLong As Integer) As Integer
    End Function
    <DllImport("user32.dll", EntryPoint:="SetWindowLongPtr")> _
    Private Shared Function SetWindowLongPtr64(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As WindowLongFlags, ByVal dwNewLong As IntPtr) As IntPtr
    End Function
    ' This static method is required because Win32 does not support
    ' SetWindowLongPtr directly
    Private Shared Function SetWindowLongPtr(ByVal hWnd As IntPtr, ByVal nIndex As WindowLongFlags, ByVal dwNewLong As IntPtr) As IntPtr
        If IntPtr.Size = 8 Then
            Return SetWindowLongPtr64(hWnd, nIndex, dwNewLong)
        Else
            ' On 32-bit the new value is narrowed to Int32 for SetWindowLong, and the returned
            ' previous value is widened back to IntPtr.
            Return New IntPtr(SetWindowLong32(hWnd, nIndex, dwNewLong.ToInt32()))
        End If
    End Function
    ''' <summary>
    ''' Synchronous send; used only to send the restore system command to the show window.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SendMessage(ByVal hWnd As Integer, ByVal msg As UInteger, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

#End Region

End Class
End Namespace
