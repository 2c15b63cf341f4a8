Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Provides data for custom DataRepeater item cloning.
	''' </summary>
	Friend Class DataRepeaterItemCloneEventArgs
		Inherits EventArgs

		Private m_Source As DataRepeaterItem
		Private m_Target As DataRepeaterItem
		Private m_Handled As Boolean

		''' <summary>
		''' Target starts as Nothing and Handled as False, so the default copy applies unless a
		''' handler sets Handled.
		''' </summary>
		Public Sub New(ByVal src As DataRepeaterItem)
			m_Source = src
		End Sub

		''' <summary>
		''' Source item is read-only
		''' </summary>
		Public ReadOnly Property Source() As DataRepeaterItem
			Get
				Return m_Source
			End Get
		End Property

		''' <summary>
		''' Target item is read-write and will contain the data that is copied from the specified source
		''' </summary>
		Public Property Target() As DataRepeaterItem
			Get
				Return m_Target
			End Get
			Set(ByVal value As DataRepeaterItem)
				' Target is not checked here for Nothing or against Source.
				m_Target = value
			End Set
		End Property

		''' <summary>
		''' When this property is set to true, your code tells the DataRepeater not to do the default data copy
		''' after Cloning.  When set to false, the DataRepeater executes the standard default data copy behavior.
		''' </summary>
		Public Property Handled() As Boolean
			Get
				Return m_Handled
			End Get
			Set(ByVal value As Boolean)
				m_Handled = value
			End Set
		End Property

	End Class 'DataRepeaterItemCloneEventArgs
#End If
End Namespace
