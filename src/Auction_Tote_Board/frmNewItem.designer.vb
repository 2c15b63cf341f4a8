Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewItem))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtLotText = New System.Windows.Forms.TextBox()
        Me.txtLot = New System.Windows.Forms.TextBox()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.clbChars = New System.Windows.Forms.CheckedListBox()
        Me.btnEditChars = New System.Windows.Forms.Button()
        Me.tlpChooseCharList = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEditAuctionTypes = New System.Windows.Forms.Button()
        Me.cmbAuctionType = New System.Windows.Forms.ComboBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblCharacteristics = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpChooseCharList.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(244, 3)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "Done"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Padding = New System.Windows.Forms.Padding(15)
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(358, 414)
        Me.TableLayoutPanel4.TabIndex = 16
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLotText, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLot, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPrice, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrice, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDescription, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCharacteristics, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(18, 18)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(322, 343)
        Me.TableLayoutPanel1.TabIndex = 19
        '
        'txtLotText
        '
        Me.txtLotText.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtLotText.Location = New System.Drawing.Point(4, 3)
        Me.txtLotText.MaxLength = 10
        Me.txtLotText.Name = "txtLotText"
        Me.txtLotText.Size = New System.Drawing.Size(91, 20)
        Me.txtLotText.TabIndex = 0
        Me.txtLotText.Text = "HIP"
        Me.txtLotText.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(101, 3)
        Me.txtLot.MaxLength = 20
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(215, 20)
        Me.txtLot.TabIndex = 1
        Me.txtLot.Text = "1234 AB"
        '
        'lblPrice
        '
        Me.lblPrice.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblPrice.Location = New System.Drawing.Point(3, 32)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(92, 13)
        Me.lblPrice.TabIndex = 2
        Me.lblPrice.Text = "Start Price:"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(101, 29)
        Me.txtPrice.MaxLength = 8
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(215, 20)
        Me.txtPrice.TabIndex = 2
        Me.txtPrice.Text = "99999999"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 237)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(63, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.clbChars, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnEditChars, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.tlpChooseCharList, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(101, 55)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(218, 179)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'clbChars
        '
        Me.clbChars.CheckOnClick = True
        Me.clbChars.FormattingEnabled = True
        Me.clbChars.Location = New System.Drawing.Point(3, 38)
        Me.clbChars.Name = "clbChars"
        Me.clbChars.Size = New System.Drawing.Size(210, 109)
        Me.clbChars.TabIndex = 5
        '
        'btnEditChars
        '
        Me.btnEditChars.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditChars.Location = New System.Drawing.Point(101, 153)
        Me.btnEditChars.Name = "btnEditChars"
        Me.btnEditChars.Size = New System.Drawing.Size(114, 23)
        Me.btnEditChars.TabIndex = 6
        Me.btnEditChars.Text = "Edit Characteristics"
        Me.btnEditChars.UseVisualStyleBackColor = True
        '
        'tlpChooseCharList
        '
        Me.tlpChooseCharList.AutoSize = True
        Me.tlpChooseCharList.ColumnCount = 2
        Me.tlpChooseCharList.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpChooseCharList.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tlpChooseCharList.Controls.Add(Me.btnEditAuctionTypes, 1, 0)
        Me.tlpChooseCharList.Controls.Add(Me.cmbAuctionType, 0, 0)
        Me.tlpChooseCharList.Location = New System.Drawing.Point(3, 3)
        Me.tlpChooseCharList.Name = "tlpChooseCharList"
        Me.tlpChooseCharList.RowCount = 1
        Me.tlpChooseCharList.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpChooseCharList.Size = New System.Drawing.Size(212, 29)
        Me.tlpChooseCharList.TabIndex = 20
        '
        'btnEditAuctionTypes
        '
        Me.btnEditAuctionTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditAuctionTypes.Location = New System.Drawing.Point(149, 3)
        Me.btnEditAuctionTypes.Name = "btnEditAuctionTypes"
        Me.btnEditAuctionTypes.Size = New System.Drawing.Size(60, 23)
        Me.btnEditAuctionTypes.TabIndex = 4
        Me.btnEditAuctionTypes.Text = "Edit List"
        Me.btnEditAuctionTypes.UseVisualStyleBackColor = True
        '
        'cmbAuctionType
        '
        Me.cmbAuctionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuctionType.FormattingEnabled = True
        Me.cmbAuctionType.Location = New System.Drawing.Point(3, 3)
        Me.cmbAuctionType.Name = "cmbAuctionType"
        Me.cmbAuctionType.Size = New System.Drawing.Size(140, 21)
        Me.cmbAuctionType.TabIndex = 3
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(101, 240)
        Me.txtDescription.MaxLength = 100
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(215, 100)
        Me.txtDescription.TabIndex = 7
        '
        'lblCharacteristics
        '
        Me.lblCharacteristics.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCharacteristics.AutoSize = True
        Me.lblCharacteristics.Location = New System.Drawing.Point(16, 52)
        Me.lblCharacteristics.Name = "lblCharacteristics"
        Me.lblCharacteristics.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.lblCharacteristics.Size = New System.Drawing.Size(79, 22)
        Me.lblCharacteristics.TabIndex = 15
        Me.lblCharacteristics.Text = "Characteristics:"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnCancel, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btnOk, 1, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(18, 367)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(322, 29)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'frmNewItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(428, 467)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Item - Auction Tote Board"
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tlpChooseCharList.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtLotText As System.Windows.Forms.TextBox
    Friend WithEvents txtLot As System.Windows.Forms.TextBox
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents clbChars As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnEditChars As System.Windows.Forms.Button
    Friend WithEvents tlpChooseCharList As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnEditAuctionTypes As System.Windows.Forms.Button
    Friend WithEvents cmbAuctionType As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblCharacteristics As System.Windows.Forms.Label
End Class
End Namespace
