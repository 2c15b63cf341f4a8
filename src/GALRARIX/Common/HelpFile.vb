' Keeps one help window for the given path, program name and icon, building it on first use and
' again once the earlier one is disposed; each Show brings it up restored and centered over the
' owner.
Namespace GALRARIX.Common
Friend Class HelpFile

    Private mHelpFileFullPath As String = ""
    Private mProgramName As String = ""
    Private mIconPicture As Icon
    Private mHelpForm As frmHelpForm

    Public Sub New(ByVal IconPicture As Icon, ByVal ProgramName As String, ByVal HelpFileFullPath As String)
        mHelpFileFullPath = HelpFileFullPath
        mProgramName = ProgramName
        mIconPicture = IconPicture
    End Sub

    Public Sub Show(ByVal OwnerForm As System.Windows.Forms.Form)
        ' A disposed form cannot be shown again, so a fresh one replaces it.
        If IsNothing(mHelpForm) OrElse mHelpForm.IsDisposed Then
            mHelpForm = New frmHelpForm(mHelpFileFullPath, mProgramName, mIconPicture)
        End If
        mHelpForm.Show()
        If mHelpForm.WindowState = FormWindowState.Minimized Then mHelpForm.WindowState = FormWindowState.Normal
        If mHelpForm.WindowState <> FormWindowState.Maximized Then
            CommonFunctions.CenterFormInParent(mHelpForm, OwnerForm)
        End If
        mHelpForm.Focus()
    End Sub

End Class
End Namespace
