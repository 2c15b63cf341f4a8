Imports System.ComponentModel


Namespace Microsoft.VisualBasic.PowerPacks
#If _MyType <> "Empty" Then

	''' <summary>
	''' Common base class for connecting a control to a DataRepeater
	''' </summary>
	Friend MustInherit Class DataRepeaterBindingBase
		Protected m_Control As Control
		Protected m_PropertyName As String
		Protected m_BindingField As String
		Protected m_DataRepeater As DataRepeater
		Protected m_DataRepeaterItem As DataRepeaterItem

        Protected MustOverride Function GetData() As Object
        Protected MustOverride Sub SetData(ByVal data As Object)

		''' <summary>
		''' Hooks value-change notification for the bound property and the control's Validating
		''' event for as long as the control raises them.
		''' </summary>
		Public Sub New(ByVal ctl As Control, ByVal propertyName As String, ByVal bindingField As String, ByVal repeater As DataRepeater, ByVal repeaterItem As DataRepeaterItem)
			m_Control = ctl
			m_PropertyName = propertyName
			m_BindingField = bindingField
			m_DataRepeater = repeater
			m_DataRepeaterItem = repeaterItem

			' If the control has no property by this name, no change tracking is hooked up, but
			' Validating still is.
			Dim pd As PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(m_Control).Find(propertyName, False)
			If Not pd Is Nothing Then
				pd.AddValueChanged(m_Control, AddressOf Control_ValueChanged)
			End If

			AddHandler m_Control.Validating, AddressOf Control_Validating
		End Sub

		Public ReadOnly Property Control() As Control
			Get
				Return m_Control
			End Get
		End Property

		Public ReadOnly Property PropertyName() As String
			Get
				Return m_PropertyName
			End Get
		End Property

		Public ReadOnly Property BindingField() As String
			Get
				Return m_BindingField
			End Get
		End Property

		''' <summary>
		''' If the read fails, the error is raised through DataError and value stays Nothing, so the
		''' control is then reset to its default.
		''' </summary>
		Public Sub ReadValue()
			Dim value As Object = Nothing

			Try
				value = GetData()
			Catch ex As Exception
				Dim args As New DataRepeaterDataErrorEventArgs(m_DataRepeaterItem, m_Control, m_PropertyName, ex)
				m_DataRepeater.RaiseDataError(args)
			End Try

			PushDataIntoControl(m_Control, m_PropertyName, value)

		End Sub

		''' <summary>
		''' Exceptions from PullDataFromControl or SetData propagate. Both callers in this class
		''' catch them and raise DataError.
		''' </summary>
		Public Sub WriteValue()
			Dim value As Object = PullDataFromControl(Me.Control, Me.PropertyName)
			SetData(value)
		End Sub

		' Don't respond to ValueChanged events while the repeater is displaying data.
		' This also prevents infinite recursion if a readonly property
		' is bound, e.g. Text on a MaskedEdit (because SetData() will call the setter which calls
		' the ValueChanged event).
		Private Sub Control_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
			If Not m_DataRepeater.Displaying Then
				' Changes on rows other than the current one are ignored, which keeps non-current
				' rows from writing back.
				If Not m_DataRepeaterItem.IsCurrent Then
					Exit Sub
				End If

				Dim ctl As Control = CType(sender, Control)
				If ctl.Focused Then
					' If this control already has the focus, then assume this change was coincident with editing.
					m_DataRepeaterItem.Editing = True
				Else
					' If it's changed and it doesn't have the focus, then tell the repeater that its value changed so that
					' the data plumbing gets the new value.  Once the control is pushed into the data model, make
					' sure that the other data reads of the same field get the updated value.

					Try
						m_DataRepeaterItem.Editing = True
						WriteValue()
					Catch ex As Exception
						Dim args As New DataRepeaterDataErrorEventArgs(m_DataRepeaterItem, m_Control, m_PropertyName, ex)
						m_DataRepeater.RaiseDataError(args)
					End Try

					' Editing is cleared even after a failed write, so Validating will not retry
					' that value.
					m_DataRepeaterItem.Editing = False
				End If
			End If

		End Sub

		''' <summary>
		''' This writes only when an edit is pending. A failed write cancels validation and leaves
		''' Editing set, so the next Validating tries again.
		''' </summary>
		Private Sub Control_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            If m_DataRepeaterItem.Editing Then

                Try
                    WriteValue()
                    m_DataRepeaterItem.Editing = False
                Catch ex As Exception
                    e.Cancel = True
                    Dim args As New DataRepeaterDataErrorEventArgs(m_DataRepeaterItem, m_Control, m_PropertyName, ex)
                    m_DataRepeater.RaiseDataError(args)
                End Try
            End If
        End Sub

		Private Shared Function GetPropertyDesc(ByVal obj As Object, ByVal prop As String) As PropertyDescriptor
			Dim pd As PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(obj).Find(prop, False)
			Return pd
		End Function

		Private Shared Sub PushDataIntoControl(ByVal ctl As Control, ByVal propertyName As String, ByVal data As Object)
			Dim pd As PropertyDescriptor = GetPropertyDesc(ctl, propertyName)
			If pd Is Nothing Then Exit Sub

			' Nothing and DBNull reset the property to its default instead of assigning a null
			' value.
			If data Is Nothing OrElse data Is DBNull.Value Then
				pd.ResetValue(ctl)
			Else
				pd.SetValue(ctl, data)
			End If
		End Sub

		Private Shared Function PullDataFromControl(ByVal ctl As Control, ByVal propertyName As String) As Object
			Dim pd As PropertyDescriptor = GetPropertyDesc(ctl, propertyName)
			' pd is not checked here. An unknown property name throws NullReferenceException,
			' which reaches the callers' DataError handling.
			Dim result As Object = pd.GetValue(ctl)

			Return result
		End Function
	End Class 'DataRepeaterBindingBase

#End If
End Namespace
