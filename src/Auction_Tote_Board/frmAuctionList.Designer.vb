Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuctionList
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
        Me.lblAuctionLists = New System.Windows.Forms.Label
        Me.lstAuctionLists = New System.Windows.Forms.ListBox
        Me.btnOpen = New System.Windows.Forms.Button
        Me.lblNewListName = New System.Windows.Forms.Label
        Me.txtNewListName = New System.Windows.Forms.TextBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.lblCurrentList = New System.Windows.Forms.Label
        Me.btnCloseList = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAuctionLists
        '
        Me.lblAuctionLists.AutoSize = True
        Me.lblAuctionLists.Location = New System.Drawing.Point(12, 15)
        Me.lblAuctionLists.Name = "lblAuctionLists"
        Me.lblAuctionLists.Size = New System.Drawing.Size(70, 13)
        Me.lblAuctionLists.TabIndex = 0
        Me.lblAuctionLists.Text = "Auction lists:"
        '
        'lstAuctionLists
        '
        Me.lstAuctionLists.FormattingEnabled = True
        Me.lstAuctionLists.Location = New System.Drawing.Point(15, 33)
        Me.lstAuctionLists.Name = "lstAuctionLists"
        Me.lstAuctionLists.Size = New System.Drawing.Size(240, 134)
        Me.lstAuctionLists.Sorted = True
        Me.lstAuctionLists.TabIndex = 1
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(265, 33)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(85, 23)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'lblNewListName
        '
        Me.lblNewListName.AutoSize = True
        Me.lblNewListName.Location = New System.Drawing.Point(12, 180)
        Me.lblNewListName.Name = "lblNewListName"
        Me.lblNewListName.Size = New System.Drawing.Size(80, 13)
        Me.lblNewListName.TabIndex = 3
        Me.lblNewListName.Text = "New list name:"
        '
        'txtNewListName
        '
        Me.txtNewListName.Location = New System.Drawing.Point(15, 198)
        Me.txtNewListName.MaxLength = 100
        Me.txtNewListName.Name = "txtNewListName"
        Me.txtNewListName.Size = New System.Drawing.Size(240, 20)
        Me.txtNewListName.TabIndex = 4
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(265, 196)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(85, 23)
        Me.btnNew.TabIndex = 5
        Me.btnNew.Text = "Create"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'lblCurrentList
        '
        Me.lblCurrentList.AutoSize = True
        Me.lblCurrentList.Location = New System.Drawing.Point(12, 240)
        Me.lblCurrentList.Name = "lblCurrentList"
        Me.lblCurrentList.Size = New System.Drawing.Size(80, 13)
        Me.lblCurrentList.TabIndex = 6
        Me.lblCurrentList.Text = "Open list: none"
        '
        'btnCloseList
        '
        Me.btnCloseList.Location = New System.Drawing.Point(265, 235)
        Me.btnCloseList.Name = "btnCloseList"
        Me.btnCloseList.Size = New System.Drawing.Size(85, 23)
        Me.btnCloseList.TabIndex = 7
        Me.btnCloseList.Text = "Close List"
        Me.btnCloseList.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(265, 280)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(85, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmAuctionList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 318)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCloseList)
        Me.Controls.Add(Me.lblCurrentList)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.txtNewListName)
        Me.Controls.Add(Me.lblNewListName)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lstAuctionLists)
        Me.Controls.Add(Me.lblAuctionLists)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuctionList"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auction List - Auction Tote Board"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAuctionLists As System.Windows.Forms.Label
    Friend WithEvents lstAuctionLists As System.Windows.Forms.ListBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lblNewListName As System.Windows.Forms.Label
    Friend WithEvents txtNewListName As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblCurrentList As System.Windows.Forms.Label
    Friend WithEvents btnCloseList As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
