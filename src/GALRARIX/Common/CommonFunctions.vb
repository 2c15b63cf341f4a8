Option Explicit On
Option Strict On
Imports System.Windows.Forms
Imports GALRARIX.Common
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Reflection

Namespace GALRARIX.Common
''' <summary>
''' Helpers shared across screens. Every control walk stops descending into a control that
''' implements ISkipChildControls.
''' </summary>
Module CommonFunctions
    ''' <summary>Sets the digit type of the itemNumbers and itemTimes in a container.</summary>
    ''' <param name="Container">The control that holds the #s and times that need their digit type set.</param>
    ''' <param name="NewDigitType">The digit type to set all #s and times to.</param>
    ''' <param name="SkipControls">A collection of itemNumbers and itemTimes that should not be changed.</param>
    Public Sub SetDigitType(ByVal Container As Control, ByVal NewDigitType As LED.LEDTypeEnum, Optional ByRef SkipControls As Collection = Nothing)
        ' The skip list is turned into names once, so the recursive walk can test membership by
        ' Name. A Nothing list means no control is skipped.
        SetDigitTypeInternal(Container, NewDigitType, ControlCollectionToNameCollection(SkipControls))
    End Sub

    ''' <summary>Run through the controls and set control types.</summary>
    ''' <param name="Container">The control that holds the #s and times that need their digit type set.</param>
    ''' <param name="NewDigitType">The digit type to set all #s and times to.</param>
    ''' <param name="SkipControls">A collection of itemNumbers and itemTimes that should not be changed.</param>
    Private Sub SetDigitTypeInternal(ByVal Container As Control, ByVal NewDigitType As LED.LEDTypeEnum, ByRef SkipControls As Collection)
        Dim itemCtl As Control
        For Each itemCtl In Container.Controls
            ' A skipped control is left out together with all of its children, because the
            ' recursive call sits inside the Else branch.
            If SkipControls IsNot Nothing AndAlso SkipControls.Contains(itemCtl.Name) Then
                'Exclude this control
            Else
                If TypeOf itemCtl Is LED.LEDNumber Then
                    DirectCast(itemCtl, LED.LEDNumber).DigitType = NewDigitType
                ElseIf TypeOf itemCtl Is LED.LEDTime Then
                    DirectCast(itemCtl, LED.LEDTime).DigitType = NewDigitType
                End If
                ' A container that implements ISkipChildControls still gets its own digit type
                ' set, but its children are never visited.
                If itemCtl.HasChildren AndAlso Not TypeOf itemCtl Is GALRARIX.CommonInterfaces.ISkipChildControls Then SetDigitTypeInternal(itemCtl, NewDigitType, SkipControls)
            End If
        Next
    End Sub

    'Set the specified property of the specified
    'the specified value. Can skip controls, and their children, if desired.
    Public Sub SetProperty(ByRef Container As Control, ByRef ControlType As Type, ByRef PropertyName As String, ByRef PropertyValue As Object, Optional ByRef SkipControls As Collection = Nothing)
        ' Same conversion as SetDigitType. A Nothing skip list leaves every control eligible.
        SetPropertyInternal(Container, ControlType, PropertyName, PropertyValue, ControlCollectionToNameCollection(SkipControls))
    End Sub

    'For all of the controls in collection CtlCollection, set the specified property
    '  of the specified Control Type to the specified value.
    Private Sub SetPropertyInternal(ByRef Container As Control, ByRef ControlType As Type, ByRef PropertyName As String, ByRef PropertyValue As Object, ByRef SkipControls As Collection)
        Dim itemCtl As Control
        For Each itemCtl In Container.Controls
            If SkipControls IsNot Nothing Then If SkipControls.Contains(itemCtl.Name) Then Continue For
            ' Only the exact type matches here, so subclasses of ControlType are not changed.
            If itemCtl.GetType Is ControlType Then
                ' An unknown PropertyName (GetProperty returns Nothing), a value of the wrong type
                ' or a failing setter is swallowed, so the call silently changes nothing.
                On Error Resume Next
                ControlType.GetProperty(PropertyName).SetValue(itemCtl, PropertyValue, Nothing)
                On Error GoTo 0
            End If

            ' Children are walked even when the parent itself did not match ControlType.
            If itemCtl.HasChildren Then
                'Do not follower children of ISkipChildControls class.
                If Not TypeOf itemCtl Is GALRARIX.CommonInterfaces.ISkipChildControls Then
                    SetPropertyInternal(itemCtl, ControlType, PropertyName, PropertyValue, SkipControls)
                End If
            End If

            ' Shapes inside a ShapeContainer are not in its Controls collection, so they need
            ' their own loop. The skip list is not applied to shapes.
            If TypeOf itemCtl Is Microsoft.VisualBasic.PowerPacks.ShapeContainer Then
                Dim TheShapeContainer As Microsoft.VisualBasic.PowerPacks.ShapeContainer
                TheShapeContainer = DirectCast(itemCtl, Microsoft.VisualBasic.PowerPacks.ShapeContainer)
                Dim itemShape As Microsoft.VisualBasic.PowerPacks.Shape
                For Each itemShape In TheShapeContainer.Shapes
                    If itemShape.GetType Is ControlType Then
                        On Error Resume Next
                        ControlType.GetProperty(PropertyName).SetValue(itemShape, PropertyValue, Nothing)
                        On Error GoTo 0
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>Convert a Control Collection to a collection of Control Names</summary>
    ''' <param name="CtlCollection">The original collection of Controls</param>
    ''' <returns>A new collection with Names instead of Controls</returns>
    ''' <remarks>A little conversion utility for the other functions that took a Control Collection, so that they will no longer reference the Control's text.</remarks>
    Friend Function ControlCollectionToNameCollection(ByRef CtlCollection As Collection) As Collection
        ' Nothing in gives Nothing out, which the callers treat as "skip none".
        If CtlCollection Is Nothing Then Return Nothing
        Dim coll As New Collection
        Dim itemCtl As Control
        For Each itemCtl In CtlCollection
            ' Each name is stored as its own key, because Collection.Contains looks up keys. Two
            ' controls with the same Name make Add throw.
            coll.Add(itemCtl.Name, itemCtl.Name)
        Next
        Return coll
    End Function

    'Scale the shapes.
    Public Sub ScaleShapes(ByRef TheShapeContainer As Microsoft.VisualBasic.PowerPacks.ShapeContainer, ByVal Factor As SizeF, ByVal Specified As BoundsSpecified)
        ' Factors multiply the current values, so repeated calls compound. For example, width 40
        ' with Factor.Width 1.5 gives 60, and a second call gives 90.
        Dim TheShape As Microsoft.VisualBasic.PowerPacks.Shape
        For Each TheShape In TheShapeContainer.Shapes

            If ((Specified And BoundsSpecified.Width) <> 0) Then
                ' Border width follows the horizontal factor only, and only when Width is
                ' specified.
                TheShape.BorderWidth = CInt(TheShape.BorderWidth * Factor.Width)
            End If

            If TypeOf TheShape Is Microsoft.VisualBasic.PowerPacks.SimpleShape Then
                Dim TheSimpleShape As Microsoft.VisualBasic.PowerPacks.SimpleShape
                TheSimpleShape = DirectCast(TheShape, Microsoft.VisualBasic.PowerPacks.SimpleShape)

                ' Rectangle is a structure, so changes to this copy take effect only when it is
                ' assigned back to Bounds.
                Dim OldRectangle As Rectangle = TheSimpleShape.Bounds

                If ((Specified And BoundsSpecified.Width) <> 0) Then
                    OldRectangle.Width = CInt(OldRectangle.Width * Factor.Width)
                End If

                If ((Specified And BoundsSpecified.Height) <> 0) Then
                    OldRectangle.Height = CInt(OldRectangle.Height * Factor.Height)
                End If

                ' Positions are scaled from the container origin, so shapes keep their relative
                ' placement as the container grows or shrinks.
                If ((Specified And BoundsSpecified.X) <> 0) Then
                    OldRectangle.X = CInt(OldRectangle.X * Factor.Width)
                End If

                If ((Specified And BoundsSpecified.Y) <> 0) Then
                    OldRectangle.Y = CInt(OldRectangle.Y * Factor.Height)
                End If

                TheSimpleShape.Bounds = OldRectangle
            End If

            'Scale the corners of RectangleShapes.
            If TypeOf TheShape Is Microsoft.VisualBasic.PowerPacks.RectangleShape Then
                Dim TheRectangle As Microsoft.VisualBasic.PowerPacks.RectangleShape
                TheRectangle = DirectCast(TheShape, Microsoft.VisualBasic.PowerPacks.RectangleShape)
                If ((Specified And BoundsSpecified.Width) <> 0) Then
                    ' The corner radius follows the horizontal factor, as the border width does.
                    TheRectangle.CornerRadius = CInt(TheRectangle.CornerRadius * Factor.Width)
                End If
            End If

            'Special handling for LineShapes because they don't have Width or Height.
            If TypeOf TheShape Is Microsoft.VisualBasic.PowerPacks.LineShape Then
                'Get the shape as a LineShape.
                Dim TheLine As Microsoft.VisualBasic.PowerPacks.LineShape
                TheLine = DirectCast(TheShape, Microsoft.VisualBasic.PowerPacks.LineShape)

                Dim OldRectangle As Rectangle
                ' These spans can be negative when a line runs left or upward; the sign keeps the
                ' line's direction.
                OldRectangle.Width = CInt(TheLine.X2 - TheLine.X1)
                OldRectangle.Height = CInt(TheLine.Y2 - TheLine.Y1)

                If ((Specified And BoundsSpecified.X) <> 0) Then
                    ' X1 is scaled before X2 so that X2 is placed relative to the new X1. For
                    ' example, X1=10, X2=30 and factor 2 give X1=20 and X2=20+20*2=60.
                    TheLine.X1 = CInt(TheLine.X1 * Factor.Width)
                End If
                If ((Specified And BoundsSpecified.Width) <> 0) Then
                    TheLine.X2 = CInt(TheLine.X1 + OldRectangle.Width * Factor.Width)
                End If
                If ((Specified And BoundsSpecified.Y) <> 0) Then
                    TheLine.Y1 = CInt(TheLine.Y1 * Factor.Height)
                End If
                If ((Specified And BoundsSpecified.Height) <> 0) Then
                    TheLine.Y2 = CInt(TheLine.Y1 + OldRectangle.Height * Factor.Height)
                End If
            End If
        Next
    End Sub

    ''' <summary>Convert KeyCode to String</summary>
    ''' <param name="KeyCode"></param>
    ''' <remarks></remarks>
    Public Function KeyCodeToStr(ByVal KeyCode As Windows.Forms.Keys) As String
        ' These names replace the text KeysConverter would give for these keys. A key combined
        ' with modifier bits matches no case and falls through to KeysConverter.
        Select Case KeyCode
            Case Windows.Forms.Keys.Oemtilde
                Return "~"
            Case Windows.Forms.Keys.Capital
                Return "Caps Lock"
            Case Windows.Forms.Keys.ShiftKey
                Return "Shift"
            Case Windows.Forms.Keys.ControlKey
                Return "Ctrl"
            Case Windows.Forms.Keys.Menu
                Return "Alt"
            Case Windows.Forms.Keys.Delete
                Return "Delete"
            Case Windows.Forms.Keys.Prior
                Return "Page Up"
            Case Windows.Forms.Keys.Next
                Return "Page Down"
            Case Windows.Forms.Keys.Insert
                Return "Insert"
            Case Windows.Forms.Keys.Back
                Return "Backspace"
            Case Windows.Forms.Keys.OemOpenBrackets
                Return "["
            Case Windows.Forms.Keys.OemCloseBrackets
                Return "]"
            Case Windows.Forms.Keys.Oemcomma
                Return ","
            Case Windows.Forms.Keys.OemPeriod
                Return "."
            Case Windows.Forms.Keys.OemQuestion
                Return "/"
            Case Windows.Forms.Keys.OemPipe
                Return "\"
            Case Windows.Forms.Keys.OemSemicolon
                Return ";"
            Case Windows.Forms.Keys.OemQuotes
                Return "'"
            Case Windows.Forms.Keys.OemMinus
                Return "-"
            Case Windows.Forms.Keys.Oemplus
                Return "="
            Case Windows.Forms.Keys.LWin
                Return "Left Windows"
            Case Windows.Forms.Keys.RWin
                Return "Right Windows"
            Case Windows.Forms.Keys.NumLock
                Return "Num Lock"
            Case Windows.Forms.Keys.NumPad0 To Windows.Forms.Keys.NumPad9
                ' NumPad0 to NumPad9 are consecutive values, so the offset from NumPad0 is the
                ' digit. For example, NumPad7 gives "Num Pad 7".
                Return "Num Pad " & (KeyCode - System.Windows.Forms.Keys.NumPad0)
        End Select
        Dim KConv As New System.Windows.Forms.KeysConverter

        Return KConv.ConvertToString(KeyCode)
    End Function

    ''' <summary>Pushes the form into the visible screen area if necessary.</summary>
    ''' <param name="ChildForm">The child form.</param>
    ''' <param name="ParentForm">The parent form to center in.</param>
    Public Sub CenterFormInParent(ByVal ChildForm As Form, ByVal ParentForm As Form)
        ' The child is centred first and then pushed into view, so a parent near a screen edge
        ' cannot leave the child partly off screen. Only Location changes; the size is kept.
        Dim TheBounds As Rectangle = ChildForm.Bounds
        TheBounds = CenterBoundsInBounds(TheBounds, ParentForm.Bounds)
        TheBounds = PushBoundsIntoVisibleArea(TheBounds)
        ChildForm.Location = TheBounds.Location
    End Sub

    ''' <summary>Centers a child form in the middle of its parent.</summary>
    ''' <param name="ChildBounds">The bounds of the child form.</param>
    ''' <param name="ParentBounds">The parent's bounds.</param>
    ''' <returns>The child's bounds, centered in the parent.</returns>
    Public Function CenterBoundsInBounds(ByVal ChildBounds As Rectangle, ByVal ParentBounds As Rectangle) As Rectangle
        ' For example, a parent at X=100 with Width 800 and a child of Width 200 gives
        ' X=100+300=400. A child wider than its parent lands left of the parent's X.
        ChildBounds.X = CInt(ParentBounds.X + (ParentBounds.Width - ChildBounds.Width) / 2)
        ChildBounds.Y = CInt(ParentBounds.Y + (ParentBounds.Height - ChildBounds.Height) / 2)
        Return ChildBounds
    End Function

    ''' <summary>Pushes the bounds into the visible screen area if necessary, retaining the size of the bounds.</summary>
    ''' <param name="Bounds">The bounds.</param>
    ''' <returns>The input bounds, with the location changed, if necessary, to ensure all is visible.</returns>
    Public Function PushBoundsIntoVisibleArea(ByVal Bounds As Rectangle) As Rectangle
        ' The working area excludes the taskbar and belongs to the screen holding the largest part
        ' of Bounds.
        Dim ScreenArea As Rectangle = Screen.GetWorkingArea(Bounds)
        ' Right and bottom are clamped first and left and top last, so when the bounds are larger
        ' than the area the top-left corner stays visible. For example, an area of 0..1920 with
        ' Width 2000 and X 100 gives Min(100, -80) = -80, then Max(-80, 0) = 0.
        Bounds.X = Math.Min(Bounds.X, ScreenArea.Right - Bounds.Width)
        Bounds.Y = Math.Min(Bounds.Y, ScreenArea.Bottom - Bounds.Height)
        Bounds.X = Math.Max(Bounds.X, ScreenArea.Left)
        Bounds.Y = Math.Max(Bounds.Y, ScreenArea.Top)
        Return Bounds
    End Function

    ''' <summary>
    ''' Grabs the current time for the lED display
    ''' </summary>
    ''' <returns>String with the time in the proper format for LED time settings</returns>
    ''' <remarks>Does not include seconds, also formats the time based off the local</remarks>
    Public Function GetCurrentTimeForLed() As String
        Dim TimeNow As DateTime = Now()
        Dim TimeString As String = ""

        TimeNow = Now()

        ' "%:" formats only the culture's time separator. Only ":" or "." are kept; any other
        ' separator becomes ":".
        Dim TimeSep As String = Format(TimeNow, "%:")
        If TimeSep <> ":" AndAlso TimeSep <> "." Then TimeSep = ":"
        Dim sFmt As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
        Dim HFMT As String
        ' "HH" is tested before "H" and "hh" before "h", because Contains("H") also matches "HH".
        ' The "%" makes a single letter a custom format rather than a standard one.
        If sFmt.Contains("HH") Then
            HFMT = "HH"
        ElseIf sFmt.Contains("H") Then
            HFMT = "%H"
        ElseIf sFmt.Contains("hh") Then
            HFMT = "hh"
        Else
            HFMT = "%h"
        End If
        TimeString = Format(TimeNow, HFMT)
        TimeString = TimeString & TimeSep & Format(TimeNow, "mm")

        ' Padding keeps a fixed width of 5, so "9:05" becomes " 9:05". Minutes are always two
        ' digits and no AM/PM marker is added.
        TimeString = TimeString.PadLeft(5, " "c)
        Return TimeString
    End Function


    ''' <summary>
    ''' Copies text to the clipboard (in a way that avoids problems).
    ''' </summary>
    ''' <param name="TheText">the text to copy</param>
    ''' <returns>True if successful, false if not</returns>
    ''' <remarks></remarks>
    Public Function CopyTextToClipboard(ByVal TheText As String) As Boolean
        Return CopyTextToClipboard(TheText, False)
    End Function

    ''' <summary>
    ''' Copies text to the clipboard (in a way that avoids problems).
    ''' </summary>
    ''' <param name="TheText">the text to copy</param>
    ''' <param name="Silent">Should an alert be shown when there is a copy failure?</param>
    ''' <returns>True if successful, false if not</returns>
    ''' <remarks></remarks>
    Public Function CopyTextToClipboard(ByVal TheText As String, ByVal Silent As Boolean) As Boolean
        ' Only one retry is made, after DoEvents lets pending messages run.
        Dim Success As Boolean = TryToCopyTextToClipboard(TheText)
        If Not Success Then
            Success = True
            'Maybe winforms has the clipboard open. Try a DoEvents.
            System.Windows.Forms.Application.DoEvents()
            'And try again
            Success = TryToCopyTextToClipboard(TheText)
        End If
        ' Silent suppresses only the message box; the return value still reports the failure.
        If Not Success AndAlso Not Silent Then
            MsgBox("Unable to copy: another application may have the clipboard locked." & vbCrLf & vbCrLf & "Please try again later.", MsgBoxStyle.OkOnly, "Copy Error")
        End If
        Return Success
    End Function

    ''' <summary>
    ''' Only ExternalException counts as a failed copy; any other exception reaches the caller.
    ''' </summary>
    Private Function TryToCopyTextToClipboard(ByVal TheText As String) As Boolean
        Try
            My.Computer.Clipboard.SetText(TheText)
        Catch ex As System.Runtime.InteropServices.ExternalException
            Return False
        End Try
        Return True
    End Function

End Module
End Namespace
