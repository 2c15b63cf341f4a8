' Lets the user pick an LED digit style from a drop-down list under a bold label, with an LED
' preview to the right that redraws in the chosen style. The choice lives in m_lDigitTypeSetting.
' A pick made by the user flows from cboSetting_SelectedIndexChanged through UpdateSetting to
' DoDigitTypeChanged. The DigitTypeSetting setter selects the matching list entry and raises
' DigitTypeChanged itself, using m_SkipEvent to keep the list's own change event from raising it a
' second time. Sizing follows a fixed-size scheme: UpdateSize lays out the children and computes a
' size, and the SizeChanged handler restores that size.
Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Friend Class DigitTypeSelect
    Implements CommonInterfaces.ISkipChildControls
    Public Event DigitTypeChanged(ByRef sender As DigitTypeSelect, ByVal NewSetting As GALRARIX.LED.LEDTypeEnum)
    Private m_lDigitTypeSetting As LED.LEDTypeEnum
    Private m_sDigitTypeLabel As String
    Private m_ChangingSize As Boolean
    ''' <summary>
    ''' True only while DigitTypeSettingChanged changes the list's selection, so the
    ''' SelectedIndexChanged path does not raise the event as well.
    ''' </summary>
    Private m_SkipEvent As Boolean
    ''' <summary>
    ''' Drives both the preview's FontSize and its padding.
    ''' </summary>
    Private m_lDigitSize As Long
    Private m_lBoxWidth As Long
    Private m_oControlSize As System.Drawing.Size
    Private m_oScaleFactor As SizeF
    Private Sub Test()
        Dim oType As Type = GetType(GALRARIX.LED.LEDTypeEnum)
        Dim oFields As System.Reflection.FieldInfo() = oType.GetFields()
        Dim x As System.Reflection.FieldInfo
        For Each x In oFields
            If x.IsLiteral Then
            End If
        Next x
    End Sub

    Public Property DigitTypeSetting() As LED.LEDTypeEnum
        Get
            Return m_lDigitTypeSetting
        End Get
        Set(ByVal Value As GALRARIX.LED.LEDTypeEnum)
            DigitTypeSettingChanged(Value)
        End Set
    End Property
    Public Property DigitTypeLabel() As String
        Get
            Return m_sDigitTypeLabel
        End Get
        Set(ByVal Value As String)
            m_sDigitTypeLabel = Value
            lblName.Text = m_sDigitTypeLabel
        End Set
    End Property
    Public Property DigitSize() As Long
        Get
            Return m_lDigitSize
        End Get
        Set(ByVal Value As Long)
            m_lDigitSize = Value
            ledPreview.FontSize = Me.DigitSize
            ' The padding is a ninth of the digit size with integer division; for example, a size
            ' of 20 gives 2, and a size of 8 gives 0.
            ledPreview.PaddingHoriz = m_lDigitSize \ 9
            ledPreview.PaddingVertical = m_lDigitSize \ 9
            UpdateSize()
        End Set
    End Property
    Public Property BoxWidth() As Long
        Get
            Return m_lBoxWidth
        End Get
        Set(ByVal Value As Long)
            m_lBoxWidth = Value
            UpdateSize()
        End Set
    End Property
    Private Sub UpdateSize()
        ' The name over the list, BoxWidth wide, and the preview digit to the right of both.
        cboSetting.Bounds = New Rectangle(cboSetting.Left, lblName.Bottom + 3, CInt(m_lBoxWidth), cboSetting.Height)
        ' The preview starts 6 pixels past whichever of the label and the list reaches farther
        ' right; for example, a label right edge of 90 and a list right edge of 120 put the
        ' preview at 126.
        ledPreview.Left = Math.Max(lblName.Right, cboSetting.Right) + 6
        m_oControlSize = New Size(ledPreview.Right, Math.Max(cboSetting.Bottom, ledPreview.Bottom))
        UpdateControlSize()
    End Sub
    Private Sub UpdateControlSize()
        m_ChangingSize = True
        Me.Size = m_oControlSize
        m_ChangingSize = False
    End Sub
    Private Sub DigitTypeSettingChanged(ByVal NewDigitType As GALRARIX.LED.LEDTypeEnum)
        m_lDigitTypeSetting = NewDigitType
        m_SkipEvent = True
        ' Selecting the matching index fires SelectedIndexChanged, which also refreshes the
        ' preview through UpdateSetting; the flag suppresses the event there, so it is raised once
        ' below.
        UpdateSelected()
        m_SkipEvent = False
        DoDigitTypeChanged(NewDigitType)
    End Sub
    Private Sub DoDigitTypeChanged(ByVal NewDigitType As GALRARIX.LED.LEDTypeEnum)
        If m_SkipEvent = True Then
            Exit Sub
        End If
        RaiseEvent DigitTypeChanged(Me, NewDigitType)
    End Sub
    Private Sub UpdateSelected()
        ' The enum's numeric value is used directly as the list index, which is the reverse of the
        ' index mapping in UpdateSetting.
        cboSetting.SelectedIndex = m_lDigitTypeSetting
    End Sub
    Private Sub UpdateSetting()
        ' Any other index, including -1 when nothing is selected, keeps the previous setting, but
        ' the preview is still refreshed with it.
        Select Case cboSetting.SelectedIndex
            Case 0
                m_lDigitTypeSetting = GALRARIX.LED.LEDTypeEnum.Segments
            Case 1
                m_lDigitTypeSetting = GALRARIX.LED.LEDTypeEnum.Dots59
            Case 2
                m_lDigitTypeSetting = GALRARIX.LED.LEDTypeEnum.SegmentsThicker
        End Select
        ledPreview.DigitType = m_lDigitTypeSetting
    End Sub

    Private Sub DigitTypeSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        'Need to update label's font just in case height of the label has changed
        lblName.Font = New System.Drawing.Font(Me.Font, FontStyle.Bold)
        cboSetting.Font = Me.Font
        ' FontSize is first set to a different value, so the final assignment of m_lDigitSize is a
        ' change and not a repeat of the same value.
        ledPreview.FontSize = m_lDigitSize + 1
        ledPreview.FontSize = m_lDigitSize
        UpdateSize() 'Update the control's size
    End Sub
    Private Sub DigitTypeSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If m_ChangingSize = False Then
            ' A resize made by anything else is undone by reapplying the computed size.
            UpdateControlSize()
        End If
    End Sub
    Private Sub cboSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSetting.SelectedIndexChanged
        UpdateSetting()
        ' Raises the event for picks made by the user; it is suppressed while
        ' DigitTypeSettingChanged is updating the list.
        DoDigitTypeChanged(m_lDigitTypeSetting)
    End Sub
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        m_oScaleFactor.Width = m_oScaleFactor.Width * Me.AutoScaleFactor.Width
        m_oScaleFactor.Height = m_oScaleFactor.Height * Me.AutoScaleFactor.Height
        lblName.Scale(factor)
        cboSetting.Scale(factor)
        ledPreview.Scale(factor)
        ' The product is converted back to Long and stored, so UpdateSize keeps the scaled list
        ' width instead of resetting it to the unscaled value.
        m_lBoxWidth = m_lBoxWidth * factor.Width
        ' DigitSize is read back from the preview after its Scale call, so it follows whatever
        ' FontSize the preview now has.
        m_lDigitSize = ledPreview.FontSize
        ' As in ColorSelect, only the location is scaled by the base class; UpdateSize recomputes
        ' the size.
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)
        UpdateSize()
    End Sub
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' Child controls are scaled explicitly in ScaleControl instead of by the base class.
            Return False
        End Get
    End Property
End Class
End Namespace
