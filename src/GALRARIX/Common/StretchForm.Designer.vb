Namespace GALRARIX.Common

  <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
  Partial Class StretchForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
        If disposing Then
          If Not (components Is Nothing) Then
            components.Dispose()
          End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.pnlStretch = New System.Windows.Forms.Panel()
      Me.SuspendLayout()
      '
      'pnlStretch
      '
      Me.pnlStretch.BackColor = System.Drawing.SystemColors.Control
      Me.pnlStretch.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlStretch.Location = New System.Drawing.Point(0, 0)
      Me.pnlStretch.Name = "pnlStretch"
      Me.pnlStretch.Size = New System.Drawing.Size(584, 342)
      Me.pnlStretch.TabIndex = 0
      '
      'StretchForm
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
      Me.ClientSize = New System.Drawing.Size(584, 342)
      Me.Controls.Add(Me.pnlStretch)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
      Me.KeyPreview = True
      Me.Name = "StretchForm"
      Me.Text = "StretchForm"
      Me.ResumeLayout(False)

    End Sub

    Protected WithEvents pnlStretch As System.Windows.Forms.Panel

  End Class

End Namespace
