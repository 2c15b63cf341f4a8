Namespace GALRARIX.Options
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeSelect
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
        Me.nudHours = New System.Windows.Forms.NumericUpDown
        Me.nudMinutes = New System.Windows.Forms.NumericUpDown
        Me.nudSeconds = New System.Windows.Forms.NumericUpDown
        Me.lblColonHM = New System.Windows.Forms.Label
        Me.lblColonMS = New System.Windows.Forms.Label
        CType(Me.nudHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(0, 2)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(45, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Label1"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudHours
        '
        Me.nudHours.Location = New System.Drawing.Point(71, 0)
        Me.nudHours.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudHours.Name = "nudHours"
        Me.nudHours.Size = New System.Drawing.Size(40, 20)
        Me.nudHours.TabIndex = 1
        Me.nudHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudHours.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudMinutes
        '
        Me.nudMinutes.Location = New System.Drawing.Point(128, 0)
        Me.nudMinutes.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudMinutes.Name = "nudMinutes"
        Me.nudMinutes.Size = New System.Drawing.Size(40, 20)
        Me.nudMinutes.TabIndex = 3
        Me.nudMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSeconds
        '
        Me.nudSeconds.Location = New System.Drawing.Point(183, 0)
        Me.nudSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudSeconds.Name = "nudSeconds"
        Me.nudSeconds.Size = New System.Drawing.Size(40, 20)
        Me.nudSeconds.TabIndex = 5
        Me.nudSeconds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblColonHM
        '
        Me.lblColonHM.AutoSize = True
        Me.lblColonHM.Location = New System.Drawing.Point(115, 2)
        Me.lblColonHM.Name = "lblColonHM"
        Me.lblColonHM.Size = New System.Drawing.Size(10, 13)
        Me.lblColonHM.TabIndex = 2
        Me.lblColonHM.Text = ":"
        '
        'lblColonMS
        '
        Me.lblColonMS.AutoSize = True
        Me.lblColonMS.Location = New System.Drawing.Point(171, 2)
        Me.lblColonMS.Name = "lblColonMS"
        Me.lblColonMS.Size = New System.Drawing.Size(10, 13)
        Me.lblColonMS.TabIndex = 4
        Me.lblColonMS.Text = ":"
        '
        'TimeSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblColonMS)
        Me.Controls.Add(Me.lblColonHM)
        Me.Controls.Add(Me.nudSeconds)
        Me.Controls.Add(Me.nudMinutes)
        Me.Controls.Add(Me.nudHours)
        Me.Controls.Add(Me.lblName)
        Me.Name = "TimeSelect"
        Me.Size = New System.Drawing.Size(235, 27)
        CType(Me.nudHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents nudHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColonHM As System.Windows.Forms.Label
    Friend WithEvents lblColonMS As System.Windows.Forms.Label

End Class
End Namespace
