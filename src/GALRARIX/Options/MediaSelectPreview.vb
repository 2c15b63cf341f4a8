' Modal dialog that plays one media file: ShowPreview stores the path, shows the form and disposes
' it on close, so each instance serves one preview.
Namespace GALRARIX.Options
Partial Friend Class MediaSelectPreview
    Dim m_sMediaFile As String

    Public Sub ShowPreview(ByVal MediaFile As String)
        m_sMediaFile = MediaFile
        ShowDialog()
        Dispose()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub MediaSelectPreview_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With mpMedia
            ' Playback starts only once the form is shown.
            .URL = m_sMediaFile
            .Play()
        End With
    End Sub
End Class
End Namespace
