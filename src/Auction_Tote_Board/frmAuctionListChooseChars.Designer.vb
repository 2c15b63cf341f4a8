Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuctionListChooseChars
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuctionListChooseChars))
        Me.lblCharacteristics = New System.Windows.Forms.Label
        Me.cmbAuctionType = New System.Windows.Forms.ComboBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnEditAuctionTypes = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblCharacteristics
        '
        Me.lblCharacteristics.AutoSize = True
        Me.lblCharacteristics.Location = New System.Drawing.Point(54, 40)
        Me.lblCharacteristics.Name = "lblCharacteristics"
        Me.lblCharacteristics.Size = New System.Drawing.Size(185, 13)
        Me.lblCharacteristics.TabIndex = 0
        Me.lblCharacteristics.Text = "Choose your auction's characteristics:"
        '
        'cmbAuctionType
        '
        Me.cmbAuctionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuctionType.FormattingEnabled = True
        Me.cmbAuctionType.Location = New System.Drawing.Point(57, 59)
        Me.cmbAuctionType.Name = "cmbAuctionType"
        Me.cmbAuctionType.Size = New System.Drawing.Size(182, 21)
        Me.cmbAuctionType.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(248, 122)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(35, 122)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnEditAuctionTypes
        '
        Me.btnEditAuctionTypes.Location = New System.Drawing.Point(245, 58)
        Me.btnEditAuctionTypes.Name = "btnEditAuctionTypes"
        Me.btnEditAuctionTypes.Size = New System.Drawing.Size(60, 23)
        Me.btnEditAuctionTypes.TabIndex = 1
        Me.btnEditAuctionTypes.Text = "Edit List"
        Me.btnEditAuctionTypes.UseVisualStyleBackColor = True
        '
        'frmAuctionListChooseChars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 170)
        Me.Controls.Add(Me.btnEditAuctionTypes)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.cmbAuctionType)
        Me.Controls.Add(Me.lblCharacteristics)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuctionListChooseChars"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Choose Characteristics List - Auction Tote Board"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCharacteristics As System.Windows.Forms.Label
    Friend WithEvents cmbAuctionType As System.Windows.Forms.ComboBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnEditAuctionTypes As System.Windows.Forms.Button
End Class
End Namespace
