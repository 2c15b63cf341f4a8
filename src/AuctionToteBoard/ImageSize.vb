Option Strict On

Imports System.Drawing.Image

Namespace AuctionToteBoard
	''' <summary>
	''' The class represents the Image Dimensions (Width and Height) for Specific Images used throughout the
	''' Auctio Tote Board Application
	''' </summary>
	Public Class ImageSize

#Region " Private Variables "

		Private _width As Integer
		Private _height As Integer

#End Region

#Region " Property Accessors "

		''' <summary>Gets/Sets/Reads the Width as Int32</summary>
#Region " All-Purpose Width Property Accessor "
		Public Property Width() As Integer
			Get
				Return Me._width
			End Get
			Set(ByVal Value As Integer)
				' Assigning the same value is a no-op. The stored result is the same either way.
				If (Me._width <> Value) Then Me._width = Value
			End Set
		End Property
#End Region

		''' <summary>Gets/Sets/Reads the Height as Int32</summary>
#Region " All-Purpose Height Property Accessor "
		Public Property Height() As Integer
			Get
				Return Me._height
			End Get
			Set(ByVal Value As Integer)
				If (Me._height <> Value) Then Me._height = Value
			End Set
		End Property
#End Region

#End Region

#Region " Constructor Methods "

		''' <summary>
		''' Kept private so every instance must be given both dimensions.
		''' </summary>
		Private Sub New()
			' Private, No parameterless Constructors not allowed
		End Sub

		''' <summary>
		''' Values are stored as given. Zero or negative sizes are not rejected.
		''' </summary>
		Public Sub New(ByVal currentWidth As Integer, ByVal currentHeight As Integer)
			Me._width = currentWidth
			Me._height = currentHeight
		End Sub

#End Region

	End Class

End Namespace
