Namespace Auction_Tote_Board
''' <summary>
''' The program's splash window, shown over the controller when it opens. Its Icon is the program
''' icon the other windows take. It carries the choice to show help once it closes.
''' </summary>
Friend Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & GetType(frmSplash).Assembly.GetName().Version.ToString()
        chkShowHelpAfterSplash.Checked = CBool(SBOptions.Text("ShowHelpAfterSplash"))
    End Sub

    Private Sub chkShowHelpAfterSplash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowHelpAfterSplash.Click
        SBOptions.Text("ShowHelpAfterSplash") = If(chkShowHelpAfterSplash.Checked, 1, 0)
        SBOptions.SaveToRegistry(g_unnmAT.PublicName)
    End Sub

End Class
End Namespace
