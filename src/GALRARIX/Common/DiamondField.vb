' Draws three diamond-shaped child controls that stand for the right, top and left bases, lays
' them out from BaseSize and BaseSpacing, and colors each one by its lit state. The enum value of
' a base serves both as the index into m_BaseLit and as the key that FieldBaseToDiamondShape and
' ObjectToFieldBase map to ds1, ds2 or ds3. Any change to size, spacing, padding or scaling goes
' through UpdateSize, which recomputes the child bounds and then pins the control's own Size to
' fit them. Clicks on a diamond become BaseClick events.
Namespace GALRARIX.Common
Partial Friend Class DiamondField
    Implements CommonInterfaces.ISkipChildControls

#Region "Enumerations"
    'Enumerations
    Enum FieldBaseEnum
        ''' <summary>
        ''' Values start at 1 so they can index m_BaseLit directly, leaving 0 free as the no-base
        ''' result of ObjectToFieldBase.
        ''' </summary>
        Right = 1
        Top = 2
        Left = 3
    End Enum
#End Region

#Region "Class variables"
    'Class variables
    Private m_oDiamonds() As DiamondShape = {ds1, ds2, ds3}
    Private m_lBaseSize As Long = 50
    Private m_lBaseSpacing As Long = 5
    Private m_oUnlitColor As Color = Color.DarkGray
    ''' <summary>
    ''' Indexed by FieldBaseEnum value, so the upper bound 3 gives slots 0 to 3 and slot 0 is never
    ''' read or written.
    ''' </summary>
    Private m_BaseLit(3) As Boolean
    Private m_UpdatingSize As Boolean = False   'If true, ignore requests to update the DiamondField.
    ''' <summary>
    ''' The size UpdateSize last computed; the SizeChanged handler restores it whenever anything
    ''' else resizes the control.
    ''' </summary>
    Private m_oControlSize As Size

#End Region

#Region "Events"

    'Events
    Public Event BaseClick(ByVal sender As Object, ByVal Base As FieldBaseEnum)

#End Region

#Region "Properties"
    'Properties
    Public Property BaseSize() As Long
        Get
            Return m_lBaseSize
        End Get
        Set(ByVal Value As Long)
            Dim lSize As Long

            lSize = Value
            ' Clamped to at least 1 so the diamonds never get zero or negative bounds.
            If lSize < 1 Then lSize = 1

            m_lBaseSize = lSize
            UpdateSize()
        End Set
    End Property

    Public Property BaseSpacing() As Long
        Get
            Return m_lBaseSpacing
        End Get
        Set(ByVal Value As Long)
            Dim lSize As Long

            lSize = Value
            ' Zero spacing lets the diamonds touch, and negative values are raised to 0.
            If lSize < 0 Then lSize = 0

            m_lBaseSpacing = lSize
            UpdateSize()
        End Set
    End Property

    Public Property UnlitColor() As Color
        Get
            Return m_oUnlitColor
        End Get
        Set(ByVal Value As Color)
            m_oUnlitColor = Value
            UpdateBaseColors()
        End Set
    End Property

#End Region

#Region "Protected properties"
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            ' False stops the framework from scaling ds1 to ds3 itself; ScaleControl below scales
            ' the two size fields instead, and UpdateSize repositions the diamonds.
            Return False
        End Get
    End Property

#End Region

#Region "Indexed properties"
    Default Public Property BaseLit(ByVal Base As FieldBaseEnum) As Boolean
        Get
            ' Any base outside 1 to 3, including 0, reads as unlit instead of throwing.
            If Not BaseIndexValid(Base) Then Return False
            Return m_BaseLit(Base)
        End Get
        Set(ByVal value As Boolean)
            If Not BaseIndexValid(Base) Then Exit Property
            m_BaseLit(Base) = value
            UpdateBaseLit(Base)
        End Set
    End Property

#End Region

