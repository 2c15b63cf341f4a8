' A user control that pairs a bold label with a drop-down whose selected index maps straight onto
' the three setting values, raising NumLockChanged when the choice changes. Its layout is fixed:
' UpdateSize puts the box after a label column LabelWidth wide and sizes the control to the box's
' right edge and height, and SizeChanged snaps any outside resize back to that size. Code that
' sets the value updates the box while m_SkipEvent is set, so the index-change handler stays
' quiet, then raises the event itself once.
Imports System.ComponentModel

Namespace GALRARIX.Options
<Designer(GetType(GALRARIX.Options.General.NonResizeableDesigner))> _
Partial Class NumLockSelect
    Inherits System.Windows.Forms.UserControl
    Implements GALRARIX.CommonInterfaces.ISkipChildControls
    ''' <summary>
    ''' Each value equals an item index in cboSetting, so UpdateSelected and UpdateSetting convert
    ''' between them with no lookup, and the list order must stay Normal, KeepOn, KeepOff.
    ''' </summary>
    Public Enum NumLockSettingEnum As Integer
        Normal = 0
        KeepOn = 1
        KeepOff = 2
    End Enum

    Public Event NumLockChanged(ByRef sender As NumLockSelect, ByVal NewSetting As NumLockSettingEnum)
    Private m_lNumLockSetting As NumLockSettingEnum = NumLockSettingEnum.Normal
    Private m_sNumLockLabel As String = "Num Lock setting:"
    ''' <summary>
    ''' Set only while UpdateControlSize assigns Size, so the SizeChanged handler does not call
    ''' UpdateControlSize again from inside itself.
    ''' </summary>
    Private m_ChangingSize As Boolean
    ''' <summary>
    ''' While set, DoNumLockChanged does nothing; it wraps each programmatic change to
    ''' SelectedIndex.
    ''' </summary>
    Private m_SkipEvent As Boolean
    Private m_lLabelWidth As Long = 120
    Private m_lBoxWidth As Long = 70
    ''' <summary>
    ''' The one size the control keeps, rebuilt by UpdateSize and reapplied on every outside resize.
    ''' </summary>
    Private m_oControlSize As Size = Me.Size
    Public Property NumLockSetting() As NumLockSettingEnum
        Get
            NumLockSetting = m_lNumLockSetting
        End Get
        Set(ByVal Value As NumLockSettingEnum)
            ' The event is raised even when Value equals the current setting.
            NumLockSettingChanged(Value)
        End Set
    End Property
    Public Property NumLockLabel() As String
        Get
            NumLockLabel = m_sNumLockLabel
        End Get
        Set(ByVal Value As String)
            m_sNumLockLabel = Value
            lblName.Text = m_sNumLockLabel
        End Set
    End Property
    Public Property LabelWidth() As Long
        Get
            LabelWidth = m_lLabelWidth
        End Get
        Set(ByVal Value As Long)
            m_lLabelWidth = Value
            UpdateSize()
        End Set
    End Property
    Public Property BoxWidth() As Long
        Get
            BoxWidth = m_lBoxWidth
        End Get
        Set(ByVal Value As Long)
            m_lBoxWidth = Value
            UpdateSize()
        End Set
    End Property
    Private Sub UpdateSize()
        ' The label is centred on the box, which starts after a label column LabelWidth wide.
        lblName.Top = (cboSetting.Height - lblName.Height) \ 2
        ' With the defaults of 120 and 70, the box spans x 120 to 190 and the control becomes 190
        ' wide and as tall as the box.
        cboSetting.Bounds = New Rectangle(CInt(m_lLabelWidth), 0, CInt(m_lBoxWidth), cboSetting.Height)
        m_oControlSize = New Size(cboSetting.Right, cboSetting.Height)
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        m_ChangingSize = True
        Me.Size = m_oControlSize
        m_ChangingSize = False
    End Sub
    Private Sub NumLockSettingChanged(ByVal NewNumLock As NumLockSettingEnum)
        m_lNumLockSetting = NewNumLock
        m_SkipEvent = True
        UpdateSelected()
        m_SkipEvent = False
        DoNumLockChanged(NewNumLock)
    End Sub
    Private Sub DoNumLockChanged(ByVal NewNumLock As NumLockSettingEnum)
        If m_SkipEvent Then Exit Sub

        RaiseEvent NumLockChanged(Me, NewNumLock)
    End Sub
    Private Sub UpdateSelected()
        ' Changing SelectedIndex fires cboSetting_SelectedIndexChanged, which re-reads the index
        ' and may raise NumLockChanged unless m_SkipEvent is set.
        cboSetting.SelectedIndex = m_lNumLockSetting
    End Sub
    Private Sub UpdateSetting()
        ' Any index outside the three values, such as -1 when nothing is selected, leaves the
        ' stored setting as it was.
        Select Case cboSetting.SelectedIndex
            Case NumLockSettingEnum.Normal
                m_lNumLockSetting = NumLockSettingEnum.Normal
            Case NumLockSettingEnum.KeepOn
                m_lNumLockSetting = NumLockSettingEnum.KeepOn
            Case NumLockSettingEnum.KeepOff
                m_lNumLockSetting = NumLockSettingEnum.KeepOff
        End Select
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblName.Text = m_sNumLockLabel

        ' Showing the initial selection raises no event, since no change has been made yet.
        m_SkipEvent = True
        UpdateSelected()
        m_SkipEvent = False

        UpdateSize()
    End Sub
    Private Sub NumLockSelect_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        Me.lblName.Font = New Font(Me.Font, FontStyle.Bold)
        Me.cboSetting.Font = Me.Font
        UpdateSize()
    End Sub

    Private Sub NumLockSelect_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Any resize coming from outside is undone by reapplying m_oControlSize.
        If Not m_ChangingSize Then
            UpdateControlSize()
        End If
    End Sub

    Private Sub cboSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSetting.SelectedIndexChanged
        UpdateSetting()
        DoNumLockChanged(m_lNumLockSetting)
    End Sub

    Protected Overloads Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        Me.lblName.Scale(factor)
        Me.cboSetting.Scale(factor)
        ' Widths scale only by the horizontal factor; at 1.5, a box of 70 becomes 105 and a label
        ' column of 120 becomes 180.
        Me.m_lBoxWidth = (CSng(m_lBoxWidth) * factor.Width)
        Me.m_lLabelWidth = (CSng(m_lLabelWidth) * factor.Width)
        ' Only the location goes to the base, because the size is rebuilt from the scaled widths
        ' by UpdateSize.
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)
        UpdateSize()
    End Sub

    ''' <summary>
    ''' Returning False stops the base from scaling the children again after ScaleControl has scaled
    ''' them itself.
    ''' </summary>
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property


End Class
End Namespace
