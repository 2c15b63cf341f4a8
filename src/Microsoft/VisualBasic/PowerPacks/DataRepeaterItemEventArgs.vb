' A single read-only reference to the repeater item that an event concerns, set only in the
' constructor.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Provides data for the DataRepeater events.
	''' </summary>
	Friend Class DataRepeaterItemEventArgs
		Inherits EventArgs

		Private m_DataRepeaterItem As DataRepeaterItem


		Public Sub New(ByVal item As DataRepeaterItem)
			m_DataRepeaterItem = item
		End Sub

		Public ReadOnly Property DataRepeaterItem() As DataRepeaterItem
			Get
				Return m_DataRepeaterItem
			End Get
		End Property

	End Class 'DataRepeaterItemEventArgs

#End If
End Namespace
