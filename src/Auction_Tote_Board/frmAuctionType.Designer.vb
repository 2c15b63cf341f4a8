Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuctionType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuctionType))
        Me.btnFinished = New System.Windows.Forms.Button
        Me.dgvItems = New System.Windows.Forms.DataGridView
        Me.AuctionTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Rename = New System.Windows.Forms.DataGridViewLinkColumn
        Me.Edit = New System.Windows.Forms.DataGridViewLinkColumn
        Me.Copy = New System.Windows.Forms.DataGridViewLinkColumn
        Me.Delete = New System.Windows.Forms.DataGridViewLinkColumn
        Me.btnNewAuctionType = New System.Windows.Forms.Button
        Me.lblAuctionList = New System.Windows.Forms.Label
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnFinished
        '
        Me.btnFinished.Location = New System.Drawing.Point(41, 71)
        Me.btnFinished.Name = "btnFinished"
        Me.btnFinished.Size = New System.Drawing.Size(85, 23)
        Me.btnFinished.TabIndex = 2
        Me.btnFinished.Text = "Finished"
        Me.btnFinished.UseVisualStyleBackColor = True
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AuctionTypeName, Me.Rename, Me.Edit, Me.Copy, Me.Delete})
        Me.dgvItems.Location = New System.Drawing.Point(41, 118)
        Me.dgvItems.MultiSelect = False
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItems.Size = New System.Drawing.Size(488, 195)
        Me.dgvItems.TabIndex = 1
        '
        'AuctionTypeName
        '
        Me.AuctionTypeName.FillWeight = 110.6969!
        Me.AuctionTypeName.HeaderText = "Auction Types"
        Me.AuctionTypeName.Name = "AuctionTypeName"
        Me.AuctionTypeName.ReadOnly = True
        '
        'Rename
        '
        Me.Rename.FillWeight = 65.0!
        Me.Rename.HeaderText = "Rename"
        Me.Rename.Name = "Rename"
        Me.Rename.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Rename.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Edit
        '
        Me.Edit.HeaderText = "Edit Characteristics"
        Me.Edit.Name = "Edit"
        Me.Edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Edit.Text = ""
        '
        'Copy
        '
        Me.Copy.FillWeight = 55.0!
        Me.Copy.HeaderText = "Copy"
        Me.Copy.Name = "Copy"
        Me.Copy.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Copy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Delete
        '
        Me.Delete.FillWeight = 55.0!
        Me.Delete.HeaderText = "Delete"
        Me.Delete.Name = "Delete"
        '
        'btnNewAuctionType
        '
        Me.btnNewAuctionType.Location = New System.Drawing.Point(410, 71)
        Me.btnNewAuctionType.Name = "btnNewAuctionType"
        Me.btnNewAuctionType.Size = New System.Drawing.Size(119, 23)
        Me.btnNewAuctionType.TabIndex = 0
        Me.btnNewAuctionType.Text = "New Auction Type"
        Me.btnNewAuctionType.UseVisualStyleBackColor = True
        '
        'lblAuctionList
        '
        Me.lblAuctionList.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuctionList.Location = New System.Drawing.Point(41, 24)
        Me.lblAuctionList.Name = "lblAuctionList"
        Me.lblAuctionList.Size = New System.Drawing.Size(488, 31)
        Me.lblAuctionList.TabIndex = 15
        Me.lblAuctionList.Text = "Auction Types"
        Me.lblAuctionList.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAuctionList.UseMnemonic = False
        '
        'frmAuctionType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(571, 336)
        Me.Controls.Add(Me.btnFinished)
        Me.Controls.Add(Me.dgvItems)
        Me.Controls.Add(Me.btnNewAuctionType)
        Me.Controls.Add(Me.lblAuctionList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuctionType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Auction Types - Auction Tote Board"
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFinished As System.Windows.Forms.Button
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents btnNewAuctionType As System.Windows.Forms.Button
    Friend WithEvents lblAuctionList As System.Windows.Forms.Label
    Friend WithEvents AuctionTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rename As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Edit As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Copy As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewLinkColumn
End Class
End Namespace
