Namespace GALRARIX.LED
Friend Class LEDDigit

#Region " Properties "


    ' The digit to display
    Private m_sText As String = "8"

    ''' <summary>
    ''' The backing field and m_oDigitClass both start as Segments and must stay in step. Setting
    ''' the value that is already current does not replace the drawing object.
    ''' </summary>
    Public Property DigitType() As LEDTypeEnum
        Get
            Return m_lLEDType
        End Get
        Set(ByVal Value As LEDTypeEnum)
            If Value <> m_lLEDType Then
                m_lLEDType = Value
                Select Case m_lLEDType
                    Case LEDTypeEnum.Dots59
                        m_oDigitClass = New Dots59
                    Case LEDTypeEnum.SegmentsThicker
                        m_oDigitClass = New SegmentsThicker
                    Case LEDTypeEnum.FontDigit
                        m_oDigitClass = New FontDigit
                    ' Segments is used for LEDTypeEnum.Segments and for any other value.
                    Case Else
                        m_oDigitClass = New Segments
                End Select
                Me.Refresh()
            End If
        End Set
    End Property
    Private m_lLEDType As LEDTypeEnum = LEDTypeEnum.Segments

    ' The font size for drawing
    Private m_iFontSize As Integer = 100
    Public Property FontSize() As Integer
        Get
            Return m_iFontSize
        End Get
        Set(ByVal Value As Integer)
            ' The floor of 9 keeps Int(DigitSize / 9) at least 1. Below 9, dot size and segment
            ' thickness would be 0.
            If Value < 9 Then
                Value = 9
            End If
            If Value <> m_iFontSize Then
                m_iFontSize = Value
                ' The size is recalculated before Refresh so that the paint uses the new Size
                ' along with the new DigitSize.
                RecalculateSize()
                Refresh()
            End If
        End Set
    End Property

    ' The font to use when drawing a font based LEDDigit
    Private m_oFontDigitFont As Font = Me.Font
    ''' <summary>
    ''' Only the FontDigit style uses this font. The glyph size comes from the font itself, not from
    ''' FontSize.
    ''' </summary>
    Public Property FontDigitFont() As System.Drawing.Font
        Get
            Return m_oFontDigitFont
        End Get
        Set(ByVal Value As System.Drawing.Font)
            m_oFontDigitFont = Value
            Refresh()
        End Set
    End Property

#Region " Redirected properties "

    ' Redirect Text so that only a single character is accepted

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
     System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return m_sText
        End Get
        Set(ByVal Value As String)
            ' A string longer than one character is ignored and the old digit stays. An empty
            ' string is accepted and draws as blank.
            If Len(Value) > 1 Then Exit Property
            If Value <> m_sText Then
                m_sText = Value
                Me.Refresh()
            End If
        End Set
    End Property

#End Region

#End Region

#Region " Sizing "

    Private Sub RecalculateSize()
        ' Width is 5/9 of the digit height, rounded to the nearest whole pixel. For example,
        ' FontSize 100 gives 100 * 5 / 9 = 55.56, so the size is 56 x 100.
        Size = New Size(m_iFontSize * 5 / 9, m_iFontSize)
    End Sub

#End Region

#Region " Drawing "

    Private Sub LEDDigit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        With m_oDigitClass
            ' Every paint copies the current state into the drawing object. Because of this,
            ' DigitType can swap in a new drawing object without carrying any settings across.
            .Size = Size
            .DigitSize = m_iFontSize
            .ForeColor = ForeColor
            .Text = m_sText
            .Font = m_oFontDigitFont
            .DrawWithGraphics(e.Graphics)
        End With
    End Sub

#End Region

#Region " Code To Allow It To Work In A ContainerControl "

    Private Sub LEDDigit_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles MyBase.PreviewKeyDown
        ' Arrow keys are marked as input keys so that they reach this control instead of moving
        ' focus within the container.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.IsInputKey = True
        End If
    End Sub

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        RecalculateSize()


    End Sub

#Region " Digit Classes "

    ' An abstract draw class
    Private MustInherit Class DigitBase


#Region " Properties And Variables Passed Through From The LEDDigit Class "

#Region " Real Properties "

        Public Property Size() As Size
        Public Property DigitSize() As Integer
        Public Property ForeColor() As Color
        Public Property Text() As String
        Public Property Font() As Font
        Public ReadOnly Property Graphics() As Graphics
            Get
                Return m_oGraphics
            End Get
        End Property

#End Region

