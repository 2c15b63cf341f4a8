Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main form is the board's default instance, the one every form reaches as frmScoreboard.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Auction_Tote_Board.frmScoreboard
        End Sub

    End Class
End Namespace
