Option Strict On

Namespace DynamicControls
	''' <summary>
	''' A text shown on the tote board at a position read from the configuration file.
	''' </summary>
	Public Class TextControl

		Public Location As Point
		Public Text As String

		Public Overrides Function ToString() As String
			Return Me.Text
		End Function

	End Class

	''' <summary>
	''' A picture shown on the tote board at a position and size read from the configuration file.
	''' </summary>
	Public Class PictureBoxExt

		Public Location As Point
		Public SizeHeight As Integer
		Public SizeWidth As Integer

	End Class

End Namespace
