' A control that fills its parent's client area and resizes its message label's text through a
' TextAutoSize helper. UpdateSizeStart hooks the parent's SizeChanged event by assigning the
' WithEvents field, and UpdateSizeEnd stops tracking by clearing it.
Namespace GALRARIX.Registration
Partial Class UnlicensedNotice

#Region "Fields"

    Private m_oMessageAutoSize As Common.TextAutoSize

#End Region

    Public Sub New()
        InitializeComponent()

        Me.m_oMessageAutoSize = New Common.TextAutoSize( _
            True, _
            Me.lblMessage)
    End Sub

    Private WithEvents m_oParent As Control

#Region "Public Methods"

    ''' <summary>
    ''' Parent must already be set, because UpdateSize reads Parent.ClientSize at once.
    ''' </summary>
    Public Sub UpdateSizeStart()
        Me.m_oParent = Me.Parent
        Me.UpdateSize()
    End Sub

    Public Sub UpdateSizeEnd()
        Me.m_oParent = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Origin is Point.Empty, so the control covers the parent's whole client area.
    ''' </summary>
    Private Sub UpdateSize()
        Me.Bounds = New Rectangle( _
            Point.Empty, _
            Me.Parent.ClientSize)
    End Sub

    Private Sub m_oParent_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_oParent.SizeChanged
        Me.UpdateSize()
    End Sub
End Class
End Namespace
