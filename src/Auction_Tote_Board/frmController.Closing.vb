Namespace Auction_Tote_Board
Partial Friend Class frmController
    Inherits System.Windows.Forms.Form

#Region "Private Events"
    Private Sub frmController_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed fires only once closing has gone through, so the position is saved only on a
        ' real close. The Nothing check skips the save when no window state object was ever
        ' assigned.
        If Not (Me.m_oWindowState Is Nothing) Then Me.m_oWindowState.Save()
    End Sub

    ''' <summary>
    ''' Passing the FormClosingEventArgs on gives the scoreboard close call the same Cancel flag
    ''' this window uses. If that flag ends up set, this window stays open and FormClosed never
    ''' runs. This handler runs before FormClosed, so the audience display is dealt with before the
    ''' position is saved.
    ''' </summary>
    Private Sub frmController_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmScoreboard.CloseScoreboard(e)
        ' Mono's Application.Exit raises FormClosing but not FormClosed, so the position is saved here too.
        If Not e.Cancel AndAlso Not (Me.m_oWindowState Is Nothing) Then Me.m_oWindowState.Save()
    End Sub
#End Region ' Private Events

End Class
End Namespace
