Namespace GALRARIX.Common
''' <summary>
''' Switches a form to a borderless maximized window and back. Leaving full screen restores the
''' control box, border style and window state that were saved on entry. Under Mono the window
''' takes the screen's bounds instead of Maximized and gets its saved bounds back: Mono's X11
''' driver reads a maximized window as Normal on 64-bit, so it never takes it out of Maximized.
''' </summary>
Friend Class FullScreen

    Private m_oForm As Form

    Private m_IsFullScreen As Boolean = False
    Private m_SavedControlBox As Boolean
    Private m_SavedFormBorderStyle As FormBorderStyle
    Private m_SavedWindowState As FormWindowState
    Private m_SavedBounds As Rectangle
    Private Shared ReadOnly m_IsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    Public Sub New(ByRef TheForm As Form)
        m_oForm = TheForm
    End Sub

    Public Property IsFullScreen As Boolean
        Get
            Return m_IsFullScreen
        End Get
        Set(ByVal value As Boolean)
            ' Setting the current value does nothing. Without this check, a second True would
            ' overwrite the saved state with the full-screen values.
            If (value = m_IsFullScreen) Then Exit Property
            m_IsFullScreen = value
            If value Then
                m_SavedControlBox = m_oForm.ControlBox
                m_SavedFormBorderStyle = m_oForm.FormBorderStyle
                m_SavedWindowState = m_oForm.WindowState
                m_SavedBounds = m_oForm.Bounds
                m_oForm.ControlBox = False
                m_oForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                ' An already maximized form is set to Normal first, so the Maximized assignment
                ' below is a real change and the window is maximized again without its border.
                If (m_SavedWindowState = FormWindowState.Maximized) Then m_oForm.WindowState = FormWindowState.Normal
                If m_IsMono Then m_oForm.Bounds = Screen.FromControl(m_oForm).Bounds Else m_oForm.WindowState = FormWindowState.Maximized
            Else
                m_oForm.ControlBox = m_SavedControlBox
                m_oForm.FormBorderStyle = m_SavedFormBorderStyle
                m_oForm.WindowState = m_SavedWindowState
                If m_IsMono Then m_oForm.Bounds = m_SavedBounds
            End If
        End Set
    End Property

    Public Sub FlipState()
        IsFullScreen = Not IsFullScreen
    End Sub

End Class
End Namespace
