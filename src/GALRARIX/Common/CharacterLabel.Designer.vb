Namespace GALRARIX.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CharacterLabel
    Inherits System.Windows.Forms.Label

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSizing = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSizing
        '
        Me.lblSizing.AutoSize = True
        Me.lblSizing.Location = New System.Drawing.Point(0, 0)
        Me.lblSizing.Name = "lblSizing"
        Me.lblSizing.Size = New System.Drawing.Size(100, 23)
        Me.lblSizing.TabIndex = 0
        Me.lblSizing.Text = "This is some text"
        Me.lblSizing.Visible = False
        '
        'CharacterLabel
        '
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSizing As System.Windows.Forms.Label

End Class
End Namespace
