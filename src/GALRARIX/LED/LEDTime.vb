' Shows a separated numeric value such as "1:23.45" as a row of LEDNumber child controls, one per
' part, with the separators between them painted by this control itself. Parts holds one maximum
' value per part. ReCalculateSize creates, lays out or disposes the children to match Parts and
' sizes the control around them. UpdateText splits Text among the children and records which
' separator character sits in each gap. Painting draws only the separators, as dots or as font
' glyphs, and child mouse and key events are forwarded as if raised here.
Option Explicit On

Imports ComponentModel = System.ComponentModel

Namespace GALRARIX.LED

    ''' <summary>
    ''' Child numbers live in a 1-based array, and separator slots live in a parallel array where
    ''' slot i lies between number i and number i+1. ReCalculateSize resizes both arrays together.
    ''' </summary>
    Friend Class LEDTime
        Implements CommonInterfaces.ISkipChildControls

        Public Delegate Sub TextChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ''' <summary>
        ''' Raised only from the Text setter, after a value that passes the length limit and differs
        ''' from the current text has been stored and handed out to the digits.
        ''' </summary>
        <ComponentModel.Browsable(True)> Public Event TextChanged As TextChangedEventHandler

        ''' <summary>
        ''' Describes one gap between two numbers. ReCalculateSize fills X, Y, Width and Height,
        ''' while Separator holds the character found by UpdateText and decides what the paint
        ''' methods draw there.
        ''' </summary>
        Private Structure SeparatorType
            Dim Separator As String
            Dim X As Integer
            Dim Y As Integer
            Dim Width As Integer
            Dim Height As Integer
        End Structure

        ''' <summary>
        ''' Interpreted splits Text at each ":" or ".", so parts may have any length. Raw cuts
        ''' fixed-width fields from the right, one per part, each as wide as the digit count of that
        ''' part's maximum.
        ''' </summary>
        Public Enum TextModeEnum
            Interpreted
            Raw
        End Enum

        ''' <summary>
        ''' Maximum value for each part, left to right. The digit count of each sets its field width
        ''' in Raw mode and its share of GetMaxLength, and the value itself is handed to the
        ''' matching child as MaxValue.
        ''' </summary>
        Private m_lMaxValues() As Long = {1, 99, 99}
        ''' <summary>
        ''' Index 0 is never used as a digit, because numbers occupy 1 to the upper bound. An upper
        ''' bound of 0 therefore means no children exist yet, which ReCalculateSize relies on the
        ''' first time it runs.
        ''' </summary>
        Private m_oLEDNumbers(0) As LEDNumber
        ''' <summary>
        ''' Slot i is the gap to the left of number i+1, and index 0 stays unused.
        ''' </summary>
        Private m_oSeparators(0) As SeparatorType
        Private m_iPaddingH As Integer = 5
        Private m_iPaddingV As Integer = 5
        Private m_iPaddingS As Integer = 10
        Private m_iSpacing As Integer = 10
        Private m_oSeparatorColor As Color = Color.White
        Private m_sText As String = "1:23.45"
        Private m_lDigitType As LEDTypeEnum = LEDTypeEnum.Segments
        Private m_iFontSize As Integer = 100
        Private m_oFontDigitFont As Font = Me.Font
        Private m_ShowSeparators As Boolean = True
        ''' <summary>
        ''' Cached result of GetMaxLength, where -1 means it has not been computed yet, so the first
        ''' call computes it.
        ''' </summary>
        Private m_lMaxLen As Long = -1
        Private m_lTextMode As TextModeEnum = TextModeEnum.Interpreted

#Region "Properties"
        <ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
         ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible), _
         ComponentModel.Browsable(True)> _
        Public Overrides Property [Text]() As String
            Get
                Return m_sText
            End Get
            Set(ByVal value As String)
                ' Text longer than the parts can hold is ignored without error: the old value
                ' stays and no event is raised. With the default parts {1, 99, 99} the limit is 7,
                ' exactly the length of "1:23.45".
                If Len(value) > GetMaxLength() Then
                    Exit Property
                End If
                If value <> m_sText Then
                    m_sText = value
                    UpdateText()
                    RaiseEvent TextChanged(Me, New System.EventArgs())
                End If
            End Set
        End Property
        Public Property FontSize() As Integer
            Get
                Return m_iFontSize
            End Get
            Set(ByVal value As Integer)
                ' Values below 9 are raised to 9, which also keeps the separator size FontSize / 9
                ' at no less than 1.
                If value < 9 Then
                    value = 9
                End If
                If value <> m_iFontSize Then
                    m_iFontSize = value
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property FontDigitFont() As Font
            Get
                Return m_oFontDigitFont
            End Get
            Set(ByVal value As Font)
                ' The new font is pushed to every existing child without a change check. The
                ' control then repaints, because in FontDigit mode the separators are drawn with
                ' this font.
                m_oFontDigitFont = value
                For iDigit As Integer = 1 To m_oLEDNumbers.GetUpperBound(0)
                    m_oLEDNumbers(iDigit).FontDigitFont = m_oFontDigitFont
                Next iDigit
                Refresh()
            End Set
        End Property
        Public Property PaddingHoriz() As Integer
            Get
                Return m_iPaddingH
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then
                    value = 0
                End If
                If value <> m_iPaddingH Then
                    m_iPaddingH = value
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property PaddingVertical() As Integer
            Get
                Return m_iPaddingV
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then
                    value = 0
                End If
                If value <> m_iPaddingV Then
                    m_iPaddingV = value
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property PaddingSeparator() As Integer
            Get
                Return m_iPaddingS
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then
                    value = 0
                End If
                If value <> m_iPaddingS Then
                    m_iPaddingS = value
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property Spacing() As Integer
            Get
                Return m_iSpacing
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then
                    value = 0
                End If
                If value <> m_iSpacing Then
                    m_iSpacing = value
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property SeparatorColor() As Color
            Get
                Return m_oSeparatorColor
            End Get
            Set(ByVal value As Color)
                If value <> m_oSeparatorColor Then
                    m_oSeparatorColor = value
                    Refresh()
                End If
            End Set
        End Property
        Public Property Parts() As Long()
            Get
                ' Returns the internal array itself, so writing to its elements skips the setter's
                ' clamping, length cache and relayout.
                Return m_lMaxValues
            End Get
            Set(ByVal value As Long())
                ' iUBound here holds the element count, not an upper bound.
                Dim iUBound As Long
                If value Is Nothing Then
                    iUBound = 0
                Else
                    iUBound = value.GetLength(0)
                End If
                ' A null or empty array falls back to a single part with maximum 9, so at least
                ' one part always exists.
                If iUBound < 1 Then
                    ReDim m_lMaxValues(0)
                    m_lMaxValues(0) = 9
                Else
                    ReDim m_lMaxValues(CInt(iUBound - 1))
                    For iPart As Long = 0 To iUBound - 1
                        ' Zero or negative maximums are stored as 0, which still counts as one
                        ' digit wide because CStr(0) has length 1.
                        If value(CInt(iPart)) <= 0 Then
                            m_lMaxValues(CInt(iPart)) = 0
                        Else
                            m_lMaxValues(CInt(iPart)) = value(CInt(iPart))
                        End If
                    Next iPart
                End If
                ' The cached maximum length is refreshed first because future Text assignments are
                ' checked against it. ReCalculateSize then builds the children that UpdateText
                ' writes into, so these two calls must stay in this order.
                GetMaxLength(True)
                ReCalculateSize()
                UpdateText()
            End Set
        End Property
        Public Property DigitType() As LEDTypeEnum
            Get
                Return m_lDigitType
            End Get
            Set(ByVal value As LEDTypeEnum)
                If value <> m_lDigitType Then
                    m_lDigitType = value
                    ' The digit type is passed to every child, and the layout is recalculated
                    ' afterwards from the children's new sizes.
                    For iDigit As Integer = 1 To m_oLEDNumbers.GetUpperBound(0)
                        m_oLEDNumbers(iDigit).DigitType = m_lDigitType
                    Next iDigit
                    ReCalculateSize()
                End If
            End Set
        End Property
        Public Property ShowSeparators() As Boolean
            Get
                Return m_ShowSeparators
            End Get
            Set(ByVal value As Boolean)
                If value = m_ShowSeparators Then
                    Exit Property
                End If
                m_ShowSeparators = value
                ' Only the separators, which this control paints, are affected, so a repaint is
                ' enough.
                Refresh()
            End Set
        End Property
        Public Property TextMode() As TextModeEnum
            Get
                Return m_lTextMode
            End Get
            Set(ByVal value As TextModeEnum)
                If value = m_lTextMode Then
                    Exit Property
                End If
                m_lTextMode = value
                ' Re-splits the unchanged text under the new mode.
                UpdateText()
            End Set
        End Property

        ''' <summary>
        ''' Returning False stops the framework from scaling the digit children directly;
        ''' ScaleControl scales the values that drive the layout instead.
        ''' </summary>
        Protected Overrides ReadOnly Property ScaleChildren() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Rather than stretching bounds, a height factor scales FontSize and vertical padding, and
        ''' a width factor scales horizontal padding, separator padding and spacing. Each setter
        ''' rebuilds the layout, so the final size follows from these values. A height factor of 1.5
        ''' turns FontSize 100 into 150 and vertical padding 5 into 8, since CInt rounds 7.5 to the
        ''' even 8.
        ''' </summary>
        Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
            Dim NewLoc As Drawing.Point = Location
            ' BoundsSpecified is a flag set: the bitwise And is nonzero, and so True, only when
            ' the X flag is present.
            If specified And BoundsSpecified.X Then
                NewLoc.X = CInt(NewLoc.X * factor.Width)
            End If
            If specified And BoundsSpecified.Y Then
                NewLoc.Y = CInt(NewLoc.Y * factor.Height)
            End If
            If specified And BoundsSpecified.Height Then
                FontSize = CInt(FontSize * factor.Height)
                PaddingVertical = CInt(PaddingVertical * factor.Height)
            End If
            If specified And BoundsSpecified.Width Then
                PaddingHoriz = CInt(PaddingHoriz * factor.Width)
                PaddingSeparator = CInt(PaddingSeparator * factor.Width)
                Spacing = CInt(Spacing * factor.Width)
            End If
            ' Only the position is scaled here, because the size is rebuilt by the property
            ' setters above.
            Location = NewLoc
        End Sub
