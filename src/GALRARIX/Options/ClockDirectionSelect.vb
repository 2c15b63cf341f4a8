' Provides a fixed-size control that pairs a bold caption with a drop-down for choosing whether a
' clock counts down or up. When code sets ClockDirectionSetting, the drop-down moves to the
' matching entry while m_SkipEvent is held, and then ClockDirectionChanged is raised once. When a
' user picks an entry, the selection handler raises the event instead. Layout comes only from
' LabelWidth and BoxWidth: UpdateSize places the box after the label column and stores the
' resulting size, and any outside resize is undone by restoring that stored size.
Imports GALRARIX.CommonInterfaces

Namespace GALRARIX.Options

<System.ComponentModel.Designer(GetType(General.NonResizeableDesigner))> _
Friend Class ClockDirectionSelect
    Inherits System.Windows.Forms.UserControl
    Implements GALRARIX.CommonInterfaces.ISkipChildControls


    Private m_lClockDirectionSetting As Timing.TimeKeeper.CountDirectionEnum = Timing.TimeKeeper.CountDirectionEnum.Down
    Private m_sClockDirectionLabel As String = "Clock direction:"
    ''' <summary>
    ''' True only while UpdateControlSize assigns Me.Size, so the SizeChanged this raises does not
    ''' trigger another resize.
    ''' </summary>
    Private m_ChangingSize As Boolean
    Private m_SkipEvent As Boolean
    Private m_lLabelWidth As Long = 100
    Private m_lBoxWidth As Long = 70
    ''' <summary>
    ''' Captures the default size when the field initializer runs; the constructor's call to
    ''' UpdateSize replaces it with the derived size.
    ''' </summary>
    Private m_oControlSize As Size = Me.Size


    Public Event ClockDirectionChanged(ByRef sender As ClockDirectionSelect, ByVal NewSetting As Timing.TimeKeeper.CountDirectionEnum)

    Public Property ClockDirectionSetting() As Timing.TimeKeeper.CountDirectionEnum
        Get
            Return m_lClockDirectionSetting
        End Get
        Set(ByVal value As Timing.TimeKeeper.CountDirectionEnum)
            ClockDirectionSettingChanged(value)
        End Set
    End Property

    Public Property ClockDirectionLabel() As String
        Get
            Return m_sClockDirectionLabel
        End Get
        Set(ByVal value As String)
            m_sClockDirectionLabel = value
            Me.lblName.Text = m_sClockDirectionLabel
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
            UpdateSize()
        End Set
    End Property

    Private Sub UpdateSize()
        ' The label is centred on the box, which starts after a label column LabelWidth wide.
        lblName.Top = (cboSetting.Height - lblName.Height) \ 2
        ' Example: LabelWidth 100 and BoxWidth 70 place the box at x 100 with width 70, so its
        ' Right is 170 and the control becomes 170 wide and as tall as the box; the label top uses
        ' integer division, so a box 21 high and a label 13 high give a top of 4.
        cboSetting.Bounds = New Rectangle(CInt(m_lLabelWidth), 0, CInt(m_lBoxWidth), cboSetting.Height)
        m_oControlSize = New Size(cboSetting.Right, cboSetting.Height)
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        m_ChangingSize = True
        Me.Size = m_oControlSize
        m_ChangingSize = False
    End Sub

    Private Sub ClockDirectionSettingChanged(ByVal NewClockDirection As Timing.TimeKeeper.CountDirectionEnum)
        m_lClockDirectionSetting = NewClockDirection
        ' Holding the flag makes the SelectedIndexChanged raised by UpdateSelected skip its event,
        ' so the call below raises a single event carrying the new value.
        m_SkipEvent = True
        UpdateSelected()
        m_SkipEvent = False
        DoClockDirectionChanged(NewClockDirection)
    End Sub

    Private Sub DoClockDirectionChanged(ByVal NewClockDirection As Timing.TimeKeeper.CountDirectionEnum)
        If m_SkipEvent Then Exit Sub
        RaiseEvent ClockDirectionChanged(Me, NewClockDirection)
    End Sub

    Private Sub UpdateSelected()
        ' The enum value is used directly as the list index, so it must agree with the
        ' index-to-value mapping in UpdateSetting.
        cboSetting.SelectedIndex = m_lClockDirectionSetting
    End Sub

    Private Sub UpdateSetting()
        ' Any other index, such as -1 when nothing is selected, leaves the stored setting
        ' unchanged.
        Select Case cboSetting.SelectedIndex
            Case 0
                m_lClockDirectionSetting = Timing.TimeKeeper.CountDirectionEnum.Down
            Case 1
                m_lClockDirectionSetting = Timing.TimeKeeper.CountDirectionEnum.Up
        End Select
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.lblName.Text = m_sClockDirectionLabel

        ' Syncs the drop-down with the default Down setting without raising ClockDirectionChanged
        ' during construction.
        m_SkipEvent = True
        UpdateSelected()
        m_SkipEvent = False

        UpdateSize()

    End Sub

    Private Sub ClockDirectionSelect_FontChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        ' The box height can follow the font, so the layout is recomputed after both fonts are
        ' set.
        Me.lblName.Font = New Font(MyBase.Font, FontStyle.Bold)
        Me.cboSetting.Font = MyBase.Font
        UpdateSize()
    End Sub

    Private Sub ClockDirectionSelect_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' An outside resize snaps back to the size last computed by UpdateSize; the flag stops the
        ' resize made here from repeating.
        If Not m_ChangingSize Then
            UpdateControlSize()
        End If
    End Sub

    Private Sub cboSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSetting.SelectedIndexChanged
        UpdateSetting()
        DoClockDirectionChanged(m_lClockDirectionSetting)
    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        Me.lblName.Scale(factor)
        Me.cboSetting.Scale(factor)
        ' Widths scale by the horizontal factor only; for example, a factor of 1.25 turns a 100
        ' label column into 125.
        m_lBoxWidth = CLng(m_lBoxWidth * factor.Width)
        m_lLabelWidth = CLng(m_lLabelWidth * factor.Width)
        ' Only the location bits reach the base class, so it moves the control without scaling its
        ' size; UpdateSize then derives the size from the scaled children and widths.
        MyBase.ScaleControl(factor, specified And BoundsSpecified.Location)
        UpdateSize()
    End Sub

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' Children are scaled by hand in ScaleControl, so the base scaling must not scale them
            ' a second time.
            Return False
        End Get
    End Property

End Class
End Namespace