#Region " Local Reference To The Actual Graphics Object "

        ' The graphics object is held only while Draw runs

        Private m_oGraphics As Graphics
        Public Sub DrawWithGraphics(ByVal MyGraphics As Graphics)
            ' The Graphics object is only valid during the Paint event. It is cleared straight
            ' after Draw so that no reference to it is kept past the paint.
            m_oGraphics = MyGraphics
            Draw()
            m_oGraphics = Nothing
        End Sub

#End Region

#End Region


        ' The LEDDigit class will call this routine to do the drawing
        ' after it has set up all the properties of this class

        Protected MustOverride Sub Draw()

    End Class
    ''' <summary>
    ''' Segment numbers used by DS: 1 top, 2 top left, 3 top right, 4 middle, 5 bottom left, 6
    ''' bottom right, 7 bottom.
    ''' </summary>
    Private MustInherit Class SevenSegmentDigit

        Inherits DigitBase

        ' Each derived class must decide how to do the drawing, but it will
        ' draw up to 7 segments, this class call on the DS sub passing it the
        ' segment number and a boolean value wether to draw it or not for
        ' the character being drawn

        Protected MustOverride Sub DS(ByVal Segment As Integer, ByVal IsOn As Boolean)

        ''' <summary>
        ''' Each known character sets all seven segments. Any other character, including an empty
        ''' Text, falls to Case Else and turns every segment off.
        ''' </summary>
        Protected Sub DrawSegmentsForText()

            ' Determine which segments to draw based on the desired digit

            Select Case Text
                Case "A", "a"
                    DS(1, True)
                    DS(2, True)
                    DS(3, True)
                    DS(4, True)
                    DS(5, True)
                    DS(6, True)
                    DS(7, False)
                Case "D", "d"
                    DS(1, False)
                    DS(2, False)
                    DS(3, True)
                    DS(4, True)
                    DS(5, True)
                    DS(6, True)
                    DS(7, True)
                Case "E", "e"
                    DS(1, True)
                    DS(2, True)
                    DS(3, False)
                    DS(4, True)
                    DS(5, True)
                    DS(6, False)
                    DS(7, True)
                Case "H", "h"
                    DS(1, False)
                    DS(2, True)
                    DS(3, True)
                    DS(4, True)
                    DS(5, True)
                    DS(6, True)
                    DS(7, False)
                Case "-"
                    DS(1, False)
                    DS(2, False)
                    DS(3, False)
                    DS(4, True)
                    DS(5, False)
                    DS(6, False)
                    DS(7, False)
                Case "0"
                    DS(1, True)
                    DS(2, True)
                    DS(3, True)
                    DS(4, False)
                    DS(5, True)
                    DS(6, True)
                    DS(7, True)
                Case "1"
                    DS(1, False)
                    DS(2, False)
                    DS(3, True)
                    DS(4, False)
                    DS(5, False)
                    DS(6, True)
                    DS(7, False)
                Case "2"
                    DS(1, True)
                    DS(2, False)
                    DS(3, True)
                    DS(4, True)
                    DS(5, True)
                    DS(6, False)
                    DS(7, True)
                Case "3"
                    DS(1, True)
                    DS(2, False)
                    DS(3, True)
                    DS(4, True)
                    DS(5, False)
                    DS(6, True)
                    DS(7, True)
                Case "4"
                    DS(1, False)
                    DS(2, True)
                    DS(3, True)
                    DS(4, True)
                    DS(5, False)
                    DS(6, True)
                    DS(7, False)
                Case "5"
                    DS(1, True)
                    DS(2, True)
                    DS(3, False)
                    DS(4, True)
                    DS(5, False)
                    DS(6, True)
                    DS(7, True)
                Case "6"
                    DS(1, True)
                    DS(2, True)
                    DS(3, False)
                    DS(4, True)
                    DS(5, True)
                    DS(6, True)
                    DS(7, True)
                Case "7"
                    DS(1, True)
                    DS(2, False)
                    DS(3, True)
                    DS(4, False)
                    DS(5, False)
                    DS(6, True)
                    DS(7, False)
                Case "8"
                    DS(1, True)
                    DS(2, True)
                    DS(3, True)
                    DS(4, True)
                    DS(5, True)
                    DS(6, True)
                    DS(7, True)
                Case "9"
                    DS(1, True)
                    DS(2, True)
                    DS(3, True)
                    DS(4, True)
                    DS(5, False)
                    DS(6, True)
                    DS(7, True)
                Case Else
                    ' turn all seg off
                    DS(1, False)
                    DS(2, False)
                    DS(3, False)
                    DS(4, False)
                    DS(5, False)
                    DS(6, False)
                    DS(7, False)
            End Select
        End Sub

    End Class

    Partial Private MustInherit Class SegmentsBase

        Inherits SevenSegmentDigit

        ' Variables used to draw the item
        Private ThickH As Integer
        Private WHSize As Integer
        Private XOffset As Integer
        Private YOffset As Integer

        ' The child class will calculate the thickness of the segments
        Protected MustOverride Function GetThickness() As Integer

        Protected Overrides Sub Draw()
            Dim iThick As Integer = GetThickness()

            ' assign our sizes
            ThickH = Int(iThick / 2)
            ' For a digit height of 100 with Segments: thickness Int(100 / 9) = 11, ThickH = 5,
            ' WHSize = Int((100 - 6 - 1 - 6) / 2) = 43. The two stacked halves then take
            ' 5+1+43+1+43+1+5 = 99 pixels.
            WHSize = Int((DigitSize - (ThickH + 1) - 1 - (ThickH + 1)) / 2)
            ' Centers the used width in the control. For example, (56 - 55) / 2 = 0.5 is rounded
            ' to 0 when stored as an Integer.
            XOffset = (Size.Width - (ThickH + 1 + WHSize + 1 + ThickH)) / 2
            YOffset = (Size.Height - (ThickH + 1 + WHSize + 1 + WHSize + 1 + ThickH)) / 2

            ' Draw the segments for the text
            DrawSegmentsForText()
        End Sub

        ''' <summary>
        ''' Fills one segment in ForeColor: WHSize long and 2 * ThickH + 1 thick, pointed at both ends,
        ''' centred on the line that starts at (X, Y) and runs across or down.
        ''' </summary>
        Private Sub DrawSegment(ByVal X As Integer, ByVal Y As Integer, ByVal o As OrientationEnum)
            Dim lAlong() As Integer = {1, 1 + ThickH, WHSize - ThickH, WHSize, WHSize - ThickH, 1 + ThickH}
            Dim lAcross() As Integer = {0, -ThickH, -ThickH, 0, ThickH, ThickH}
            Dim oPoints(5) As Point
            For i As Integer = 0 To 5
                If o = OrientationEnum.Horizontal Then
                    oPoints(i) = New Point(XOffset + X + lAlong(i), YOffset + Y + lAcross(i))
                Else
                    oPoints(i) = New Point(XOffset + X + lAcross(i), YOffset + Y + lAlong(i))
                End If
            Next
            Using oBrush As New SolidBrush(ForeColor)
                Graphics.FillPolygon(oBrush, oPoints)
            End Using
        End Sub

        Protected Overrides Sub DS(ByVal Segment As Integer, ByVal IsOn As Boolean)
            ' Segments that are off draw nothing, so the control's background shows in their
            ' place.
            If IsOn = False Then Exit Sub
            Select Case Segment
                Case 1
                    ' top
                    DrawSegment(ThickH, ThickH, OrientationEnum.Horizontal)
                Case 2
                    ' top left
                    DrawSegment(ThickH, ThickH, OrientationEnum.Vertical)
                Case 3
                    ' top right
                    DrawSegment(ThickH + WHSize + 1, ThickH, OrientationEnum.Vertical)
                Case 4
                    ' middle
                    DrawSegment(ThickH, ThickH + 1 + WHSize, OrientationEnum.Horizontal)
                Case 5
                    ' bottom left
                    DrawSegment(ThickH, ThickH + 1 + WHSize, OrientationEnum.Vertical)
                Case 6
                    ' bottom right
                    DrawSegment(ThickH + WHSize + 1, ThickH + 1 + WHSize, OrientationEnum.Vertical)
                Case 7
                    ' bottom
                    DrawSegment(ThickH, ThickH + 1 + WHSize * 2 + 1, OrientationEnum.Horizontal)
            End Select
        End Sub
    End Class

