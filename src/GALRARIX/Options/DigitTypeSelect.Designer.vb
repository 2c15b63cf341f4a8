Namespace GALRARIX.Options
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DigitTypeSelect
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
        Me.lblName = New System.Windows.Forms.Label
        Me.cboSetting = New System.Windows.Forms.ComboBox
        Me.ledPreview = New GALRARIX.LED.LEDNumber
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(3, 3)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(67, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Digit style:"
        '
        'cboSetting
        '
        Me.cboSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSetting.FormattingEnabled = True
        Me.cboSetting.Items.AddRange(New Object() {"Segments", "Dots", "Segments (thicker)"})
        Me.cboSetting.Location = New System.Drawing.Point(6, 19)
        Me.cboSetting.Name = "cboSetting"
        Me.cboSetting.Size = New System.Drawing.Size(125, 21)
        Me.cboSetting.TabIndex = 1
        '
        'ledPreview
        '
        Me.ledPreview.BackColor = System.Drawing.Color.Black
        Me.ledPreview.DigitType = GALRARIX.LED.LEDTypeEnum.Segments
        Me.ledPreview.FontSize = 45
        Me.ledPreview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ledPreview.Location = New System.Drawing.Point(137, 0)
        Me.ledPreview.MaxValue = 9
        Me.ledPreview.Name = "ledPreview"
        Me.ledPreview.PaddingHoriz = 5
        Me.ledPreview.PaddingVertical = 5
        Me.ledPreview.Size = New System.Drawing.Size(35, 55)
        Me.ledPreview.Spacing = 10
        Me.ledPreview.TabIndex = 2
        Me.ledPreview.TabStop = False
        Me.ledPreview.Text = "8"
        '
        'DigitTypeSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ledPreview)
        Me.Controls.Add(Me.cboSetting)
        Me.Controls.Add(Me.lblName)
        Me.Name = "DigitTypeSelect"
        Me.Size = New System.Drawing.Size(200, 68)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboSetting As System.Windows.Forms.ComboBox
    Friend WithEvents ledPreview As LED.LEDNumber

End Class
End Namespace
