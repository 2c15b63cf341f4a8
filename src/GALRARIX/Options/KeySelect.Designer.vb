Namespace GALRARIX.Options
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeySelect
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
        Me.components = New System.ComponentModel.Container
        Me.lblKey = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.btnRemoveKey = New System.Windows.Forms.Button
        Me.ttText = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblKey
        '
        Me.lblKey.BackColor = System.Drawing.SystemColors.Window
        Me.lblKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKey.Location = New System.Drawing.Point(132, 0)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(100, 20)
        Me.lblKey.TabIndex = 1
        Me.lblKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(45, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Label1"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRemoveKey
        '
        Me.btnRemoveKey.Image = Global.My.Resources.Resources.action_Cancel_16xMD
        Me.btnRemoveKey.Location = New System.Drawing.Point(238, 0)
        Me.btnRemoveKey.Name = "btnRemoveKey"
        Me.btnRemoveKey.Size = New System.Drawing.Size(20, 20)
        Me.btnRemoveKey.TabIndex = 3
        Me.ttText.SetToolTip(Me.btnRemoveKey, "Remove Key")
        Me.btnRemoveKey.UseVisualStyleBackColor = True
        '
        'txtKey
        '
        Me.txtKey.AcceptsReturn = True
        Me.txtKey.Location = New System.Drawing.Point(51, 7)
        Me.txtKey.Multiline = True
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(39, 20)
        Me.txtKey.TabIndex = 2
        '
        'KeySelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.btnRemoveKey)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblKey)
        Me.Name = "KeySelect"
        Me.Size = New System.Drawing.Size(273, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnRemoveKey As System.Windows.Forms.Button
    Friend WithEvents ttText As System.Windows.Forms.ToolTip
    Friend WithEvents txtKey As System.Windows.Forms.TextBox

End Class
End Namespace
