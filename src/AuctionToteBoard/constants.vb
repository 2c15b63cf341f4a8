Namespace AuctionToteBoard
	''' <summary>
	''' Public Constants for use Throughout the Active Tote Board
	''' </summary>
	Public Class constants

#Region " Constants "

        ' Some Constants used throughout the application
        Public Const MY_IMAGES_PATH As String = "\data\images\"

#End Region

	End Class

End Namespace
