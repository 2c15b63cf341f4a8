' Lays out a bold name label with a color swatch below it and a Change button to the swatch's
' right, and keeps the selected color in a field that is mirrored into the swatch's background.
' Every color change, whether from the SelectedColor setter or from the dialog opened by
' ChooseColor, passes through ColorChanged, which stores the color, paints the swatch and raises
' SelectedColorChanged. UpdateSize computes the control's size from its children.
' UpdateControlSize applies that size under the m_ChangingSize flag, so the SizeChanged handler
' can snap any outside resize back.
Namespace GALRARIX.Options
''' <summary>
''' Displays a color along with its label and a button to change the color.
''' </summary>
<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Friend Class ColorSelect
    Implements CommonInterfaces.ISkipChildControls
    ''' <summary>
    ''' Raised on every change that goes through ColorChanged, including assignments made in code
    ''' and ones where the new color equals the old one.
    ''' </summary>
    Public Event SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As System.Drawing.Color)
    Private m_oSelectedColor As System.Drawing.Color
    Private m_sColorLabel As String
    Private m_sChangeButtonText As String
    ''' <summary>
    ''' True only while UpdateControlSize is setting Me.Size, so the SizeChanged handler can tell
    ''' this control's own resize from one made by a parent or the designer.
    ''' </summary>
    Private m_ChangingSize As Boolean
    ''' <summary>
    ''' The size last computed by UpdateSize, reapplied whenever something else resizes the control.
    ''' </summary>
    Private m_oCurrentSize As System.Drawing.Size
    Private m_oScaleFactor As SizeF
    Public Property SelectedColor() As System.Drawing.Color
        Get
            Return m_oSelectedColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ColorChanged(Value)
        End Set
    End Property
    Public Property ColorLabel() As String
        Get
            Return m_sColorLabel
        End Get
        Set(ByVal Value As String)
            m_sColorLabel = Value
            lblName.Text = m_sColorLabel
            ' Layout is redone because lblName.Right feeds into the computed width.
            UpdateSize()
        End Set
    End Property
    Public Property ChangeButtonText() As String
        Get
            Return m_sChangeButtonText
        End Get
        Set(ByVal Value As String)
            m_sChangeButtonText = Value
            cmdChange.Text = m_sChangeButtonText
            UpdateSize()
        End Set
    End Property
    Public Sub ChooseColor()
        cdColor.Color = m_oSelectedColor
        ' On Cancel the dialog's color is discarded and no event is raised.
        If cdColor.ShowDialog() = DialogResult.OK Then
            ColorChanged(cdColor.Color)
        End If
    End Sub
    Private Sub UpdateSize()
        ' The name on top, the colour box and the Change button in a row under it.
        picColor.Top = lblName.Bottom + 3
        cmdChange.Location = New Point(picColor.Right + 6, picColor.Top)
        ' The width is the farther right edge of the label and the button, and the height is the
        ' lower bottom of the swatch and the button; for example, a label right edge of 80 and a
        ' button right edge of 120 give a width of 120.
        m_oCurrentSize = New Size(Math.Max(lblName.Right, cmdChange.Right), Math.Max(picColor.Bottom, cmdChange.Bottom))
        UpdateControlSize()
    End Sub
    Private Sub UpdateControlSize()
        m_ChangingSize = True
        ' Setting Size raises SizeChanged synchronously, and the flag makes that handler skip its
        ' own resize.
        Me.Size = m_oCurrentSize
        m_ChangingSize = False
    End Sub
    Private Sub ColorChanged(ByVal NewColor As System.Drawing.Color)
        m_oSelectedColor = NewColor
        picColor.BackColor = m_oSelectedColor
        RaiseEvent SelectedColorChanged(Me, NewColor)
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ChooseColor()
    End Sub
    Private Sub ColorSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        'Need to update label's font just in case height of the label has changed
        lblName.Font = New System.Drawing.Font(Me.Font, FontStyle.Bold)
        UpdateSize() 'Update the control's size
    End Sub
    Private Sub ColorSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If m_ChangingSize = False Then
            ' A resize made by anything else is undone by reapplying the stored size, which keeps
            ' the control at its computed size.
            UpdateControlSize()
        End If
    End Sub
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        m_oScaleFactor.Width = m_oScaleFactor.Width * factor.Width
        m_oScaleFactor.Height = m_oScaleFactor.Height * factor.Height
        lblName.Scale(factor)
        picColor.Scale(factor)
        ' Masking with Location lets the base class scale only the position; the size then comes
        ' from UpdateSize, which places the button from the already scaled swatch.
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)
        UpdateSize()
    End Sub
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' Stops the base scaling from touching the child controls, because ScaleControl above
            ' scales the label and the swatch itself.
            Return False
        End Get
    End Property
End Class
End Namespace
