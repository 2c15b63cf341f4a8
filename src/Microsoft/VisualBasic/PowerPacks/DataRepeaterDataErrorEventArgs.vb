Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Provides data for the DataError DataRepeater event.
	''' </summary>
	Friend Class DataRepeaterDataErrorEventArgs
		Inherits EventArgs

		Private m_DataRepeaterItem As DataRepeaterItem
		Private m_Control As Control
		Private m_PropertyName As String
		Private m_Exception As Exception
		Private m_ThrowException As Boolean

		''' <summary>
		''' ThrowException starts as False. The control and property name are those of the binding
		''' whose read or write failed, and ex is the exception that was caught.
		''' </summary>
		Public Sub New(ByVal item As DataRepeaterItem, ByVal ctl As Control, ByVal prop As String, ByVal ex As Exception)
			m_DataRepeaterItem = item
			m_Control = ctl
			m_PropertyName = prop
			m_Exception = ex
		End Sub

		''' <summary>
		''' Item in the DataRepeater that was being edited when this exception occurred
		''' </summary>
		Public ReadOnly Property DataRepeaterItem() As DataRepeaterItem
			Get
				Return m_DataRepeaterItem
			End Get
		End Property

		''' <summary>
		''' Control that was being edited when this exception occurred
		''' </summary>
		Public ReadOnly Property Control() As Control
			Get
				Return m_Control
			End Get
		End Property

		''' <summary>
		''' Name of property on the Control that raised this exception
		''' </summary>
		Public ReadOnly Property PropertyName() As String
			Get
				Return m_PropertyName
			End Get
		End Property

		''' <summary>
		''' Actual exception that occurred while updating the data source.
		''' </summary>
		Public ReadOnly Property Exception() As Exception
			Get
				Return m_Exception
			End Get
		End Property

		''' <summary>
		''' Indicates whether the trapped exception should be treated as fatal and thrown.
		''' </summary>
		Public Property ThrowException() As Boolean
			Get
				Return m_ThrowException
			End Get
			Set(ByVal value As Boolean)
				' The flag is only stored here; whoever raised the event reads it afterwards.
				m_ThrowException = value
			End Set
		End Property

	End Class 'DataRepeaterDataErrorEventArgs

#End If
End Namespace
