' Shows a row of lamp shapes and reports a click on a lamp as ShapeClick with the lamp's 1-based
' position. Properties set how many lamps there are, their kind, size, spacing, corner rounding
' and lit/unlit colors. Each lamp is wrapped in a ShapeListShape subclass: rectangles and ovals
' are PowerPacks shapes held in ShapeContainer1, while diamonds are DiamondShape controls added
' straight to this control. Most setters store a value and call PerformLayout, and the Layout
' handler runs UpdateSize, which first adds or removes lamps at the end of m_oShapes to match
' ShapeCount and then positions them. Colors and corner percent are pushed to every existing lamp
' at once and copied onto each new lamp by ShapeAdd, so lamps created later still match.
Imports Microsoft.VisualBasic.PowerPacks

Namespace GALRARIX.Common
  Friend Partial Class ShapeList
    Implements CommonInterfaces.ISkipChildControls


#Region " Enums "
    ''' <summary>
    ''' Read by CreateNewShape to pick the wrapper class; a value outside these three makes
    ''' CreateNewShape return Nothing, so ShapeAdd adds no lamp.
    ''' </summary>
    Public Enum ShapeEnum As Integer
      Rectangle = 1
      Oval = 2
      Diamond = 3
    End Enum
    ''' <summary>
    ''' In ResizeControl mode the SizeChanged handler also snaps any outside resize back to the
    ''' computed size.
    ''' </summary>
    Public Enum SizeModeEnum As Integer
      ResizeControl = 1
      ResizeShapes = 2
    End Enum

#End Region
#Region " Events "
    ''' <summary>
    ''' Index uses the same 1-based numbering as the default ShapeLit property.
    ''' </summary>
    Public Event ShapeClick(ByVal sender As System.Object, ByVal Index As Integer)
#End Region
#Region " Property Procedures "
    Public Property SizeMode() As SizeModeEnum
      Get
        Return Me.m_lSizeMode
      End Get
      Set(ByVal value As SizeModeEnum)
        Me.m_lSizeMode = value

        Select Case Me.m_lSizeMode
          Case SizeModeEnum.ResizeShapes
            ' m_oRequestedSize is recorded at the start of each layout, before ResizeControl mode
            ' snaps the size, so switching to ResizeShapes gives back the size the control had
            ' when that layout began.
            Me.Size = Me.m_oRequestedSize
          Case SizeModeEnum.ResizeControl
            ' do nothing
        End Select

        PerformLayout()
      End Set
    End Property
    Public Property Shape() As ShapeEnum
      Get
        Return Me.m_lShape
      End Get
      Set(ByVal value As ShapeEnum)
        Me.m_lShape = value
        ' The lamps are rebuilt as the new kind with their old bounds copied, so no layout pass is
        ' requested here.
        Me.UpdateShapeType()
      End Set
    End Property
    Public Property ShapeSize() As System.Drawing.Size
      Get
        Return Me.m_oShapeSize
      End Get
      Set(ByVal value As System.Drawing.Size)
        Me.m_oShapeSize = value
        PerformLayout()
      End Set
    End Property
    Public Property CornerRadiusPercent() As Integer
      Get
        Return Me.m_iCornerRadiusPercent
      End Get
      Set(ByVal value As Integer)
        ' Clamped to 0..100; UpdateCornerRadius turns 100 into a radius of half the lamp's shorter
        ' side.
        If value < 0 Then
          value = 0
        End If
        If value > 100 Then
          value = 100
        End If

        Me.m_iCornerRadiusPercent = value

        Me.UpdateShapesCornerRadiusPercent()
      End Set
    End Property

    Public Property ShapeCount() As Long
      Get
        Return Me.m_lShapeCount
      End Get
      Set(ByVal value As Long)
        ' At least one lamp is always requested; the value is a Long while the list count is an
        ' Integer.
        If value < 1 Then
          value = 1
        End If

        Me.m_lShapeCount = value

        PerformLayout()
      End Set
    End Property
    Public Property ShapeSpacingPercent() As Long
      Get
        Return Me.m_lShapeSpacingPercent
      End Get
      Set(ByVal value As Long)
        ' No upper bound; for example 50 leaves a gap of half a lamp width between neighbours.
        If value < 0 Then
          value = 0
        End If

        Me.m_lShapeSpacingPercent = value

        PerformLayout()
      End Set
    End Property
    Public Property UnlitColor() As System.Drawing.Color
      Get
        Return Me.m_oUnlitColor
      End Get
      Set(ByVal value As System.Drawing.Color)
        Me.m_oUnlitColor = value
        Me.UpdateShapesUnlitColor()
      End Set
    End Property

    ''' <summary>
    ''' Indexes start at 1; an index outside 1..count reads as False and a write to it is ignored.
    ''' </summary>
    Default Public Property ShapeLit(ByVal Index As Integer) As Boolean
      Get
        Dim oShape As ShapeListShape

        oShape = IndexToShape(Index)
        If oShape Is Nothing Then
          Return False
        End If

        Return oShape.Lit
      End Get
      Set(ByVal value As Boolean)
        Dim oShape As ShapeListShape

        oShape = IndexToShape(Index)
        If oShape Is Nothing Then
          Exit Property
        End If

        oShape.Lit = value
      End Set
    End Property
