' Lets the user move a window by dragging anywhere on its stretch panel and resize it from the
' panel's corners, keeping the width-to-height ratio held in mDesignSize. Mouse handlers are
' attached to the panel and, recursively, to the controls inside it, so a drag that starts over a
' child still works. MouseDown freezes the starting cursor and bounds, MouseMove recomputes bounds
' from the total offset, and MouseUp ends the drag. In Floating mode the form itself moves and
' resizes; in FullScreenWithBackgroundColor mode the form covers the screen and only the panel
' moves inside it, which is why Bounds, Location, Size and their parts are shadowed to mean the
' panel's screen rectangle. The Dragging and DisplayModeChanging flags decide whether a size
' change redefines the design size and corner radius, and once Load has run a clipping region
' rounds either the form or the panel.
#Region " Imports "

Imports System.Drawing.Drawing2D

#End Region

Namespace GALRARIX.Common

  Friend Class StretchForm

#Region " Declarations "

#Region " Types "

    ''' <summary>
    ''' Floating makes the form the visible window; FullScreenWithBackgroundColor makes the form
    ''' fill the screen, with the panel acting as the visible window inside it.
    ''' </summary>
    Public Enum DisplayModeEnum
      Floating
      FullScreenWithBackgroundColor
    End Enum

    ''' <summary>
    ''' Records which panel edges a press started near. NearSides either clears all four flags or
    ''' keeps a set that contains at least one corner pair.
    ''' </summary>
    Private Structure SidesStruct
      Dim Top As Boolean
      Dim Left As Boolean
      Dim Right As Boolean
      Dim Bottom As Boolean
      ''' <summary>
      ''' True when no edge is flagged, so the drag moves the window instead of resizing it.
      ''' </summary>
      Friend Function Moving() As Boolean
        Moving = (Not Top AndAlso Not Left AndAlso Not Right AndAlso Not Bottom)
      End Function
    End Structure

#End Region

#Region " Variables "

    Private m_sProgramName As String = ""
    Private m_sWindowName As String = ""

    ''' <summary>
    ''' LoadState creates this on first use. FormClosed saves it only if it exists.
    ''' </summary>
    Private m_oWindowState As WindowState

    Private m_oStretch As Stretch

    ''' <summary>
    ''' Screen rectangle of the visible window, captured at MouseDown. Each MouseMove works from
    ''' this fixed start plus the total cursor offset rather than from the previous step.
    ''' </summary>
    Private mInitBoundsFormAndPanel As Rectangle
    Private InitMouseLocation As Point
    Private Dragging As Boolean
    Private DraggingFromSides As SidesStruct
    ''' <summary>
    ''' Size in pixels of the corner hot zones. It stays 30 until CornerRadius first recalculates
    ''' it.
    ''' </summary>
    Private DraggableBorderWidth As Long = 30

    Friend m_oFullScreen As New FullScreen(Me)

    Private mRoundedCorners As Long = 0

    ''' <summary>
    ''' Reference size whose width-to-height ratio every corner drag and ScaleTo call preserves. It
    ''' is retaken from the panel on size changes that happen outside a drag or a mode switch.
    ''' </summary>
    Private mDesignSize As New Size(0, 0)
    ''' <summary>
    ''' The radius and the panel's smaller side, as they were when the radius was last set outside a
    ''' drag. SizeChangeEvent scales the radius by the current smaller side over this side, and does
    ''' no scaling while the side is still 0.
    ''' </summary>
    Public mDesignRoundedCorners As Long = 0
    Private mDesignRoundedCornersMinSize As Long = 0

    ''' <summary>
    ''' True only inside the DisplayMode setter, so the resizes it causes don't redefine
    ''' mDesignSize.
    ''' </summary>
    Private DisplayModeChanging As Boolean = False

    Private InitScreen As Screen

    ''' <summary>
    ''' Last bounds passed to NewBoundsToFormAndPanel. Because it starts as Empty, the first call
    ''' counts as a change.
    ''' </summary>
    Private m_oPrevBounds As Rectangle = Rectangle.Empty

    ''' <summary>
    ''' Set in Load. DrawCorners does nothing before then.
    ''' </summary>
    Private m_Loaded As Object = False

    Private m_AllowUserResize As Boolean = True
    Private m_AllowUserMove As Boolean = True

#End Region

#End Region

