Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Namespace GALRARIX.Common
  <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShapeList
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
    Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Me.shpPlaceholder = New Microsoft.VisualBasic.PowerPacks.RectangleShape
    Me.SuspendLayout()
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpPlaceholder})
    Me.ShapeContainer1.Size = New System.Drawing.Size(126, 93)
    Me.ShapeContainer1.TabIndex = 0
    Me.ShapeContainer1.TabStop = False
    '
    'shpPlaceholder
    '
    Me.shpPlaceholder.BackColor = System.Drawing.SystemColors.Control
    Me.shpPlaceholder.BorderStyle = System.Drawing.Drawing2D.DashStyle.Custom
    Me.shpPlaceholder.FillColor = System.Drawing.Color.Red
    Me.shpPlaceholder.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
    Me.shpPlaceholder.Location = New System.Drawing.Point(10, 10)
    Me.shpPlaceholder.Name = "shpPlaceholder"
    Me.shpPlaceholder.SelectionColor = System.Drawing.Color.Transparent
    Me.shpPlaceholder.Size = New System.Drawing.Size(20, 20)
    Me.shpPlaceholder.Visible = False
    '
    'ShapeList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.ShapeContainer1)
    Me.DoubleBuffered = True
    Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Name = "ShapeList"
    Me.Size = New System.Drawing.Size(126, 93)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
   Friend WithEvents shpPlaceholder As Microsoft.VisualBasic.PowerPacks.RectangleShape

End Class
End Namespace
