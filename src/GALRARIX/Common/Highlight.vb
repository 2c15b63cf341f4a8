' Draws a frame behind a chosen control. The frame becomes a sibling of that control, grows past
' it by a scaled thickness on every side, and sits just behind it in z-order, so only its edges
' show around the control. SelectedElement sets or re-applies the target, and SelectNothing hides
' the frame.
Namespace GALRARIX.Common
Friend Class Highlight

    Private m_Thickness As Long
    Private m_fThicknessProportion As Single = 1.0F
    Private m_oSelectedElement As Control
    Private m_HideHighlight As Boolean

    Public Property HideHighlight As Boolean
        Get
            Return m_HideHighlight
        End Get
        Set(ByVal value As Boolean)
            m_HideHighlight = value
        End Set
    End Property

    Public Property Thickness As Long
        Get
            Return m_Thickness
        End Get
        Set(ByVal value As Long)
            m_Thickness = value
        End Set
    End Property

    Public Property ThicknessProportion As Single
        Get
            Return m_fThicknessProportion
        End Get
        Set(ByVal value As Single)
            m_fThicknessProportion = value
        End Set
    End Property

    Public Sub SelectedElement(Optional ByVal NewSelectedElement As Control = Nothing, Optional ByVal SetFocus As Boolean = False)
        ' Called with no control, it lays the frame around the current target again, for example
        ' after Thickness or ThicknessProportion changes.
        If (Not IsNothing(NewSelectedElement)) Then m_oSelectedElement = NewSelectedElement
        ' A control taken off its parent is dropped, which hides the frame.
        If (m_oSelectedElement IsNot Nothing) AndAlso (m_oSelectedElement.Parent Is Nothing) Then m_oSelectedElement = Nothing

        If (Not IsNothing(m_oSelectedElement)) Then
            ' Truncated, but kept at least 1 while a base thickness is set. Thickness 3 with
            ' proportion 0.25 gives Int(0.75) = 0, which is raised to 1. Thickness 0 leaves the
            ' frame exactly the control's size.
            Dim lThickness As Long = Int(m_Thickness * m_fThicknessProportion)
            If (m_Thickness > 0) AndAlso (lThickness < 1) Then lThickness = 1
            Dim lX As Long = m_oSelectedElement.Location.X - lThickness
            Dim lY As Long = m_oSelectedElement.Location.Y - lThickness
            Dim lWidth As Long = m_oSelectedElement.Width + (lThickness * 2)
            Dim lHeight As Long = m_oSelectedElement.Height + (lThickness * 2)
            Me.Parent = m_oSelectedElement.Parent
            Me.Bounds = New Rectangle(lX, lY, lWidth, lHeight)
            Dim iIndex As Integer = m_oSelectedElement.Parent.Controls.IndexOf(m_oSelectedElement)
            If (iIndex >= 0) Then
                ' Child index 0 is the top of the z-order, so the index just after the target puts
                ' the frame directly beneath it.
                m_oSelectedElement.Parent.Controls.SetChildIndex(Me, iIndex + 1)
            Else
                Me.SendToBack()
            End If
            ' HideHighlight only takes effect here, since its setter does not change visibility.
            Me.Visible = Not HideHighlight
            If (SetFocus = True) Then m_oSelectedElement.Focus()
        Else
            Me.Visible = False
        End If
    End Sub

    Public Sub SelectNothing()
        m_oSelectedElement = Nothing
        Me.Visible = False
    End Sub

    Private Sub Highlight_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TabStop = False
    End Sub

End Class
End Namespace
