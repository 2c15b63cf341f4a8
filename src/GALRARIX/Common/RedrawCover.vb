Namespace GALRARIX.Common
Class RedrawCover

    'This class has been developed to solve problems that stem from redraw of various types of controls within VB.  In
    'particular it stops flicker as objects change - i.e. within a datagrid that is setup to play a sound or change the
    'property of a cell then the datagrid will flicker as it redraws areas of itself.

    'The idea is to disable all flicker by placing a static image of the screen over the top of the control.  Then once the
    'rapid changes that cause the redraw have been completed the static image can be disposed.

    'It is crucial that the Cover and Uncover events are completely balanced and the image will not be disposed until all
    'of the cover calls have a matching uncover.

    Private m_oControlToCover As System.Windows.Forms.Control
    Private m_oCoverPicture As System.Windows.Forms.PictureBox
    Private m_lCoverCount As Long = 0

    Public Sub New(ByRef ControlToCover As System.Windows.Forms.Control)
        m_oControlToCover = ControlToCover
    End Sub

    Public Sub Cover()
        ' The count goes up before the early exits below, so every Cover needs a matching Uncover
        ' even when no picture is made.
        m_lCoverCount += 1
        If m_lCoverCount > 1 Then Exit Sub                              ''Only cover the first time - nested covers ignored until uncovered.

        ' A zero-size client area gets no picture. Uncover then finds Nothing and only lowers the
        ' count.
        If m_oControlToCover.ClientSize.Width = 0 Then Exit Sub         'If not visible then just exit...
        If m_oControlToCover.ClientSize.Height = 0 Then Exit Sub

        m_oCoverPicture = New System.Windows.Forms.PictureBox

        Dim img As New System.Drawing.Bitmap(m_oControlToCover.ClientSize.Width, m_oControlToCover.ClientSize.Height)
        Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(img)
        ' Copies whatever is on screen over the client area at this moment, including any window
        ' lying on top of it.
        ' Only the part that lies on the screen is copied: Mono throws on a region that leaves it,
        ' as the client area does for a moment when the window leaves full screen.
        Dim oArea As New Drawing.Rectangle(m_oControlToCover.PointToScreen(m_oControlToCover.ClientRectangle.Location), m_oControlToCover.ClientSize)
        Dim oOnScreen As Drawing.Rectangle = Drawing.Rectangle.Intersect(oArea, SystemInformation.VirtualScreen)
        If Not oOnScreen.IsEmpty Then g.CopyFromScreen(oOnScreen.Location, New Drawing.Point(oOnScreen.X - oArea.X, oOnScreen.Y - oArea.Y), oOnScreen.Size)
        m_oCoverPicture.Image = img
        Call m_oControlToCover.Controls.Add(m_oCoverPicture)
        m_oCoverPicture.Bounds = New Drawing.Rectangle(Drawing.Point.Empty, m_oControlToCover.ClientSize)
        ' Index 0 is the front of the z-order, so the picture sits above every other child.
        m_oControlToCover.Controls.SetChildIndex(m_oCoverPicture, 0)
        m_oCoverPicture.Visible = True
        ' Forces the cover to paint before the changes it hides begin.
        m_oControlToCover.Refresh()

    End Sub

    Public Sub Uncover()

        ' Extra Uncover calls at zero are ignored, so the count never goes negative.
        If m_lCoverCount < 1 Then Exit Sub                          ''Can't uncover an uncovered object. - nested lower level uncovers get ignored.
        m_lCoverCount -= 1
        If m_lCoverCount > 0 Then Exit Sub                          ''If still covered - don't uncover yet.
        If m_oCoverPicture Is Nothing Then Exit Sub
        m_oControlToCover.Controls.Remove(m_oCoverPicture)
        m_oCoverPicture = Nothing

    End Sub

End Class
End Namespace
