Namespace GALRARIX.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiamondField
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
        Me.ds1 = New GALRARIX.Common.DiamondShape
        Me.ds2 = New GALRARIX.Common.DiamondShape
        Me.ds3 = New GALRARIX.Common.DiamondShape
        Me.SuspendLayout()
        '
        'ds1
        '
        Me.ds1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ds1.ForeColor = System.Drawing.SystemColors.Control
        Me.ds1.Location = New System.Drawing.Point(64, 32)
        Me.ds1.Name = "ds1"
        Me.ds1.Size = New System.Drawing.Size(50, 50)
        Me.ds1.TabIndex = 0
        '
        'ds2
        '
        Me.ds2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ds2.ForeColor = System.Drawing.SystemColors.Control
        Me.ds2.Location = New System.Drawing.Point(10, 32)
        Me.ds2.Name = "ds2"
        Me.ds2.Size = New System.Drawing.Size(50, 50)
        Me.ds2.TabIndex = 1
        '
        'ds3
        '
        Me.ds3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ds3.ForeColor = System.Drawing.SystemColors.Control
        Me.ds3.Location = New System.Drawing.Point(38, 4)
        Me.ds3.Name = "ds3"
        Me.ds3.Size = New System.Drawing.Size(50, 50)
        Me.ds3.TabIndex = 2
        '
        'DiamondField
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ds3)
        Me.Controls.Add(Me.ds2)
        Me.Controls.Add(Me.ds1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Name = "DiamondField"
        Me.Size = New System.Drawing.Size(126, 93)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ds1 As DiamondShape
    Friend WithEvents ds2 As DiamondShape
    Friend WithEvents ds3 As DiamondShape

End Class
End Namespace
