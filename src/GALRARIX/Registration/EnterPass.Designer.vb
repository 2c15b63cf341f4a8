Namespace GALRARIX.Registration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterPass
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
        Me.txtPasswordValue = New System.Windows.Forms.MaskedTextBox
        Me.cmdRegister = New System.Windows.Forms.Button
        Me.lblPasswordLabel = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.tmrProcessing = New System.Windows.Forms.Timer(Me.components)
        Me.lblProcessing = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtPasswordValue
        '
        Me.txtPasswordValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPasswordValue.Location = New System.Drawing.Point(166, 60)
        Me.txtPasswordValue.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPasswordValue.Mask = ">AAAA-AAAA-AAAA-AAAA"
        Me.txtPasswordValue.Name = "txtPasswordValue"
        Me.txtPasswordValue.Size = New System.Drawing.Size(240, 22)
        Me.txtPasswordValue.TabIndex = 2
        Me.txtPasswordValue.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdRegister
        '
        Me.cmdRegister.Enabled = False
        Me.cmdRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegister.Location = New System.Drawing.Point(414, 57)
        Me.cmdRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(104, 25)
        Me.cmdRegister.TabIndex = 3
        Me.cmdRegister.Text = "&Register"
        Me.cmdRegister.UseVisualStyleBackColor = True
        '
        'lblPasswordLabel
        '
        Me.lblPasswordLabel.AutoSize = True
        Me.lblPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordLabel.Location = New System.Drawing.Point(13, 63)
        Me.lblPasswordLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPasswordLabel.Name = "lblPasswordLabel"
        Me.lblPasswordLabel.Size = New System.Drawing.Size(145, 16)
        Me.lblPasswordLabel.TabIndex = 1
        Me.lblPasswordLabel.Text = "Registration password:"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(12, 9)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(477, 40)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Once you have received your registration password from us, enter it below to regi" & _
            "ster this program on this computer."
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(215, 99)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'tmrProcessing
        '
        Me.tmrProcessing.Interval = 500
        '
        'lblProcessing
        '
        Me.lblProcessing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProcessing.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessing.Location = New System.Drawing.Point(12, 9)
        Me.lblProcessing.Name = "lblProcessing"
        Me.lblProcessing.Size = New System.Drawing.Size(507, 123)
        Me.lblProcessing.TabIndex = 5
        Me.lblProcessing.Text = "Processing"
        Me.lblProcessing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProcessing.Visible = False
        '
        'EnterPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 141)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.txtPasswordValue)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.lblPasswordLabel)
        Me.Controls.Add(Me.lblProcessing)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EnterPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EnterPass"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPasswordValue As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents lblPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents tmrProcessing As System.Windows.Forms.Timer
    Friend WithEvents lblProcessing As System.Windows.Forms.Label
End Class
End Namespace
