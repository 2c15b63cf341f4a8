' Accessibility object for a SimpleShape: it hands the shape to the ShapeAccessibleObject base and
' returns it typed as SimpleShape.
Namespace Microsoft.VisualBasic.PowerPacks

    Friend NotInheritable Class SimpleShapeAccessibleObject
        Inherits ShapeAccessibleObject

#Region "Public Instance Constructors"

        Public Sub New(ByVal ownerObject As SimpleShape)
            MyBase.New(ownerObject)

        End Sub

#End Region

#Region "Public Instance Properties"

        ''' <summary>
        ''' Shadows hides the base Owner so callers get a SimpleShape without casting; CType throws
        ''' if the base owner is another type.
        ''' </summary>
        Public Shadows ReadOnly Property Owner() As SimpleShape
            Get
                Return CType(MyBase.Owner, SimpleShape)
            End Get
        End Property

#End Region

    End Class

End Namespace