#Region " Segments "

    ' Uses the SevenSegmentDigit to determine which digit to draw, then it draws each segment to make 
    ' the item look like LED.
    Private Class Segments
        Inherits SegmentsBase
        Protected Overrides Function GetThickness() As Integer
            Return Int(DigitSize / 9)
        End Function
        
    End Class

#End Region

#Region " SegmentsThicker "

    Private Class SegmentsThicker
        Inherits SegmentsBase
        Protected Overrides Function GetThickness() As Integer
            Return Int(DigitSize / 7)
        End Function
    End Class

#End Region

#Region " Dots59 "

    Private Class Dots59

        Inherits SevenSegmentDigit

        Private Const DOTS_WIDE As Integer = 5
        Private Const DOTS_HIGH As Integer = 9

        ' Array of what segments need circles drawn
        Private CircleArray(5, 9) As Boolean

        ' Used to help draw in the center
        Private XOffset As Integer
        Private YOffset As Integer

        Public Sub New()
            MyBase.New()
        End Sub

        Protected Overrides Sub Draw()

            ' Determine size oif the dots, each being DigitSize / 9, or 5 / 9
            ' of the total width of the control
            Dim iDotSize As Integer = Int(DigitSize / 9)
            ' The CircleArray will show what segments need to be drawn 
            ' note that it stores a full 9 x 5 dot matrix, even though most 
            ' are not used, we need the whole sqaure to draw the dots

            ' Center the available area
            XOffset = (Size.Width - DOTS_WIDE * iDotSize) / 2
            YOffset = (Size.Height - DOTS_HIGH * iDotSize) / 2

            ' initialize all to False
            For X As Integer = 1 To DOTS_WIDE
                For Y As Integer = 1 To DOTS_HIGH
                    CircleArray(X, Y) = False
                Next
            Next
            ' Determine the segements to draw the text
            DrawSegmentsForText()

            ' Draw the dot matrix
            Dim oBrush As Brush = New System.Drawing.SolidBrush(ForeColor)
            Dim RectDot As Rectangle
            For iDX As Integer = 1 To DOTS_WIDE
                For iDY As Integer = 1 To DOTS_HIGH
                    If CircleArray(iDX, iDY) Then
                        With RectDot
                            .X = XOffset + (iDX - 1) * iDotSize : .Y = YOffset + (iDY - 1) * iDotSize
                            .Width = iDotSize : .Height = iDotSize
                        End With
                        Graphics.FillEllipse(oBrush, RectDot)
                    End If
                Next
            Next
            oBrush.Dispose()
        End Sub

        Protected Overrides Sub DS(ByVal Segment As Integer, ByVal IsOn As Boolean)
            If IsOn Then
                ' Row 5 is the middle row. The upper verticals cover rows 1 to 5 and the lower
                ' verticals cover rows 5 to 9, so both share the middle row's dots.
                Dim iMiddle As Integer = 5

                ' vertical segments
                For iDY As Integer = 1 To iMiddle
                    Select Case Segment
                        Case 2
                            ' top left
                            CircleArray(1, iDY) = True
                        Case 5
                            ' bottom left
                            CircleArray(1, iMiddle - 1 + iDY) = True
                        Case 3
                            ' top right
                            CircleArray(5, iDY) = True
                        Case 6
                            ' bottom right
                            CircleArray(5, iMiddle - 1 + iDY) = True
                    End Select
                Next

                ' horizontal segments
                For iDX As Integer = 1 To 5
                    Select Case Segment
                        Case 1
                            ' top, straight across
                            CircleArray(iDX, 1) = True
                        Case 4
                            ' middle
                            CircleArray(iDX, iMiddle) = True
                        Case 7
                            ' bottom, straight across
                            CircleArray(iDX, 9) = True
                    End Select
                Next
            End If
        End Sub
    End Class

#End Region

#Region " FontDigit "

    Private Class FontDigit
        Inherits DigitBase

        Protected Overrides Sub Draw()
            ' Draw anti-aliased text
            Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

            Dim oSize As SizeF
            ' The text is measured and drawn with the same GenericTypographic format. This keeps
            ' the centering offsets consistent with what is drawn.
            oSize = Graphics.MeasureString(Text, Font, Point.Empty, StringFormat.GenericTypographic)

            Dim oBrush As Brush
            oBrush = New System.Drawing.SolidBrush(ForeColor)

            Graphics.DrawString(Text, Font, oBrush, (Size.Width - oSize.Width) / 2, (Size.Height - oSize.Height) / 2, StringFormat.GenericTypographic)
            oBrush.Dispose()
        End Sub
    End Class

#End Region

#End Region

    ' Enum used by the seven segments digit to draw the segments
    Private Enum OrientationEnum
        Horizontal
        Vertical
    End Enum

    ''' <summary>
    ''' The starting drawing object must match the default of m_lLEDType.
    ''' </summary>
    Dim m_oDigitClass As DigitBase = New Segments


End Class

End Namespace