#Region " Methods"

    ''' <summary>
    ''' The hot zone is two thirds of the corner radius, but never under 15. For example, radius 30
    ''' gives 20, while radius 12 gives 8 and so becomes 15.
    ''' </summary>
    Private Sub RecalculateDraggableWidth()
      Dim draggableBasedOnRoundedCorners As Long
      draggableBasedOnRoundedCorners = CInt(Me.mRoundedCorners * 2 / 3)

      Me.DraggableBorderWidth = Math.Max(draggableBasedOnRoundedCorners, 15)
    End Sub

    ''' <summary>
    ''' Hooks the drag handlers on a control and, unless it implements ISkipChildControls, on all
    ''' its descendants. It also follows ControlAdded and ControlRemoved on each, so the hooks track
    ''' later changes to the tree. A control implementing ISkipChildControls still starts drags
    ''' itself, but its children do not.
    ''' </summary>
    Private Sub GetControlMouseMoves(ByRef ParentControl As Control)
      AddHandler ParentControl.MouseMove, AddressOf pnlStretch_MouseMove
      AddHandler ParentControl.MouseDown, AddressOf pnlStretch_MouseDown
      AddHandler ParentControl.MouseUp, AddressOf pnlStretch_MouseUp
      If TypeOf ParentControl Is GALRARIX.CommonInterfaces.ISkipChildControls = False Then
        AddHandler ParentControl.ControlAdded, AddressOf pnlStretch_ControlAdded
        AddHandler ParentControl.ControlRemoved, AddressOf pnlStretch_ControlRemoved
        For Each MyControl As Control In ParentControl.Controls
          GetControlMouseMoves(MyControl)
        Next
      End If
    End Sub

    ''' <summary>
    ''' Mirrors GetControlMouseMoves, walking the same tree with the same ISkipChildControls test,
    ''' so each handler added there is removed here.
    ''' </summary>
    Private Sub RemoveControlMouseMoves(ByRef ParentControl As Control)
      RemoveHandler ParentControl.MouseMove, AddressOf pnlStretch_MouseMove
      RemoveHandler ParentControl.MouseDown, AddressOf pnlStretch_MouseDown
      RemoveHandler ParentControl.MouseUp, AddressOf pnlStretch_MouseUp
      If TypeOf ParentControl Is GALRARIX.CommonInterfaces.ISkipChildControls = False Then
        RemoveHandler ParentControl.ControlAdded, AddressOf pnlStretch_ControlAdded
        RemoveHandler ParentControl.ControlRemoved, AddressOf pnlStretch_ControlRemoved
        For Each MyControl As Control In ParentControl.Controls
          RemoveControlMouseMoves(MyControl)
        Next
      End If

    End Sub

    ''' <summary>
    ''' Returns the corner that a panel-client point lies in. It returns all False for edge middles
    ''' and the interior, and always when resizing is off, so a press on a plain edge moves the
    ''' window. Example with a border of 20 on a 400x300 panel: (10, 290) sets Left and Bottom,
    ''' while (200, 10) sets only Top, which is not a corner, so every flag is cleared. If the panel
    ''' is no taller than twice the border, Top and Bottom can both be set; callers test Top first.
    ''' </summary>
    Private Function NearSides(ByVal MouseLocation As Point) As SidesStruct
      If Not Me.m_AllowUserResize Then
        Return Nothing
      End If
      If MouseLocation.Y <= DraggableBorderWidth Then NearSides.Top = True
      If MouseLocation.Y >= pnlStretch.Height - DraggableBorderWidth Then NearSides.Bottom = True
      If MouseLocation.X <= DraggableBorderWidth Then NearSides.Left = True
      If MouseLocation.X >= pnlStretch.Width - DraggableBorderWidth Then NearSides.Right = True

      ' Single edges are not resize handles, so the flags survive only when a corner pair is
      ' present.
      If Not ((NearSides.Top AndAlso NearSides.Left) _
      Or (NearSides.Bottom AndAlso NearSides.Right) _
      Or (NearSides.Top AndAlso NearSides.Right) _
      Or (NearSides.Bottom AndAlso NearSides.Left)) Then
        NearSides.Top = False
        NearSides.Left = False
        NearSides.Right = False
        NearSides.Bottom = False
        Return Nothing
      End If
    End Function

    Private Sub pnlStretch_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles pnlStretch.ControlRemoved
      RemoveControlMouseMoves(e.Control)
    End Sub

    ''' <summary>
    ''' The panel and every hooked child share this handler, so the sender's coordinates are
    ''' converted through screen space into panel-client coordinates before the corner test.
    ''' </summary>
    Private Sub pnlStretch_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlStretch.MouseDown
      Dim CursorScreenPos As Point = sender.PointToScreen(New Point(e.X, e.Y))
      Dim CursorClientPos As Point = pnlStretch.PointToClient(CursorScreenPos)
      Me.DraggingFromSides = NearSides(CursorClientPos)
      ' A move needs AllowUserMove and a corner needs AllowUserResize. A press that qualifies for
      ' neither returns without starting a drag.
      If Me.DraggingFromSides.Moving AndAlso m_AllowUserMove Then
        Me.Cursor = Cursors.SizeAll
      ElseIf Me.DraggingFromSides.Moving OrElse Not m_AllowUserResize Then
        Exit Sub
      End If
      Dragging = True
      ' The start point and start bounds are frozen here, and MouseMove always measures from them.
      InitMouseLocation = CursorScreenPos
      InitScreen = Screen.FromPoint(CursorScreenPos)
      mInitBoundsFormAndPanel = InitialBoundsFromFormAndPanel()
    End Sub

    ''' <summary>
    ''' Thickness of the non-client frame, worked out as outer width minus client width.
    ''' </summary>
    Private Function FormBorderWidth() As Long
      Return Me.Width - Me.ClientRectangle.Width
    End Function

    Private Function FormBorderHeight() As Long
      Return Me.Height - Me.ClientRectangle.Height
    End Function

    Private Sub pnlStretch_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlStretch.MouseLeave
      Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This handler is also hooked on children, so positions are converted through screen space
    ''' here too.
    ''' </summary>
    Private Sub pnlStretch_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlStretch.MouseMove
      Dim CursorScreenPos As Point = sender.PointToScreen(New Point(e.X, e.Y))
      ' Total cursor travel since MouseDown. It only matters while Dragging is set.
      Dim Offset As Size = New Size(CursorScreenPos.X - InitMouseLocation.X, CursorScreenPos.Y - InitMouseLocation.Y)
      Dim CursorPanelPos As New Point
      CursorPanelPos = pnlStretch.PointToClient(CursorScreenPos)

      ' While only hovering, show a diagonal resize cursor over a corner and the default cursor
      ' elsewhere.
      If Not Dragging Then
        Dim NS As SidesStruct = NearSides(CursorPanelPos)
        If NS.Top AndAlso NS.Left Or NS.Bottom AndAlso NS.Right Then
          Me.Cursor = Cursors.SizeNWSE
          Exit Sub
        ElseIf NS.Top AndAlso NS.Right Or NS.Bottom AndAlso NS.Left Then
          Me.Cursor = Cursors.SizeNESW
          Exit Sub
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
      End If

      Dim DragBounds As Rectangle = mInitBoundsFormAndPanel
      Dim NewBounds As New Rectangle
      ' For a corner drag, the opposite corner stays fixed and the dragged corner follows the
      ' cursor. The new size is then forced to the design ratio and clipped before it is placed.
      If Not DraggingFromSides.Moving Then
        Dim AnchorPt As Point = AnchorPoint(DragBounds)
        Dim MovingPt As Point = MovingPoint(DragBounds)
        Dim NewSize As Size = StretchBox(AnchorPt, MovingPt, Offset)
        NewBounds = NewBoundsResized(AnchorPt, NewSize)
      Else
        ' For a move, shift the start bounds by the offset, then push them back inside the virtual
        ' screen, which is the union of all monitors. Bottom and Right are checked after Top and
        ' Left, so a window larger than the virtual screen ends up aligned to its bottom-right.
        NewBounds = DragBounds
        NewBounds.Location = Point.Add(NewBounds.Location, Offset)
        If NewBounds.Top < SystemInformation.VirtualScreen.Top Then NewBounds.Y = SystemInformation.VirtualScreen.Top
        If NewBounds.Bottom > SystemInformation.VirtualScreen.Bottom Then NewBounds.Y = SystemInformation.VirtualScreen.Bottom - NewBounds.Height
        If NewBounds.Left < SystemInformation.VirtualScreen.Left Then NewBounds.X = SystemInformation.VirtualScreen.Left
        If NewBounds.Right > SystemInformation.VirtualScreen.Right Then NewBounds.X = SystemInformation.VirtualScreen.Right - NewBounds.Width
        ' In full-screen mode the form follows the cursor's monitor. When the screen under the
        ' cursor differs from the one seen on the previous move, the form is restored, placed on
        ' the new screen and maximized again. PreviousScreen is Static, so it persists across
        ' calls; the first move only records it.
        If DisplayMode = DisplayModeEnum.FullScreenWithBackgroundColor Then
          Static PreviousScreen As Screen
          Dim ThisScreen As Screen = Screen.FromPoint(sender.PointToScreen(New Point(e.X, e.Y)))
          If Not IsNothing(PreviousScreen) Then
            If PreviousScreen.Bounds <> ThisScreen.Bounds Then
              Me.WindowState = FormWindowState.Normal
              MyBase.Bounds = ThisScreen.Bounds
              Me.WindowState = FormWindowState.Maximized
            End If
          End If
          PreviousScreen = ThisScreen
        End If

      End If
      NewBoundsToFormAndPanel(NewBounds)

    End Sub

    ''' <summary>
    ''' Returns the corner that stays fixed during a resize, which is the one diagonally opposite
    ''' the dragged corner. Left is tested before Right, and Top before Bottom.
    ''' </summary>
    Private Function AnchorPoint(ByVal PanelBounds As Rectangle) As Point
      If DraggingFromSides.Left Then
        If DraggingFromSides.Top Then
          Return New Point(PanelBounds.Right, PanelBounds.Bottom)
        ElseIf DraggingFromSides.Bottom Then
          Return New Point(PanelBounds.Right, PanelBounds.Top)
        End If
      ElseIf DraggingFromSides.Right Then
        If DraggingFromSides.Top Then
          Return New Point(PanelBounds.Left, PanelBounds.Bottom)
        ElseIf DraggingFromSides.Bottom Then
          Return New Point(PanelBounds.Left, PanelBounds.Top)
        End If
      End If
    End Function

    ''' <summary>
    ''' Returns the corner that was under the cursor at MouseDown, which is the one that moves.
    ''' </summary>
    Private Function MovingPoint(ByVal PanelBounds As Rectangle) As Point
      If DraggingFromSides.Left Then
        If DraggingFromSides.Top Then
          Return New Point(PanelBounds.Left, PanelBounds.Top)
        ElseIf DraggingFromSides.Bottom Then
          Return New Point(PanelBounds.Left, PanelBounds.Bottom)
        End If
      ElseIf DraggingFromSides.Right Then
        If DraggingFromSides.Top Then
          Return New Point(PanelBounds.Right, PanelBounds.Top)
        ElseIf DraggingFromSides.Bottom Then
          Return New Point(PanelBounds.Right, PanelBounds.Bottom)
        End If
      End If
    End Function

    ''' <summary>
    ''' Largest size that keeps the box on the virtual screen as it grows away from AnchorPoint
    ''' toward the dragged sides. Example with a virtual screen spanning x=0 to 1920 and an anchor
    ''' at x=500: dragging Left allows width 500, and dragging Right allows 1420. A dimension with
    ''' neither of its sides set stays 0.
    ''' </summary>
    Private Function MaxSizeForScreenBounds(ByVal AnchorPoint As Point, ByVal DraggingSides As SidesStruct) As Size
      If DraggingSides.Right Then MaxSizeForScreenBounds.Width = SystemInformation.VirtualScreen.Right - AnchorPoint.X
      If DraggingSides.Left Then MaxSizeForScreenBounds.Width = AnchorPoint.X - SystemInformation.VirtualScreen.Left
      If DraggingSides.Bottom Then MaxSizeForScreenBounds.Height = SystemInformation.VirtualScreen.Bottom - AnchorPoint.Y
      If DraggingSides.Top Then MaxSizeForScreenBounds.Height = AnchorPoint.Y - SystemInformation.VirtualScreen.Top
    End Function

    ''' <summary>
    ''' Places a box of NewSize so that the fixed corner sits on AnchorPoint. The box extends left
    ''' and up for Left and Top drags, and right and down otherwise.
    ''' </summary>
    Private Function NewBoundsResized(ByVal AnchorPoint As Point, ByVal NewSize As Size) As Rectangle
      If DraggingFromSides.Left Then
        If DraggingFromSides.Top Then
          Return New Rectangle(AnchorPoint.X - NewSize.Width, AnchorPoint.Y - NewSize.Height, NewSize.Width, NewSize.Height)
        ElseIf DraggingFromSides.Bottom Then
          Return New Rectangle(AnchorPoint.X - NewSize.Width, AnchorPoint.Y, NewSize.Width, NewSize.Height)
        End If
      ElseIf DraggingFromSides.Right Then
        If DraggingFromSides.Top Then
          Return New Rectangle(AnchorPoint.X, AnchorPoint.Y - NewSize.Height, NewSize.Width, NewSize.Height)
        ElseIf DraggingFromSides.Bottom Then
          Return New Rectangle(AnchorPoint.X, AnchorPoint.Y, NewSize.Width, NewSize.Height)
        End If

      End If

    End Function

    ''' <summary>
    ''' Gives the window rectangle in screen terms. When Floating this is the form's bounds; in
    ''' full-screen mode it is the panel's rectangle offset by the form's location.
    ''' </summary>
    Private Function InitialBoundsFromFormAndPanel() As Rectangle
      If DisplayMode = DisplayModeEnum.Floating Then
        Return MyBase.Bounds
      ElseIf DisplayMode = DisplayModeEnum.FullScreenWithBackgroundColor Then
        Return New Rectangle(MyBase.Location + Me.pnlStretch.Location, Me.pnlStretch.Size)
      End If
    End Function

    ''' <summary>
    ''' Inverse of InitialBoundsFromFormAndPanel. In full-screen mode only the panel changes while
    ''' the form keeps its own bounds, so the form's size and location events are raised here by
    ''' hand. They fire only for the parts that differ from the previous call.
    ''' </summary>
    Private Sub NewBoundsToFormAndPanel(ByVal Bounds As Rectangle)
      Dim BoundsChanged As Boolean = False
      Dim SizeChanged As Boolean = False
      Dim LocationChanged As Boolean = False
      If Bounds <> m_oPrevBounds Then
        BoundsChanged = True
        If Bounds.Size <> m_oPrevBounds.Size Then SizeChanged = True
        If Bounds.Location <> m_oPrevBounds.Location Then LocationChanged = True
        m_oPrevBounds = Bounds
      End If

      If DisplayMode = DisplayModeEnum.Floating Then
        MyBase.Bounds = Bounds
      ElseIf DisplayMode = DisplayModeEnum.FullScreenWithBackgroundColor Then
        Me.pnlStretch.Bounds = New Rectangle(Bounds.Location - MyBase.Location, Bounds.Size)
        If SizeChanged Then Me.OnSizeChanged(New System.EventArgs)
        If LocationChanged Then Me.OnLocationChanged(New System.EventArgs)
      End If
    End Sub

    ''' <summary>
    ''' Computes the size for a corner drag. It takes the distance from the anchor to the dragged
    ''' corner moved by the offset, reshapes it to the design ratio with the relatively larger side
    ''' in charge, then constrains it. Example with design 400x300: a raw 600x350 gives 1.5 &gt;
    ''' 1.17, so the height becomes 600*300/400 = 450. Because of Math.Abs, dragging past the anchor
    ''' still yields a positive size.
    ''' </summary>
    Private Function StretchBox(ByVal AnchorPoint As Point, ByVal MovingPoint As Point, ByVal DragChange As Size) As Size
      Dim NewFurthestPoint As New Point(MovingPoint.X + DragChange.Width, MovingPoint.Y + DragChange.Height)
      Dim NewSize As New Size(Math.Abs(NewFurthestPoint.X - AnchorPoint.X), Math.Abs(NewFurthestPoint.Y - AnchorPoint.Y))
      If NewSize.Width / mDesignSize.Width > NewSize.Height / mDesignSize.Height Then
        NewSize.Height = StretchHeightForWidth(NewSize.Width)
      Else
        NewSize.Width = StretchWidthForHeight(NewSize.Height)
      End If
      NewSize = ApplySizeConstraints(NewSize, AnchorPoint, Me.DraggingFromSides)
      Return NewSize
    End Function

    ''' <summary>
    ''' In VB "/" divides in floating point, and the result is rounded to Integer on return. For
    ''' example, width 500 at design 400x300 gives 375.
    ''' </summary>
    Private Function StretchHeightForWidth(ByVal NewWidth As Integer) As Integer
      Return NewWidth * mDesignSize.Height / mDesignSize.Width
    End Function

    Private Function StretchWidthForHeight(ByVal NewHeight As Integer) As Integer
      Return NewHeight * mDesignSize.Width / mDesignSize.Height
    End Function

    ''' <summary>
    ''' The order matters: minimum size first, then the whole virtual screen, then the room between
    ''' the anchor and the screen edges. Where these conflict, the screen limits win, and each step
    ''' restores the design ratio after clipping.
    ''' </summary>
    Private Function ApplySizeConstraints(ByVal NewSize As Size, ByVal AnchorPoint As Point, ByVal DraggingSides As SidesStruct) As Size
      ApplySizeConstraints = NewSize

      ApplySizeConstraints = ApplyMinSize(ApplySizeConstraints, MinimumSize)


      ApplySizeConstraints = ApplyMaxSize(ApplySizeConstraints, SystemInformation.VirtualScreen.Size)
      ApplySizeConstraints = ApplyMaxSize(ApplySizeConstraints, MaxSizeForScreenBounds(AnchorPoint, DraggingSides))
    End Function

    ''' <summary>
    ''' Raises any dimension that is below MinSize. If anything changed, it rescales the other
    ''' dimension from the one with the larger design ratio, so both stay at or above the minimum.
    ''' Example with design 400x300 and MinSize 45x45: 40x30 becomes 45x45, the ratios are 0.1125
    ''' and 0.15, so the width becomes 45*400/300 = 60, giving 60x45.
    ''' </summary>
    Private Function ApplyMinSize(ByVal OriginalSize As Size, ByVal MinSize As Size) As Size
      ApplyMinSize = OriginalSize
      If ApplyMinSize.Width < MinSize.Width Then ApplyMinSize.Width = MinSize.Width
      If ApplyMinSize.Height < MinSize.Height Then ApplyMinSize.Height = MinSize.Height
      If ApplyMinSize = OriginalSize Then
        Return OriginalSize
      End If
      'set width and height to constrain proportions maintained
      If ApplyMinSize.Width / mDesignSize.Width > ApplyMinSize.Height / mDesignSize.Height Then
        ApplyMinSize.Height = ApplyMinSize.Width * mDesignSize.Height / mDesignSize.Width
      Else
        ApplyMinSize.Width = ApplyMinSize.Height * mDesignSize.Width / mDesignSize.Height
      End If
    End Function

    ''' <summary>
    ''' Clips each dimension to MaxSize. If anything changed, it rescales from the dimension with
    ''' the smaller design ratio, so both fit. Example with design 400x300 and MaxSize 1000x600:
    ''' 1200x900 becomes 1000x600, the ratios are 2.5 and 2.0, so the width becomes 600*400/300 =
    ''' 800, giving 800x600.
    ''' </summary>
    Private Function ApplyMaxSize(ByVal OriginalSize As Size, ByVal MaxSize As Size) As Size
      ApplyMaxSize = OriginalSize
      If ApplyMaxSize.Width > MaxSize.Width Then ApplyMaxSize.Width = MaxSize.Width
      If ApplyMaxSize.Height > MaxSize.Height Then ApplyMaxSize.Height = MaxSize.Height
      If ApplyMaxSize = OriginalSize Then
        Return OriginalSize
      End If
      'set width and height to constrain proportions maintained
      If ApplyMaxSize.Width / mDesignSize.Width < ApplyMaxSize.Height / mDesignSize.Height Then
        ApplyMaxSize.Height = ApplyMaxSize.Width * mDesignSize.Height / mDesignSize.Width
      Else
        ApplyMaxSize.Width = ApplyMaxSize.Height * mDesignSize.Width / mDesignSize.Height
      End If
    End Function


    ''' <summary>
    ''' Ends any drag. The cursor shape is left for the next MouseMove or MouseLeave to set.
    ''' </summary>
    Private Sub pnlStretch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlStretch.MouseUp
      Dragging = False
    End Sub

#End Region

#Region " Properties"

    Private mDisplayMode As DisplayModeEnum
    ''' <summary>
    ''' mDisplayMode is stored first so that DrawCorners below uses the new mode.
    ''' DisplayModeChanging stays True throughout, so the size changes this causes don't redefine
    ''' mDesignSize.
    ''' </summary>
    Public Property DisplayMode() As DisplayModeEnum
      Get
        Return mDisplayMode
      End Get
      Set(ByVal Value As DisplayModeEnum)
        mDisplayMode = Value
        Me.DisplayModeChanging = True
        Select Case Value
          Case DisplayModeEnum.Floating
            ' The form takes the panel's on-screen rectangle before leaving full screen and
            ' docking the panel to fill it, so the window appears where the panel was.
            MyBase.Bounds = New Rectangle(Me.pnlStretch.Location + MyBase.Location, Me.pnlStretch.Size)
            Me.m_oFullScreen.IsFullScreen = False
            Me.pnlStretch.Dock = DockStyle.Fill
          Case DisplayModeEnum.FullScreenWithBackgroundColor
            ' The form's location is read before IsFullScreen is set. The panel is then placed at
            ' that point relative to the screen containing it, so the window stays visually in
            ' place.
            Me.pnlStretch.Dock = DockStyle.None
            Me.pnlStretch.Size = MyBase.Size
            Dim NewLocation As Point = MyBase.Location
            Me.m_oFullScreen.IsFullScreen = True
            Me.pnlStretch.Location = NewLocation - Screen.GetBounds(MyBase.Location).Location
        End Select
        DrawCorners()
        Me.Refresh()
        Me.DisplayModeChanging = False
      End Set
    End Property

    ''' <summary>
    ''' NearSides and MouseDown check this flag. Turning it off removes the corner hot zones
    ''' entirely.
    ''' </summary>
    Public Property AllowUserResize() As Boolean
      Get
        Return m_AllowUserResize
      End Get
      Set(ByVal Value As Boolean)
        m_AllowUserResize = Value
      End Set
    End Property

    ''' <summary>
    ''' Only MouseDown checks this flag. When it is off, presses away from the corners start
    ''' nothing.
    ''' </summary>
    Public Property AllowUserMove() As Boolean
      Get
        Return m_AllowUserMove
      End Get
      Set(ByVal Value As Boolean)
        m_AllowUserMove = Value
      End Set
    End Property

    ''' <summary>
    ''' LoadState passes this and WindowName to WindowState only when it first creates one. Changing
    ''' them afterwards does not affect the existing WindowState.
    ''' </summary>
    Public Property ProgramName() As String
      Get
        Return m_sProgramName
      End Get
      Set(ByVal Value As String)
        m_sProgramName = Value
      End Set
    End Property

    Public Property WindowName() As String
      Get
        Return m_sWindowName
      End Get
      Set(ByVal Value As String)
        m_sWindowName = Value
      End Set
    End Property

    ''' <summary>
    ''' Shadows the base property so callers see the visible window, which is the panel's screen
    ''' rectangle in full-screen mode. Setting it bypasses the aspect ratio and size limits that
    ''' drags apply. Location, Size, Width, Height, Left and Top all read and write through this
    ''' property.
    ''' </summary>
    Public Shadows Property Bounds() As Rectangle
      Get
        Return InitialBoundsFromFormAndPanel()
      End Get
      Set(ByVal Value As Rectangle)
        NewBoundsToFormAndPanel(Value)
      End Set
    End Property

    Public Shadows Property Location() As Point
      Get
        Return Me.Bounds.Location
      End Get
      Set(ByVal Value As Point)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.Location = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    Public Shadows Property Size() As Size
      Get
        Return Me.Bounds.Size
      End Get
      Set(ByVal Value As Size)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.Size = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    Public Shadows Property Width() As Integer
      Get
        Return Me.Bounds.Width
      End Get
      Set(ByVal Value As Integer)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.Width = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    Public Shadows Property Height() As Integer
      Get
        Return Me.Bounds.Height
      End Get
      Set(ByVal Value As Integer)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.Height = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    Public Shadows Property Left() As Integer
      Get
        Return Me.Bounds.Left
      End Get
      Set(ByVal Value As Integer)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.X = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    Public Shadows Property Top() As Integer
      Get
        Return Me.Bounds.Top
      End Get
      Set(ByVal Value As Integer)
        Dim MyBounds As Rectangle = Me.Bounds
        MyBounds.Y = Value
        Me.Bounds = MyBounds
      End Set
    End Property

    ''' <summary>
    ''' Derives the height from the design ratio, then applies the drag constraints, which may
    ''' change both dimensions.
    ''' </summary>
    Public Sub ScaleToWidth(ByVal NewWidth As Integer)
      Dim NewSize As Size
      NewSize.Width = NewWidth
      NewSize.Height = Me.StretchHeightForWidth(NewSize.Width)
      ScaleToSize(NewSize)
    End Sub
    Public Sub ScaleToHeight(ByVal NewHeight As Integer)
      Dim NewSize As Size
      NewSize.Height = NewHeight
      NewSize.Width = Me.StretchWidthForHeight(NewSize.Height)
      ScaleToSize(NewSize)
    End Sub
    ''' <summary>
    ''' The new size is treated as a bottom-right drag anchored at the window's top-left, so the
    ''' screen-edge limit is measured from Location. Dragging is forced True for the duration so the
    ''' resulting size change keeps mDesignSize and the design radius, and is restored afterwards.
    ''' </summary>
    Private Sub ScaleToSize(ByVal NewSize As Size)
      Dim OldDragging As Boolean = Dragging
      Dragging = True
      Dim DirectionSides As SidesStruct
      DirectionSides.Bottom = True
      DirectionSides.Right = True
      NewSize = ApplySizeConstraints(NewSize, Me.Location, DirectionSides)
      Me.Size = NewSize
      Dragging = OldDragging
    End Sub
    ''' <summary>
    ''' Builds the WindowState from the current ProgramName and WindowName, so those must be set
    ''' first. It returns whatever Load reports.
    ''' </summary>
    Public Function LoadState() As Boolean
      If m_oWindowState Is Nothing Then m_oWindowState = New WindowState(m_sProgramName, m_sWindowName, Me)
      Return m_oWindowState.Load
    End Function

#End Region

    ''' <summary>
    ''' Hooks each control added to the panel, along with its descendants, so drags can also start
    ''' on it.
    ''' </summary>
    Private Sub pnlStretch_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles pnlStretch.ControlAdded
      GetControlMouseMoves(e.Control)
    End Sub

    ''' <summary>
    ''' Builds a path of r with rounded corners: four quarter arcs, each in a d-by-d box at one
    ''' corner, traced clockwise from the top-right. The straight edges come from the lines that
    ''' join consecutive arcs and from CloseFigure. A radius of 0 gives a plain rectangle.
    ''' </summary>
    Private Function RoundedRectangle(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
      Dim path As New GraphicsPath()

      If radius = 0 Then
        path.AddRectangle(r)
        Return path
      End If
      Dim d As Integer = radius * 2

      path.AddArc(New Rectangle(r.Right - d, r.Top, d, d), 270, 90)
      path.AddArc(New Rectangle(r.Right - d, r.Bottom - d, d, d), 0, 90)
      path.AddArc(New Rectangle(r.Left, r.Bottom - d, d, d), 90, 90)
      path.AddArc(New Rectangle(r.Left, r.Top, d, d), 180, 90)
      path.CloseFigure()
      Return path
    End Function

    Public Property CornerRadius() As Long
      Get
        Return mRoundedCorners
      End Get
      Set(ByVal Value As Long)
        ' Setting the radius also resizes the hot zones. Outside a drag it becomes the design
        ' radius, paired with the panel's current smaller side, and later size changes scale from
        ' that pair. During a drag the stored pair is kept.
        mRoundedCorners = Value
        RecalculateDraggableWidth()
        If Not Dragging Then
          mDesignRoundedCorners = mRoundedCorners
          mDesignRoundedCornersMinSize = Math.Min(Me.pnlStretch.Width, Me.pnlStretch.Height)
        End If
        DrawCorners()
      End Set
    End Property

    ''' <summary>
    ''' Rounds whichever surface is the visible window and gives the other a plain rectangular
    ''' region. Old regions are disposed after being replaced, unless the same object is still
    ''' assigned.
    ''' </summary>
    Private Sub DrawCorners()
      If Not m_Loaded Then Exit Sub
      Dim OldFormRegion As Region = Me.Region
      Dim OldPanelRegion As Region = Me.pnlStretch.Region
      Select Case mDisplayMode
        Case DisplayModeEnum.Floating
          Me.Region = GetRoundedRectangleRegion(MyBase.Size)
          Me.pnlStretch.Region = GetRectangleRegion(Me.pnlStretch.Size)
        Case DisplayModeEnum.FullScreenWithBackgroundColor
          Me.Region = GetRectangleRegion(MyBase.Size)
          Me.pnlStretch.Region = GetRoundedRectangleRegion(Me.pnlStretch.Size)
      End Select
      If OldFormRegion IsNot Nothing AndAlso OldFormRegion IsNot Me.Region Then OldFormRegion.Dispose()
      If OldPanelRegion IsNot Nothing AndAlso OldPanelRegion IsNot Me.pnlStretch.Region Then OldPanelRegion.Dispose()

    End Sub

    ''' <summary>
    ''' The path is disposed when the Using block exits. The returned Region belongs to the caller;
    ''' DrawCorners assigns it and disposes it when it is later replaced.
    ''' </summary>
    Private Function GetRoundedRectangleRegion(ByVal RegionSize As Size) As Region
      Using RegionPath As GraphicsPath = RoundedRectangle(New Rectangle(New Point(0, 0), RegionSize), Me.mRoundedCorners)
        Return New Region(RegionPath)
      End Using
    End Function

    Private Function GetRectangleRegion(ByVal RegionSize As Size) As Region
      Using RegionPath As GraphicsPath = RoundedRectangle(New Rectangle(New Point(0, 0), RegionSize), 0)
        Return New Region(RegionPath)
      End Using
    End Function

    Private Sub StretchForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
      If Not m_oWindowState Is Nothing Then m_oWindowState.Save()

    End Sub

    ''' <summary>
    ''' Enables DrawCorners, then applies the regions for the form's size at load.
    ''' </summary>
    Private Sub StretchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      m_Loaded = True
      Me.DrawCorners()

    End Sub

    ''' <summary>
    ''' Keeps each side of MinimumSize at 45 or more, so for example 30x100 becomes 45x100.
    ''' </summary>
    Private Sub StretchForm_MinimumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MinimumSizeChanged
      Dim NewSize As New Size(Me.MinimumSize.Width, Me.MinimumSize.Height)
      If Me.MinimumSize.Width < 45 Then NewSize.Width = 45
      If Me.MinimumSize.Height < 45 Then NewSize.Height = 45
      Me.MinimumSize = NewSize
    End Sub

    ''' <summary>
    ''' The form and the panel both report size changes. Each one refreshes the design values and
    ''' redraws the regions.
    ''' </summary>
    Private Sub StretchForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
      SizeChangeEvent(sender, e)
      DrawCorners()
    End Sub

    Private Sub pnlStretch_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlStretch.SizeChanged
      SizeChangeEvent(sender, e)
      DrawCorners()

    End Sub

    ''' <summary>
    ''' Outside a drag or a mode switch, the panel's size becomes the new design size, so
    ''' programmatic resizes set a new aspect ratio while drags keep the old one. The radius then
    ''' scales with the panel's smaller side: a radius of 20 set at 300x400, followed by a resize to
    ''' 150x200, gives 150/300*20 = 10. Assigning CornerRadius outside a drag then records the new
    ''' pair (10 at 150), which keeps the ratio consistent.
    ''' </summary>
    Private Sub SizeChangeEvent(ByVal sender As Object, ByVal e As System.EventArgs)
      If Not Dragging AndAlso Not Me.DisplayModeChanging Then
        mDesignSize = Me.pnlStretch.Size
      End If
      If mDesignRoundedCornersMinSize > 0 Then
        Me.CornerRadius = Math.Min(Me.pnlStretch.Height, Me.pnlStretch.Width) / mDesignRoundedCornersMinSize * mDesignRoundedCorners
      End If

    End Sub


    Public Sub New()
      InitializeComponent()

    End Sub
  End Class

End Namespace
