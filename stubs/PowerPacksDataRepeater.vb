' Stand-in for the parts of the PowerPacks library (Microsoft.VisualBasic.PowerPacks) that the
' DataRepeater files and SimpleShapeAccessibleObject in src/Microsoft/VisualBasic/PowerPacks name
' and nobody declares: the repeater, its item, the data manager the bindings read rows and fields
' through, the string table and the shapes' accessible object. Called members only.
Option Strict On
Option Explicit On

Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks

    Friend Class DataRepeater
        Inherits Control

        Public Event DataError(ByVal sender As Object, ByVal e As DataRepeaterDataErrorEventArgs)
        Public Event ItemValueNeeded(ByVal sender As Object, ByVal e As DataRepeaterItemValueEventArgs)
        Public Event ItemValuePushed(ByVal sender As Object, ByVal e As DataRepeaterItemValueEventArgs)

        ''' <summary>True while items are being filled, so value changes are not written back.</summary>
        Friend Displaying As Boolean
        Friend DataManager As DataManager

        Friend Sub RaiseDataError(ByVal e As DataRepeaterDataErrorEventArgs)
            RaiseEvent DataError(Me, e)
        End Sub
        Friend Sub RaiseItemValueNeeded(ByVal e As DataRepeaterItemValueEventArgs)
            RaiseEvent ItemValueNeeded(Me, e)
        End Sub
        Friend Sub RaiseItemValuePushed(ByVal e As DataRepeaterItemValueEventArgs)
            RaiseEvent ItemValuePushed(Me, e)
        End Sub
    End Class

    Friend Class DataRepeaterItem
        Inherits Panel
        Friend ItemIndex As Integer
        Friend IsCurrent As Boolean
        Friend Editing As Boolean
    End Class

    ''' <summary>Rows of a bound list and the fields its items expose.</summary>
    Friend Class DataManager
        Private ReadOnly m_oList As IList

        Friend Sub New(ByVal List As IList)
            m_oList = List
        End Sub

        Friend Function GetRow(ByVal Index As Integer) As Object
            Return m_oList(Index)
        End Function

        Friend Function GetField(ByVal Name As String) As PropertyDescriptor
            Return ListBindingHelper.GetListItemProperties(m_oList).Find(Name, True)
        End Function
    End Class

    Friend NotInheritable Class DataRepeaterSR
        Friend Shared Function GetString(ByVal Name As String) As String
            Select Case Name
                Case "DataRepeaterArgumentExceptionCannotAddControlToDataRepeater"
                    Return "Only a DataRepeaterItem can be added to a DataRepeater."
                Case Else
                    Return Name
            End Select
        End Function
    End Class

    Friend Class ShapeAccessibleObject
        Inherits AccessibleObject
        Private ReadOnly m_oOwner As Shape

        Public Sub New(ByVal ownerObject As Shape)
            m_oOwner = ownerObject
        End Sub

        Public ReadOnly Property Owner() As Shape
            Get
                Return m_oOwner
            End Get
        End Property
    End Class

End Namespace