#End Region

#Region "Calculation/Text"
        ''' <summary>
        ''' Text is kept as given; this only decides how it is distributed over the children and
        ''' separator slots.
        ''' </summary>
        Private Sub UpdateText()
            Select Case m_lTextMode
                Case TextModeEnum.Interpreted
                    UpdateTextInterpreted()
                Case TextModeEnum.Raw
                    UpdateTextRaw()
            End Select
        End Sub
        ''' <summary>
        ''' Walks Text from the right, collecting characters until a ":" or "." and giving that run
        ''' to the current number, starting with the last. For "1:23.45" with three parts, number 3
        ''' gets "45" and slot 2 gets ".", then number 2 gets "23" and slot 1 gets ":", and the
        ''' leftover "1" goes to number 1. Fewer separators than gaps leave the leftmost numbers
        ''' blank, and text left of the separator in front of number 1 is dropped.
        ''' </summary>
        Private Sub UpdateTextInterpreted()
            Dim iLen As Integer = Len(m_sText)
            Dim sBufferNum As String = ""
            Dim sChr As String
            Dim bSepChanged As Boolean
            Dim iDigitIndex As Integer = m_oLEDNumbers.GetUpperBound(0)
            'Start at the Last number
            For iPos As Integer = iLen To 1 Step -1
                sChr = Mid$(m_sText, iPos, 1)
                If (sChr <> ":") And (sChr <> ".") Then
                    'No separator, just add to buffer
                    sBufferNum = sChr & sBufferNum
                ElseIf iDigitIndex > 0 Then
                    'Separator found: Update LED numer, decrement digit index 
                    'and check for change in separator position.
                    m_oLEDNumbers(iDigitIndex).Text = sBufferNum
                    sBufferNum = ""
                    ' Number 1 has no gap to its left, so a separator in front of it is consumed
                    ' but not stored.
                    If iDigitIndex > 1 Then
                        If m_oSeparators(iDigitIndex - 1).Separator <> sChr Then
                            bSepChanged = True
                        End If
                        m_oSeparators(iDigitIndex - 1).Separator = sChr
                    End If
                    iDigitIndex -= 1
                    ' Once number 1 has been filled, any text further left has no number to go to.
                    If iDigitIndex = 0 Then
                        Exit For
                    End If
                End If
            Next iPos
            ' Text ran out before another separator, so the buffered characters belong to the
            ' current number. For example, "5.07" with three parts puts "5" in number 2.
            If iDigitIndex > 0 Then
                'Update Last Number because there is no previous separator
                m_oLEDNumbers(iDigitIndex).Text = sBufferNum
                iDigitIndex -= 1
            End If
            'Clear all [unused] numbers and separators
            For ii As Integer = iDigitIndex To 1 Step -1
                If m_oSeparators(ii).Separator <> "" Then
                    bSepChanged = True
                End If
                m_oSeparators(ii).Separator = ""
                m_oLEDNumbers(ii).Text = ""
            Next ii
            ' Separators are painted by this control, so it repaints only when a slot's character
            ' changed.
            If bSepChanged Then
                Refresh()
            End If
        End Sub
        ''' <summary>
        ''' Cuts Text from the right into fixed fields: each part takes as many characters as its
        ''' maximum has digits, and exactly one character between parts is taken as the separator,
        ''' whatever it is. With {1, 99, 99} and "1:23.45", positions 6-7 give "45", 5 gives ".",
        ''' 3-4 give "23", 2 gives ":" and 1 gives "1". Short text leaves the leftmost fields partly
        ''' or wholly empty, and characters left of the first field are ignored.
        ''' </summary>
        Private Sub UpdateTextRaw()
            Dim bSepChanged As Boolean
            Dim iPos As Long = m_sText.Length
            Dim iLen As Long
            For Ind As Integer = m_lMaxValues.GetUpperBound(0) To 0 Step -1
                'Get length of max value
                iLen = CStr(m_lMaxValues(Ind)).Length
                'Update left LEDNum first
                m_oLEDNumbers(Ind + 1).Text = ReadCharactersFromRight(m_sText, CInt(iPos), CInt(iLen))
                'Decrease postion with lenght
                iPos -= iLen
                'Update separator before this LED Num
                If Ind > 0 Then
                    ' Any character is stored here, even a digit. The circle painter draws nothing
                    ' for characters other than ":" and ".", while the font painter draws them as
                    ' text.
                    Dim sSep As String = ReadCharactersFromRight(m_sText, CInt(iPos), 1)
                    If sSep <> m_oSeparators(Ind).Separator Then
                        m_oSeparators(Ind).Separator = sSep
                        bSepChanged = True
                    End If
                    'Decrease position
                    iPos -= 1
                End If
            Next
            If bSepChanged Then
                Refresh()
            End If
        End Sub
        ''' <summary>
        ''' Returns up to TextLength characters ending at the 1-based position RightPosition,
        ''' clipped at both ends of the string. For "12345", position 2 with length 3 starts at 0
        ''' and is clipped to "12". Position 0, or any window lying wholly outside the text, yields
        ''' an empty string.
        ''' </summary>
        Private Function ReadCharactersFromRight(ByRef InputText As String, _
                                                 ByVal RightPosition As Integer, _
                                                 ByVal TextLength As Integer _
                                                ) As String
            Dim iLen As Long = InputText.Length
            Dim LeftPos As Long = RightPosition - TextLength + 1
            If LeftPos + TextLength - 1 > iLen Then
                TextLength = CInt(iLen - LeftPos + 1)
            End If
            If LeftPos < 1 Then
                TextLength = CInt(TextLength + LeftPos - 1)
                LeftPos = 1
            End If
            If TextLength < 1 Then
                Return ""
            End If
            Return InputText.Substring(CInt(LeftPos - 1), TextLength)
        End Function

        ''' <summary>
        ''' Brings the child count in line with Parts, lays the numbers and gaps out left to right,
        ''' and sizes the control around them. Each number's position is computed from the previous
        ''' child's Left and Width after that child's properties were set earlier in the same loop,
        ''' so the loop must run in ascending order.
        ''' </summary>
        Private Sub ReCalculateSize()
            ' Number of parts, compared below with the current highest child index.
            Dim iUBound As Long = m_lMaxValues.GetLength(0)
            Dim iDigits As Long = m_oLEDNumbers.GetUpperBound(0)
            If iUBound < 1 Then
                Exit Sub
            End If
            'Check for expanded/decreased number of digits
            If iUBound > iDigits Then
                'Create new LEDNumber objetcts
                ReDim Preserve m_oLEDNumbers(CInt(iUBound))
                ReDim Preserve m_oSeparators(CInt(iUBound - 1))
                ' New children are created only for indices above the old upper bound, and
                ' existing children keep their handlers and text.
                Dim tword64 As Int64 = iDigits + 1
                For I64 As Int64 = tword64 To iUBound
                    'Initiate
                    m_oLEDNumbers(CInt(I64)) = New LEDNumber()
                    'Add to control list
                    Controls.Add(m_oLEDNumbers(CInt(I64)))
                    'Add event handlers
                    AddHandler m_oLEDNumbers(CInt(I64)).Click, AddressOf Digits_Click
                    AddHandler m_oLEDNumbers(CInt(I64)).DoubleClick, AddressOf Digits_DoubleClick
                    AddHandler m_oLEDNumbers(CInt(I64)).KeyDown, AddressOf Digits_KeyDown
                    AddHandler m_oLEDNumbers(CInt(I64)).KeyPress, AddressOf Digits_KeyPress
                    AddHandler m_oLEDNumbers(CInt(I64)).KeyUp, AddressOf Digits_KeyUp
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseClick, AddressOf Digits_MouseClick
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseDoubleClick, AddressOf Digits_MouseDoubleClick
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseDown, AddressOf Digits_MouseDown
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseEnter, AddressOf Digits_MouseEnter
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseHover, AddressOf Digits_MouseHover
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseLeave, AddressOf Digits_MouseLeave
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseMove, AddressOf Digits_MouseMove
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseUp, AddressOf Digits_MouseUp
                    AddHandler m_oLEDNumbers(CInt(I64)).MouseWheel, AddressOf Digits_MouseWheel
                Next
            End If
            'Initiate General Values
            Dim iSepSize As Integer = CInt(m_iFontSize / 9)
            ' iSepSize is FontSize / 9 rounded, which is 11 for the default 100. Each gap is then
            ' an 11-by-11 square with PaddingS on both sides, 31 pixels in all with the defaults.
            For I64 As Int64 = 1 To iUBound
                With m_oLEDNumbers(CInt(I64))
                    .BackColor = BackColor
                    .ForeColor = ForeColor
                    .TabStop = False
                    .DigitType = m_lDigitType
                    .FontSize = m_iFontSize
                    .FontDigitFont = m_oFontDigitFont
                    .MaxValue = m_lMaxValues(CInt(I64) - 1)
                    .Spacing = m_iSpacing
                    ' Padding belongs to this control, so children get none and sit directly
                    ' against the gap spacing.
                    .PaddingHoriz = 0
                    .PaddingVertical = 0
                    If I64 = 1 Then
                        .Location = New Drawing.Point(m_iPaddingH, m_iPaddingV)
                    Else
                        ' The gap's X is the previous number's right edge plus PaddingS, and the
                        ' next number starts PaddingS after the gap's right edge. With defaults,
                        ' number 1 at Left 5 with Width 60 gives a gap at 75 and number 2 at 75 +
                        ' 11 + 10 = 96.
                        m_oSeparators(CInt(I64) - 1).X = m_oLEDNumbers(CInt(I64) - 1).Left + _
                                                         m_oLEDNumbers(CInt(I64) - 1).Width + _
                                                         m_iPaddingS
                        ' Every gap uses the top padding as its Y, and the painters offset within
                        ' a FontSize-high band from there.
                        m_oSeparators(CInt(I64) - 1).Y = m_iPaddingV
                        m_oSeparators(CInt(I64) - 1).Width = iSepSize
                        m_oSeparators(CInt(I64) - 1).Height = iSepSize
                        .Location = New Drawing.Point(m_oSeparators(CInt(I64) - 1).X + _
                                                      m_oSeparators(CInt(I64) - 1).Width + _
                                                      m_iPaddingS, _
                                                      m_iPaddingV)
                    End If
                End With
            Next I64

            'Remove unused LEDNumber objects
            If iUBound < iDigits Then
                ' Children above the new count are detached, unwired and disposed before the
                ' arrays are shrunk, since afterwards the arrays no longer reach them.
                Dim iPt As Long
                For iPt = iUBound + 1 To m_oLEDNumbers.GetUpperBound(0)
                    Controls.Remove(m_oLEDNumbers(CInt(iPt)))
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).Click, AddressOf Digits_Click
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).DoubleClick, AddressOf Digits_DoubleClick
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).KeyDown, AddressOf Digits_KeyDown
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).KeyPress, AddressOf Digits_KeyPress
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).KeyUp, AddressOf Digits_KeyUp
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseClick, AddressOf Digits_MouseClick
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseDoubleClick, AddressOf Digits_MouseDoubleClick
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseDown, AddressOf Digits_MouseDown
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseEnter, AddressOf Digits_MouseEnter
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseHover, AddressOf Digits_MouseHover
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseLeave, AddressOf Digits_MouseLeave
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseMove, AddressOf Digits_MouseMove
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseUp, AddressOf Digits_MouseUp
                    RemoveHandler m_oLEDNumbers(CInt(iPt)).MouseWheel, AddressOf Digits_MouseWheel
                    m_oLEDNumbers(CInt(iPt)).Dispose()
                Next iPt
                ReDim Preserve m_oLEDNumbers(CInt(iUBound))
                ReDim Preserve m_oSeparators(CInt(iUBound - 1))
            End If
            'Set total size
            Dim oSize As Size
            ' Width ends PaddingH past the last number. Height uses number 1 only, plus the
            ' vertical padding above and below.
            oSize.Width = m_oLEDNumbers(CInt(iUBound)).Left + m_oLEDNumbers(CInt(iUBound)).Width + m_iPaddingH
            oSize.Height = m_oLEDNumbers(1).Height + 2 * m_iPaddingV
            Size = oSize
            Invalidate()
        End Sub
        ''' <summary>
        ''' FontDigit draws each separator character as text, and every other digit type gets dots.
        ''' </summary>
        Private Sub PaintSeparators(ByRef G As Drawing.Graphics)
            Select Case m_lDigitType
                Case LEDTypeEnum.FontDigit
                    PaintSeparatorsFontDigit(G)
                Case Else
                    PaintSeparatorsCircles(G)
            End Select
        End Sub
        ''' <summary>
        ''' ":" draws an upper and a lower dot, "." draws only the lower one, and other characters
        ''' draw nothing. With FontSize 100 (dot size 11) and top padding 5, the upper dot starts at
        ''' Y 15 and the lower at Y 82. Each dot is drawn one pixel larger than its slot and one
        ''' pixel up and to the left.
        ''' </summary>
        Private Sub PaintSeparatorsCircles(ByRef G As Drawing.Graphics)
            Dim oBrush As Drawing.Brush = New Drawing.SolidBrush(m_oSeparatorColor)
            Dim oEraser As Drawing.Brush = New Drawing.SolidBrush(BackColor)
            Dim iSepSize As Integer = CInt(m_iFontSize / 9)
            For Index As Integer = 1 To m_oSeparators.GetUpperBound(0)
                With m_oSeparators(Index)
                    If m_ShowSeparators And (.Separator = ":") Then
                        G.FillEllipse(oBrush, .X - 1, .Y + iSepSize - 1, .Width + 1, .Height + 1)
                    End If
                    If ((m_ShowSeparators) And ((.Separator = ":") Or (.Separator = "."))) Then
                        G.FillEllipse(oBrush, .X - 1, .Y + m_iFontSize - .Height - iSepSize - 1, .Width + 1, .Height + 1)
                    End If
                End With
            Next Index
            oBrush.Dispose()
            oEraser.Dispose()
        End Sub
        ''' <summary>
        ''' Draws whatever character each slot holds, centred horizontally in the gap and vertically
        ''' within a FontSize-high band starting at the gap's Y. The typographic format is used so
        ''' the measurement leaves out the extra padding GDI+ normally adds around text.
        ''' </summary>
        Private Sub PaintSeparatorsFontDigit(ByRef G As Drawing.Graphics)
            If m_ShowSeparators = False Then
                Exit Sub
            End If
            Dim oBrush As Drawing.Brush = New Drawing.SolidBrush(m_oSeparatorColor)
            G.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            For Index As Integer = 1 To m_oSeparators.GetUpperBound(0)
                With m_oSeparators(Index)
                    Dim sSize As Drawing.SizeF = G.MeasureString(.Separator, _
                                                                 m_oFontDigitFont, _
                                                                 Drawing.Point.Empty, _
                                                                 Drawing.StringFormat.GenericTypographic _
                                                                )
                    G.DrawString(.Separator, _
                                 m_oFontDigitFont, _
                                 oBrush, _
                                 .X + (.Width - sSize.Width) / 2, _
                                 .Y + (m_iFontSize - sSize.Height) / 2, _
                                 Drawing.StringFormat.GenericTypographic _
                                )
                End With
            Next Index
            oBrush.Dispose()
        End Sub

        ''' <summary>
        ''' Maximum text length is the number of gaps plus the digit counts of all maximums, which
        ''' allows one character per separator. For {1, 99, 99} this is 2 + 1 + 2 + 2 = 7. The
        ''' result is cached and recomputed only when ReCalc is True or nothing is cached yet.
        ''' </summary>
        Private Function GetMaxLength(Optional ByVal ReCalc As Boolean = False) As Long
            If ReCalc = False And m_lMaxLen >= 0 Then
                Return m_lMaxLen
            End If
            m_lMaxLen = m_lMaxValues.GetUpperBound(0)
            For iPart As Long = 0 To m_lMaxValues.GetUpperBound(0)
                m_lMaxLen += Len(CStr(m_lMaxValues(CInt(iPart))))
            Next iPart
            Return m_lMaxLen
        End Function
#End Region

#Region "Initialize"
        ''' <summary>
        ''' Builds the children for the default parts before splitting the default text into them,
        ''' because UpdateText indexes children that exist only after ReCalculateSize has run.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ReCalculateSize()
            UpdateText()
        End Sub
