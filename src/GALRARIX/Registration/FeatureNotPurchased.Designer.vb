Namespace GALRARIX.Registration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeatureNotPurchased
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
        Me.btnPurchaseInfo = New System.Windows.Forms.Button
        Me.btnEnterPass = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnContinue = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblContinue = New System.Windows.Forms.Label
        Me.lblCancel = New System.Windows.Forms.Label
        Me.lblPurchaseInfo = New System.Windows.Forms.Label
        Me.lblEnterPass = New System.Windows.Forms.Label
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel
        Me.tmrDongleCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPurchaseInfo
        '
        Me.btnPurchaseInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPurchaseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPurchaseInfo.Location = New System.Drawing.Point(9, 174)
        Me.btnPurchaseInfo.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.btnPurchaseInfo.Name = "btnPurchaseInfo"
        Me.btnPurchaseInfo.Size = New System.Drawing.Size(149, 25)
        Me.btnPurchaseInfo.TabIndex = 5
        Me.btnPurchaseInfo.Text = "Purchase &Information"
        Me.btnPurchaseInfo.UseVisualStyleBackColor = True
        '
        'btnEnterPass
        '
        Me.btnEnterPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnEnterPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnterPass.Location = New System.Drawing.Point(9, 211)
        Me.btnEnterPass.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.btnEnterPass.Name = "btnEnterPass"
        Me.btnEnterPass.Size = New System.Drawing.Size(149, 25)
        Me.btnEnterPass.TabIndex = 7
        Me.btnEnterPass.Text = "Enter &Password"
        Me.btnEnterPass.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(9, 117)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(149, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.Location = New System.Drawing.Point(9, 80)
        Me.btnContinue.Margin = New System.Windows.Forms.Padding(3, 6, 6, 6)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(149, 25)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "&Enable Feature"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.lblMessage, 2)
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(10, 16)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 10, 4, 6)
        Me.lblMessage.MaximumSize = New System.Drawing.Size(650, 1000)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(641, 32)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "You enabled the Controller Screen feature, but this feature is not included in yo" & _
            "ur purchased registration."
        '
        'lblContinue
        '
        Me.lblContinue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblContinue.AutoSize = True
        Me.lblContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContinue.Location = New System.Drawing.Point(167, 84)
        Me.lblContinue.Name = "lblContinue"
        Me.lblContinue.Size = New System.Drawing.Size(363, 16)
        Me.lblContinue.TabIndex = 2
        Me.lblContinue.Text = "Enable the Controller Screen feature and switch to trial mode"
        '
        'lblCancel
        '
        Me.lblCancel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCancel.AutoSize = True
        Me.lblCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel.Location = New System.Drawing.Point(167, 121)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(263, 16)
        Me.lblCancel.TabIndex = 4
        Me.lblCancel.Text = "Do not enable the Controller Screen feature"
        '
        'lblPurchaseInfo
        '
        Me.lblPurchaseInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPurchaseInfo.AutoSize = True
        Me.lblPurchaseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchaseInfo.Location = New System.Drawing.Point(167, 178)
        Me.lblPurchaseInfo.Name = "lblPurchaseInfo"
        Me.lblPurchaseInfo.Size = New System.Drawing.Size(289, 16)
        Me.lblPurchaseInfo.TabIndex = 6
        Me.lblPurchaseInfo.Text = "Purchase a registration that includes this feature"
        '
        'lblEnterPass
        '
        Me.lblEnterPass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEnterPass.AutoSize = True
        Me.lblEnterPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnterPass.Location = New System.Drawing.Point(167, 215)
        Me.lblEnterPass.Name = "lblEnterPass"
        Me.lblEnterPass.Size = New System.Drawing.Size(325, 16)
        Me.lblEnterPass.TabIndex = 8
        Me.lblEnterPass.Text = "Enter a registration password that includes this feature"
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpMain.Controls.Add(Me.lblMessage, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblEnterPass, 1, 6)
        Me.tlpMain.Controls.Add(Me.btnContinue, 0, 2)
        Me.tlpMain.Controls.Add(Me.btnEnterPass, 0, 6)
        Me.tlpMain.Controls.Add(Me.lblPurchaseInfo, 1, 5)
        Me.tlpMain.Controls.Add(Me.lblContinue, 1, 2)
        Me.tlpMain.Controls.Add(Me.lblCancel, 1, 3)
        Me.tlpMain.Controls.Add(Me.btnPurchaseInfo, 0, 5)
        Me.tlpMain.Controls.Add(Me.btnCancel, 0, 3)
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.Padding = New System.Windows.Forms.Padding(6)
        Me.tlpMain.RowCount = 7
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpMain.Size = New System.Drawing.Size(661, 248)
        Me.tlpMain.TabIndex = 0
        '
        'tmrDongleCheck
        '
        Me.tmrDongleCheck.Interval = 1000
        '
        'FeatureNotPurchased
        '
        Me.AcceptButton = Me.btnContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(667, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeatureNotPurchased"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FeatureNotPurchased"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPurchaseInfo As System.Windows.Forms.Button
    Friend WithEvents btnEnterPass As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblContinue As System.Windows.Forms.Label
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseInfo As System.Windows.Forms.Label
    Friend WithEvents lblEnterPass As System.Windows.Forms.Label
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tmrDongleCheck As System.Windows.Forms.Timer
End Class
End Namespace
