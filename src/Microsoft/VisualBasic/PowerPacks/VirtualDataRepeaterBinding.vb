' Binds a control property to values supplied by event handlers rather than a data source. Reads
' raise ItemValueNeeded through the repeater, and writes raise ItemValuePushed, each keyed by the
' item's current ItemIndex.
Imports System
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then
	Friend Class VirtualDataRepeaterBinding

		Inherits DataRepeaterBindingBase

		Private m_DefaultValue As Object

		Public Sub New(ByVal ctl As Control, ByVal propertyName As String, ByVal bindingField As String, ByVal repeater As DataRepeater, ByVal repeaterItem As DataRepeaterItem, ByVal defaultValue As Object)
			MyBase.New(ctl, propertyName, bindingField, repeater, repeaterItem)
			m_DefaultValue = defaultValue
		End Sub

		Protected Overrides Function GetData() As Object
			' Value starts as the stored default, so if no handler assigns it, the default is what
			' the control receives.
			Dim args As New DataRepeaterItemValueEventArgs(m_DataRepeaterItem.ItemIndex, m_Control, m_PropertyName, m_DefaultValue)
			m_DataRepeater.RaiseItemValueNeeded(args)

			Return args.Value
		End Function

		Protected Overrides Sub SetData(ByVal data As Object)
			' The control's value goes out unconverted, and any change a handler makes to Value is
			' ignored.
			Dim args As New DataRepeaterItemValueEventArgs(m_DataRepeaterItem.ItemIndex, m_Control, m_PropertyName, data)
			m_DataRepeater.RaiseItemValuePushed(args)
		End Sub

	End Class 'VirtualDataRepeaterBinding
#End If
End Namespace