#End Region
#Region " Private Types "
    ''' <summary>
    ''' Keeps a lamp's lit color, unlit color and Lit flag, and whenever any of the three changes,
    ''' writes the matching one to the concrete shape's ShapeColor.
    ''' </summary>
    Private MustInherit Class ShapeListShape

#Region " Shape Property Procedures "
      Protected MustOverride Property ShapeColor() As System.Drawing.Color
      Public MustOverride Property Bounds() As System.Drawing.Rectangle
      Public MustOverride Property Visible() As Boolean
#End Region
#Region " Construction Procedures "
      Public MustOverride Sub Add()
      Public MustOverride Sub Remove()
#End Region
#Region " Events and Event Raising Procedures "
      Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)
      ''' <summary>
      ''' Raised with Me rather than the inner shape, so the list's Shape_Click handler can find the
      ''' lamp in m_oShapes.
      ''' </summary>
      Protected Sub OnClick(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent Click(Me, e)
      End Sub
#End Region
#Region " Public Property Procudures "
      Public Property LitColor() As System.Drawing.Color
        Get
          Return Me.m_oLitColor
        End Get
        Set(ByVal value As System.Drawing.Color)
          Me.m_oLitColor = value

          Me.UpdateColor()
        End Set
      End Property
      Public Property UnlitColor() As System.Drawing.Color
        Get
          Return Me.m_oUnlitColor
        End Get
        Set(ByVal value As System.Drawing.Color)
          Me.m_oUnlitColor = value

          Me.UpdateColor()
        End Set
      End Property
      Public Property Lit() As Boolean
        Get
          Return Me.m_Lit
        End Get
        Set(ByVal Value As Boolean)
          Me.m_Lit = Value

          Me.UpdateColor()
        End Set
      End Property
      Private Sub UpdateColor()
        If Me.Lit Then
          Me.ShapeColor = Me.LitColor
        Else
          Me.ShapeColor = Me.UnlitColor
        End If
      End Sub

      Public Property CornerRadiusPercent() As Integer
        Get
          Return Me.m_iCornerRadiusPercent
        End Get
        Set(ByVal value As Integer)
          Me.m_iCornerRadiusPercent = value
          Me.UpdateCornerRadius()
        End Set
      End Property
      ''' <summary>
      ''' Worked example: bounds 40x20 at 50 percent gives min(40,20) = 20 times 0.25 = a radius of
      ''' 5; at 100 percent it gives 10. The Double result is converted to Integer on assignment.
      ''' </summary>
      Protected Sub UpdateCornerRadius()
        ' corner radius percent represents the percentage of min(width,height)
        ' specified as corner radius
        '
        ' this routine calculates corner radius based on this definition
        Me.CornerRadius = Math.Min(Me.Bounds.Width, Me.Bounds.Height) * _
            (Me.m_iCornerRadiusPercent / 100 / 2)
      End Sub
#End Region
#Region " Protected Virtual Property Procedures "
      ''' <summary>
      ''' The default ignores writes and returns 0; only the rectangle wrapper overrides it, so
      ''' ovals and diamonds are not affected by the corner percent.
      ''' </summary>
      Protected Overridable Property CornerRadius() As Integer
        Get
          Return Nothing
        End Get
        Set(ByVal value As Integer)
          ' do nothing
        End Set
      End Property
#End Region
#Region " Private Member Variables "
      Private m_oLitColor As System.Drawing.Color
      Private m_oUnlitColor As System.Drawing.Color
      Private m_Lit As Boolean
      Private m_iCornerRadiusPercent As Integer
#End Region
    End Class
    ''' <summary>
    ''' Wraps a PowerPacks SimpleShape that a subclass creates through CreateShape inside the given
    ''' container, and forwards its Click and the container's moves.
    ''' </summary>
    Private MustInherit Class ShapeListSimpleShape
      Inherits ShapeListShape


#Region " Constructors "
      Public Sub New(ByRef ShapeContainer As ShapeContainer)
        Dim oShape As PowerPacks.SimpleShape

        Me.m_oShapeContainer = ShapeContainer
        ' CreateShape is called from the constructor, so subclasses must not rely on their own
        ' fields in it; the subclasses shown have none.
        Me.m_oSimpleShape = DirectCast(Me.CreateShape(ShapeContainer), SimpleShape)

        oShape = Me.m_oSimpleShape
        oShape.FillStyle = FillStyle.Solid
        oShape.BackStyle = BackStyle.Transparent
        oShape.BorderStyle = Drawing2D.DashStyle.Custom
        oShape.SelectionColor = Color.Transparent
        ' m_oBounds starts as the new shape's own bounds until the list assigns a position.
        Me.m_oBounds = oShape.Bounds
      End Sub
#End Region
#Region " Public Methods "
      Public Overrides Sub Add()
        Me.m_oShapeContainer.Shapes.Add(Me.m_oSimpleShape)
      End Sub
      Public Overrides Sub Remove()
        Me.m_oShapeContainer.Shapes.Remove(Me.m_oSimpleShape)
        ' Setting the WithEvents field to Nothing also unhooks the LocationChanged handler.
        Me.m_oShapeContainer = Nothing
      End Sub
#End Region
#Region " Shape Property Procedures "
      Public Overrides Property Bounds() As System.Drawing.Rectangle
        Get
          Return Me.m_oBounds
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
          Me.m_oBounds = value
          Me.SetShapeBounds()
        End Set
      End Property
      ''' <summary>
      ''' m_oBounds is in the list control's coordinates, and the PowerPacks shape is placed
      ''' relative to its container, so the container's location is subtracted: a lamp at (10,5) in
      ''' a container at (2,2) is drawn at (8,3).
      ''' </summary>
      Private Sub SetShapeBounds()
        Me.m_oSimpleShape.Bounds = New Rectangle( _
            System.Drawing.Point.Subtract(Me.m_oBounds.Location, _
            New System.Drawing.Size(Me.m_oShapeContainer.Location)), _
            Me.m_oBounds.Size)
      End Sub
      Public Overrides Property Visible() As Boolean
        Get
          Return Me.m_oSimpleShape.Visible
        End Get
        Set(ByVal value As Boolean)
          Me.m_oSimpleShape.Visible = value
        End Set
      End Property

      Protected Overrides Property ShapeColor() As System.Drawing.Color
        Get
          Return Me.m_oSimpleShape.FillColor
        End Get
        Set(ByVal value As System.Drawing.Color)
          Me.m_oSimpleShape.FillColor = value
        End Set
      End Property

#End Region
#Region " Protected Virtual Methods "
      Protected MustOverride Function CreateShape(ByRef ShapeContainer As ShapeContainer) As Object
#End Region
#Region " Private Event Catchers "
      Private Sub m_oSimpleShape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oSimpleShape.Click
        Me.OnClick(sender, e)
      End Sub
      ''' <summary>
      ''' Recomputes the container-relative position so the lamp keeps the same place in the list
      ''' control when the container moves.
      ''' </summary>
      Private Sub m_oShapeContainer_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oShapeContainer.LocationChanged
        Me.SetShapeBounds()
      End Sub
#End Region
#Region " Private Member Variables "
      Protected WithEvents m_oShapeContainer As ShapeContainer
      Protected WithEvents m_oSimpleShape As SimpleShape
      Private m_oBounds As System.Drawing.Rectangle
#End Region
    End Class
    Private Class ShapeListRectangleShape
      Inherits ShapeListSimpleShape

#Region " Constructors "
      Public Sub New(ByRef ShapeContainer As ShapeContainer)
        MyBase.New(ShapeContainer)
      End Sub
#End Region
#Region " ShapeListSimpleShape Methods "
      Protected Overrides Function CreateShape(ByRef ShapeContainer As ShapeContainer) As Object
        Return New RectangleShape(ShapeContainer)
      End Function
#End Region
#Region " Shape Property Procedures "
      Protected Overrides Property CornerRadius() As Integer
        Get
          Return DirectCast(Me.m_oSimpleShape, RectangleShape).CornerRadius
        End Get
        Set(ByVal value As Integer)
          DirectCast(Me.m_oSimpleShape, RectangleShape).CornerRadius = value
        End Set
      End Property
      ''' <summary>
      ''' The radius depends on the lamp's size, so the rectangle recomputes it after every bounds
      ''' change.
      ''' </summary>
      Public Overrides Property Bounds() As System.Drawing.Rectangle
        Get
          Return MyBase.Bounds

        End Get
        Set(ByVal Value As System.Drawing.Rectangle)
          MyBase.Bounds = value
          Me.UpdateCornerRadius()
        End Set
      End Property


#End Region
    End Class
    Private Class ShapeListOvalShape
      Inherits ShapeListSimpleShape

      Public Sub New(ByRef ShapeContainer As ShapeContainer)
        MyBase.New(ShapeContainer)
      End Sub

      Protected Overrides Function CreateShape(ByRef ShapeContainer As ShapeContainer) As Object
        Return New OvalShape(ShapeContainer)
      End Function
    End Class
    ''' <summary>
    ''' A diamond is a child control of the list itself instead of a container shape; Remove also
    ''' disposes it.
    ''' </summary>
    Private Class ShapeListDiamondShape
      Inherits ShapeListShape

#Region " ShapeListShape Methods "
#Region " Constructors "
      Public Sub New(ByVal Container As ContainerControl)
        Me.m_oContainer = Container
        Me.m_oDiamond = New DiamondShape
      End Sub
#End Region
#Region " Public Methods "
      Public Overrides Sub Add()
        Me.m_oContainer.Controls.Add(Me.m_oDiamond)
      End Sub
      Public Overrides Sub Remove()
        Me.m_oContainer.Controls.Remove(Me.m_oDiamond)
        Me.m_oDiamond.Dispose()
      End Sub
#End Region
#End Region
#Region " Shape Property Procedures "
      Public Overrides Property Bounds() As System.Drawing.Rectangle
        Get
          Return Me.m_oDiamond.Bounds
        End Get
        Set(ByVal value As System.Drawing.Rectangle)
          Me.m_oDiamond.Bounds = value
        End Set
      End Property
      Protected Overrides Property ShapeColor() As System.Drawing.Color
        Get
          Return Me.m_oDiamond.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
          Me.m_oDiamond.BackColor = value
        End Set
      End Property

      Public Overrides Property Visible() As Boolean
        Get
          Return Me.m_oDiamond.Visible
        End Get
        Set(ByVal value As Boolean)
          Me.m_oDiamond.Visible = value
        End Set
      End Property

#End Region
#Region " Private Property Procedures "
      Private WithEvents m_oDiamond As DiamondShape

#End Region
#Region " Private Event Catchers "
      Private Sub m_oDiamond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oDiamond.Click
        OnClick(sender, e)
      End Sub
#End Region
#Region " Private Member Variables "
      Private m_oContainer As ContainerControl
#End Region
    End Class
#End Region
#Region " Private Types "
    ''' <summary>
    ''' Ordered left to right: element i is lamp number i+1 and is drawn at slot i.
    ''' </summary>
    Private m_oShapes As New List(Of ShapeListShape)
#End Region
#Region " Private Member Variables "
    Private m_lSizeMode As SizeModeEnum
    Private m_lShape As ShapeEnum
    Private m_oShapeSize As Size
    Private m_iCornerRadiusPercent As Integer
    Private m_lShapeCount As Long
    Private m_lShapeSpacingPercent As Long
    Private m_oUnlitColor As System.Drawing.Color
    ''' <summary>
    ''' Size computed by the last UpdateSize; ResizeControl mode holds the control to it.
    ''' </summary>
    Private m_oControlSize As System.Drawing.Size
    ''' <summary>
    ''' Control size at the start of the last layout, before any snapping to m_oControlSize.
    ''' </summary>
    Private m_oRequestedSize As Drawing.Size
#End Region
#Region " Private Parameterized Property Procedures "
    Private Function IndexToShape(ByVal Index As Integer) As ShapeListShape
      If Not Me.IndexValid(Index) Then
        Return Nothing
      End If

      ' Converts the 1-based public index to the list's 0-based position.
      Return Me.m_oShapes(Index - 1)
    End Function
    Private Function IndexValid(ByVal Index As Integer) As Boolean
      If Index < 1 Then
        Return False
      End If
      If Index > Me.m_oShapes.Count Then
        Return False
      End If

      Return True
    End Function
#End Region
#Region " Private Property Procedures "
    ''' <summary>
    ''' Lays the lamps out in a row inside the padding, spaced by ShapeSpacingPercent of a lamp's width.
    ''' ResizeControl keeps ShapeSize and fits the control around the lamps; ResizeShapes fits the
    ''' lamps into the control's size.
    ''' </summary>
    Private Sub UpdateSize()
      Me.UpdateShapeCount()
      Dim lCount As Integer = Me.m_oShapes.Count
      Dim oSize As Size = Me.m_oShapeSize
      If Me.m_lSizeMode = SizeModeEnum.ResizeShapes AndAlso lCount > 0 Then
        ' Width is shared by count lamps plus count-1 gaps of spacing percent each. Example: width
        ' 100, horizontal padding 10, 3 lamps at 50 percent gives 90 / (3 + 2 * 0.5) = 22.5, which
        ' CInt rounds to 22; height is the control height minus vertical padding.
        oSize = New Size(CInt((Me.Width - Me.Padding.Horizontal) / (lCount + (lCount - 1) * Me.m_lShapeSpacingPercent / 100)), Me.Height - Me.Padding.Vertical)
      End If
      ' Continuing the example, the gap is CInt(22 * 50 / 100) = 11, so with a left padding of 5
      ' the lamps start at x = 5, 38 and 71.
      Dim lSpacing As Integer = CInt(oSize.Width * Me.m_lShapeSpacingPercent / 100)
      For Index As Integer = 0 To lCount - 1
        Me.m_oShapes(Index).Bounds = New Rectangle(Me.Padding.Left + Index * (oSize.Width + lSpacing), Me.Padding.Top, oSize.Width, oSize.Height)
        ' ShapeAdd creates lamps hidden, so they only show once they have been positioned here.
        Me.m_oShapes(Index).Visible = True
      Next
      ' Example total width: 10 + 3 * 22 + 2 * 11 = 98. Math.Max keeps the gap count from going
      ' negative when the list is empty.
      Me.m_oControlSize = New Size(Me.Padding.Horizontal + lCount * oSize.Width + Math.Max(lCount - 1, 0) * lSpacing, Me.Padding.Vertical + oSize.Height)
      If Me.m_lSizeMode = SizeModeEnum.ResizeControl Then Me.UpdateControlSize()
    End Sub
    Private Sub UpdateControlSize()
      ' Also called from SizeChanged, so in ResizeControl mode any outside resize is undone; the
      ' check skips the assignment when the size already matches.
      If Me.Size = Me.m_oControlSize Then
        Exit Sub
      End If

      Me.Size = Me.m_oControlSize
    End Sub
#End Region
#Region " Private Update Procedures "
    Private Sub UpdateShapesLitColor()
      For Each oShape As ShapeListShape In m_oShapes
        oShape.LitColor = Me.ForeColor
      Next
    End Sub
    Private Sub UpdateShapesUnlitColor()
      For Each oShape As ShapeListShape In Me.m_oShapes
        oShape.UnlitColor = Me.m_oUnlitColor
      Next
    End Sub
    Private Sub UpdateShapesCornerRadiusPercent()
      For Each oShape As ShapeListShape In Me.m_oShapes
        oShape.CornerRadiusPercent = Me.m_iCornerRadiusPercent
      Next
    End Sub
#End Region
#Region " Private Shape Procedures "
    ''' <summary>
    ''' Works on the list it is given, so UpdateShapeType can fill a new list while the old lamps
    ''' still exist. The new lamp is hidden until UpdateSize positions it, and Nothing is returned
    ''' for an unknown shape kind.
    ''' </summary>
    Private Function ShapeAdd(ByRef ShapeCollection As List(Of ShapeListShape)) As ShapeListShape
      Dim NewShape As ShapeListShape

      NewShape = CreateNewShape()
      If NewShape Is Nothing Then
        Return Nothing
      End If
      With NewShape
        .Visible = False
        .LitColor = Me.ForeColor
        .UnlitColor = Me.m_oUnlitColor
        .CornerRadiusPercent = Me.m_iCornerRadiusPercent
      End With
      AddHandler NewShape.Click, AddressOf Shape_Click
      NewShape.Add()
      ShapeCollection.Add(NewShape)
      Return NewShape
    End Function

    Private Sub ShapeRemove(ByRef ShapeCollection As List(Of ShapeListShape))
      Dim ShapeToRemove As ShapeListShape
      Dim Index As Integer

      ' Reads the last lamp from m_oShapes but removes that index from ShapeCollection; both
      ' callers pass m_oShapes.
      If Me.m_oShapes.Count < 1 Then
        Exit Sub
      End If

      Index = Me.m_oShapes.Count - 1
      ShapeToRemove = Me.m_oShapes(Index)
      ' The click handler is unhooked before the lamp leaves its container, so removed lamps no
      ' longer reach Shape_Click.
      RemoveHandler ShapeToRemove.Click, AddressOf Shape_Click
      ShapeToRemove.Remove()
      ShapeCollection.RemoveAt(Index)
    End Sub

#End Region
#Region " Private Adjustment Procedures "
    Private Function CreateNewShape() As ShapeListShape
      Select Case Me.m_lShape
        Case ShapeEnum.Rectangle
          Return New ShapeListRectangleShape(ShapeContainer1)
        Case ShapeEnum.Oval
          Return New ShapeListOvalShape(ShapeContainer1)
        Case ShapeEnum.Diamond
          Return New ShapeListDiamondShape(Me)
        Case Else
          Return Nothing
      End Select
    End Function

    Private Sub UpdateShapeCount()
      ' Adds lamps up to ShapeCount, and the loop runs zero times if there are already enough. The
      ' second loop removes from the end: with 5 lamps and a target of 3 it runs for 5 and 4,
      ' removing two.
      For Index As Long = Me.m_oShapes.Count + 1 To Me.m_lShapeCount
        ShapeAdd(Me.m_oShapes)
      Next
      For Index As Long = Me.m_oShapes.Count To Me.m_lShapeCount + 1 Step -1
        ShapeRemove(Me.m_oShapes)
      Next
    End Sub

    Private Sub UpdateShapeType()
      Dim NewShapes As List(Of ShapeListShape) = New List(Of ShapeListShape)

      ' replace all shapes, moving existing shapes to new collection
      For Each TheShape As ShapeListShape In Me.m_oShapes
        ' Colors and corner percent come from ShapeAdd; only the lit state, position and
        ' visibility are carried over from the old lamp.
        With ShapeAdd(NewShapes)
          .Lit = TheShape.Lit
          .Bounds = TheShape.Bounds
          .Visible = TheShape.Visible
        End With
      Next
      ' The upper bound is evaluated once before the loop, so every old lamp is removed even
      ' though each call shrinks the list.
      For ShapeIndex As Integer = 0 To Me.m_oShapes.Count - 1
        ShapeRemove(Me.m_oShapes)
      Next

      Me.m_oShapes = NewShapes
    End Sub

#End Region
#Region " Private Event Catchers "
    Private Sub ShapeList_ForeColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
      Me.UpdateShapesLitColor()
    End Sub
    Private Sub ShapeList_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
      ' Recorded before UpdateSize, which can change the size in ResizeControl mode.
      Me.m_oRequestedSize = Me.Size

      Me.UpdateSize()
    End Sub
    Private Sub ShapeList_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.PaddingChanged
      PerformLayout()
    End Sub
    Private Sub ShapeList_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
      ' ResizeShapes fits the lamps to the new size; ResizeControl puts the control back to the
      ' size computed for its lamps.
      Select Case Me.m_lSizeMode
        Case SizeModeEnum.ResizeShapes
          PerformLayout()
        Case SizeModeEnum.ResizeControl
          Me.UpdateControlSize()
      End Select
    End Sub
#End Region
#Region " Shape Handlers "
    Private Sub Shape_Click(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim Index As Integer

      If Not TypeOf (sender) Is ShapeListShape Then
        Exit Sub
      End If

      Index = ShapeToIndex(DirectCast(sender, ShapeListShape))
      ' ShapeToIndex gives 0 for a lamp not found in m_oShapes, since IndexOf returns -1, so such
      ' clicks are dropped.
      If Index < 1 Then
        Exit Sub
      End If

      RaiseEvent ShapeClick(Me, Index)
    End Sub
#End Region
    Private Function ShapeToIndex(ByVal TheShape As ShapeListShape) As Long
      Return m_oShapes.IndexOf(TheShape) + 1
    End Function
    ''' <summary>
    ''' Scales ShapeSize by the same factor as the control before the base call, then lays out
    ''' again; for example a factor of 1.25 turns 16x16 lamps into 20x20.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
      Me.m_oShapeSize.Width *= factor.Width
      Me.m_oShapeSize.Height *= factor.Height
      MyBase.ScaleControl(factor, specified)
      Me.UpdateSize()

    End Sub

    ''' <summary>
    ''' Returning False stops the framework from scaling the diamond child controls itself;
    ''' UpdateSize places every lamp after scaling instead.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property ScaleChildren() As Boolean
      Get
        Return False
      End Get
    End Property
  End Class
End Namespace
