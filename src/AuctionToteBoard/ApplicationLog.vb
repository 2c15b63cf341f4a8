Option Strict On

Imports System.Drawing.Image

Namespace AuctionToteBoard
	''' <summary>
	''' The class represents a Error Log object in the Auction Tote Board Application. It controls the contents of the returned
	''' object. In this case, an exception data type, but it could also handle returning a text message, data object or
	''' any other data type within the system. 
	''' </summary>
	Public Class ApplicationLog

		''' <summary>
		''' The default constructor.
		''' </summary>
		Public Sub New()

		End Sub

	End Class

End Namespace