#Region "Private methods"
    Private Sub UpdateBaseLit(ByVal Base As FieldBaseEnum)
        'Set the color for the specified base based on the value of m_BaseLit() for that base
        Dim oDiamondShape As DiamondShape

        oDiamondShape = FieldBaseToDiamondShape(Base)
        If oDiamondShape Is Nothing Then Exit Sub

        ' Lit diamonds take the control's ForeColor, so a ForeColor change has to recolor every
        ' base, which the ForeColorChanged handler does.
        If m_BaseLit(Base) Then
            oDiamondShape.BackColor = ForeColor
        Else
            oDiamondShape.BackColor = m_oUnlitColor
        End If

    End Sub

    ''' <summary>
    ''' Left base at the left, the top base half a step up and right, and the right base a full step
    ''' right, each BaseSize square, inside the padding.
    ''' </summary>
    Private Sub UpdateSize()
        ' With the defaults 50 and 5, the step is 55 \ 2 = 27, so the diamonds overlap
        ' horizontally by 23 pixels and the top one sits 27 pixels above the other two.
        Dim lStep As Integer = CInt((m_lBaseSize + m_lBaseSpacing) \ 2)
        Dim lSize As Integer = CInt(m_lBaseSize)
        ds3.Bounds = New Rectangle(Padding.Left, Padding.Top + lStep, lSize, lSize)
        ds2.Bounds = New Rectangle(Padding.Left + lStep, Padding.Top, lSize, lSize)
        ds1.Bounds = New Rectangle(Padding.Left + lStep * 2, Padding.Top + lStep, lSize, lSize)
        ' ds1 is the rightmost diamond and shares the lowest bottom edge with ds3, so with no
        ' padding and the defaults the control becomes 104 by 77.
        m_oControlSize = New Size(ds1.Right + Padding.Right, ds1.Bottom + Padding.Bottom)
        UpdateControlSize()
    End Sub

    Private Sub UpdateControlSize()
        ' The flag keeps the SizeChanged handler from treating this assignment as an outside
        ' resize and calling back into this method.
        m_UpdatingSize = True
        Size = m_oControlSize
        m_UpdatingSize = False
    End Sub

    Private Sub UpdateBaseColors()
        'Update all colors
        For lIndex As Long = 1 To 3
            UpdateBaseLit(CType(lIndex, FieldBaseEnum))
        Next
    End Sub

    Private Sub DiamondShape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ds1.Click, ds2.Click, ds3.Click
        Dim lIndex As Long

        lIndex = ObjectToFieldBase(sender)
        ' 0 comes back for any sender that is not one of the three diamonds, and no event is
        ' raised for it.
        If lIndex < 1 Then Exit Sub

        RaiseEvent BaseClick(Me, CType(lIndex, FieldBaseEnum))

    End Sub

    Private Function ObjectToFieldBase(ByVal sender As Object) As FieldBaseEnum
        If sender Is ds1 Then Return FieldBaseEnum.Right
        If sender Is ds2 Then Return FieldBaseEnum.Top
        If sender Is ds3 Then Return FieldBaseEnum.Left

        ' 0 is not a member of FieldBaseEnum, so callers treat anything below 1 as no base.
        Return 0

    End Function

    Private Function BaseIndexValid(ByVal Base As FieldBaseEnum) As Boolean
        Select Case Base
            Case FieldBaseEnum.Right, FieldBaseEnum.Top, FieldBaseEnum.Left
                Return True
            Case Else
                Return False
        End Select

    End Function

    Private Function FieldBaseToDiamondShape(ByVal Base As FieldBaseEnum) As DiamondShape
        Select Case Base
            Case FieldBaseEnum.Right
                Return ds1
            Case FieldBaseEnum.Top
                Return ds2
            Case FieldBaseEnum.Left
                Return ds3
            Case Else
                Return Nothing
        End Select
    End Function

#End Region

#Region "Overridden methods"

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
        ' Only the width factor is used, so the diamonds stay square; CLng rounds half to even, so
        ' at factor 1.5 the size 50 becomes 75 and the spacing 5 becomes 8.
        m_lBaseSize = CLng(m_lBaseSize * factor.Width)
        m_lBaseSpacing = CLng(m_lBaseSpacing * factor.Width)
        MyBase.ScaleControl(factor, specified)
        UpdateSize()

    End Sub

    Private Sub DiamondField_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        UpdateBaseColors()
    End Sub

    Private Sub DiamondField_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PaddingChanged
        UpdateSize()
    End Sub

    Private Sub DiamondField_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Skips the resize this class made itself; any other resize is undone by reapplying
        ' m_oControlSize.
        If m_UpdatingSize Then Exit Sub
        UpdateControlSize()
    End Sub

#End Region

#Region "Subs/functions"


    Public Sub New()
        MyBase.New()
        ' Seeded before InitializeComponent so that a SizeChanged raised during it has a size to
        ' restore; UpdateSize then replaces it with the computed layout.
        m_oControlSize = Size
        InitializeComponent()
        ' Placed after InitializeComponent because it sets the bounds of ds1 to ds3.
        UpdateSize()
    End Sub

#End Region

End Class
End Namespace
