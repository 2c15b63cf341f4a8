' A purchase-information dialog fills its labels from the RegMain passed to its constructor and
' keeps that reference for its link handlers. The constructor hides the website and register-now
' links when their URLs are empty. Clicking a link either opens a URL with Process.Start or copies
' the formatted serial to the clipboard. Close only hides the form.
Option Strict On
Option Explicit On

Imports GALRARIX.Common.CommonFunctions
Imports System.Diagnostics

Namespace GALRARIX.Registration
Friend Class RegInfo

    ''' <summary>
    ''' Set once in the constructor and read by every link handler.
    ''' </summary>
    Dim m_oRegMain As RegMain

    Private Sub lblRegisterAtValue_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRegisterAtValue.LinkClicked
        Process.Start(m_oRegMain.WebsiteURL)
    End Sub

    Private Sub lblSerialNumberValue_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSerialNumberValue.LinkClicked
        ' Recomputes the formatted serial rather than reading the label text, so the trailing
        ' "Copy" is not copied.
        CopyTextToClipboard(RegEncrypt.FormatSerialNumber(m_oRegMain.ComputerSerialNumber(m_oRegMain.ProgramCodePrimary)))
    End Sub

    Public Sub New(ByRef MyRegMain As RegMain)
        InitializeComponent()

        m_oRegMain = MyRegMain

        If Not m_oRegMain Is Nothing Then
            Me.Text = m_oRegMain.ProgramName & " - Purchase Information"
            lblMessage.Text = "Please help support our program development efforts by purchasing your copy of this program."

            lblProgramNameValue.Text = m_oRegMain.ProgramName
            lblVersionValue.Text = m_oRegMain.ProgramVersion

            If m_oRegMain.WebsiteURL = "" Then
                lblRegisterAtLabel.Visible = False
                lblRegisterAtValue.Visible = False
            Else
                lblRegisterAtLabel.Visible = True
                lblRegisterAtValue.Visible = True
                lblRegisterAtValue.Text = m_oRegMain.WebsiteURL & "   (click on Purchase)"
                ' Only the URL characters are clickable, not the appended hint; for example, a
                ' 20-character URL gives LinkArea(0, 20).
                lblRegisterAtValue.LinkArea = New LinkArea(0, Len(m_oRegMain.WebsiteURL))
            End If

            lblSerialNumberValue.Text = RegEncrypt.FormatSerialNumber(m_oRegMain.ComputerSerialNumber(m_oRegMain.ProgramCodePrimary)) & "   Copy"
            ' Covers the last four characters, the trailing "Copy", so the serial itself stays
            ' plain text.
            lblSerialNumberValue.LinkArea = New LinkArea(Len(lblSerialNumberValue.Text) - 4, 4)

            If m_oRegMain.RegisterNowURL = "" Then
                lblRegisterNow.Visible = False
            End If

            If Not m_oRegMain.Icon Is Nothing Then
                Me.Icon = m_oRegMain.Icon
            End If

        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Hiding instead of closing keeps the form instance undisposed.
        Me.Hide()
    End Sub

    Private Sub lblRegisterNow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRegisterNow.LinkClicked
        Dim strURL As String

        ' Sends regver=2 and the unformatted serial, unlike the formatted one shown in the label.
        strURL = m_oRegMain.RegisterNowURL & "?regver=" & CStr(2L) & "&serial=" & m_oRegMain.ComputerSerialNumber(m_oRegMain.ProgramCodePrimary)
        Process.Start(strURL)
    End Sub
End Class
End Namespace
