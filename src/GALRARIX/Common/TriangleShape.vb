' A control drawn as a triangle that points right, down, left or up. One GraphicsPath built from
' the control's size and direction does two jobs: Paint strokes it as the border, and UpdateRegion
' turns it into the control's Region, so anything outside the triangle is clipped. Size and
' direction changes rebuild the region. Colour and width changes only repaint, because the region
' does not depend on them.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Drawing.Drawing2D
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Windows.Forms
Imports System.Drawing

Imports Microsoft.VisualBasic

Namespace GALRARIX.Common

    Partial Friend Class TriangleShape

        Private m_oBorderColor As Color = Color.Black
        Private m_iBorderWidth As Integer = 1
        ''' <summary>
        ''' Direction the triangle's tip points; Right is the default.
        ''' </summary>
        Private m_lTriangleDirection As TriangleDirectionEnum = TriangleDirectionEnum.Right

        Public Enum TriangleDirectionEnum
            Right = 0
            Down = 1
            Left = 2
            Up = 3
        End Enum

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub TriangleShape_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
            Me.Invalidate()
            UpdateRegion()
        End Sub

        Private Sub TriangleShape_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

            Dim oPath As GraphicsPath
            ' A BorderWidth of zero or less draws no border; the region still clips the control to
            ' the triangle.
            If m_iBorderWidth > 0 Then

                oPath = GetPath()
                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                ' The pen is centred on the path, so half of its width falls outside the region
                ' and is clipped. Doubling it leaves BorderWidth pixels visible inside the edge.
                Using oPen As New Pen(m_oBorderColor, m_iBorderWidth * 2)
                    e.Graphics.DrawPath(oPen, oPath)
                End Using
                oPath.Dispose()

            End If

        End Sub

        Private Function GetPath() As GraphicsPath

            Dim oPath As New GraphicsPath
            ' Each direction sets all three points. The tip lies at the middle of the far edge,
            ' and the other two points are the corners of the near side.
            Dim PointOne, PointTwo, PointThree As Point

            Select Case m_lTriangleDirection

                Case TriangleDirectionEnum.Right
                    PointOne = New Point(0, 0)
                    ' For a 40x20 control pointing right, the points are (0,0), (40,10) and
                    ' (0,20). CInt rounds halves to even, so a height of 21 puts the tip at y 10.
                    PointTwo = New Point(Me.Width, CInt(Me.Height / 2))
                    PointThree = New Point(0, Me.Height)
                Case TriangleDirectionEnum.Down
                    PointOne = New Point(0, 0)
                    PointTwo = New Point(Me.Width, 0)
                    PointThree = New Point(CInt(Me.Width / 2), Me.Height)
                Case TriangleDirectionEnum.Left
                    PointOne = New Point(Me.Width, 0)
                    PointTwo = New Point(0, CInt(Me.Height / 2))
                    PointThree = New Point(Me.Width, Me.Height)
                Case TriangleDirectionEnum.Up
                    PointOne = New Point(CInt(Me.Width / 2), 0)
                    PointTwo = New Point(0, Me.Height)
                    PointThree = New Point(Me.Width, Me.Height)

            End Select

            oPath.AddPolygon(New Point() {PointOne, PointTwo, PointThree})

            oPath.CloseFigure()

            Return oPath

        End Function

        Private Sub UpdateRegion()

            Dim path As GraphicsPath = GetPath()
            ' The region keeps its own copy of the shape, so the path can be disposed straight
            ' away.
            Dim Tri As Region = New Region(path)
            path.Dispose()
            ' The new region is assigned before the old one is disposed, so the control never
            ' holds a disposed region.
            Dim oldRegion As Region = Me.Region
            Me.Region = Tri
            If oldRegion IsNot Nothing Then oldRegion.Dispose()

        End Sub

        Public Property BorderColor() As Color
            Get
                Return m_oBorderColor
            End Get
            Set(ByVal value As Color)
                m_oBorderColor = value
                Me.Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return m_iBorderWidth
            End Get
            Set(ByVal value As Integer)

                m_iBorderWidth = value
                Me.Invalidate()
            End Set
        End Property

        Public Property TriangleDirection() As TriangleDirectionEnum

            Get
                Return m_lTriangleDirection
            End Get
            Set(ByVal value As TriangleDirectionEnum)
                m_lTriangleDirection = value
                Me.Invalidate()
                ' Direction changes the shape, so the clip region is rebuilt as well as repainted.
                UpdateRegion()
            End Set
        End Property

        Protected Overloads Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)

            MyBase.ScaleControl(factor, specified)

            If (specified And BoundsSpecified.Size) <> BoundsSpecified.None Then

                ' Border width scales with the vertical factor when the size is scaled; for
                ' example, 1 scaled by 1.5 becomes CInt(1.5), which is 2.
                m_iBorderWidth = CInt(m_iBorderWidth * factor.Height)

            End If

        End Sub

    End Class

End Namespace
