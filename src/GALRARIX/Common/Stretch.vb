' Scales the controls of a WinForms container to the container's current size and keeps them
' centred. RecordProps walks the control tree once and stores a baseline: each control's size,
' position, fonts and type-specific measures, taken at a reference size. StretchProps then divides
' the current client size by that reference size and takes the smaller ratio, so every recorded
' value is scaled by the same factor. The leftover space on the other axis is split evenly as a
' centring offset. RecordProps must run before StretchProps, and the baseline stays fixed until
' RecordProps runs again, so repeated stretches never compound.
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports GALRARIX.CommonInterfaces

Namespace GALRARIX.Common
''' <summary>
''' Object to set and stretch the position of all applicable controls in a container window
''' </summary>
''' <remarks></remarks>
Friend Class Stretch

    ' Declarations

    ''' <summary>
    ''' To record specific info for each control
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure ControlInfo
        ''' <summary>
        ''' Object rather than Control, because entries also hold PowerPacks shapes, which are not
        ''' controls. Every numeric field starts at zero, and StretchProps treats zero as "not
        ''' recorded", so a property that was really zero at recording time is never rescaled.
        ''' </summary>
        Public TheControl As Object

        ' Position
        Public Location As Drawing.Point     ' Auto

        ' Size
        Public Size As Drawing.Size     ' Auto

        ' Bounds
        Public Property Bounds() As Drawing.Rectangle
            Get
                ' Combines the separate Location and Size fields, so recording Bounds and later
                ' reading Location or Size give the same numbers.
                Bounds = New Rectangle(Location, Size)
            End Get
            Set(ByVal value As Drawing.Rectangle)
                ' Splitting the rectangle lets one assignment fill both fields that StretchProps
                ' later scales separately for position and for size.
                Location = value.Location
                Size = value.Size
            End Set
        End Property

        ' Fonts
        Public FontSize As Integer
        ''' <summary>
        ''' Point size of the control's main Font; the rescaled font is always rebuilt from this
        ''' recorded value, not from the current font.
        ''' </summary>
        Public FontFontSize As Single   ' Auto
        ''' <summary>
        ''' Point size of the LED controls' digit font, kept apart from the integer FontSize those
        ''' controls also expose.
        ''' </summary>
        Public FontDigitFontSize As Single

        ' LED Time
        Public LabelFontSize As Single   ' Auto
        ''' <summary>
        ''' Point sizes of the TimeSelect label and time fonts, recorded only for that control.
        ''' </summary>
        Public TimeFontSize As Single   ' Auto

        ' Borders & corners
        Public BorderWidth As Integer
        ''' <summary>
        ''' Filled for rectangle shapes only; scaled by the width ratio like the border width.
        ''' </summary>
        Public CornerRadius As Integer

        ' Lines
        Public X1 As Integer
        ''' <summary>
        ''' Line shape endpoints relative to the shape container; StretchProps rebuilds StartPoint
        ''' and EndPoint from these instead of using Location.
        ''' </summary>
        Public X2 As Integer
        Public Y1 As Integer
        Public Y2 As Integer

        ' LEDNumber/LEDTime
        Public Spacing As Integer
        ''' <summary>
        ''' Gap values for LED controls; horizontal gaps scale by the width ratio and the vertical
        ''' gap by the height ratio.
        ''' </summary>
        Public PaddingSeparator As Integer
        Public PaddingHoriz As Integer
        Public PaddingVertical As Integer
         ' TimeSelect
        Public BoxWidthHours As Integer
        ''' <summary>
        ''' Copied with CInt from TimeSelect's box widths, then scaled by the width ratio.
        ''' </summary>
        Public BoxWidthMinutes As Integer
        Public BoxWidthSeconds As Integer
        Public LabelWidth As Long   ' Auto

        ' TextScroll
        Public SpeedDistance As Long

        ' ListView
        Public ColumnWidths() As Integer    ' Auto

        ' Grid View fonts
        Public AlternatingRowFontSize As Single   ' Auto
        ''' <summary>
        ''' Grid style font sizes stay zero when the style has no font of its own, which leaves that
        ''' style untouched when stretching.
        ''' </summary>
        Public ColumnHeaderFontSize As Single   ' Auto
        Public DefaultFontSize As Single   ' Auto
        Public RowHeaderFontSize As Single   ' Auto
        Public RowDefaultFontSize As Single   ' Auto

        ' Margins / Paddings
        Public Margin As Padding
        ''' <summary>
        ''' A side left at zero keeps whatever the control currently has on that side, because only
        ''' positive sides are rescaled.
        ''' </summary>
        Public Padding As Padding

        ' Shape list
        Public BaseSize As Long
        ''' <summary>
        ''' DiamondField base measures, both scaled by the width ratio.
        ''' </summary>
        Public BaseSpacing As Long
        ''' <summary>
        ''' Only ShapeList fills this; each dimension that is positive is scaled on its own axis.
        ''' </summary>
        Public ShapeSize As Size
        Public ShapeSpacing As Long

        ' Highlight
        Public ThicknessProportion As Single

    End Structure

    ''' <summary>
    ''' Its ClientSize is both the default reference size and the size measured on each stretch, and
    ''' it is the parent whose direct children get the centring offset.
    ''' </summary>
    Private m_oContainer As Control ' The main container of the UserControl
    Private m_FillSpace As Boolean  ' We are filling the the whole screen
    ''' <summary>
    ''' Reference size for all ratios; stays empty until RecordProps runs, and StretchProps returns
    ''' at once while it is empty.
    ''' </summary>
    Private m_oInitialSize As Drawing.Size  ' Size of the starting form
    ''' <summary>
    ''' Boxed ControlInfo values in tree order, parents before their children; StretchProps replays
    ''' them in that same order.
    ''' </summary>
    Private m_oSavedProps As Collection    ' Array of ControlInfo structure to keep a record of the props.
    ''' <summary>
    ''' Names to leave out when recording; a match also leaves out all of that control's
    ''' descendants.
    ''' </summary>
    Private m_oSkipControls As Collection   ' A collection of controls to leave out


    ''' <summary>
    ''' Creates a new record of what should be the position of the child components relative to the form size.
    ''' </summary>
    ''' <param name="MainContainer">Main container - the control with children to be controlled.</param>
    ''' <param name="SkipControls">Controls to skip from list</param>
    ''' <remarks></remarks>
    Public Sub New(ByRef MainContainer As Control, Optional ByRef SkipControls As Collection = Nothing)
        ' Constructor
        m_oContainer = MainContainer
        ' Collection.Contains tests keys, so this collection is used as a set of control names;
        ' every control anywhere in the tree with a listed name is skipped.
        m_oSkipControls = CommonFunctions.ControlCollectionToNameCollection(SkipControls)
    End Sub


    ''' <summary>
    ''' Records all the props in the array for the container in its current state.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RecordProps()
        ' Uses the container's client size at call time as the baseline, so call this once the
        ' layout is final and the designed positions are in place.
        RecordProps(m_oContainer.ClientSize)
    End Sub


    ''' <summary>
    ''' Records all the props in the array. You pass a size for the original state, to be monitored from.
    ''' </summary>
    ''' <param name="OverrideSize"></param>
    ''' <remarks></remarks>
    Public Sub RecordProps(ByVal OverrideSize As Size)
        ' A new collection drops any earlier baseline, so calling again starts a fresh baseline
        ' rather than adding to the old one.
        m_oSavedProps = New Collection
        m_oInitialSize = OverrideSize

        ' Recursion starts at the container itself, which is never recorded; only its descendants
        ' are.
        RecordChildren(m_oContainer)
    End Sub


    ''' <summary>
    ''' Records one ControlInfo per handled control, then descends into its children. Control types
    ''' that are not handled are skipped together with their whole subtree.
    ''' </summary>
    Private Sub RecordChildren(ByRef MyParent As Control)
        ' Records all the child control
        For Each ctrl As Control In MyParent.Controls
            ' If we are not skipping this control, then parse it and any children
            If m_oSkipControls Is Nothing OrElse Not m_oSkipControls.Contains(ctrl.Name) Then

                Dim this As Object = ctrl
                ' Resets every field to zero or Nothing, so anything this pass does not set counts
                ' as "not recorded" later.
                Dim p As ControlInfo = Nothing

                p.TheControl = this

                ' Controls implementing either stretch interface skip the name-based Select below.
                ' They always get their Location recorded, plus whatever their interfaces choose.
                If TypeOf ctrl Is IStretchControlStandard OrElse TypeOf ctrl Is IStretchControlCustom Then
                    ' Standard properties
                    p.Location = ctrl.Location

                    ' Exceptional things to record
                    If TypeOf ctrl Is IStretchControlCustom Then DirectCast(ctrl, IStretchControlCustom).RecordProps()

                    ' A control may implement both interfaces; in that case its own RecordProps
                    ' runs, and the flags below also apply.
                    If TypeOf ctrl Is IStretchControlStandard Then
                        With DirectCast(ctrl, IStretchControlStandard)
                            ' Standard properties
                            Dim scp As StretchControlProperties = .AutomaticProperties
                            ' AutomaticProperties is a bit set: each flag present copies one
                            ' value, and any value left out stays zero, so StretchProps leaves it
                            ' alone.
                            If (scp And StretchControlProperties.Width) <> 0 Then p.Size.Width = ctrl.Width
                            If (scp And StretchControlProperties.Height) <> 0 Then p.Size.Height = ctrl.Height
                            If (scp And StretchControlProperties.MarginLeft) <> 0 Then p.Margin.Left = ctrl.Margin.Left
                            If (scp And StretchControlProperties.MarginTop) <> 0 Then p.Margin.Top = ctrl.Margin.Top
                            If (scp And StretchControlProperties.MarginRight) <> 0 Then p.Margin.Right = ctrl.Margin.Right
                            If (scp And StretchControlProperties.MarginBottom) <> 0 Then p.Margin.Bottom = ctrl.Margin.Bottom

                            If (scp And StretchControlProperties.PaddingLeft) <> 0 Then p.Padding.Left = ctrl.Padding.Left
                            If (scp And StretchControlProperties.PaddingTop) <> 0 Then p.Padding.Top = ctrl.Padding.Top
                            If (scp And StretchControlProperties.PaddingRight) <> 0 Then p.Padding.Right = ctrl.Padding.Right
                            If (scp And StretchControlProperties.PaddingBottom) <> 0 Then p.Padding.Bottom = ctrl.Padding.Bottom

                            ' Recorded into FontFontSize, the same field the built-in types use,
                            ' so the generic font scaling in StretchProps handles it.
                            If (scp And StretchControlProperties.FontSize) <> 0 Then p.FontFontSize = ctrl.Font.Size
                        End With
                    End If
                Else
                    ' TypeName returns the run-time class name without namespace, so a subclass
                    ' with a different class name falls to Case Else and is neither recorded nor
                    ' recursed into.
                    Select Case TypeName(this)
                            ''''''''''''''''''''''''''''''''
                        Case "LEDNumber"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As LED.LEDNumber = DirectCast(ctrl, LED.LEDNumber)
                            With oCurr
                                p.Location = oCurr.Location
                                p.Margin = ctrl.Margin
                                p.FontSize = oCurr.FontSize
                                ' Both integer FontSize and the digit font's point size are kept;
                                ' StretchProps scales them separately.
                                p.FontDigitFontSize = oCurr.FontDigitFont.Size
                                p.Spacing = oCurr.Spacing
                                p.PaddingHoriz = oCurr.PaddingHoriz
                                p.PaddingVertical = oCurr.PaddingVertical
                            End With
                            ''''''''''''''''''''''''''''''''
                        Case "LEDTime"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As LED.LEDTime = DirectCast(ctrl, LED.LEDTime)

                            With oCurr
                                p.Location = oCurr.Location
                                p.Margin = ctrl.Margin
                                p.FontSize = oCurr.FontSize
                                p.FontDigitFontSize = oCurr.FontDigitFont.Size
                                p.Spacing = oCurr.Spacing
                                p.PaddingHoriz = oCurr.PaddingHoriz
                                p.PaddingVertical = oCurr.PaddingVertical
                                p.PaddingSeparator = oCurr.PaddingSeparator
                            End With
                            ''''''''''''''''''''''''''''''''
                        Case "PictureBox"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case "PanelStack"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case "PanelStackPanel", "PowerPointShow", "MediaPlayer", "PlayVideo2"   ' These can be for any media object (video, PPoint, audio CD, etc'
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case "Panel"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case "GroupBox"
                            ''''''''''''''''''''''''''''''''

                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding

                            ' Font
                            p.FontFontSize = ctrl.Font.Size
                            ''''''''''''''''''''''''''''''''
                        Case "TableLayoutPanel"
                            ''''''''''''''''''''''''''''''''

                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case "Button"
                            ''''''''''''''''''''''''''''''''

                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding

                            ' Font
                            p.FontFontSize = ctrl.Font.Size
                            ''''''''''''''''''''''''''''''''
                        Case "TextBox", "Label", "LinkLabel", "ComboBox", "CheckBox", "NumericUpDown", "RadioButton", "CharacterLabel"
                            ''''''''''''''''''''''''''''''''

                            ' Font
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            p.FontFontSize = ctrl.Font.Size
                            ''''''''''''''''''''''''''''''''
                        Case "TriangleShape"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As TriangleShape = DirectCast(ctrl, TriangleShape)

                            With oCurr
                                ' Besides bounds, only triangle shapes among the custom shapes
                                ' record a border width.
                                p.Bounds = .Bounds
                                p.Margin = .Margin
                                p.Padding = .Padding
                                p.BorderWidth = .BorderWidth
                            End With
                            ''''''''''''''''''''''''''''''''
                        Case "DiamondShape"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            ''''''''''''''''''''''''''''''''
                        Case "DiamondField"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As DiamondField = DirectCast(ctrl, DiamondField)

                            With oCurr
                                ' Position and size
                                p.Location = ctrl.Location

                                p.Margin = .Margin
                                p.Padding = .Padding

                                ' Questionable
                                p.BaseSize = .BaseSize
                                p.BaseSpacing = .BaseSpacing
                            End With
                            ''''''''''''''''''''''''''''''''
                        Case "ShapeList"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As ShapeList = DirectCast(ctrl, ShapeList)

                            With oCurr
                                p.Bounds = ctrl.Bounds

                                p.Margin = .Margin
                                p.Padding = .Padding
                                p.ShapeSize = .ShapeSize
                            End With
                            ''''''''''''''''''''''''''''''''
                        Case "TimeSelect"
                            ''''''''''''''''''''''''''''''''
                            Dim oCurr As Options.TimeSelect = DirectCast(this, Options.TimeSelect)

                            With oCurr
                                ' Only Location is recorded for TimeSelect, not its size, so its
                                ' dimensions follow from the scaled box widths, label width and
                                ' fonts.
                                p.BoxWidthHours = CInt(.BoxWidthHours)
                                p.BoxWidthMinutes = CInt(.BoxWidthMinutes)
                                p.BoxWidthSeconds = CInt(.BoxWidthSeconds)
                                p.LabelWidth = .LabelWidth
                                ' Fonts
                                p.LabelFontSize = .LabelFont.Size
                                p.TimeFontSize = .TimeFont.Size

                                p.Location = .Location
                                p.Margin = ctrl.Margin
                            End With

                            ''''''''''''''''''''''''''''''''
                        Case "ShapeContainer"
                            ''''''''''''''''''''''''''''''''
                            ' Retrieves all the shapes we can resize
                            RecordChildrenShapes(ctrl)
                            ' The container itself gets no entry and is not moved or resized;
                            ' Continue For also skips the child recursion below, since
                            ' RecordChildrenShapes has already handled its shapes.
                            Continue For
                            ''''''''''''''''''''''''''''''''
                        Case "ListView"
                            ''''''''''''''''''''''''''''''''

                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding

                            ' Font
                            p.FontFontSize = ctrl.Font.Size

                            ' Column widths
                            Dim oCurr As ListView = DirectCast(this, ListView)
                            ' With no columns this creates an empty array, not Nothing, so the
                            ' column loop in StretchProps runs zero times.
                            ReDim p.ColumnWidths(oCurr.Columns.Count - 1)
                            For iCount As Integer = 0 To this.Columns.Count - 1
                                p.ColumnWidths(iCount) = oCurr.Columns(iCount).Width
                            Next iCount
                            ''''''''''''''''''''''''''''''''
                        Case "DataGridView"
                            ''''''''''''''''''''''''''''''''

                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding

                            ' Column widths
                            Dim oCurr As DataGridView = DirectCast(this, DataGridView)

                            ' Retrieves font size for various elements of the grid
                            With oCurr
                                ' A style with no font of its own leaves its field at zero, so
                                ' StretchProps never assigns a font to it.
                                If .AlternatingRowsDefaultCellStyle.Font IsNot Nothing Then p.AlternatingRowFontSize = .AlternatingRowsDefaultCellStyle.Font.Size
                                If .ColumnHeadersDefaultCellStyle.Font IsNot Nothing Then p.ColumnHeaderFontSize = .ColumnHeadersDefaultCellStyle.Font.Size
                                If .DefaultCellStyle.Font IsNot Nothing Then p.DefaultFontSize = .DefaultCellStyle.Font.Size
                                If .RowHeadersDefaultCellStyle.Font IsNot Nothing Then p.RowHeaderFontSize = .RowHeadersDefaultCellStyle.Font.Size
                                If .RowsDefaultCellStyle.Font IsNot Nothing Then p.RowDefaultFontSize = .RowsDefaultCellStyle.Font.Size
                            End With

                            ''''''''''''''''''''''''''''''''
                        Case "TextScroll"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding

                            ' Font
                            p.FontFontSize = ctrl.Font.Size
                            ' Late-bound read by member name, because the control is held as
                            ' Object here.
                            p.SpeedDistance = this.SpeedDistance
                            ''''''''''''''''''''''''''''''''
                        Case "Highlight"
                            ''''''''''''''''''''''''''''''''
                            Dim h As Highlight = DirectCast(this, Highlight)
                            ' Only position and thickness are recorded for Highlight, so it is
                            ' moved but never resized.
                            p.Location = ctrl.Location
                            p.ThicknessProportion = h.ThicknessProportion

                            ''''''''''''''''''''''''''''''''
                        Case "ucBall"
                            ''''''''''''''''''''''''''''''''
                            p.Bounds = ctrl.Bounds
                            p.Margin = ctrl.Margin
                            p.Padding = ctrl.Padding
                            ''''''''''''''''''''''''''''''''
                        Case Else
                            ''''''''''''''''''''''''''''''''
                            ' We do nothing with any other control
                            ''''''''''''''''''''''''''''''''
                            Continue For
                    End Select
                End If

                ' Appends a boxed copy with no key; changes made to p after this line would not
                ' reach the stored entry.
                m_oSavedProps.Add(p, Nothing, Nothing, Nothing)

                ' Children are recorded after their parent, so during stretching a parent's new
                ' size is set before its children are placed. ISkipChildControls lets a control
                ' keep its children out of the walk.
                If Not TypeOf ctrl Is ISkipChildControls AndAlso (ctrl.HasChildren() Or TypeOf ctrl Is ShapeContainer) Then
                    ' Examine children
                    RecordChildren(ctrl)
                End If
            End If
        Next ctrl
    End Sub


    ''' <summary>
    ''' Shapes have no children, so this visits one level only. Each non-skipped shape records its
    ''' border width, then whatever its shape type supports.
    ''' </summary>
    Private Sub RecordChildrenShapes(ByRef ParentShape As ShapeContainer)
        ' Records all the child shapes
        For Each shp As Shape In ParentShape.Shapes

            ' If we are not skipping this control, then parse it and any children
            If m_oSkipControls Is Nothing OrElse Not m_oSkipControls.Contains(shp.Name) Then
                Dim p As ControlInfo = Nothing

                p.TheControl = shp

                ' Borders & corners
                p.BorderWidth = shp.BorderWidth

                ' Only simple shapes record bounds. A line shape keeps an empty Size, so
                ' StretchProps skips resizing it and rebuilds its endpoints instead.
                If TypeOf shp Is SimpleShape Then
                    ' Shape stretch
                    Dim oCurrSS As SimpleShape = DirectCast(shp, SimpleShape)
                    p.Bounds = oCurrSS.Bounds
                End If

                If TypeOf shp Is RectangleShape Then
                    Dim oCurrShape As RectangleShape = DirectCast(shp, RectangleShape)
                    ' Kept for rectangle shapes only; StretchProps scales it only when positive.
                    p.CornerRadius = oCurrShape.CornerRadius
                End If

                If TypeOf shp Is LineShape Then
                    Dim oCurrShape As LineShape = DirectCast(shp, LineShape)
                    ' Endpoints are relative to the shape container, which is why StretchProps
                    ' adds the centring offset only when that container sits directly in the main
                    ' container.
                    p.X1 = oCurrShape.X1
                    p.X2 = oCurrShape.X2
                    p.Y1 = oCurrShape.Y1
                    p.Y2 = oCurrShape.Y2
                End If

                m_oSavedProps.Add(p, Nothing, Nothing, Nothing)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Stretches all the properties of the child controls, retrieved by RecordProps.
    ''' </summary>
    ''' <param name="SkipControls">Controls to skip from list</param>
    ''' <remarks>If a control inherits IStretchControlCustom interface, the custom 'StretchProps' method of that control will be called.</remarks>
    Public Sub StretchProps(Optional ByRef SkipControls As Collection = Nothing)
        ' Stretch the form
        Dim padding As New Point(0, 0)   ' Padding on by which the width / height can be shifted by to centre the scaled UserControl 
        ' Measured again on every call, so this can run from a resize handler as often as needed.
        Dim sizeNow As Size = m_oContainer.ClientSize   ' Size of the UserControl now
        Dim rLocation As Point = New Point(0, 0)
        Dim rSize As Size = New Size(0, 0)

        ' Record the change in proportion
        Dim proportionWidth As Double
        Dim proportionHeight As Double
        Dim proportion As Double

        ' Size.IsEmpty is true only when both dimensions are zero. A client size of, say, 0x300
        ' passes the check and gives a ratio of 0, so every clamped size and font drops to 1.
        If sizeNow.IsEmpty Then Exit Sub
        ' Also protects callers that stretch before any RecordProps call, when the saved
        ' collection does not yet exist.
        If m_oInitialSize.IsEmpty Then Exit Sub

        ' Example: reference 800x600 and now 1200x600 give 1.5 and 1.0; the minimum, 1.0, is used
        ' for both axes, so the layout keeps its aspect ratio.
        proportionWidth = CType(sizeNow.Width, Double) / CType(m_oInitialSize.Width, Double)
        proportionHeight = CType(sizeNow.Height, Double) / CType(m_oInitialSize.Height, Double)
        ' Get lowest ratio
        proportion = Math.Min(proportionWidth, proportionHeight)

        ' Set the proportions to the most narrow value
        proportionWidth = proportion
        ' From here on, both axis variables hold the same uniform factor; the code below still
        ' uses the matching one for each axis.
        proportionHeight = proportion

        ' CENTRE THE CONTAINER
        ' Get the amounts which would be left over from the direction not scaled to by the new size. Get the left over shiff by half of this.
        padding.X = CInt(Int((sizeNow.Width - (m_oInitialSize.Width * proportion)) / 2))  ' Padding on left/right
        padding.Y = CInt(Int((sizeNow.Height - (m_oInitialSize.Height * proportion)) / 2))  ' Padding on top/bottom

        ' Convert names to collection
        Dim mySkip As Collection = CommonFunctions.ControlCollectionToNameCollection(SkipControls)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For Each info As ControlInfo In m_oSavedProps
            ' Holds a Control or a Shape. Later members are reached by late binding on this
            ' Object, so they are resolved by name at run time.
            Dim this As Object = info.TheControl
            Dim sp As New Point 'Shape's point
            Dim s As Size
            If Not mySkip Is Nothing AndAlso mySkip.Contains(this.name) Then
                ' Skip this control
            Else
                Dim ctrl As Control
                If TypeOf this Is Control Then
                    ctrl = DirectCast(this, Control)
                Else
                    ctrl = Nothing
                End If

                ' Record if the control has the UserControl as its parent
                Dim blnParentIsDirectChildOfContainer As Boolean = (this.parent Is m_oContainer)

                If Not blnParentIsDirectChildOfContainer Then
                    ' Is the parent a shape container?
                    Dim pCtrl As Control = DirectCast(this.parent, Control)
                    ' Shapes live inside a ShapeContainer, so a shape whose container is a direct
                    ' child of the main container is treated as top level too.
                    If TypeOf pCtrl Is ShapeContainer AndAlso pCtrl.Parent Is m_oContainer Then
                        blnParentIsDirectChildOfContainer = True
                    End If
                End If

                ' Stretch in a custom way if the control has its own method
                If TypeOf ctrl Is IStretchControlCustom Then DirectCast(ctrl, IStretchControlCustom).StretchProps(proportionHeight)

                ' SIZE -- Set the new size of the control by multiplying its original width and height by the proportion
                ' ignore negative Width and Height
                If Not info.Size.Equals(Size.Empty) Then
                    ' Starts from the current size, so a dimension recorded as zero keeps its
                    ' present value. Example: recorded 200x0 at factor 1.5 gives width 300 and an
                    ' unchanged height.
                    With info.Size
                        s = this.size

                        ' Do the resizing
                        ' Setting a width or height to zero stops the control from being resized - 
                        '      we want this to happen where a form must have zero width or height because they are handled in a different way.
                        If .Width > 0 Then s.Width = Int(Math.Max(CInt(.Width * proportionWidth), 1))
                        ' CInt rounds, then Max keeps each dimension at 1 or more; a width of 3 at
                        ' factor 0.1 gives CInt(0.3) = 0, which becomes 1.
                        If .Height > 0 Then s.Height = Int(Math.Max(CInt(.Height * proportionHeight), 1))

                        this.size = s

                    End With
                End If

                ' Stretch control margins
                If Not ctrl Is Nothing Then
                    With info.Margin
                        Dim m As Padding = ctrl.Margin

                        ' Int floors, so a margin of 5 at factor 0.9 becomes 4. A recorded zero
                        ' side keeps the control's current margin.
                        If .Left > 0 Then m.Left = CInt(Int(.Left * proportionWidth))
                        If .Top > 0 Then m.Top = CInt(Int(.Top * proportionHeight))

                        If .Right > 0 Then m.Right = CInt(Int(.Right * proportionWidth))
                        If .Bottom > 0 Then m.Bottom = CInt(Int(.Bottom * proportionHeight))

                        ctrl.Margin = m
                    End With
                End If

                ' Stretch control paddings
                If Not ctrl Is Nothing Then
                    With info.Padding
                        Dim m As Padding = ctrl.Padding

                        ' Same rule as margins: each positive recorded side is floored after
                        ' scaling, and zero sides are left as they are.
                        If .Left > 0 Then m.Left = CInt(Int(.Left * proportionWidth))
                        If .Top > 0 Then m.Top = CInt(Int(.Top * proportionHeight))

                        If .Right > 0 Then m.Right = CInt(Int(.Right * proportionWidth))
                        If .Bottom > 0 Then m.Bottom = CInt(Int(.Bottom * proportionHeight))

                        ctrl.Padding = m
                    End With
                End If

                ' Fonts
                If info.FontFontSize > 0 Then this.font = GetAdjustedFont(this.font, info.FontFontSize, proportionHeight)
                ' Unlike sizes and fonts, these are floored with no lower bound, so a border of 1
                ' at factor 0.9 becomes 0.
                If info.BorderWidth > 0 Then this.borderwidth = Int(info.BorderWidth * proportionWidth)
                If info.CornerRadius > 0 Then this.cornerradius = Int(info.CornerRadius * proportionWidth)

                ' Set paddings and spacings
                If info.FontSize > 0 Then this.fontsize = Int(Math.Max(CInt(info.FontSize * proportionHeight), 1))

                If info.FontDigitFontSize > 0 Then this.FontDigitFont = GetAdjustedFont(this.FontDigitFont, info.FontDigitFontSize, proportionHeight)    ' LED number

                ' LED Stuff
                If info.Spacing > 0 Then this.Spacing = Int(info.Spacing * proportionWidth)
                ' The separator and horizontal padding follow the width ratio; the vertical
                ' padding below follows the height ratio.
                If info.PaddingSeparator > 0 Then this.PaddingSeparator = Int(info.PaddingSeparator * proportionWidth)
                If info.PaddingHoriz > 0 Then this.PaddingHoriz = Int(info.PaddingHoriz * proportionWidth)
                If info.PaddingVertical > 0 Then this.PaddingVertical = Int(info.PaddingVertical * proportionHeight)
                ' TimeSelect box widths
                If info.BoxWidthHours > 0 Then this.BoxWidthHours = Int(info.BoxWidthHours * proportionWidth)
                If info.BoxWidthMinutes > 0 Then this.BoxWidthMinutes = Int(info.BoxWidthMinutes * proportionWidth)
                If info.BoxWidthSeconds > 0 Then this.BoxWidthSeconds = Int(info.BoxWidthSeconds * proportionWidth)
                If info.LabelWidth > 0 Then this.LabelWidth = Int(info.LabelWidth * proportionWidth)

                ' TimeSelect Label fonts
                If info.LabelFontSize > 0 Then this.LabelFont = GetAdjustedFont(this.LabelFont, info.LabelFontSize, proportionHeight)
                If info.TimeFontSize > 0 Then this.TimeFont = GetAdjustedFont(this.TimeFont, info.TimeFontSize, proportionHeight)

                ' ListView - columns
                If Not info.ColumnWidths Is Nothing Then
                    Dim i As Integer
                    ' Walks the current columns and indexes the recorded array, so it relies on
                    ' the column count not having grown since RecordProps.
                    For i = 0 To this.Columns.Count - 1
                        this.Columns.Item(i).Width = Int(info.ColumnWidths(i) * proportionWidth)
                    Next i
                End If
                ' DataGridView
                If TypeOf this Is DataGridView Then
                    With DirectCast(this, DataGridView)
                        ' Set grids font sizes
                        If info.AlternatingRowFontSize > 0 Then .AlternatingRowsDefaultCellStyle.Font = GetAdjustedFont(.AlternatingRowsDefaultCellStyle.Font, info.AlternatingRowFontSize, proportionHeight)
                        If info.ColumnHeaderFontSize > 0 Then .ColumnHeadersDefaultCellStyle.Font = GetAdjustedFont(.ColumnHeadersDefaultCellStyle.Font, info.ColumnHeaderFontSize, proportionHeight)
                        If info.DefaultFontSize > 0 Then .DefaultCellStyle.Font = GetAdjustedFont(.DefaultCellStyle.Font, info.DefaultFontSize, proportionHeight)
                        If info.RowHeaderFontSize > 0 Then .RowHeadersDefaultCellStyle.Font = GetAdjustedFont(.RowHeadersDefaultCellStyle.Font, info.RowHeaderFontSize, proportionHeight)
                        If info.RowDefaultFontSize > 0 Then .RowsDefaultCellStyle.Font = GetAdjustedFont(.RowsDefaultCellStyle.Font, info.RowDefaultFontSize, proportionHeight)
                    End With
                End If

                ' Text scrolls
                If info.SpeedDistance > 0 Then this.SpeedDistance = info.SpeedDistance * proportionWidth

                ' Diamond field base size and spacing
                If info.BaseSize > 0 Then this.BaseSize = Int(info.BaseSize * proportionWidth)
                ' Base size and spacing are both scaled by the width ratio and floored.
                If info.BaseSpacing > 0 Then this.BaseSpacing = Int(info.BaseSpacing * proportionWidth)

                ' Set the shape size for shape lists
                If TypeOf this Is ShapeList Then
                    Dim myShapeList As ShapeList = DirectCast(this, ShapeList)
                    s = myShapeList.ShapeSize
                    ' Size
                    If info.ShapeSize.Width > 0 Then s.Width = CType(Int((info.ShapeSize.Width * proportionWidth)), Integer)
                    If info.ShapeSize.Height > 0 Then s.Height = CType(Int((info.ShapeSize.Height * proportionHeight)), Integer)

                    myShapeList.ShapeSize = s
                End If

                ' Highlight always records ThicknessProportion, so this runs for every
                ' Highlight, even when the recorded value is zero.
                If TypeOf this Is Highlight Then
                    ' Scaled by the factor like a length, so a recorded 0.1 at factor 2 becomes
                    ' 0.2.
                    DirectCast(this, Highlight).ThicknessProportion = CType((info.ThicknessProportion * proportionWidth), Single)
                End If


                ' SHAPE CONTAINERS DON'T HAVE LOCATIONS!!!
                If blnParentIsDirectChildOfContainer Then
                    ' Top-level items get the centring offset; nested items get none.
                    sp = padding
                Else
                    sp = Point.Empty
                End If

                If TypeOf this Is LineShape Then
                    ' Lines
                    With CType(this, LineShape)
                        ' Each endpoint is the recorded point scaled per axis and floored, plus
                        ' the offset; for example X1 = 40 at factor 1.25 with an offset of 200
                        ' gives 250.
                        .StartPoint = Point.Add(sp, New Size(CType(Int(info.X1 * proportionWidth), Integer), CType(Int(info.Y1 * proportionHeight), Integer)))
                        .EndPoint = Point.Add(sp, New Size(CType(Int(info.X2 * proportionWidth), Integer), CType(Int(info.Y2 * proportionHeight), Integer)))
                    End With
                Else
                    ' If the control has the form as its parent, adjust the position by the centering factor
                    rLocation.X = CInt(sp.X + Int(info.Location.X * proportionWidth))
                    ' Example: recorded (100,50) at factor 1.25 with offset (0,75) gives (125, 62
                    ' + 75) = (125,137).
                    rLocation.Y = CInt(sp.Y + Int(info.Location.Y * proportionHeight))
                    ' Runs for every entry that is not a line, including interface controls,
                    ' because each of them records a Location.
                    this.location = rLocation
                End If
            End If
        Next info
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
    End Sub


    ' Gets a font, avoiding size limits
    Private Function GetAdjustedFont(ByRef FontToAdjust As Font, ByVal RecordedFontSize As Single, ByVal SizeProportion As Double) As Font
        ' Max is applied before Int, so the point size never drops below 1. The new font keeps the
        ' family, style, unit, character set and vertical flag of the font passed in.
        Return New Font(FontToAdjust.FontFamily, CType(Int(Math.Max(RecordedFontSize * SizeProportion, 1)), Single), FontToAdjust.Style, FontToAdjust.Unit, FontToAdjust.GdiCharSet, FontToAdjust.GdiVerticalFont)
    End Function

End Class
End Namespace
