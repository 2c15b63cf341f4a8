Namespace GALRARIX.Registration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuringRun
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.tmrContinue = New System.Windows.Forms.Timer(Me.components)
        Me.lblMessage = New System.Windows.Forms.Label
        Me.tlpLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblDongleInfo = New System.Windows.Forms.Label
        Me.cmdEnterPass = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdRegInfo = New System.Windows.Forms.Button
        Me.lblAdditionalMessage = New System.Windows.Forms.Label
        Me.tmrDongleCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tlpLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrContinue
        '
        Me.tmrContinue.Interval = 1000
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.AutoSize = True
        Me.tlpLayout.SetColumnSpan(Me.lblMessage, 3)
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(15, 12)
        Me.lblMessage.MaximumSize = New System.Drawing.Size(400, 1000)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(387, 16)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Message"
        '
        'tlpLayout
        '
        Me.tlpLayout.AutoSize = True
        Me.tlpLayout.ColumnCount = 3
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpLayout.Controls.Add(Me.lblMessage, 0, 0)
        Me.tlpLayout.Controls.Add(Me.lblDongleInfo, 0, 2)
        Me.tlpLayout.Controls.Add(Me.cmdEnterPass, 1, 5)
        Me.tlpLayout.Controls.Add(Me.cmdClose, 2, 5)
        Me.tlpLayout.Controls.Add(Me.cmdRegInfo, 0, 5)
        Me.tlpLayout.Controls.Add(Me.lblAdditionalMessage, 0, 3)
        Me.tlpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLayout.Location = New System.Drawing.Point(0, 0)
        Me.tlpLayout.Name = "tlpLayout"
        Me.tlpLayout.Padding = New System.Windows.Forms.Padding(12)
        Me.tlpLayout.RowCount = 3
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.Size = New System.Drawing.Size(417, 301)
        Me.tlpLayout.TabIndex = 0
        '
        'lblDongleInfo
        '
        Me.lblDongleInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDongleInfo.AutoSize = True
        Me.tlpLayout.SetColumnSpan(Me.lblDongleInfo, 3)
        Me.lblDongleInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongleInfo.Location = New System.Drawing.Point(15, 48)
        Me.lblDongleInfo.MaximumSize = New System.Drawing.Size(400, 1000)
        Me.lblDongleInfo.Name = "lblDongleInfo"
        Me.lblDongleInfo.Size = New System.Drawing.Size(387, 32)
        Me.lblDongleInfo.TabIndex = 1
        Me.lblDongleInfo.Text = "If you have a USB registration key, you must keep it inserted to avoid this warni" & _
            "ng."
        '
        'cmdEnterPass
        '
        Me.cmdEnterPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdEnterPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnterPass.Location = New System.Drawing.Point(182, 200)
        Me.cmdEnterPass.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.cmdEnterPass.Name = "cmdEnterPass"
        Me.cmdEnterPass.Size = New System.Drawing.Size(117, 25)
        Me.cmdEnterPass.TabIndex = 3
        Me.cmdEnterPass.Text = "Enter &Password"
        Me.cmdEnterPass.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdClose.Enabled = False
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(327, 200)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 25)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "&Continue"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdRegInfo
        '
        Me.cmdRegInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdRegInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegInfo.Location = New System.Drawing.Point(15, 200)
        Me.cmdRegInfo.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.cmdRegInfo.Name = "cmdRegInfo"
        Me.cmdRegInfo.Size = New System.Drawing.Size(158, 25)
        Me.cmdRegInfo.TabIndex = 2
        Me.cmdRegInfo.Text = "Purchase &Information"
        Me.cmdRegInfo.UseVisualStyleBackColor = True
        '
        'lblAdditionalMessage
        '
        Me.lblAdditionalMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAdditionalMessage.AutoSize = True
        Me.tlpLayout.SetColumnSpan(Me.lblAdditionalMessage, 3)
        Me.lblAdditionalMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdditionalMessage.Location = New System.Drawing.Point(15, 100)
        Me.lblAdditionalMessage.Margin = New System.Windows.Forms.Padding(3, 20, 3, 0)
        Me.lblAdditionalMessage.MaximumSize = New System.Drawing.Size(400, 1000)
        Me.lblAdditionalMessage.Name = "lblAdditionalMessage"
        Me.lblAdditionalMessage.Size = New System.Drawing.Size(387, 16)
        Me.lblAdditionalMessage.TabIndex = 5
        Me.lblAdditionalMessage.Text = "Additional Message"
        Me.lblAdditionalMessage.Visible = False
        '
        'tmrDongleCheck
        '
        Me.tmrDongleCheck.Interval = 1000
        '
        'DuringRun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(417, 301)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DuringRun"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DuringRun"
        Me.tlpLayout.ResumeLayout(False)
        Me.tlpLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrContinue As System.Windows.Forms.Timer
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents tlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDongleInfo As System.Windows.Forms.Label
    Friend WithEvents cmdEnterPass As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdRegInfo As System.Windows.Forms.Button
    Friend WithEvents tmrDongleCheck As System.Windows.Forms.Timer
    Friend WithEvents lblAdditionalMessage As System.Windows.Forms.Label
End Class
End Namespace
