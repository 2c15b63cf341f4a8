Namespace GALRARIX.Registration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartUp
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
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblRun = New System.Windows.Forms.Label
        Me.cmdRun = New System.Windows.Forms.Button
        Me.lblRegInfo = New System.Windows.Forms.Label
        Me.lblRegister = New System.Windows.Forms.Label
        Me.tmrDongleCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tlpStartUp = New System.Windows.Forms.TableLayoutPanel
        Me.lblDongleInfo = New System.Windows.Forms.Label
        Me.cmdRegInfo = New System.Windows.Forms.Button
        Me.cmdEnterPass = New System.Windows.Forms.Button
        Me.lblWebsite = New System.Windows.Forms.LinkLabel
        Me.cmdExit = New System.Windows.Forms.Button
        Me.tlpStartUp.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.AutoSize = True
        Me.tlpStartUp.SetColumnSpan(Me.lblMessage, 3)
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(10, 12)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.lblMessage.MaximumSize = New System.Drawing.Size(621, 1000)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(621, 16)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "You have been using Test Program With Very Long Product Name for 27 days."
        '
        'lblRun
        '
        Me.lblRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRun.AutoSize = True
        Me.tlpStartUp.SetColumnSpan(Me.lblRun, 2)
        Me.lblRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRun.Location = New System.Drawing.Point(195, 106)
        Me.lblRun.Margin = New System.Windows.Forms.Padding(6, 6, 3, 6)
        Me.lblRun.MaximumSize = New System.Drawing.Size(437, 1000)
        Me.lblRun.Name = "lblRun"
        Me.lblRun.Size = New System.Drawing.Size(437, 16)
        Me.lblRun.TabIndex = 3
        Me.lblRun.Text = "I want to try Test Program With Very Long Product Name"
        '
        'cmdRun
        '
        Me.cmdRun.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRun.Location = New System.Drawing.Point(9, 93)
        Me.cmdRun.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(174, 42)
        Me.cmdRun.TabIndex = 2
        Me.cmdRun.Text = "&Continue"
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'lblRegInfo
        '
        Me.lblRegInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegInfo.AutoSize = True
        Me.tlpStartUp.SetColumnSpan(Me.lblRegInfo, 2)
        Me.lblRegInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegInfo.Location = New System.Drawing.Point(195, 160)
        Me.lblRegInfo.Margin = New System.Windows.Forms.Padding(6, 6, 3, 6)
        Me.lblRegInfo.MaximumSize = New System.Drawing.Size(437, 1000)
        Me.lblRegInfo.Name = "lblRegInfo"
        Me.lblRegInfo.Size = New System.Drawing.Size(437, 16)
        Me.lblRegInfo.TabIndex = 5
        Me.lblRegInfo.Text = "I want to purchase (register) Test Program With Very Long Product Name"
        '
        'lblRegister
        '
        Me.lblRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegister.AutoSize = True
        Me.tlpStartUp.SetColumnSpan(Me.lblRegister, 2)
        Me.lblRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegister.Location = New System.Drawing.Point(195, 214)
        Me.lblRegister.Margin = New System.Windows.Forms.Padding(6, 6, 3, 6)
        Me.lblRegister.MaximumSize = New System.Drawing.Size(437, 1000)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(437, 16)
        Me.lblRegister.TabIndex = 7
        Me.lblRegister.Text = "I have already purchased a registration and want to enter my password"
        '
        'tmrDongleCheck
        '
        Me.tmrDongleCheck.Interval = 1000
        '
        'tlpStartUp
        '
        Me.tlpStartUp.AutoSize = True
        Me.tlpStartUp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpStartUp.ColumnCount = 3
        Me.tlpStartUp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpStartUp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpStartUp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpStartUp.Controls.Add(Me.lblMessage, 0, 0)
        Me.tlpStartUp.Controls.Add(Me.lblDongleInfo, 0, 1)
        Me.tlpStartUp.Controls.Add(Me.cmdRun, 0, 3)
        Me.tlpStartUp.Controls.Add(Me.lblRun, 1, 3)
        Me.tlpStartUp.Controls.Add(Me.lblRegInfo, 1, 4)
        Me.tlpStartUp.Controls.Add(Me.cmdRegInfo, 0, 4)
        Me.tlpStartUp.Controls.Add(Me.cmdEnterPass, 0, 5)
        Me.tlpStartUp.Controls.Add(Me.lblWebsite, 0, 7)
        Me.tlpStartUp.Controls.Add(Me.lblRegister, 1, 5)
        Me.tlpStartUp.Controls.Add(Me.cmdExit, 2, 7)
        Me.tlpStartUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpStartUp.Location = New System.Drawing.Point(0, 0)
        Me.tlpStartUp.Name = "tlpStartUp"
        Me.tlpStartUp.Padding = New System.Windows.Forms.Padding(6)
        Me.tlpStartUp.RowCount = 8
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpStartUp.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpStartUp.Size = New System.Drawing.Size(634, 264)
        Me.tlpStartUp.TabIndex = 0
        '
        'lblDongleInfo
        '
        Me.lblDongleInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDongleInfo.AutoSize = True
        Me.lblDongleInfo.BackColor = System.Drawing.SystemColors.Control
        Me.tlpStartUp.SetColumnSpan(Me.lblDongleInfo, 3)
        Me.lblDongleInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongleInfo.Location = New System.Drawing.Point(9, 40)
        Me.lblDongleInfo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lblDongleInfo.MaximumSize = New System.Drawing.Size(623, 1000)
        Me.lblDongleInfo.Name = "lblDongleInfo"
        Me.lblDongleInfo.Size = New System.Drawing.Size(623, 16)
        Me.lblDongleInfo.TabIndex = 1
        Me.lblDongleInfo.Text = "If you have a USB registration key, please insert it now."
        Me.lblDongleInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdRegInfo
        '
        Me.cmdRegInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdRegInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegInfo.Location = New System.Drawing.Point(9, 147)
        Me.cmdRegInfo.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.cmdRegInfo.Name = "cmdRegInfo"
        Me.cmdRegInfo.Size = New System.Drawing.Size(174, 42)
        Me.cmdRegInfo.TabIndex = 4
        Me.cmdRegInfo.Text = "Purchase &Information" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Serial Number"
        Me.cmdRegInfo.UseVisualStyleBackColor = True
        '
        'cmdEnterPass
        '
        Me.cmdEnterPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdEnterPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEnterPass.Location = New System.Drawing.Point(9, 201)
        Me.cmdEnterPass.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.cmdEnterPass.Name = "cmdEnterPass"
        Me.cmdEnterPass.Size = New System.Drawing.Size(174, 42)
        Me.cmdEnterPass.TabIndex = 6
        Me.cmdEnterPass.Text = "Enter &Password"
        Me.cmdEnterPass.UseVisualStyleBackColor = True
        '
        'lblWebsite
        '
        Me.lblWebsite.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.BackColor = System.Drawing.SystemColors.Control
        Me.tlpStartUp.SetColumnSpan(Me.lblWebsite, 2)
        Me.lblWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.Location = New System.Drawing.Point(9, 281)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(58, 16)
        Me.lblWebsite.TabIndex = 8
        Me.lblWebsite.TabStop = True
        Me.lblWebsite.Text = "Website"
        Me.lblWebsite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWebsite.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(557, 277)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(75, 25)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "&Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'StartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(634, 264)
        Me.Controls.Add(Me.tlpStartUp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StartUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Program With Very Long Product Name - Unregistered"
        Me.tlpStartUp.ResumeLayout(False)
        Me.tlpStartUp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblRun As System.Windows.Forms.Label
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents lblRegInfo As System.Windows.Forms.Label
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents tmrDongleCheck As System.Windows.Forms.Timer
    Friend WithEvents tlpStartUp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDongleInfo As System.Windows.Forms.Label
    Friend WithEvents cmdEnterPass As System.Windows.Forms.Button
    Friend WithEvents cmdRegInfo As System.Windows.Forms.Button
    Friend WithEvents lblWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdExit As System.Windows.Forms.Button

End Class
End Namespace
