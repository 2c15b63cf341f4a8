Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreboard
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScoreboard))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.tmrClocks = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReg = New System.Windows.Forms.Timer(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblChars = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCreatedBy = New System.Windows.Forms.Label()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlHipBidAsk = New System.Windows.Forms.Panel()
        Me.tlpHipBidAsk = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAsk = New System.Windows.Forms.Label()
        Me.lblAskLabel = New System.Windows.Forms.Label()
        Me.lblSold = New System.Windows.Forms.Label()
        Me.lblBidLabel = New System.Windows.Forms.Label()
        Me.lblBid = New System.Windows.Forms.Label()
        Me.lblLot = New System.Windows.Forms.Label()
        Me.lblLotLabel = New System.Windows.Forms.Label()
        Me.tlpMain.SuspendLayout()
        Me.pnlHipBidAsk.SuspendLayout()
        Me.tlpHipBidAsk.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 35.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(946, 86)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "World Championship Quarter Horse Show"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.UseMnemonic = False
        '
        'tmrClocks
        '
        Me.tmrClocks.Enabled = True
        Me.tmrClocks.Interval = 50
        '
        'tmrReg
        '
        Me.tmrReg.Interval = 240000
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(3, 473)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(946, 59)
        Me.lblDescription.TabIndex = 18
        Me.lblDescription.Text = "This is the free form text area that allows for a detailed description of the ite" & _
            "m at auction."
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDescription.UseMnemonic = False
        '
        'lblChars
        '
        Me.lblChars.AutoSize = True
        Me.lblChars.BackColor = System.Drawing.Color.Transparent
        Me.lblChars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChars.ForeColor = System.Drawing.Color.White
        Me.lblChars.Location = New System.Drawing.Point(3, 387)
        Me.lblChars.Name = "lblChars"
        Me.lblChars.Size = New System.Drawing.Size(946, 86)
        Me.lblChars.TabIndex = 25
        Me.lblChars.Text = "NOT PREGNANT      CRIBBER"
        Me.lblChars.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblChars.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(597, 358)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 52)
        Me.Label7.TabIndex = 26
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCreatedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedBy.ForeColor = System.Drawing.Color.White
        Me.lblCreatedBy.Location = New System.Drawing.Point(3, 373)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(946, 14)
        Me.lblCreatedBy.TabIndex = 29
        Me.lblCreatedBy.Text = "www.vendor.example"
        Me.lblCreatedBy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpMain
        '
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.pnlHipBidAsk, 0, 1)
        Me.tlpMain.Controls.Add(Me.lblTitle, 0, 0)
        Me.tlpMain.Controls.Add(Me.lblCreatedBy, 0, 2)
        Me.tlpMain.Controls.Add(Me.lblDescription, 0, 4)
        Me.tlpMain.Controls.Add(Me.lblChars, 0, 3)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.22571!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.08571!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 2.64572!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.22571!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.81715!))
        Me.tlpMain.Size = New System.Drawing.Size(952, 532)
        Me.tlpMain.TabIndex = 30
        '
        'pnlHipBidAsk
        '
        Me.pnlHipBidAsk.Controls.Add(Me.tlpHipBidAsk)
        Me.pnlHipBidAsk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHipBidAsk.Location = New System.Drawing.Point(3, 89)
        Me.pnlHipBidAsk.Name = "pnlHipBidAsk"
        Me.pnlHipBidAsk.Size = New System.Drawing.Size(946, 281)
        Me.pnlHipBidAsk.TabIndex = 31
        '
        'tlpHipBidAsk
        '
        Me.tlpHipBidAsk.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tlpHipBidAsk.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpHipBidAsk.ColumnCount = 3
        Me.tlpHipBidAsk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.tlpHipBidAsk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.0!))
        Me.tlpHipBidAsk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.0!))
        Me.tlpHipBidAsk.Controls.Add(Me.lblAsk, 1, 2)
        Me.tlpHipBidAsk.Controls.Add(Me.lblAskLabel, 0, 2)
        Me.tlpHipBidAsk.Controls.Add(Me.lblSold, 2, 1)
        Me.tlpHipBidAsk.Controls.Add(Me.lblBidLabel, 0, 1)
        Me.tlpHipBidAsk.Controls.Add(Me.lblBid, 1, 1)
        Me.tlpHipBidAsk.Controls.Add(Me.lblLot, 1, 0)
        Me.tlpHipBidAsk.Controls.Add(Me.lblLotLabel, 0, 0)
        Me.tlpHipBidAsk.Location = New System.Drawing.Point(100, 0)
        Me.tlpHipBidAsk.Name = "tlpHipBidAsk"
        Me.tlpHipBidAsk.RowCount = 3
        Me.tlpHipBidAsk.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpHipBidAsk.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.tlpHipBidAsk.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.5!))
        Me.tlpHipBidAsk.Size = New System.Drawing.Size(774, 267)
        Me.tlpHipBidAsk.TabIndex = 34
        '
        'lblAsk
        '
        Me.lblAsk.AutoSize = True
        Me.lblAsk.BackColor = System.Drawing.Color.Black
        Me.lblAsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAsk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAsk.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsk.ForeColor = System.Drawing.Color.Orange
        Me.lblAsk.Location = New System.Drawing.Point(126, 166)
        Me.lblAsk.Name = "lblAsk"
        Me.lblAsk.Size = New System.Drawing.Size(435, 101)
        Me.lblAsk.TabIndex = 24
        Me.lblAsk.Text = "$99,999,999"
        Me.lblAsk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAskLabel
        '
        Me.lblAskLabel.AutoSize = True
        Me.lblAskLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblAskLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAskLabel.ForeColor = System.Drawing.Color.White
        Me.lblAskLabel.Location = New System.Drawing.Point(3, 166)
        Me.lblAskLabel.Name = "lblAskLabel"
        Me.lblAskLabel.Size = New System.Drawing.Size(117, 101)
        Me.lblAskLabel.TabIndex = 23
        Me.lblAskLabel.Text = "ASK:"
        Me.lblAskLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAskLabel.UseMnemonic = False
        '
        'lblSold
        '
        Me.lblSold.AutoSize = True
        Me.lblSold.BackColor = System.Drawing.Color.Black
        Me.lblSold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSold.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSold.ForeColor = System.Drawing.Color.Red
        Me.lblSold.Location = New System.Drawing.Point(567, 66)
        Me.lblSold.Name = "lblSold"
        Me.lblSold.Size = New System.Drawing.Size(204, 100)
        Me.lblSold.TabIndex = 27
        Me.lblSold.Text = "SOLD"
        Me.lblSold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBidLabel
        '
        Me.lblBidLabel.AutoSize = True
        Me.lblBidLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblBidLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBidLabel.ForeColor = System.Drawing.Color.White
        Me.lblBidLabel.Location = New System.Drawing.Point(3, 66)
        Me.lblBidLabel.Name = "lblBidLabel"
        Me.lblBidLabel.Size = New System.Drawing.Size(117, 100)
        Me.lblBidLabel.TabIndex = 21
        Me.lblBidLabel.Text = "BID:"
        Me.lblBidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBidLabel.UseMnemonic = False
        '
        'lblBid
        '
        Me.lblBid.AutoSize = True
        Me.lblBid.BackColor = System.Drawing.Color.Black
        Me.lblBid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBid.ForeColor = System.Drawing.Color.Green
        Me.lblBid.Location = New System.Drawing.Point(126, 66)
        Me.lblBid.Name = "lblBid"
        Me.lblBid.Size = New System.Drawing.Size(435, 100)
        Me.lblBid.TabIndex = 22
        Me.lblBid.Text = "$99,999,999"
        Me.lblBid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLot
        '
        Me.lblLot.AutoSize = True
        Me.lblLot.BackColor = System.Drawing.Color.Black
        Me.lblLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 45.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLot.ForeColor = System.Drawing.Color.White
        Me.lblLot.Location = New System.Drawing.Point(126, 0)
        Me.lblLot.Name = "lblLot"
        Me.lblLot.Size = New System.Drawing.Size(435, 66)
        Me.lblLot.TabIndex = 20
        Me.lblLot.Text = "1234 AB"
        Me.lblLot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLot.UseMnemonic = False
        '
        'lblLotLabel
        '
        Me.lblLotLabel.AutoSize = True
        Me.lblLotLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblLotLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLotLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotLabel.ForeColor = System.Drawing.Color.White
        Me.lblLotLabel.Location = New System.Drawing.Point(3, 0)
        Me.lblLotLabel.Name = "lblLotLabel"
        Me.lblLotLabel.Size = New System.Drawing.Size(117, 66)
        Me.lblLotLabel.TabIndex = 19
        Me.lblLotLabel.Text = "HIP:"
        Me.lblLotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLotLabel.UseMnemonic = False
        '
        'frmScoreboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.Label7)
        Me.Cursor = System.Windows.Forms.Cursors.Cross
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmScoreboard"
        Me.Text = "Display - Auction Tote Board"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.pnlHipBidAsk.ResumeLayout(False)
        Me.tlpHipBidAsk.ResumeLayout(False)
        Me.tlpHipBidAsk.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tmrClocks As System.Windows.Forms.Timer
    Friend WithEvents tmrReg As System.Windows.Forms.Timer
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblChars As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlHipBidAsk As System.Windows.Forms.Panel
    Friend WithEvents tlpHipBidAsk As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAsk As System.Windows.Forms.Label
    Friend WithEvents lblAskLabel As System.Windows.Forms.Label
    Friend WithEvents lblSold As System.Windows.Forms.Label
    Friend WithEvents lblBidLabel As System.Windows.Forms.Label
    Friend WithEvents lblBid As System.Windows.Forms.Label
    Friend WithEvents lblLot As System.Windows.Forms.Label
    Friend WithEvents lblLotLabel As System.Windows.Forms.Label
End Class
End Namespace
