' Lets the user edit a TimeSpan in up to three NumericUpDown boxes for hours, minutes and seconds,
' placed beside a caption label, and keeps the stored time and the boxes in step both ways.
' Assigning Time pushes the ticks into the boxes through UpdateTime. Each box's ValueChanged
' handler wraps an out-of-range value, rebuilds the time through RecalcTime and then raises
' TimeChanged. A Max property of zero hides that box, and its units fold into the next visible
' box. Each property that affects fonts, widths or visibility ends by calling UpdateSize, which
' lays out the children left to right and then fixes the control's own size.
Namespace GALRARIX.Options
<System.ComponentModel.Designer(GetType(Options.General.NonResizeableDesigner))> _
Friend Class TimeSelect
    Implements GALRARIX.CommonInterfaces.ISkipChildControls

    ' User interface to edit a duration, with separate controls for hours,
    ' minutes and seconds.

    Private m_oLabelFont As Font
    Private m_oTimeFont As Font
    Private m_oTime As TimeSpan
    Private m_sTimeLabel As String
    ''' <summary>
    ''' Horizontal offset where the first visible box starts; the caption sits in the space before
    ''' it.
    ''' </summary>
    Private m_lLabelWidth As Long
    Private m_lBoxWidthHours As Long
    Private m_lBoxWidthMinutes As Long
    Private m_lBoxWidthSeconds As Long
    Private m_lMaxHours As Long
    Private m_lMaxMinutes As Long
    Private m_dMaxSeconds As Decimal
    Private m_iSecondsDecimals As Integer
    ''' <summary>
    ''' Set only while UpdateControlSize assigns Size, so that the SizeChanged handler can tell the
    ''' control's own resize from a resize imposed from outside.
    ''' </summary>
    Private m_ChangingSize As Boolean
    ''' <summary>
    ''' Total width worked out by the last UpdateSize; the x position just past the rightmost
    ''' visible box.
    ''' </summary>
    Private m_lControlWidth As Long

    ''' <summary>
    ''' Raised only from the box ValueChanged handlers, after m_oTime has been rebuilt. It can also
    ''' fire when assigning Time changes a box's value.
    ''' </summary>
    Public Event TimeChanged(ByRef sender As TimeSelect, NewTime As TimeSpan)

    Public Property LabelFont() As Font
        Get
            Return m_oLabelFont
        End Get
        Set(value As Font)
            m_oLabelFont = value
            ' A font change alters the label's height, which the vertical centring in UpdateSize
            ' depends on.
            UpdateFontForLabel()
            UpdateSize()
        End Set
    End Property

    Public Property TimeFont() As Font
        Get
            Return m_oTimeFont
        End Get
        Set(value As Font)
            m_oTimeFont = value
            UpdateFontForTime()
            UpdateSize()
        End Set
    End Property

    Public Property TimeLabel() As String
        Get
            Return m_sTimeLabel
        End Get
        Set(value As String)
            m_sTimeLabel = value
            ' Layout is not rerun here, because the box positions come from LabelWidth and not
            ' from the caption text.
            Me.lblName.Text = m_sTimeLabel
        End Set
    End Property

    Public Property Time() As TimeSpan
        Get
            Return m_oTime
        End Get
        Set(value As TimeSpan)
            m_oTime = value
            ' Pushes the new value into the boxes. A box whose value changes fires ValueChanged,
            ' so m_oTime may end up clamped to what the boxes can show.
            UpdateTime()
        End Set
    End Property

    Public Property LabelWidth() As Long
        Get
            Return m_lLabelWidth
        End Get
        Set(value As Long)
            m_lLabelWidth = value
            UpdateSize()
        End Set
    End Property

    Public Property BoxWidthHours() As Long
        Get
            Return m_lBoxWidthHours
        End Get
        Set(value As Long)
            m_lBoxWidthHours = value
            UpdateSize()
        End Set
    End Property

    Public Property BoxWidthMinutes() As Long
        Get
            Return m_lBoxWidthMinutes
        End Get
        Set(value As Long)
            m_lBoxWidthMinutes = value
            UpdateSize()
        End Set
    End Property

    Public Property BoxWidthSeconds() As Long
        Get
            Return m_lBoxWidthSeconds
        End Get
        Set(value As Long)
            m_lBoxWidthSeconds = value
            UpdateSize()
        End Set
    End Property

    ' If you set MaxHours to 0 then the hours box is not shown.

    Public Property MaxHours() As Long
        Get
            Return m_lMaxHours
        End Get
        Set(value As Long)
            m_lMaxHours = value
            ' The box's Maximum is one above the allowed value so that the up arrow can reach
            ' MaxHours + 1. The ValueChanged handler then wraps that value to zero.
            Me.nudHours.Maximum = value + 1L
            UpdateSize()
            ' Rebuilds m_oTime so that a box being hidden or clamped stops contributing.
            ' TimeChanged is not raised here.
            RecalcTime()
        End Set
    End Property

    ' If you set MaxMinutes to 0 then the minutes box is not shown.

    Public Property MaxMinutes() As Long
        Get
            Return m_lMaxMinutes
        End Get
        Set(value As Long)
            m_lMaxMinutes = value
            ' One above the limit for the same wrap-around as the hours box; for example 99 allows
            ' the box to reach 100, which then wraps to 0.
            Me.nudMinutes.Maximum = value + 1L
            UpdateSize()
            RecalcTime()
        End Set
    End Property

    ' If you set MaxSeconds to 0 then the seconds box is not shown,
    ' and no seconds are displayed or shown.

    Public Property MaxSeconds() As Decimal
        Get
            Return m_dMaxSeconds
        End Get
        Set(value As Decimal)
            m_dMaxSeconds = value
            Me.UpdateSecondsNudMax()
            UpdateSize()
            ' With MaxSeconds at zero, RecalcTime ignores the seconds box, so any fractional part
            ' of the time is dropped.
            RecalcTime()
        End Set
    End Property

    ' Sets the number of decimals allowed in the seconds box,
    ' by setting the DecimalPlaces and Increment properties of Seconds.

    Public Property SecondsDecimals() As Integer
        Get
            Return m_iSecondsDecimals
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 7 are ignored silently. Seven decimals matches the 100 ns
            ' resolution of a TimeSpan tick.
            If value < 0 Then Exit Property
            If value > 7 Then Exit Property
            m_iSecondsDecimals = value
            Me.nudSeconds.DecimalPlaces = value
            ' The power is a Double converted to Decimal; for example, 2 decimals gives an
            ' Increment of 0.01.
            Me.nudSeconds.Increment = 10US ^ -value
            ' The seconds Maximum depends on the Increment, so it must be recomputed after the
            ' Increment changes.
            UpdateSecondsNudMax()
            UpdateSize()
            RecalcTime()
        End Set
    End Property

    ''' <summary>
    ''' Must be rerun whenever MaxSeconds or the seconds Increment changes. For example, MaxSeconds
    ''' 59 with Increment 0.01 gives a Maximum of 59.01, one step past the limit for wrap-around.
    ''' The return value is never assigned.
    ''' </summary>
    Private Function UpdateSecondsNudMax() As Decimal
        ' The value we want to set is MaxSeconds + Increment.

        Dim dTemp As Decimal
        dTemp = m_dMaxSeconds
        dTemp += Me.nudSeconds.Increment
        Me.nudSeconds.Maximum = dTemp
    End Function

    ' ------------------------------------------------------------------------

    ''' <summary>
    ''' Rebuilds the time from the visible boxes, the reverse of UpdateTime.
    ''' </summary>
    Private Sub RecalcTime()
        Dim lTicks As Long = 0
        ' Boxes that are hidden are skipped, matching how UpdateTime distributes the ticks. For
        ' example, 1 h, 2 min and 3.5 s gives 36,000,000,000 + 1,200,000,000 + 35,000,000 ticks.
        If m_lMaxHours > 0L Then lTicks += CLng(Me.nudHours.Value) * TimeSpan.TicksPerHour
        If m_lMaxMinutes > 0L Then lTicks += CLng(Me.nudMinutes.Value) * TimeSpan.TicksPerMinute
        ' The seconds are multiplied as Decimal before being converted, so fractional seconds
        ' survive; for example, 3.5 s becomes 35,000,000 ticks.
        If m_dMaxSeconds > 0@ Then lTicks += CLng(Me.nudSeconds.Value * TimeSpan.TicksPerSecond)
        m_oTime = New TimeSpan(lTicks)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub UpdateTime()

        Dim lTime As Long
        Dim lHours As Long
        Dim lMinutes As Long
        Dim dSeconds As Decimal

        ' The ticks are peeled off from the largest visible unit down to the smallest. When a box
        ' is hidden, its units fall through to the next visible box.
        lTime = m_oTime.Ticks()

        ' Hours

        If m_lMaxHours > 0L Then
            ' Integer division. With the default MaxHours of 0 this is skipped, so 1 h 5 min
            ' reaches the minutes box as 65.
            lHours = lTime \ TimeSpan.TicksPerHour
            lTime = lTime - (lHours * TimeSpan.TicksPerHour)
            ' Clamping only affects the box. If the value changes, its ValueChanged handler
            ' rebuilds m_oTime from the boxes, some of which may not have been updated yet.
            Me.nudHours.Value = Math.Min(lHours, m_lMaxHours)
        End If

        ' Minutes

        If m_lMaxMinutes > 0L Then
            lMinutes = lTime \ TimeSpan.TicksPerMinute
            lTime = lTime - (lMinutes * TimeSpan.TicksPerMinute)
            ' For example, 2 hours with the hours box hidden gives 120 minutes, which shows as 99
            ' under the default MaxMinutes.
            Me.nudMinutes.Value = Math.Min(lMinutes, m_lMaxMinutes)
        End If

        ' Seconds

        If m_dMaxSeconds > 0@ Then
            ' The remaining ticks are converted to Decimal seconds, keeping any fraction; for
            ' example, 35,000,000 ticks gives 3.5.
            dSeconds = CDec(lTime) / TimeSpan.TicksPerSecond
            Me.nudSeconds.Value = Math.Min(dSeconds, m_dMaxSeconds)
        End If

    End Sub

    ' ------------------------------------------------------------------------

    Private Sub TimeSelect_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        ' For whatever reason, Visual Studio sometimes changes the size
        ' of the control after changing the sizes of its children.
        '
        ' So I need to make sure that the change isn't the control changing
        ' its own size in response to a change in the size of its children.

        If m_ChangingSize Then Exit Sub

        ' Otherwise, update the size back to how we think it should be.

        UpdateControlSize()

    End Sub


    ' ------------------------------------------------------------------------

    Private Sub UpdateSize()

        ' Adjust the position and size of each control.

        Dim lY1 As Long
        Dim lY2 As Long
        Dim lX As Long
        Dim bDidOne As Boolean

        ' Y positions of things.

        ' If lblName is bigger than the NUDs, then it goes at the top,
        ' otherwise the NUDs go at the top.
        '
        ' ( Hopefully the lblName's autosizing isn't going to cause unwanted
        ' behaviour here! )

        lY1 = Math.Max((Me.nudHours.Height - Me.lblName.Height) / 2, 0)
        lY2 = Math.Max((Me.lblName.Height - Me.nudHours.Height) / 2, 0)
        Me.lblName.Top = lY1

        lX = m_lLabelWidth

        If m_lMaxHours > 0L Then
            Me.nudHours.Bounds = New Rectangle(lX, lY2, m_lBoxWidthHours, Me.nudHours.Height)
            lX = Me.nudHours.Right
            ' bDidOne records that a box has already been placed, so the next box gets a colon in
            ' front of it and a leading box does not.
            bDidOne = True
            Me.nudHours.Visible = True
        Else
            Me.nudHours.Visible = False
        End If

        If m_lMaxMinutes > 0L Then
            Me.lblColonHM.Visible = bDidOne
            If bDidOne Then
                ' The colon is vertically centred against the box height, on the same line as the
                ' boxes.
                Me.lblColonHM.Location = New Point(lX, lY2 + ((Me.nudHours.Height - Me.lblColonHM.Height) / 2))
                lX = Me.lblColonHM.Right
                ' Cleared while the colon is placed; it is set again just below once the minutes
                ' box is placed.
                bDidOne = False
            End If
            Me.nudMinutes.Bounds = New Rectangle(lX, lY2, m_lBoxWidthMinutes, Me.nudMinutes.Height)
            lX = Me.nudMinutes.Right
            bDidOne = True
            Me.nudMinutes.Visible = True
        Else
            Me.lblColonHM.Visible = False
            Me.nudMinutes.Visible = False
        End If

        If m_dMaxSeconds > 0@ Then
            Me.lblColonMS.Visible = bDidOne
            If bDidOne Then
                Me.lblColonMS.Location = New Point(lX, lY2 + ((Me.nudMinutes.Height - Me.lblColonMS.Height) / 2))
                lX = Me.lblColonMS.Right
                bDidOne = False
            End If
            Me.nudSeconds.Bounds = New Rectangle(lX, lY2, m_lBoxWidthSeconds, Me.nudSeconds.Height)
            lX = Me.nudSeconds.Right
            bDidOne = True
            Me.nudSeconds.Visible = True
        Else
            Me.lblColonMS.Visible = False
            Me.nudSeconds.Visible = False
        End If

        ' Includes the label width and every visible box and colon. With the defaults this is 100
        ' + 40 (minutes) + the colon width + 40 (seconds).
        m_lControlWidth = lX

        UpdateControlSize()

    End Sub

    ' ------------------------------------------------------------------------

    Private Sub UpdateControlSize()
        m_ChangingSize = True
        ' Height is the taller of the label and the box height used for centring above.
        Me.Size = New Size(m_lControlWidth, Math.Max(Me.lblName.Height, Me.nudHours.Height))
        m_ChangingSize = False
    End Sub

    ' ------------------------------------------------------------------------

    Public Sub New()

        ' Initial properties.

        m_oLabelFont = New Font(Me.Font, FontStyle.Bold)
        ' The default label font is a bold copy of the inherited font, while the boxes keep the
        ' inherited font itself.
        m_oTimeFont = Me.Font
        m_sTimeLabel = "Time:"
        m_lLabelWidth = 100&
        m_lBoxWidthHours = 40&
        m_lBoxWidthMinutes = 40&
        m_lBoxWidthSeconds = 40&
        ' Hours are hidden by default, so the minutes box takes the whole hours as well.
        m_lMaxHours = 0L
        m_lMaxMinutes = 99L
        m_dMaxSeconds = 59@
        m_iSecondsDecimals = 0

        InitializeComponent()

        ' The box Maximums can only be set after InitializeComponent has created the child
        ' controls.
        Me.lblName.Text = m_sTimeLabel
        Me.nudHours.Maximum = m_lMaxHours + 1L
        Me.nudMinutes.Maximum = m_lMaxMinutes + 1L
        UpdateSecondsNudMax()

        UpdateFontForLabel()
        UpdateFontForTime()
        UpdateSize()
        ' Runs after the Max values are applied, so the initial zero time is distributed with the
        ' final visibility rules.
        UpdateTime()

    End Sub

    ' ------------------------------------------------------------------------

    Private Sub UpdateFontForTime()
        Me.nudHours.Font = m_oTimeFont
        Me.nudMinutes.Font = m_oTimeFont
        Me.nudSeconds.Font = m_oTimeFont
        Me.lblColonHM.Font = m_oTimeFont
        Me.lblColonMS.Font = m_oTimeFont
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub UpdateFontForLabel()
        Me.lblName.Font = m_oLabelFont
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudHours_Enter(sender As Object, e As System.EventArgs) Handles nudHours.Enter
        ' Selects all the text on entry so that typing replaces the value instead of inserting
        ' into it.
        Me.nudHours.Select(0, Me.nudHours.Text.Length)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudHours_ValueChanged(sender As Object, e As System.EventArgs) Handles nudHours.ValueChanged
        ' Ensure bounds and if out of bounds loop around.
        If Me.nudHours.Value < 0& Then
            ' This branch is reached only if the box's Minimum allows a negative value. It wraps
            ' below zero to the top value.
            Me.nudHours.Value = m_lMaxHours
            ' Assigning Value fires this handler again, and that nested call does the
            ' recalculation and raises the event, so this call stops here to avoid doing it twice.
            Exit Sub
        ElseIf Me.nudHours.Value > m_lMaxHours Then
            ' Reached through the Maximum of one above the limit; for example, the up arrow on
            ' MaxHours moves to MaxHours + 1, which wraps to 0.
            Me.nudHours.Value = 0&
            Exit Sub
        End If
        RecalcTime()
        RaiseEvent TimeChanged(Me, m_oTime)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudMinutes_Enter(sender As Object, e As System.EventArgs) Handles nudMinutes.Enter
        Me.nudMinutes.Select(0, Me.nudMinutes.Text.Length)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudMinutes_ValueChanged(sender As Object, e As System.EventArgs) Handles nudMinutes.ValueChanged
        ' Ensure bounds and if out of bounds loop around.
        If Me.nudMinutes.Value < 0& Then
            Me.nudMinutes.Value = m_lMaxMinutes
            Exit Sub
        ElseIf Me.nudMinutes.Value > m_lMaxMinutes Then
            Me.nudMinutes.Value = 0&
            Exit Sub
        End If
        RecalcTime()
        ' The minutes wrap independently and do not carry into hours; for example, 99 plus one
        ' step becomes 0 without changing the hours.
        RaiseEvent TimeChanged(Me, m_oTime)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudSeconds_Enter(sender As Object, e As System.EventArgs) Handles nudSeconds.Enter
        Me.nudSeconds.Select(0, Me.nudSeconds.Text.Length)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub nudSeconds_ValueChanged(sender As Object, e As System.EventArgs) Handles nudSeconds.ValueChanged
        ' Ensure bounds and if out of bounds loop around.
        If Me.nudSeconds.Value < 0@ Then
            Me.nudSeconds.Value = m_dMaxSeconds
            Exit Sub
        ElseIf Me.nudSeconds.Value > m_dMaxSeconds Then
            ' With decimals, the wrap happens one Increment past the limit; for example, with 1
            ' decimal and MaxSeconds 59, the box goes from 59.0 to 59.1 and then to 0.
            Me.nudSeconds.Value = 0@
            Exit Sub
        End If
        RecalcTime()
        RaiseEvent TimeChanged(Me, m_oTime)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub Nuds_KeyDown(sender As Object, e As KeyEventArgs) Handles nudHours.KeyDown, nudMinutes.KeyDown, nudSeconds.KeyDown
        ' Re-raises the key events from the boxes as the control's own, so a form listening on
        ' this control sees keys typed inside it.
        OnKeyDown(e)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub Nuds_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nudHours.KeyPress, nudMinutes.KeyPress, nudSeconds.KeyPress
        OnKeyPress(e)
    End Sub

    ' ------------------------------------------------------------------------

    Private Sub Nuds_KeyUp(sender As Object, e As KeyEventArgs) Handles nudHours.KeyUp, nudMinutes.KeyUp, nudSeconds.KeyUp
        OnKeyUp(e)
    End Sub

    ' ------------------------------------------------------------------------

    Protected Overrides Sub ScaleControl(factor As System.Drawing.SizeF, specified As System.Windows.Forms.BoundsSpecified)
        Me.lblName.Scale(factor)
        Me.nudHours.Scale(factor)
        Me.nudMinutes.Scale(factor)
        Me.nudSeconds.Scale(factor)
        ' The widths are Long, so each product is rounded back to a whole number; for example, 40
        ' at a factor of 1.25 becomes 50.
        m_lLabelWidth *= factor.Width
        m_lBoxWidthHours *= factor.Width
        m_lBoxWidthMinutes *= factor.Width
        m_lBoxWidthSeconds *= factor.Width
        ' Only the Location bits go to the base class, so it moves the control but does not resize
        ' it. UpdateSize then recomputes the size from the scaled widths.
        MyBase.ScaleControl(factor, specified And System.Windows.Forms.BoundsSpecified.Location)
        UpdateSize()
    End Sub

    ' ------------------------------------------------------------------------

    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' Returning False stops the base class from scaling the children again, because
            ' ScaleControl already scales each one.
            Return False
        End Get
    End Property

    ' For some reason, the Visual Studio designer completely screws up the
    ' values of *.Value sometimes. Especially *.Minimum! Which we really
    ' need to be zero (or at worst negative one).
    '
    ' So we put this in the .Validating events, and everything which
    ' needs to read the numericupdown values must be in a function
    ' called in the .Validated of the form that contains this
    ' control.

    Private Sub nudHours_Validating(sender As Object, _
                                    e As System.ComponentModel.CancelEventArgs) _
                                Handles nudHours.Validating
        RoundNud(Me.nudHours)
    End Sub

    Private Sub nudMinutes_Validating(sender As Object, _
                                      e As System.ComponentModel.CancelEventArgs) _
                                  Handles nudMinutes.Validating
        RoundNud(Me.nudMinutes)
    End Sub

    Private Sub nudSeconds_Validating(sender As Object, _
                                      e As System.ComponentModel.CancelEventArgs) _
                                  Handles nudSeconds.Validating
        RoundNud(Me.nudSeconds)
    End Sub

    Private Sub RoundNud(TheNud As NumericUpDown)
        ' Rounds to the box's own decimal places, with midpoints going away from zero; for
        ' example, 2.5 with 0 decimals becomes 3, not 2.
        TheNud.Value = Math.Round(TheNud.Value, _
                                    TheNud.DecimalPlaces, _
                                    MidpointRounding.AwayFromZero)
    End Sub

End Class
End Namespace
