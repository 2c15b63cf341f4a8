Namespace GALRARIX.Registration
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegInfo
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
        Me.tlpLayout = New System.Windows.Forms.TableLayoutPanel
        Me.lblRegisterNow = New System.Windows.Forms.LinkLabel
        Me.fraRegInfo = New System.Windows.Forms.GroupBox
        Me.tlpRegInfo = New System.Windows.Forms.TableLayoutPanel
        Me.lblRegisterAtValue = New System.Windows.Forms.LinkLabel
        Me.lblVersionLabel = New System.Windows.Forms.Label
        Me.lblVersionValue = New System.Windows.Forms.Label
        Me.lblSerialNumberLabel = New System.Windows.Forms.Label
        Me.lblRegisterAtLabel = New System.Windows.Forms.Label
        Me.lblSerialNumberValue = New System.Windows.Forms.LinkLabel
        Me.lblProgramNameLabel = New System.Windows.Forms.Label
        Me.lblProgramNameValue = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tlpLayout.SuspendLayout()
        Me.fraRegInfo.SuspendLayout()
        Me.tlpRegInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpLayout
        '
        Me.tlpLayout.AutoSize = True
        Me.tlpLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpLayout.ColumnCount = 1
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpLayout.Controls.Add(Me.lblRegisterNow, 0, 2)
        Me.tlpLayout.Controls.Add(Me.fraRegInfo, 0, 4)
        Me.tlpLayout.Controls.Add(Me.lblMessage, 0, 0)
        Me.tlpLayout.Controls.Add(Me.cmdClose, 0, 6)
        Me.tlpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLayout.Location = New System.Drawing.Point(0, 0)
        Me.tlpLayout.Name = "tlpLayout"
        Me.tlpLayout.Padding = New System.Windows.Forms.Padding(12)
        Me.tlpLayout.RowCount = 7
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpLayout.Size = New System.Drawing.Size(594, 449)
        Me.tlpLayout.TabIndex = 0
        '
        'lblRegisterNow
        '
        Me.lblRegisterNow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegisterNow.AutoSize = True
        Me.lblRegisterNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterNow.LinkArea = New System.Windows.Forms.LinkArea(0, 43)
        Me.lblRegisterNow.Location = New System.Drawing.Point(15, 108)
        Me.lblRegisterNow.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.lblRegisterNow.MaximumSize = New System.Drawing.Size(562, 1000)
        Me.lblRegisterNow.Name = "lblRegisterNow"
        Me.lblRegisterNow.Size = New System.Drawing.Size(562, 16)
        Me.lblRegisterNow.TabIndex = 12
        Me.lblRegisterNow.TabStop = True
        Me.lblRegisterNow.Text = "Click here to purchase this program online."
        '
        'fraRegInfo
        '
        Me.fraRegInfo.AutoSize = True
        Me.fraRegInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraRegInfo.Controls.Add(Me.tlpRegInfo)
        Me.fraRegInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraRegInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraRegInfo.Location = New System.Drawing.Point(15, 143)
        Me.fraRegInfo.Name = "fraRegInfo"
        Me.fraRegInfo.Size = New System.Drawing.Size(564, 119)
        Me.fraRegInfo.TabIndex = 2
        Me.fraRegInfo.TabStop = False
        Me.fraRegInfo.Text = "Purchase Information"
        '
        'tlpRegInfo
        '
        Me.tlpRegInfo.AutoSize = True
        Me.tlpRegInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpRegInfo.ColumnCount = 2
        Me.tlpRegInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpRegInfo.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpRegInfo.Controls.Add(Me.lblRegisterAtValue, 1, 3)
        Me.tlpRegInfo.Controls.Add(Me.lblVersionLabel, 0, 1)
        Me.tlpRegInfo.Controls.Add(Me.lblVersionValue, 1, 1)
        Me.tlpRegInfo.Controls.Add(Me.lblSerialNumberLabel, 0, 2)
        Me.tlpRegInfo.Controls.Add(Me.lblRegisterAtLabel, 0, 3)
        Me.tlpRegInfo.Controls.Add(Me.lblSerialNumberValue, 1, 2)
        Me.tlpRegInfo.Controls.Add(Me.lblProgramNameLabel, 0, 0)
        Me.tlpRegInfo.Controls.Add(Me.lblProgramNameValue, 1, 0)
        Me.tlpRegInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRegInfo.Location = New System.Drawing.Point(3, 18)
        Me.tlpRegInfo.Name = "tlpRegInfo"
        Me.tlpRegInfo.Padding = New System.Windows.Forms.Padding(15, 5, 0, 5)
        Me.tlpRegInfo.RowCount = 4
        Me.tlpRegInfo.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpRegInfo.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpRegInfo.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpRegInfo.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.tlpRegInfo.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpRegInfo.Size = New System.Drawing.Size(558, 98)
        Me.tlpRegInfo.TabIndex = 0
        '
        'lblRegisterAtValue
        '
        Me.lblRegisterAtValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegisterAtValue.AutoSize = True
        Me.lblRegisterAtValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterAtValue.Location = New System.Drawing.Point(124, 74)
        Me.lblRegisterAtValue.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRegisterAtValue.MaximumSize = New System.Drawing.Size(431, 1000)
        Me.lblRegisterAtValue.Name = "lblRegisterAtValue"
        Me.lblRegisterAtValue.Size = New System.Drawing.Size(431, 16)
        Me.lblRegisterAtValue.TabIndex = 7
        Me.lblRegisterAtValue.TabStop = True
        Me.lblRegisterAtValue.Text = "Link"
        '
        'lblVersionLabel
        '
        Me.lblVersionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersionLabel.AutoSize = True
        Me.lblVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionLabel.Location = New System.Drawing.Point(18, 30)
        Me.lblVersionLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVersionLabel.Name = "lblVersionLabel"
        Me.lblVersionLabel.Size = New System.Drawing.Size(100, 16)
        Me.lblVersionLabel.TabIndex = 2
        Me.lblVersionLabel.Text = "Version:"
        '
        'lblVersionValue
        '
        Me.lblVersionValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersionValue.AutoSize = True
        Me.lblVersionValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionValue.Location = New System.Drawing.Point(124, 30)
        Me.lblVersionValue.Margin = New System.Windows.Forms.Padding(3)
        Me.lblVersionValue.MaximumSize = New System.Drawing.Size(431, 1000)
        Me.lblVersionValue.Name = "lblVersionValue"
        Me.lblVersionValue.Size = New System.Drawing.Size(431, 16)
        Me.lblVersionValue.TabIndex = 3
        Me.lblVersionValue.Text = "1.2.3"
        '
        'lblSerialNumberLabel
        '
        Me.lblSerialNumberLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSerialNumberLabel.AutoSize = True
        Me.lblSerialNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumberLabel.Location = New System.Drawing.Point(18, 52)
        Me.lblSerialNumberLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSerialNumberLabel.Name = "lblSerialNumberLabel"
        Me.lblSerialNumberLabel.Size = New System.Drawing.Size(100, 16)
        Me.lblSerialNumberLabel.TabIndex = 4
        Me.lblSerialNumberLabel.Text = "Serial number:"
        '
        'lblRegisterAtLabel
        '
        Me.lblRegisterAtLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegisterAtLabel.AutoSize = True
        Me.lblRegisterAtLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterAtLabel.Location = New System.Drawing.Point(18, 74)
        Me.lblRegisterAtLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.lblRegisterAtLabel.Name = "lblRegisterAtLabel"
        Me.lblRegisterAtLabel.Size = New System.Drawing.Size(100, 16)
        Me.lblRegisterAtLabel.TabIndex = 6
        Me.lblRegisterAtLabel.Text = "Purchase at:"
        '
        'lblSerialNumberValue
        '
        Me.lblSerialNumberValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSerialNumberValue.AutoSize = True
        Me.lblSerialNumberValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumberValue.Location = New System.Drawing.Point(124, 52)
        Me.lblSerialNumberValue.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSerialNumberValue.MaximumSize = New System.Drawing.Size(431, 1000)
        Me.lblSerialNumberValue.Name = "lblSerialNumberValue"
        Me.lblSerialNumberValue.Size = New System.Drawing.Size(431, 16)
        Me.lblSerialNumberValue.TabIndex = 5
        Me.lblSerialNumberValue.TabStop = True
        Me.lblSerialNumberValue.Text = "12345"
        '
        'lblProgramNameLabel
        '
        Me.lblProgramNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgramNameLabel.AutoSize = True
        Me.lblProgramNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramNameLabel.Location = New System.Drawing.Point(18, 8)
        Me.lblProgramNameLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.lblProgramNameLabel.Name = "lblProgramNameLabel"
        Me.lblProgramNameLabel.Size = New System.Drawing.Size(100, 16)
        Me.lblProgramNameLabel.TabIndex = 0
        Me.lblProgramNameLabel.Text = "Program name:"
        '
        'lblProgramNameValue
        '
        Me.lblProgramNameValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgramNameValue.AutoSize = True
        Me.lblProgramNameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgramNameValue.Location = New System.Drawing.Point(124, 8)
        Me.lblProgramNameValue.Margin = New System.Windows.Forms.Padding(3)
        Me.lblProgramNameValue.MaximumSize = New System.Drawing.Size(431, 1000)
        Me.lblProgramNameValue.Name = "lblProgramNameValue"
        Me.lblProgramNameValue.Size = New System.Drawing.Size(431, 16)
        Me.lblProgramNameValue.TabIndex = 1
        Me.lblProgramNameValue.Text = "Test Program"
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(16, 12)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.MaximumSize = New System.Drawing.Size(562, 1000)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(562, 80)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "b" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "c" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "d" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "e"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(247, 343)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 25)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'RegInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(594, 449)
        Me.Controls.Add(Me.tlpLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(600, 1000)
        Me.MinimizeBox = False
        Me.Name = "RegInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RegInfo"
        Me.tlpLayout.ResumeLayout(False)
        Me.tlpLayout.PerformLayout()
        Me.fraRegInfo.ResumeLayout(False)
        Me.fraRegInfo.PerformLayout()
        Me.tlpRegInfo.ResumeLayout(False)
        Me.tlpRegInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlpLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents fraRegInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblSerialNumberValue As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegisterAtValue As System.Windows.Forms.LinkLabel
    Friend WithEvents lblVersionValue As System.Windows.Forms.Label
    Friend WithEvents lblVersionLabel As System.Windows.Forms.Label
    Friend WithEvents lblProgramNameLabel As System.Windows.Forms.Label
    Friend WithEvents tlpRegInfo As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblProgramNameValue As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents lblRegisterAtLabel As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblRegisterNow As System.Windows.Forms.LinkLabel
End Class
End Namespace
