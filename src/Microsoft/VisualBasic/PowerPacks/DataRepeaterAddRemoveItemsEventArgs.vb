' Two event-argument types carry the same pair of values: the index of the first item affected by
' an add or remove, and how many items it covers. The second type derives from CancelEventArgs, so
' a handler can also set Cancel. Both take their values only through the constructor and expose
' them read-only.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Provides data for the (Before)ItemsAdded and (Before)ItemsRemoved DataRepeater events.
	''' </summary>
	Friend Class DataRepeaterAddRemoveItemsEventArgs
		Inherits EventArgs

		Private m_ItemIndex As Integer
		Private m_ItemCount As Integer


		''' <summary>
		''' No range check is made here, so a negative index or a zero count is stored exactly as
		''' given.
		''' </summary>
		Public Sub New(ByVal index As Integer, ByVal count As Integer)
			m_ItemIndex = index
			m_ItemCount = count
		End Sub

		Public ReadOnly Property ItemIndex() As Integer
			Get
				Return m_ItemIndex
			End Get
		End Property

		Public ReadOnly Property ItemCount() As Integer
			Get
				Return m_ItemCount
			End Get
		End Property

	End Class 'DataRepeaterAddRemoveItemsEventArgs

	''' <summary>
	''' Provides data for the BeforeItemsAdded and BeforeItemsRemoved DataRepeater events.
	''' </summary>
	Friend Class DataRepeaterAddRemoveItemsCancelEventArgs
		Inherits CancelEventArgs

		Private m_ItemIndex As Integer
		Private m_ItemCount As Integer


		''' <summary>
		''' Same constructor as the non-cancelable type. Cancel starts at the CancelEventArgs
		''' default, and only a handler changes it.
		''' </summary>
		Public Sub New(ByVal index As Integer, ByVal count As Integer)
			m_ItemIndex = index
			m_ItemCount = count
		End Sub

		Public ReadOnly Property ItemIndex() As Integer
			Get
				Return m_ItemIndex
			End Get
		End Property

		Public ReadOnly Property ItemCount() As Integer
			Get
				Return m_ItemCount
			End Get
		End Property

	End Class 'DataRepeaterAddRemoveItemsCancelEventArgs

#End If
End Namespace