#End Region

#Region "Controls Events"
        ''' <summary>
        ''' Each child has its own colors, so a change here is copied to every child.
        ''' </summary>
        Private Sub LEDTime_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
            For I As Integer = 1 To m_oLEDNumbers.GetUpperBound(0)
                m_oLEDNumbers(I).BackColor = BackColor
            Next I
        End Sub
        Private Sub LEDTime_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
            For I As Integer = 1 To m_oLEDNumbers.GetUpperBound(0)
                m_oLEDNumbers(I).ForeColor = ForeColor
            Next I
        End Sub
#End Region


#Region "Overriden subs/Events"
        ''' <summary>
        ''' Only the separators are drawn here; the digits are separate child controls.
        ''' </summary>
        Private Sub LEDTime_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
            PaintSeparators(e.Graphics)
        End Sub
#End Region

#Region "Mouse/Key Events Interfaces"
        ''' <summary>
        ''' The Digits_ handlers re-raise each child event through this control's own On methods, so
        ''' callers handle one control rather than each digit.
        ''' </summary>
        Private Sub Digits_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            OnClick(e)
        End Sub
        Private Sub Digits_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            OnDoubleClick(e)
        End Sub
        Private Sub Digits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            OnKeyDown(e)
        End Sub
        Private Sub Digits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            OnKeyPress(e)
        End Sub
        Private Sub Digits_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            OnKeyUp(e)
        End Sub
        ''' <summary>
        ''' sender is read late-bound for the child's Left and Top, which convert child coordinates
        ''' into this control's coordinates. A click at (3, 4) in a child at Left 96, Top 5 is
        ''' reported at (99, 9).
        ''' </summary>
        Private Sub Digits_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseClick(New MouseEventArgs(e.Button, e.Clicks, _
                                            e.X + sender.left, e.Y + sender.top, _
                                            e.Delta))
        End Sub
        Private Sub Digits_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseDoubleClick(New MouseEventArgs(e.Button, e.Clicks, _
                                                  e.X + sender.left, e.Y + sender.top, _
                                                  e.Delta))
        End Sub
        Private Sub Digits_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, _
                                           e.X + sender.left, e.Y + sender.top, _
                                           e.Delta))
        End Sub
        Private Sub Digits_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
            OnMouseEnter(e)
        End Sub
        Private Sub Digits_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
            OnMouseHover(e)
        End Sub
        Private Sub Digits_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            OnMouseLeave(e)
        End Sub
        Private Sub Digits_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseMove(New MouseEventArgs(e.Button, e.Clicks, _
                                           e.X + sender.left, e.Y + sender.top, _
                                           e.Delta))
        End Sub
        Private Sub Digits_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, _
                                         e.X + sender.left, e.Y + sender.top, _
                                         e.Delta))
        End Sub
        Private Sub Digits_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            OnMouseWheel(New MouseEventArgs(e.Button, e.Clicks, _
                                            e.X + sender.left, e.Y + sender.top, _
                                            e.Delta))
        End Sub
        ''' <summary>
        ''' Arrow keys are marked as input keys so they are not used for focus navigation and reach
        ''' KeyDown instead.
        ''' </summary>
        Private Sub LEDTime_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
                e.IsInputKey = True
            End If
        End Sub
#End Region
    End Class

End Namespace
