Imports System.ComponentModel

Namespace GALRARIX.LED
''' <summary>
''' LED number.
''' </summary>
Friend Class LEDNumber
    Implements GALRARIX.CommonInterfaces.ISkipChildControls

#Region "FIELDS"

    Private m_lMaxValue As Long = 9
    ''' <summary>
    ''' Index 0 is never used. Digits live at 1 to the upper bound, which is why every loop starts
    ''' at 1.
    ''' </summary>
    Private m_oLEDDigits(0 To 0) As LEDDigit
    Private m_iPaddingH As Integer = 5
    Private m_iPaddingV As Integer = 5
    Private m_iSpacing As Integer = 10

    'properties
    Private m_sText As String = "8"
    Private m_lDigitType As LEDTypeEnum = LEDTypeEnum.Segments
    Private m_iFontSize As Integer = 100
    ''' <summary>
    ''' Starts as the control's inherited Font. Digits pick it up when they are created in
    ''' ReCalculateSize.
    ''' </summary>
    Private m_oFontDigitFont As Font = Font

#End Region

#Region "EVENTS"
    ' Event raised when Text property has changed

    ''' <summary>
    ''' Event raised when Text property has changed.
    ''' </summary>
    ''' <remarks>Event raised when Text property has changed.</remarks>
    <Browsable(True)>
    Public Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "PROPERTY FUNCTIONS"

    ''' <summary>
    ''' Get/set font size.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    Public Property FontSize() As Integer
        Get
            Return m_iFontSize
        End Get
        Set(ByVal value As Integer)
            ' Font size is clamped to a minimum of 9.
            If value < 9 Then value = 9
            If value <> m_iFontSize Then
                m_iFontSize = value
                ReCalculateSize()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set font used for 7 segment digits.
    ''' </summary>
    ''' <value>Font.</value>
    ''' <returns>Font.</returns>
    Public Property FontDigitFont() As Font
        Get
            Return m_oFontDigitFont
        End Get
        Set(ByVal value As Font)
            m_oFontDigitFont = value
            Dim lCounter As Integer
            ' Only existing digits are updated here. New digits receive the font when
            ' ReCalculateSize creates them.
            For lCounter = 1 To m_oLEDDigits.GetUpperBound(0)
                m_oLEDDigits(lCounter).FontDigitFont = m_oFontDigitFont
            Next
        End Set
    End Property

    ''' <summary>
    ''' Get/set pading horizontally.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    Public Property PaddingHoriz() As Integer
        Get
            Return m_iPaddingH
        End Get
        Set(ByVal value As Integer)
            ' Negative padding is clamped to 0. A change rebuilds the layout and resizes the
            ' control.
            If value < 0 Then value = 0
            If value <> m_iPaddingH Then
                m_iPaddingH = value
                ReCalculateSize()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set padding vertical.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    Public Property PaddingVertical() As Integer
        Get
            Return m_iPaddingV
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then value = 0
            If value <> m_iPaddingV Then
                m_iPaddingV = value
                ReCalculateSize()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set spacing.
    ''' </summary>
    ''' <value>Integer.</value>
    ''' <returns>Integer.</returns>
    Public Property Spacing() As Integer
        Get
            Return m_iSpacing
        End Get
        Set(ByVal value As Integer)
            ' Negative spacing is clamped to 0. A change moves every digit after the first and
            ' resizes the control.
            If value < 0 Then value = 0
            If value <> m_iSpacing Then
                m_iSpacing = value
                ReCalculateSize()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set max value allowed.
    ''' </summary>
    ''' <value>Long.</value>
    ''' <returns>Long.</returns>
    Public Property MaxValue() As Long
        Get
            Return m_lMaxValue
        End Get
        Set(ByVal value As Long)
            ' Negative values are clamped to 0, which still gives one digit. The layout is rebuilt
            ' before the text is redistributed, so UpdateText sees the new digit count.
            If value < 0 Then value = 0
            If value <> m_lMaxValue Then
                m_lMaxValue = value
                ReCalculateSize()
                UpdateText()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set text.
    ''' </summary>
    ''' <value>String.</value>
    ''' <returns>String.</returns>
    <EditorBrowsable(EditorBrowsableState.Always)>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text() As String
        Get
            Return m_sText
        End Get
        Set(ByVal Value As String)
            ' Text longer than MaxValue has digits is dropped silently and raises no TextChanged.
            ' With MaxValue 999, "1000" is ignored. The characters themselves are not checked.
            If Len(Value) > Len(CStr(m_lMaxValue)) Then Exit Property
            If Value <> m_sText Then
                m_sText = Value
                UpdateText()
                RaiseEvent TextChanged(Me, New EventArgs)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get/set spcified digit type to use.
    ''' </summary>
    ''' <value>LEDTypeEnum.</value>
    ''' <returns>LEDTypeEnum</returns>
    Public Property DigitType() As LEDTypeEnum
        Get
            Return m_lDigitType
        End Get
        Set(ByVal value As LEDTypeEnum)
            If value <> m_lDigitType Then
                Dim lCounter As Integer
                m_lDigitType = value
                ' Only existing digits are updated here. New digits receive the type when
                ' ReCalculateSize creates them.
                For lCounter = 1 To m_oLEDDigits.GetUpperBound(0)
                    m_oLEDDigits(lCounter).DigitType = m_lDigitType
                Next
            End If
        End Set
    End Property

