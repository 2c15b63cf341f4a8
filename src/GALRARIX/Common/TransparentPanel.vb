' A panel whose background is not painted, so whatever lies behind it shows through. It clears the
' Opaque style, allows transparent back colours and adds the WS_EX_TRANSPARENT extended window
' style when its window is created.
Namespace GALRARIX.Common

	Friend Class TransparentPanel
		Inherits Panel

#Region " Constructor(s) "

		Public Sub New()

			Me.SetStyle(ControlStyles.Opaque, False)
			Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)

		End Sub

#End Region

#Region " Overridden Properties "

		Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
			Get
				Dim cp As CreateParams = MyBase.CreateParams
				' Adds the transparent flag to the styles the base Panel already asks for.
				cp.ExStyle = cp.ExStyle Or WindowStylesEx.WS_EX_TRANSPARENT

				Return cp
			End Get
		End Property

#End Region

#Region " Overridden Methods "

		Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
			' No need to paint a background because of the WS_EX_TRANSPARENT style.
		End Sub

#End Region

#Region " Nested Type(s) "

		''' <summary>
		''' Win32 extended window style flags. Only WS_EX_TRANSPARENT is used in this class.
		''' </summary>
		<Flags()> _
		Private Enum WindowStylesEx As UInteger
			WS_EX_ACCEPTFILES = &H10
			WS_EX_APPWINDOW = &H40000
			WS_EX_CLIENTEDGE = &H200
			WS_EX_COMPOSITED = &H2000000
			WS_EX_CONTEXTHELP = &H400
			WS_EX_CONTROLPARENT = &H10000
			WS_EX_DLGMODALFRAME = &H1
			WS_EX_LAYERED = &H80000
			WS_EX_LAYOUTRTL = &H400000
			WS_EX_LEFT = &H0
			WS_EX_LEFTSCROLLBAR = &H4000
			WS_EX_LTRREADING = &H0
			WS_EX_MDICHILD = &H40
			WS_EX_NOACTIVATE = &H8000000
			WS_EX_NOINHERITLAYOUT = &H100000
			WS_EX_NOPARENTNOTIFY = &H4
			WS_EX_OVERLAPPEDWINDOW = &H300
			WS_EX_PALETTEWINDOW = &H188
			WS_EX_RIGHT = &H1000
			WS_EX_RIGHTSCROLLBAR = &H0
			WS_EX_RTLREADING = &H2000
			WS_EX_STATICEDGE = &H20000
			WS_EX_TOOLWINDOW = &H80
			WS_EX_TOPMOST = &H8
			WS_EX_TRANSPARENT = &H20
			WS_EX_WINDOWEDGE = &H100
		End Enum

#End Region

	End Class

End Namespace
