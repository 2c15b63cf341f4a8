Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Provides data for the item value needed and item value pushed DataRepeater events.
	''' </summary>
	Friend Class DataRepeaterItemValueEventArgs
		Inherits EventArgs

		Private m_ItemIndex As Integer
		Private m_Control As Control
		Private m_PropertyName As String
		Private m_Value As Object


		''' <summary>
		''' The value argument seeds Value. VirtualDataRepeaterBinding passes its default value when
		''' asking for data and the control's current value when pushing it.
		''' </summary>
		Public Sub New(ByVal itemIndex As Integer, ByVal ctl As Control, ByVal propertyName As String, ByVal value As Object)
			m_ItemIndex = itemIndex
			m_Control = ctl
			m_PropertyName = propertyName
			m_Value = value
		End Sub

		''' <summary>
		''' Item in the DataRepeater for which this event was raised
		''' </summary>
		Public ReadOnly Property ItemIndex() As Integer
			Get
				Return m_ItemIndex
			End Get
		End Property

		''' <summary>
		''' Control that this value refers to
		''' </summary>
		Public ReadOnly Property Control() As Control
			Get
				Return m_Control
			End Get
		End Property

		''' <summary>
		''' Property (of Control) to which this value should be applied
		''' </summary>
		Public ReadOnly Property PropertyName() As String
			Get
				Return m_PropertyName
			End Get
		End Property

		''' <summary>
		''' The property value that's being requested or pushed to the data source
		''' </summary>
		''' <remarks>
		''' When a value is requested, this starts out as the default value and should be set by the handler.
		''' When a value is pushed, this holds the value taken from the control.
		''' </remarks>
		Public Property Value() As Object
			Get
				Return m_Value
			End Get
			Set(ByVal value As Object)
				' Value is the only settable member, so it is the one way a ValueNeeded handler
				' can hand data back to the binding.
				m_Value = value
			End Set
		End Property

	End Class ' DataRepeaterItemValueEventArgs

#End If
End Namespace
