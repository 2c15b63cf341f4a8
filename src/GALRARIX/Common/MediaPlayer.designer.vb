Namespace GALRARIX.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MediaPlayer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNotInstalled = New System.Windows.Forms.Label
        Me.ofdMedia = New System.Windows.Forms.OpenFileDialog
        Me.pnlTransparent = New GALRARIX.Common.TransparentPanel
        Me.SuspendLayout()
        '
        'lblNotInstalled
        '
        Me.lblNotInstalled.BackColor = System.Drawing.Color.Transparent
        Me.lblNotInstalled.Location = New System.Drawing.Point(58, 0)
        Me.lblNotInstalled.Name = "lblNotInstalled"
        Me.lblNotInstalled.Size = New System.Drawing.Size(84, 63)
        Me.lblNotInstalled.TabIndex = 1
        Me.lblNotInstalled.Text = "Windows Media Player Is Not Installed"
        Me.lblNotInstalled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ofdMedia
        '
        Me.ofdMedia.Filter = "Any File (*.*)|*.*"
        '
        'pnlTransparent
        '
        Me.pnlTransparent.Location = New System.Drawing.Point(0, 0)
        Me.pnlTransparent.Name = "pnlTransparent"
        Me.pnlTransparent.Size = New System.Drawing.Size(52, 54)
        Me.pnlTransparent.TabIndex = 0
        '
        'MediaPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblNotInstalled)
        Me.Controls.Add(Me.pnlTransparent)
        Me.Name = "MediaPlayer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTransparent As GALRARIX.Common.TransparentPanel
    Friend WithEvents lblNotInstalled As System.Windows.Forms.Label
    Friend WithEvents ofdMedia As System.Windows.Forms.OpenFileDialog

End Class
End Namespace
