' Lets the user pick one keyboard key by clicking the key box, or pressing Enter on it, and then
' pressing the key; an optional button clears the key after the user confirms. A hidden,
' off-screen text box holds the keyboard focus, and its KeyDown feeds every press into a capture
' mode tracked by m_RequestingKey. Capture ends when a key is accepted, when the box is clicked
' again or when focus leaves. Each captured key is offered through KeyChanging so a listener can
' veto it, and an accepted key is stored and announced through KeyChanged. Layout and DPI scaling
' are computed here from the label and box widths instead of by the framework.
Imports GALRARIX.Common.CommonFunctions

Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Friend Class KeySelect
    Implements CommonInterfaces.ISkipChildControls 'No children are scaled... ever
    Implements IKeyUser 'So we can concentrate on being a Key Select...
#Region "Base vars"
    ''' <summary>
    ''' Current key; set to Keys.None when the remove button is confirmed.
    ''' </summary>
    Private m_lKeyCode As Keys
    Private m_sKeyLabel As String = "Key:"
    ''' <summary>
    ''' Stored only for IKeyUser callers; nothing in this control displays it.
    ''' </summary>
    Private m_sKeyNameDisplay As String
    Private m_BackColorActive As Color = Color.Yellow
    ''' <summary>
    ''' Pixel widths of the caption area and of the key box; the box starts where the caption area
    ''' ends, and ScaleControl multiplies both.
    ''' </summary>
    Private m_lLabelWidth As Long = 100
    Private m_lBoxWidth As Long = 100
    Private m_RemoveButtonVisible As Boolean = False
    Private m_RequestingKey As Boolean

    ''' <summary>
    ''' Guards against re-entry: setting Me.Size in UpdateControlSize fires SizeChanged, which would
    ''' otherwise call UpdateControlSize again.
    ''' </summary>
    Private m_ChangingSize As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised before a captured key is accepted; a handler sets Cancel to True to reject it.
    ''' </summary>
    Event KeyChanging(ByRef sender As KeySelect, ByVal NewKey As Keys, ByRef Cancel As Boolean)
    Event KeyChanged(ByRef sender As KeySelect, ByVal NewKey As Keys)
#End Region

#Region "Properties"
    Public Property KeyLabel() As String
        Get
            Return m_sKeyLabel
        End Get
        Set(ByVal Value As String)
            m_sKeyLabel = Value
            lblName.Text = m_sKeyLabel
        End Set
    End Property

    Public Property KeyName() As String Implements IKeyUser.KeyName
        Get
            Return m_sKeyNameDisplay
        End Get
        Set(ByVal Value As String)
            m_sKeyNameDisplay = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting raises KeyChanged but never KeyChanging, so a value assigned from code bypasses any
    ''' veto.
    ''' </summary>
    Public Property KeyCode() As Keys Implements IKeyUser.KeyCode
        Get
            Return m_lKeyCode
        End Get
        Set(ByVal Value As Keys)
            KeyChosen(Value) 'Use this call so all the right stuff happens
            ' Needed because KeyChosen refreshes the text only through StopRequesting, which does
            ' nothing when no capture was in progress.
            UpdateText()
        End Set
    End Property

    Public Property BackColorActive() As Color
        Get
            Return m_BackColorActive
        End Get
        Set(ByVal Value As Color)
            m_BackColorActive = Value
        End Set
    End Property


    Public Property LabelWidth() As Long
        Get
            Return m_lLabelWidth
        End Get
        Set(ByVal Value As Long)
            m_lLabelWidth = Value
            UpdateSize()
        End Set
    End Property

    Public Property BoxWidth() As Long
        Get
            Return m_lBoxWidth
        End Get
        Set(ByVal Value As Long)
            m_lBoxWidth = Value
            Me.UpdateSize()
        End Set
    End Property

    Public Property RemoveButtonVisible() As Boolean
        Get
            Return m_RemoveButtonVisible
        End Get
        Set(ByVal Value As Boolean)
            m_RemoveButtonVisible = Value
            Me.UpdateSize()
        End Set
    End Property

#End Region 'Properties

#Region "Key Changing"
    ''' <summary>
    ''' Enters capture mode; the next KeyDown on txtKey is then routed to KeyPressed.
    ''' </summary>
    Private Sub RequestKey()
        m_RequestingKey = True
        lblKey.BackColor = m_BackColorActive
        lblKey.Text = "Press a Key"
    End Sub

    Private Sub KeyPressed(ByVal TheKey As Keys)
        If m_RequestingKey Then
            ' Keys that KeyCodeToStr has no name for are refused before any listener is asked, and
            ' capture stays on.
            If KeyCodeToStr(TheKey) = "" Then 'Can't use this key'
                lblKey.Text = "Choose Another"
                Exit Sub
            End If

            ' Starts False and stays False unless a handler sets the ByRef Cancel argument.
            Dim Disallow As Boolean
            RaiseEvent KeyChanging(Me, TheKey, Disallow)
            If Disallow Then
                ' Capture mode stays on, so the user can press another key straight away.
                lblKey.Text = "Choose Another"
            Else
                KeyChosen(TheKey)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key is stored before KeyChanged is raised, so handlers reading KeyCode see the new
    ''' value.
    ''' </summary>
    Private Sub KeyChosen(ByRef NewKey As Keys)
        m_lKeyCode = NewKey
        StopRequesting()
        RaiseEvent KeyChanged(Me, NewKey)
    End Sub

    ''' <summary>
    ''' Does nothing when not capturing, so both the click toggle and the Leave handler can call it.
    ''' </summary>
    Private Sub StopRequesting()
        If m_RequestingKey Then
            m_RequestingKey = False
            lblKey.BackColor = SystemColors.Window
            UpdateText()
        End If
    End Sub

    Private Sub UpdateText()
        lblKey.Text = KeyCodeToStr(m_lKeyCode)
    End Sub
#End Region 'Key Changing

#Region "Key Select and keyboard"
    ''' <summary>
    ''' A click toggles capture mode; focus then moves to the hidden box so the following presses
    ''' reach txtKey_KeyDown.
    ''' </summary>
    Private Sub lblKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKey.Click
        If Not m_RequestingKey Then
            RequestKey()
        Else
            StopRequesting()
        End If
        txtKey.Focus()
    End Sub

    ''' <summary>
    ''' The label cannot take focus itself, so the focus rectangle is drawn on it whenever the
    ''' hidden text box has focus.
    ''' </summary>
    Private Sub lblKey_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblKey.Paint
        If txtKey.Focused Then
            ControlPaint.DrawFocusRectangle(e.Graphics, lblKey.ClientRectangle)
        End If
    End Sub

    Private Sub txtKey_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKey.Enter
        lblKey.Invalidate() 'Redraw so all the SystemEvents get handeled, so it can geth focus
    End Sub

    ''' <summary>
    ''' Outside capture mode only Enter does anything, and it starts capture; in capture mode every
    ''' key, Enter included, is passed on as a candidate.
    ''' </summary>
    Private Sub txtKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKey.KeyDown
        If Not m_RequestingKey Then
            If e.KeyCode = Keys.Enter Then
                RequestKey()
            End If
        Else
            KeyPressed(e.KeyCode)
        End If
        ' txtKey's text is never used, so no key is typed into it: under Mono the typed keys piled up
        ' in the hidden box until its caret handling looped for ever.
        e.SuppressKeyPress = True
    End Sub

    Private Sub txtKey_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKey.Leave
        StopRequesting()
        lblKey.Invalidate() 'Redraw so we don't draw a focus rectangle when we don't want one
    End Sub

    Private Sub btnRemoveKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveKey.Click
        Const Caption As String = "Remove Key"
        If MsgBox("Are you sure you want to remove this key?", MsgBoxStyle.YesNo, Caption) <> MsgBoxResult.Yes Then Exit Sub
        Me.KeyCode = Keys.None
    End Sub
#End Region
#Region "Size and Form"

    ''' <summary>
    ''' The caption uses a bold copy of the control font and the key box uses the font as it is; the
    ''' layout is redone because the text height changes.
    ''' </summary>
    Private Sub KeySelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        lblName.Font =
            New Font(Me.Font, FontStyle.Bold)
        lblKey.Font = Me.Font

        UpdateSize()
    End Sub

    Private Sub KeySelect_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        lblKey.ForeColor = Me.ForeColor
        lblName.ForeColor = Me.ForeColor
    End Sub

    Private Sub KeySelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If Not m_ChangingSize Then
            UpdateControlSize()
        End If
    End Sub

    ''' <summary>
    ''' Measures the text height by turning AutoSize on with the key text padded by spaces, then
    ''' restores the key text. The box is made a third taller: a measured height of 15 gives 15 * 4
    ''' \ 3 = 20 pixels, and the caption is centred in it, so a 13-pixel caption gets Top = (20 -
    ''' 13) \ 2 = 3.
    ''' </summary>
    Private Sub UpdateSize()
        lblKey.AutoSize = True
        lblKey.Text = " " & lblKey.Text & " "
        UpdateText() 'To remake room for text


        Dim Height As Long = lblKey.Height * 4 \ 3
        lblKey.AutoSize = False

        lblName.Top = CInt(Height - lblName.Height) \ 2

        lblKey.Size = New Size(m_lBoxWidth, Height)
        lblKey.Left = m_lLabelWidth
        txtKey.Bounds = New Rectangle(-10, -10, 5, 5) 'for keyboard focus

        If m_RemoveButtonVisible Then
            ' The remove button is square, as tall as the box, and sits directly to its right.
            btnRemoveKey.Bounds = New Rectangle(lblKey.Right, lblKey.Top, Height, Height)
            btnRemoveKey.Visible = True
        Else
            btnRemoveKey.Visible = False
        End If
        UpdateControlSize()
    End Sub

    ''' <summary>
    ''' The control size follows its parts: widths of 100 and 100 plus a 20-pixel remove button give
    ''' a width of 220, and the height is the box height.
    ''' </summary>
    Private Sub UpdateControlSize()
        m_ChangingSize = True 'So we don't go into a huge loop
        Dim Width As Integer = m_lLabelWidth + m_lBoxWidth
        If m_RemoveButtonVisible Then Width += btnRemoveKey.Width
        Me.Size = New Size(Width, lblKey.Height)
        m_ChangingSize = False
    End Sub
#End Region
#Region "Initialization"
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblName.Text = m_sKeyLabel
        UpdateSize()
    End Sub


    ''' <summary>
    ''' Scales the children and both widths itself; for example, a factor of 1.25 turns a 100-pixel
    ''' box width into 125. Only the Location bits reach the base class, so it moves the control
    ''' without resizing it, and UpdateSize then recomputes the size from the scaled parts.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        lblName.Scale(factor)
        lblKey.Scale(factor)
        btnRemoveKey.Scale(factor)

        m_lBoxWidth *= factor.Width
        m_lLabelWidth *= factor.Width
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)

        UpdateSize()
    End Sub

    ''' <summary>
    ''' Returning False stops the framework from scaling the children a second time after
    ''' ScaleControl has already done so.
    ''' </summary>
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False 'No matter what, the children will be sized correctly, or they will take up VERY many resources...
        End Get
    End Property
#End Region
End Class
End Namespace
