Namespace GALRARIX.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PowerPointShow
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
        Me.pnlCoverTransparent = New GALRARIX.Common.TransparentPanel
        Me.lblPptNotInstalled = New System.Windows.Forms.Label
        Me.pnlPptContainer = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'pnlCoverTransparent
        '
        Me.pnlCoverTransparent.BackColor = System.Drawing.Color.Transparent
        Me.pnlCoverTransparent.Location = New System.Drawing.Point(0, 0)
        Me.pnlCoverTransparent.Name = "pnlCoverTransparent"
        Me.pnlCoverTransparent.Size = New System.Drawing.Size(76, 76)
        Me.pnlCoverTransparent.TabIndex = 1
        '
        'lblPptNotInstalled
        '
        Me.lblPptNotInstalled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPptNotInstalled.Location = New System.Drawing.Point(19, 49)
        Me.lblPptNotInstalled.Name = "lblPptNotInstalled"
        Me.lblPptNotInstalled.Size = New System.Drawing.Size(117, 71)
        Me.lblPptNotInstalled.TabIndex = 2
        Me.lblPptNotInstalled.Text = "PowerPoint Is Not Installed"
        Me.lblPptNotInstalled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPptNotInstalled.Visible = False
        '
        'pnlPptContainer
        '
        Me.pnlPptContainer.Location = New System.Drawing.Point(51, 33)
        Me.pnlPptContainer.Name = "pnlPptContainer"
        Me.pnlPptContainer.Size = New System.Drawing.Size(90, 41)
        Me.pnlPptContainer.TabIndex = 4
        Me.pnlPptContainer.Visible = False
        '
        'PowerPointShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblPptNotInstalled)
        Me.Controls.Add(Me.pnlCoverTransparent)
        Me.Controls.Add(Me.pnlPptContainer)
        Me.Name = "PowerPointShow"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCoverTransparent As TransparentPanel
    Friend WithEvents lblPptNotInstalled As System.Windows.Forms.Label
    Friend WithEvents pnlPptContainer As System.Windows.Forms.Panel

End Class
End Namespace
