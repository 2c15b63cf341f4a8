Namespace Microsoft.VisualBasic.PowerPacks
	''' <summary>
	''' Only DataRepeaterItem children are accepted; any other control is refused in Add.
	''' </summary>
	<Global.System.Runtime.InteropServices.ComVisible(False)> _
	Friend Class DataRepeaterControlCollection

        Inherits Control.ControlCollection

#If _MyType <> "Empty" Then

		Public Sub New(ByVal owner As Control)
			MyBase.New(owner)
		End Sub


		''' <summary>
		''' When adding a control to the collection, make sure it's a DataRepeaterItem
		''' </summary>
		''' <remarks>Overridden in the custom collection so that only a DataRepeaterItem can be added.</remarks>
		Public Overrides Sub Add(ByVal value As Control)
			' A Nothing value also fails the TypeOf test, so it gets this ArgumentException.
			If Not TypeOf value Is DataRepeaterItem Then
				Throw New ArgumentException(DataRepeaterSR.GetString("DataRepeaterArgumentExceptionCannotAddControlToDataRepeater"))
			End If
			MyBase.Add(value)
		End Sub

#End If
	End Class 'DataRepeaterControlCollection

End Namespace