#End Region

#Region "PROTECTED PROPERTIES"

    ''' <summary>
    ''' Get/Set whether child contols should be scaled when the parent control is scaled.
    ''' </summary>
    '''<value>Boolean</value>
    ''' <returns>Boolean</returns>
    Protected Overrides ReadOnly Property ScaleChildren As Boolean
        Get
            ' Returning False keeps automatic scaling away from the digit children, since
            ' ScaleControl handles it through the sizing properties.
            Return (False)
        End Get
    End Property


    ''' <summary>
    ''' The base call is skipped, so the framework never scales the digits directly. Size is rebuilt
    ''' from the scaled font size, padding and spacing, and each of those setters recalculates the
    ''' layout again.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        'Note: Not calling MyBase.ScaleControl(factor, specified) here as we are supressing scaling of our child controls
        Dim pnt As System.Drawing.Point = Me.Location

        If (specified And Windows.Forms.BoundsSpecified.X) <> 0 Then
            pnt.X = CInt(pnt.X * factor.Width)
        End If
        If (specified And Windows.Forms.BoundsSpecified.Y) <> 0 Then
            pnt.Y = CInt(pnt.Y * factor.Height)
        End If
        If (specified And Windows.Forms.BoundsSpecified.Height) <> 0 Then
            ' CInt rounds to the nearest integer. A factor of 1.25 turns FontSize 100 into 125 and
            ' padding 5 into 6. FontSize still cannot drop below 9.
            FontSize = CInt(FontSize * factor.Height)
            PaddingVertical = CInt(PaddingVertical * factor.Height)
        End If
        If (specified And Windows.Forms.BoundsSpecified.Width) <> 0 Then
            PaddingHoriz = CInt(PaddingHoriz * factor.Width)
            Spacing = CInt(Spacing * factor.Width)
        End If


        Me.Location = pnt
    End Sub

#End Region

#Region "PRIVATE FUNCTIONS"

    Private Sub UpdateText()
        Dim lMaxLength As Integer = m_oLEDDigits.GetUpperBound(0)
        Dim lTextLength As Integer = Len(m_sText)
        Dim lCounter As Integer
        For lCounter = lMaxLength To 1 Step -1
            ' Fills the digits from the right, so the text is right-aligned. With three digits and
            ' text "42": digit 3 gets "2", digit 2 gets "4", and digit 1 is blanked. Nothing or an
            ' empty text blanks every digit.
            If lTextLength - (lMaxLength - lCounter) >= 1 Then
                m_oLEDDigits(lCounter).Text = Mid$(m_sText, lTextLength - (lMaxLength - lCounter), 1)
            Else
                m_oLEDDigits(lCounter).Text = ""
            End If
        Next
    End Sub

    Private Sub ReCalculateSize()
        ' The digit count is the length of MaxValue as text. For example, 9 gives 1 digit and 1500
        ' gives 4 digits. MaxValue is never negative, so there is always at least one digit.
        Dim lDigits As Integer = Len((m_lMaxValue).ToString)
        Dim lCurrentUpperBounds As Integer = m_oLEDDigits.GetUpperBound(0)
        Dim lCounter As Integer
        If lDigits > lCurrentUpperBounds Then
            'resize array
            ReDim Preserve m_oLEDDigits(0 To lDigits)
            For lCounter = lCurrentUpperBounds + 1 To lDigits
                'New digit
                m_oLEDDigits(lCounter) = New LEDDigit
                'add
                Me.Controls.Add(m_oLEDDigits(lCounter))
                'force back and fore color
                m_oLEDDigits(lCounter).BackColor = BackColor
                m_oLEDDigits(lCounter).ForeColor = ForeColor
                ' Digits are not tab stops, so Tab moves past the whole number instead of stopping
                ' on each digit.
                m_oLEDDigits(lCounter).TabStop = False
                m_oLEDDigits(lCounter).DigitType = m_lDigitType
                m_oLEDDigits(lCounter).FontDigitFont = m_oFontDigitFont

                ' Add event routers so subscribing to the LED Number is like subscribing
                ' to control itself and so we can mimick the individual controls like with a coloured label control
                AddHandler m_oLEDDigits(lCounter).Click, AddressOf Digits_Click
                AddHandler m_oLEDDigits(lCounter).DoubleClick, AddressOf Digits_DoubleClick
                AddHandler m_oLEDDigits(lCounter).KeyDown, AddressOf Digits_KeyDown
                AddHandler m_oLEDDigits(lCounter).KeyPress, AddressOf Digits_KeyPress
                AddHandler m_oLEDDigits(lCounter).KeyUp, AddressOf Digits_KeyUp
                AddHandler m_oLEDDigits(lCounter).MouseClick, AddressOf Digits_MouseClick
                AddHandler m_oLEDDigits(lCounter).MouseDoubleClick, AddressOf Digits_MouseDoubleClick
                AddHandler m_oLEDDigits(lCounter).MouseDown, AddressOf Digits_MouseDown
                AddHandler m_oLEDDigits(lCounter).MouseEnter, AddressOf Digits_MouseEnter
                AddHandler m_oLEDDigits(lCounter).MouseHover, AddressOf Digits_MouseHover
                AddHandler m_oLEDDigits(lCounter).MouseLeave, AddressOf Digits_MouseLeave
                AddHandler m_oLEDDigits(lCounter).MouseMove, AddressOf Digits_MouseMove
                AddHandler m_oLEDDigits(lCounter).MouseUp, AddressOf Digits_MouseUp
                AddHandler m_oLEDDigits(lCounter).MouseWheel, AddressOf Digits_MouseWheel
            Next
        End If
        'set font size
        For lCounter = 1 To lDigits
            m_oLEDDigits(lCounter).FontSize = m_iFontSize
        Next
        If Mid$((m_lMaxValue).ToString, 1, 1) = "1" Then
            'fix to allow one to be used as the max number
            'cause the ones display is weird when 1 is the first digit
            m_oLEDDigits(1).Location = New Point(CInt(Fix(-0.8 * m_oLEDDigits(1).Width + m_iPaddingH)), m_iPaddingV)
        Else
            m_oLEDDigits(1).Location = New Point(m_iPaddingH, m_iPaddingV)
        End If
        For lCounter = 2 To lDigits
            m_oLEDDigits(lCounter).Location = New Point(m_oLEDDigits(1).Left + ((m_oLEDDigits(1).Width + m_iSpacing) * (lCounter - 1)), m_iPaddingV)
        Next
        ' Surplus digits are removed only after the remaining ones are placed. Their handlers are
        ' detached so a detached digit no longer raises events on this control.
        If lCurrentUpperBounds > lDigits Then
            'we need to remove controls
            For lCounter = lCurrentUpperBounds To lDigits + 1 Step -1
                'remove
                Me.Controls.Remove(m_oLEDDigits(lCounter))
                'remove event handlers
                RemoveHandler m_oLEDDigits(lCounter).Click, AddressOf Digits_Click
                RemoveHandler m_oLEDDigits(lCounter).DoubleClick, AddressOf Digits_DoubleClick
                RemoveHandler m_oLEDDigits(lCounter).KeyDown, AddressOf Digits_KeyDown
                RemoveHandler m_oLEDDigits(lCounter).KeyPress, AddressOf Digits_KeyPress
                RemoveHandler m_oLEDDigits(lCounter).KeyUp, AddressOf Digits_KeyUp
                RemoveHandler m_oLEDDigits(lCounter).MouseClick, AddressOf Digits_MouseClick
                RemoveHandler m_oLEDDigits(lCounter).MouseDoubleClick, AddressOf Digits_MouseDoubleClick
                RemoveHandler m_oLEDDigits(lCounter).MouseDown, AddressOf Digits_MouseDown
                RemoveHandler m_oLEDDigits(lCounter).MouseEnter, AddressOf Digits_MouseEnter
                RemoveHandler m_oLEDDigits(lCounter).MouseHover, AddressOf Digits_MouseHover
                RemoveHandler m_oLEDDigits(lCounter).MouseLeave, AddressOf Digits_MouseLeave
                RemoveHandler m_oLEDDigits(lCounter).MouseMove, AddressOf Digits_MouseMove
                RemoveHandler m_oLEDDigits(lCounter).MouseUp, AddressOf Digits_MouseUp
                RemoveHandler m_oLEDDigits(lCounter).MouseWheel, AddressOf Digits_MouseWheel
                m_oLEDDigits(lCounter).Dispose()
            Next
            'reduce array
            ReDim Preserve m_oLEDDigits(0 To lDigits)
        End If

        'calculate size
        Dim oSize As New Size
        ' The size is always recomputed from the digit row and padding, so any size set from
        ' outside is overwritten here.
        oSize.Width = m_oLEDDigits(lDigits).Left + m_oLEDDigits(lDigits).Width + m_iPaddingH
        oSize.Height = m_oLEDDigits(lDigits).Height + (m_iPaddingV * 2)
        'set size
        Me.Size = oSize
    End Sub

    Private Sub LEDNumber_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        'propergate to inner color
        Dim lCounter As Integer
        For lCounter = 1 To m_oLEDDigits.GetUpperBound(0)
            m_oLEDDigits(lCounter).BackColor = BackColor
        Next
    End Sub

    Private Sub LEDNumber_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        'propergate to inner color
        Dim lCounter As Integer
        For lCounter = 1 To m_oLEDDigits.GetUpperBound(0)
            m_oLEDDigits(lCounter).ForeColor = ForeColor
        Next
    End Sub

    Private Sub LEDNumber_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        ' allows navigation while still blocking tab
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            ' Arrow keys are marked as input keys so they reach KeyDown on this control. Tab is
            ' left as a navigation key.
            e.IsInputKey = True
        End If
    End Sub

#End Region

#Region "NEW FUNCTIONS"
    Public Sub New()
        InitializeComponent()
        ' Creates the first digit and lays it out, then shows the initial text "8".
        ReCalculateSize()
        UpdateText()
    End Sub

#End Region

#Region "EVENT ROUTERS"

    ' These events allow other code to subscribe to the LED Number itself instead of subscribing
    ' to all the digits which compose the number.  It mimicks subscribing to a Label control

    Private Sub Digits_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.OnClick(e)
    End Sub

    Private Sub Digits_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.OnDoubleClick(e)
    End Sub

    Private Sub Digits_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Me.OnKeyDown(e)
    End Sub

    Private Sub Digits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Me.OnKeyPress(e)
    End Sub

    Private Sub Digits_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        Me.OnKeyUp(e)
    End Sub

    Private Sub Digits_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        Me.OnMouseClick(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

    Private Sub Digits_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        Me.OnMouseDoubleClick(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

    Private Sub Digits_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

    Private Sub Digits_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Me.OnMouseEnter(e)
    End Sub

    Private Sub Digits_MouseHover(ByVal sender As Object, ByVal e As EventArgs)
        Me.OnMouseHover(e)
    End Sub

    Private Sub Digits_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Me.OnMouseLeave(e)
    End Sub

    Private Sub Digits_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        Me.OnMouseMove(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

    Private Sub Digits_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        Me.OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

    Private Sub Digits_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The individual digits have also become child controls of this user control so the point must be adjusted accordingly
        Me.OnMouseWheel(New MouseEventArgs(e.Button, e.Clicks, e.X + sender.left, e.Y + sender.top, e.Delta))
    End Sub

#End Region

End Class
End Namespace
