Imports System.Drawing

Namespace AuctionToteBoard
	''' <summary>
	''' Takes an Original Size, a Maximum Height and Width and will Calculate the New Scaled Size for the Image.
	''' </summary>
	Public Class AspectRatio

		''' <summary>
		''' Width divided by height. Recomputed on every CalculateScaledSize call.
		''' </summary>
		Private _ar As Single ' Aspect Ratio
		''' <summary>
		''' A value set here is overwritten by the next CalculateScaledSize call.
		''' </summary>
		Public Property AspectRation() As Single
			Get
				Return Me._ar
			End Get
			Set(ByVal Value As Single)
				Me._ar = Value
			End Set
		End Property

		Private _originalSize As Size ' Original Size Of Image
		Public Property OriginalSize() As Size
			Get
				Return Me._originalSize
			End Get
			Set(ByVal Value As Size)
				Me._originalSize = Value
			End Set
		End Property

		Private _maxSize As Size ' Maximum Size the Image Can Grow to
		Public Property MaximumSize() As Size
			Get
				Return Me._maxSize
			End Get
			Set(ByVal Value As Size)
				Me._maxSize = Value
			End Set
		End Property

		Private _scaled As Size ' The New Scaled Image Size
		Public Property ScaledSize() As Size
			Get
				Return Me._scaled
			End Get
			Set(ByVal Value As Size)
				Me._scaled = Value
			End Set
		End Property

		Public Sub New()
			Me._originalSize = New Size(20, 20)
			Me._maxSize = New Size(100, 100)
			Me.CalculateScaledSize()
		End Sub

		''' <summary>
		''' The maximum stays at 100 x 100. No setter recalculates, so set MaximumSize and call
		''' CalculateScaledSize again to fit another box.
		''' </summary>
		Public Sub New(ByVal currentSize As Size)
			Me._originalSize = currentSize
			Me._maxSize = New Size(100, 100)
			Me.CalculateScaledSize()
		End Sub

		''' <summary>
		''' The main call. This will Determine the Aspect Ratio and Compare the Image to Boundaries.
		''' </summary>
		Public Sub CalculateScaledSize()

			' Height must be non-zero for a finite ratio. Example: 400 x 500 gives 0.8.
			Me._ar = CSng(Me._originalSize.Width / Me._originalSize.Height) ' Determine Aspect Ratio
			Me.CompareToBoundaries() ' Calculate Image Against Maximum Boundaries

		End Sub

		''' <summary>
		''' Calculates the Image against the Maximum Boundaries.
		''' </summary>
		Private Sub CompareToBoundaries()

			' Height is fitted first, so the width test below sees the already reduced width.
			If (Me._originalSize.Height > Me._maxSize.Height) Then ' If the Height of the Image is Greater than the Maximum Height
				Me.CalculateHeight()
			Else
				Me._scaled = Me._originalSize ' No Need to Scale
			End If

			If (Me._scaled.Width > Me._maxSize.Width) Then ' If the New Scaled Width is STILL Greater than the Maximum Boundary
				Me.CalculateWidth()
			End If

			' Rounding can take a thin side to 0. Example: 1 x 400 into 100 x 100 gives width
			' CInt(0.25) = 0, raised to 1.
			Me._scaled = Me.CheckForZero(Me._scaled) ' Make Sure Height and Width are Greater than Zero

		End Sub

		''' <summary>
		''' Calculate the New Scaled Height
		''' </summary>
		Private Sub CalculateHeight()

			Dim intCurrentHeight As Integer = Me._originalSize.Height ' Get Original Height
			Dim intNewHeight As Integer

			' Halves rather than fitting exactly, so the result lands between about half the
			' maximum and the maximum. Example: height 500 with maximum 100 goes 250, 125, 62, and
			' ratio 0.8 then gives width 50. The loop only runs when height exceeds the maximum,
			' so intNewHeight is always set.
			Do Until intCurrentHeight <= Me._maxSize.Height  ' Until We Get to a New Height that is Less Than the Maximum Height
				intNewHeight = CInt(intCurrentHeight / 2) ' Divide the New Height By 2
				intCurrentHeight = intNewHeight ' Reset the Current Height
			Loop

			Me._scaled.Height = intNewHeight ' Set the New Scaled Height
			Me._scaled.Width = CInt(Me._scaled.Height * Me._ar) ' Adjust the Width to Match the Aspect Ratio

		End Sub

		''' <summary>
		''' Calculate the New Scaled Width
		''' </summary>
		Private Sub CalculateWidth()

			' Starts from the scaled width, so any height reduction already made is kept.
			Dim intCurrentWidth As Integer = Me._scaled.Width ' Get Original Width
			Dim intNewWidth As Integer

			Do Until intCurrentWidth <= Me._maxSize.Width  ' Until We Get to a New Width that is Less Than the Maximum Width
				intNewWidth = CInt(intCurrentWidth / 2)  ' Divide the New Width By 2
				intCurrentWidth = intNewWidth ' Reset the Current Width
			Loop

			Me._scaled.Width = intNewWidth ' Set the New Scaled Width
			Me._scaled.Height = CInt(Me._scaled.Width / Me._ar) ' Adjust the Height to Match the Aspect Ratio

		End Sub

		' ------------------------------------------------------------------------------
		' Name: CheckForZero()
		' Desc: Make Sure Width and Height are Greater than Zero 
		' ------------------------------------------------------------------------------
		Private Function CheckForZero(ByVal sizeSend As Size) As Size

			' Only an exact zero is raised to 1. Negative sizes pass through unchanged.
			If (sizeSend.Height = 0) Then
				sizeSend.Height = 1
			End If

			If (sizeSend.Width = 0) Then
				sizeSend.Width = 1
			End If

			Return sizeSend

		End Function

	End Class
End Namespace
