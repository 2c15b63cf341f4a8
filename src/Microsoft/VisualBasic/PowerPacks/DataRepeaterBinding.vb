' Moves a value between one property of a control and one field of the data row for the item's
' ItemIndex, going through the repeater's DataManager. GetData reads the field and converts it to
' the control property's type. SetData converts the control's value to the field's type and writes
' it back. Both directions use FormatObject, which tries direct assignment, the Boolean and
' CheckState cases, Convert.ChangeType and then TypeConverters, in that order.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Connects a control to a DataRepeater field
	''' </summary>
	''' <remarks>
	''' This class is used to manage WHERE data comes FROM, not HOW TO USE IT
	''' </remarks>
	Friend Class DataRepeaterBinding

		Inherits DataRepeaterBindingBase

		Private m_DataManager As DataManager

		Public Sub New(ByVal ctl As Control, ByVal propertyName As String, ByVal bindingField As String, ByVal repeater As DataRepeater, ByVal repeaterItem As DataRepeaterItem)
			MyBase.New(ctl, propertyName, bindingField, repeater, repeaterItem)
			' The DataManager is captured once here, so if the repeater later returns a different
			' DataManager, this binding keeps using this one.
			m_DataManager = m_DataRepeater.DataManager
		End Sub

		Protected Overrides Function GetData() As Object
			Dim row As Object = m_DataManager.GetRow(m_DataRepeaterItem.ItemIndex)
			Dim propertyDescriptor As PropertyDescriptor = m_DataManager.GetField(BindingField)
			Dim controlPropertyDesc As PropertyDescriptor = TypeDescriptor.GetProperties(Control).Find(PropertyName, False)

			' Returning Nothing makes the base ReadValue reset the control property to its default
			' instead of setting it.
			If (propertyDescriptor Is Nothing) OrElse (controlPropertyDesc Is Nothing) Then
				Return Nothing
			End If

			Dim value As Object = propertyDescriptor.GetValue(row)
			Dim retVal As Object = FormatObject(value, controlPropertyDesc.PropertyType)

			Return retVal
		End Function

		Protected Overrides Sub SetData(ByVal data As Object)
			Dim row As Object = Me.m_DataManager.GetRow(m_DataRepeaterItem.ItemIndex)
			Dim pd As PropertyDescriptor = m_DataManager.GetField(BindingField)
			' An unknown field makes the write do nothing, and no error is raised.
			If pd Is Nothing Then Exit Sub

			Dim convertedData As Object = FormatObject(data, pd.PropertyType)
			pd.SetValue(row, convertedData)
		End Sub

		' Convert between control settings and data provided by the data model.
		' The bool <--> CheckState conversion is a common one, but not supported by Convert.ChangeType.
		' Use TypeConverter.ConvertFrom/To instead.
		Private Shared Function FormatObject(ByVal source As Object, ByVal targetType As Type) As Object
			' Nothing and DBNull are passed through unconverted, so the caller decides how an
			' empty value is shown.
			If source Is Nothing OrElse source Is DBNull.Value Then
				Return source
			End If

			Dim sourceType As Type = source.GetType()
			If targetType.IsAssignableFrom(sourceType) Then
				Return source
			End If

			' True becomes Checked and False becomes Unchecked, so this path never produces
			' Indeterminate.
			If sourceType.Equals(GetType(Boolean)) AndAlso targetType.Equals(GetType(CheckState)) Then
				If source.Equals(True) Then
					Return CheckState.Checked
				Else
					Return CheckState.Unchecked
				End If
			End If

			If sourceType.Equals(GetType(CheckState)) AndAlso targetType.Equals(GetType(Boolean)) Then
				' Only Checked maps to True, so both Unchecked and Indeterminate are written as
				' False.
				If source.Equals(CheckState.Checked) Then
					Return True
				Else
					Return False
				End If
			End If

			Dim ret As Object = Nothing
			If TypeOf (source) Is IConvertible Then
				Try
					' A failure here is swallowed and the TypeConverters are tried next. For
					' example, the string "abc" converted to Integer throws here, then falls
					' through to the converters.
					ret = Convert.ChangeType(source, targetType)
					Return ret
				Catch ex As Exception
				End Try
			End If

			Dim controlConverter As TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(sourceType)
			Dim dataConverter As TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(targetType)

			' The source type's converter wins over the target's. If neither can convert, Nothing
			' is returned.
			If controlConverter.CanConvertTo(targetType) Then
				ret = controlConverter.ConvertTo(source, targetType)
			ElseIf dataConverter.CanConvertFrom(sourceType) Then
				ret = dataConverter.ConvertFrom(source)
			End If

			Return ret
		End Function

	End Class 'DataRepeaterBinding
#End If
End Namespace
