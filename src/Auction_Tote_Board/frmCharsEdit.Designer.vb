Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCharsEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCharsEdit))
        Me.btnNewChar = New System.Windows.Forms.Button
        Me.dgvItems = New System.Windows.Forms.DataGridView
        Me.Characteristic = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Edit = New System.Windows.Forms.DataGridViewLinkColumn
        Me.Delete = New System.Windows.Forms.DataGridViewLinkColumn
        Me.btnFinished = New System.Windows.Forms.Button
        Me.lblCharsName = New System.Windows.Forms.Label
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNewChar
        '
        Me.btnNewChar.Location = New System.Drawing.Point(330, 83)
        Me.btnNewChar.Name = "btnNewChar"
        Me.btnNewChar.Size = New System.Drawing.Size(115, 23)
        Me.btnNewChar.TabIndex = 0
        Me.btnNewChar.Text = "New Characteristic"
        Me.btnNewChar.UseVisualStyleBackColor = True
        '
        'dgvItems
        '
        Me.dgvItems.AllowUserToAddRows = False
        Me.dgvItems.AllowUserToDeleteRows = False
        Me.dgvItems.AllowUserToResizeRows = False
        Me.dgvItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Characteristic, Me.Edit, Me.Delete})
        Me.dgvItems.Location = New System.Drawing.Point(29, 134)
        Me.dgvItems.MultiSelect = False
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersVisible = False
        Me.dgvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItems.Size = New System.Drawing.Size(416, 195)
        Me.dgvItems.TabIndex = 1
        '
        'Characteristic
        '
        Me.Characteristic.FillWeight = 200.0!
        Me.Characteristic.HeaderText = "Characteristic"
        Me.Characteristic.Name = "Characteristic"
        Me.Characteristic.ReadOnly = True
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
        'btnFinished
        '
        Me.btnFinished.Location = New System.Drawing.Point(29, 83)
        Me.btnFinished.Name = "btnFinished"
        Me.btnFinished.Size = New System.Drawing.Size(85, 23)
        Me.btnFinished.TabIndex = 2
        Me.btnFinished.Text = "Finished"
        Me.btnFinished.UseVisualStyleBackColor = True
        '
        'lblCharsName
        '
        Me.lblCharsName.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharsName.Location = New System.Drawing.Point(26, 30)
        Me.lblCharsName.Name = "lblCharsName"
        Me.lblCharsName.Size = New System.Drawing.Size(419, 31)
        Me.lblCharsName.TabIndex = 12
        Me.lblCharsName.Text = "AuctionTypeName"
        Me.lblCharsName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCharsName.UseMnemonic = False
        '
        'frmCharsEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 351)
        Me.Controls.Add(Me.lblCharsName)
        Me.Controls.Add(Me.btnFinished)
        Me.Controls.Add(Me.dgvItems)
        Me.Controls.Add(Me.btnNewChar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCharsEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Characteristics List - Auction Tote Board"
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNewChar As System.Windows.Forms.Button
    Friend WithEvents dgvItems As System.Windows.Forms.DataGridView
    Friend WithEvents Characteristic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Edit As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents btnFinished As System.Windows.Forms.Button
    Friend WithEvents lblCharsName As System.Windows.Forms.Label
End Class
End Namespace
