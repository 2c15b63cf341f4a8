' Makes a control diamond-shaped by clipping its Region to a polygon through the midpoints of its
' sides, rebuilt on every paint; a size change invalidates the control so the next paint fits the
' shape to the new bounds.
Namespace GALRARIX.Common
Friend Class DiamondShape
    Private Sub DiamondShape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    Private Sub DiamondShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim oPath As New Drawing2D.GraphicsPath
        Dim oTopEdge As Point
        Dim oRightEdge As Point
        Dim oBottomEdge As Point
        Dim oLeftEdge As Point

        ' For a 50 by 50 control the vertices are (25,-1), (50,25), (25,50) and (0,25).
        oTopEdge = New Point(Width \ 2, -1)
        oRightEdge = New Point(Width, Height \ 2)
        oBottomEdge = New Point(Width \ 2, Height)
        oLeftEdge = New Point(0, Height \ 2)


        oPath.AddPolygon(New Point() {oTopEdge, oRightEdge, oBottomEdge, oLeftEdge})
        oPath.CloseFigure()
        Dim oOldRegion As Region = Me.Region
        Region = New Region(oPath)
        ' The replaced region is disposed only after the new one is assigned.
        If oOldRegion IsNot Nothing Then oOldRegion.Dispose()
        oPath.Dispose()

    End Sub

    Private Sub DiamondShape_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Invalidate()

    End Sub

End Class
End Namespace
