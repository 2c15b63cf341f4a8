Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuctionListEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuctionListEdit))
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.LotNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StartPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Characteristics = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Edit = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.btnNewItem = New System.Windows.Forms.Button()
        Me.btnFinished = New System.Windows.Forms.Button()
        Me.btnMoveSelectedUp = New System.Windows.Forms.Button()
        Me.btnMoveSelectedDown = New System.Windows.Forms.Button()
        Me.lblAuctionListName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAuctionTitle = New System.Windows.Forms.TextBox()
        Me.btnSortByLotNumber = New System.Windows.Forms.Button()
        Me.btnImportAuctionFlex = New System.Windows.Forms.Button()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LotNumber, Me.StartPrice, Me.Characteristics, Me.Description, Me.Edit, Me.Delete})
        Me.dgvItems.Location = New System.Drawing.Point(24, 170)
        Me.dgvItems.MultiSelect = False
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItems.Size = New System.Drawing.Size(824, 352)
        Me.dgvItems.TabIndex = 9
        '
        'LotNumber
        '
        Me.LotNumber.FillWeight = 50.0!
        Me.LotNumber.HeaderText = "HIP"
        Me.LotNumber.Name = "LotNumber"
        Me.LotNumber.ReadOnly = True
        Me.LotNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'StartPrice
        '
        Me.StartPrice.FillWeight = 75.0!
        Me.StartPrice.HeaderText = "Start Price"
        Me.StartPrice.Name = "StartPrice"
        Me.StartPrice.ReadOnly = True
        Me.StartPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Characteristics
        '
        Me.Characteristics.FillWeight = 125.0!
        Me.Characteristics.HeaderText = "Characteristics"
        Me.Characteristics.Name = "Characteristics"
        Me.Characteristics.ReadOnly = True
        Me.Characteristics.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Description
        '
        Me.Description.FillWeight = 200.0!
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Edit
        '
        Me.Edit.FillWeight = 50.0!
        Me.Edit.HeaderText = "Edit"
        Me.Edit.Name = "Edit"
        Me.Edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Edit.Text = ""
        '
        'Delete
        '
        Me.Delete.FillWeight = 50.0!
        Me.Delete.HeaderText = "Delete"
        Me.Delete.Name = "Delete"
        '
        'btnNewItem
        '
        Me.btnNewItem.Location = New System.Drawing.Point(590, 121)
        Me.btnNewItem.Name = "btnNewItem"
        Me.btnNewItem.Size = New System.Drawing.Size(115, 23)
        Me.btnNewItem.TabIndex = 7
        Me.btnNewItem.Text = "New Auction Item"
        Me.btnNewItem.UseVisualStyleBackColor = True
        '
        'btnFinished
        '
        Me.btnFinished.Location = New System.Drawing.Point(24, 121)
        Me.btnFinished.Name = "btnFinished"
        Me.btnFinished.Size = New System.Drawing.Size(85, 23)
        Me.btnFinished.TabIndex = 3
        Me.btnFinished.Text = "Finished"
        Me.btnFinished.UseVisualStyleBackColor = True
        '
        'btnMoveSelectedUp
        '
        Me.btnMoveSelectedUp.Enabled = False
        Me.btnMoveSelectedUp.Location = New System.Drawing.Point(140, 121)
        Me.btnMoveSelectedUp.Name = "btnMoveSelectedUp"
        Me.btnMoveSelectedUp.Size = New System.Drawing.Size(126, 23)
        Me.btnMoveSelectedUp.TabIndex = 4
        Me.btnMoveSelectedUp.Text = "Move Selected Up"
        Me.btnMoveSelectedUp.UseVisualStyleBackColor = True
        '
        'btnMoveSelectedDown
        '
        Me.btnMoveSelectedDown.Enabled = False
        Me.btnMoveSelectedDown.Location = New System.Drawing.Point(272, 121)
        Me.btnMoveSelectedDown.Name = "btnMoveSelectedDown"
        Me.btnMoveSelectedDown.Size = New System.Drawing.Size(126, 23)
        Me.btnMoveSelectedDown.TabIndex = 5
        Me.btnMoveSelectedDown.Text = "Move Selected Down"
        Me.btnMoveSelectedDown.UseVisualStyleBackColor = True
        '
        'lblAuctionListName
        '
        Me.lblAuctionListName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuctionListName.Location = New System.Drawing.Point(34, 28)
        Me.lblAuctionListName.Name = "lblAuctionListName"
        Me.lblAuctionListName.Size = New System.Drawing.Size(814, 31)
        Me.lblAuctionListName.TabIndex = 0
        Me.lblAuctionListName.Text = "AuctionTypeName"
        Me.lblAuctionListName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAuctionListName.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(206, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Auction Title:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAuctionTitle
        '
        Me.txtAuctionTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuctionTitle.Location = New System.Drawing.Point(363, 65)
        Me.txtAuctionTitle.MaxLength = 45
        Me.txtAuctionTitle.Name = "txtAuctionTitle"
        Me.txtAuctionTitle.Size = New System.Drawing.Size(303, 30)
        Me.txtAuctionTitle.TabIndex = 2
        '
        'btnSortByLotNumber
        '
        Me.btnSortByLotNumber.Location = New System.Drawing.Point(432, 121)
        Me.btnSortByLotNumber.Name = "btnSortByLotNumber"
        Me.btnSortByLotNumber.Size = New System.Drawing.Size(126, 23)
        Me.btnSortByLotNumber.TabIndex = 6
        Me.btnSortByLotNumber.Text = "Sort by Lot Number"
        Me.btnSortByLotNumber.UseVisualStyleBackColor = True
        '
        'btnImportAuctionFlex
        '
        Me.btnImportAuctionFlex.Location = New System.Drawing.Point(711, 121)
        Me.btnImportAuctionFlex.Name = "btnImportAuctionFlex"
        Me.btnImportAuctionFlex.Size = New System.Drawing.Size(137, 23)
        Me.btnImportAuctionFlex.TabIndex = 8
        Me.btnImportAuctionFlex.Text = "Import from Auction Flex"
        Me.btnImportAuctionFlex.UseVisualStyleBackColor = True
        '
        'frmAuctionListEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 552)
        Me.Controls.Add(Me.btnImportAuctionFlex)
        Me.Controls.Add(Me.btnSortByLotNumber)
        Me.Controls.Add(Me.txtAuctionTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnMoveSelectedDown)
        Me.Controls.Add(Me.btnMoveSelectedUp)
        Me.Controls.Add(Me.btnFinished)
        Me.Controls.Add(Me.btnNewItem)
        Me.Controls.Add(Me.dgvItems)
        Me.Controls.Add(Me.lblAuctionListName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuctionListEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Auction List - Auction Tote Board"
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents btnNewItem As System.Windows.Forms.Button
    Friend WithEvents btnFinished As System.Windows.Forms.Button
    Friend WithEvents btnMoveSelectedUp As System.Windows.Forms.Button
    Friend WithEvents btnMoveSelectedDown As System.Windows.Forms.Button
    Friend WithEvents lblAuctionListName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAuctionTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnSortByLotNumber As System.Windows.Forms.Button
    Friend WithEvents LotNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StartPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Characteristics As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Edit As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents btnImportAuctionFlex As System.Windows.Forms.Button
End Class
End Namespace
