' A composite control that shows a bold caption label beside a text box, sized to exactly the
' label width plus the box width and the height of the box. The Text property is kept in m_sText
' and pushed into the box, and edits in the box flow back into m_sText and raise TextChanged with
' this control as the sender. Key events from the box are re-raised unchanged. Any outside resize,
' including DPI scaling, is undone by recomputing the size from the two widths, and m_ChangingSize
' stops that reset from recursing through SizeChanged.
Option Strict On
Option Explicit On

Imports System.ComponentModel

Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> Friend Class TextSelect
    Inherits UserControl
    Implements CommonInterfaces.ISkipChildControls

    ''' <summary>
    ''' Holds Nothing until Text is first set or the user types into the box.
    ''' </summary>
    Private m_sText As String
    Private m_sTextLabel As String = "Text:"
    ''' <summary>
    ''' Both widths are pixels, although stored as Long; UpdateSize and UpdateControlSize narrow
    ''' them with CInt.
    ''' </summary>
    Private m_lLabelWidth As Long = 100
    Private m_lBoxWidth As Long = 100

    Private m_ChangingSize As Boolean

    <Browsable(True)> Event TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Event KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Event KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Event KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    Property TextLabel() As String
        Get
            Return m_sTextLabel
        End Get
        Set(ByVal Value As String)
            m_sTextLabel = Value
            lblName.Text = m_sTextLabel
        End Set
    End Property

    <Browsable(True), _
     EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Overrides Property Text() As String
        Get
            Return m_sText
        End Get
        Set(ByVal sText As String)
            m_sText = sText
            ' Setting the box text in UpdateText fires txtText_TextChanged when the box text
            ' changes, so assigning Text also raises this control's TextChanged.
            MyBase.Text = sText
            UpdateText()
        End Set
    End Property

    Property LabelWidth() As Long
        Get
            Return m_lLabelWidth
        End Get
        Set(ByVal Value As Long)
            m_lLabelWidth = Value
            UpdateSize()
        End Set
    End Property

    Property BoxWidth() As Long
        Get
            Return m_lBoxWidth
        End Get
        Set(ByVal Value As Long)
            m_lBoxWidth = Value
            UpdateSize()
        End Set
    End Property

    Property MaxLength() As Integer
        Get
            Return txtText.MaxLength
        End Get
        Set(ByVal Value As Integer)
            txtText.MaxLength = Value
        End Set
    End Property

    <Browsable(False)> Property SelectionStart() As Integer
        Get
            Return txtText.SelectionStart
        End Get
        Set(ByVal Value As Integer)
            txtText.SelectionStart = Value
        End Set
    End Property

    <Browsable(False)> Property SelectionLength() As Integer
        Get
            Return txtText.SelectionLength
        End Get
        Set(ByVal Value As Integer)
            txtText.SelectionLength = Value
        End Set
    End Property

    Sub [Select](ByVal start As Integer, ByVal length As Integer)
        txtText.Select(start, length)
    End Sub

    Private Sub UpdateText()
        txtText.Text = m_sText
    End Sub

    Private Sub TextSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        ' The caption is always a bold copy of the control's font, while the box uses the font
        ' unchanged; the label height may change, so it is re-centred.
        lblName.Font = New Font(Me.Font, FontStyle.Bold)
        txtText.Font = Me.Font
        UpdateSize()
    End Sub

    Private Sub UpdateSize()
        ' Centres the label vertically against the box; for example a box 20 high and a label 14
        ' high gives Top = (20 - 14) \ 2 = 3.
        lblName.Top = (txtText.Height - lblName.Height) \ 2
        txtText.Width = CInt(m_lBoxWidth)
        txtText.Left = CInt(m_lLabelWidth)
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        m_ChangingSize = True
        ' With the default widths of 100 and 100, the control becomes 200 wide and as tall as the
        ' text box, whatever size was requested.
        Me.Size = New Size(CInt(m_lLabelWidth + m_lBoxWidth), txtText.Height)
        m_ChangingSize = False
    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        lblName.Text = m_sTextLabel

        UpdateSize()
    End Sub

    Private Sub txtText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        ' Keeps m_sText in step with typing, so the Text getter reports user edits and not only
        ' the last assigned value.
        m_sText = txtText.Text
        RaiseEvent TextChanged(Me, New EventArgs())
    End Sub

    Private Sub TextSelect_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        txtText.ForeColor = Me.ForeColor
        lblName.ForeColor = Me.ForeColor
    End Sub

    Private Sub txtText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyDown
        ' The key events pass on the inner text box as sender, unlike TextChanged, which passes
        ' Me.
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub txtText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        RaiseEvent KeyPress(sender, e)
    End Sub

    Private Sub txtText_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyUp
        RaiseEvent KeyUp(sender, e)
    End Sub

    Private Sub TextSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' A resize from outside (designer, docking, layout) is reverted to the computed size; the
        ' flag skips the SizeChanged that UpdateControlSize itself triggers.
        If m_ChangingSize = False Then
            UpdateControlSize()
        End If
    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        lblName.Scale(factor)
        txtText.Scale(factor)

        ' The stored widths scale with the horizontal factor; at factor 1.25, 100 becomes 125, and
        ' UpdateSize then applies the new widths.
        m_lBoxWidth = CLng(m_lBoxWidth * factor.Width)
        m_lLabelWidth = CLng(m_lLabelWidth * factor.Width)

        ' Only the location flag reaches the base class, so it moves the control but never resizes
        ' it; the size comes from UpdateSize.
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)

        UpdateSize()

    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' Returning False keeps the base class from scaling the children, because ScaleControl
            ' already scales them.
            Return False
        End Get
    End Property

End Class
End Namespace
