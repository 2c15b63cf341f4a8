Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtIncrement9 = New System.Windows.Forms.TextBox
        Me.txtIncrement8 = New System.Windows.Forms.TextBox
        Me.txtIncrement7 = New System.Windows.Forms.TextBox
        Me.txtIncrement6 = New System.Windows.Forms.TextBox
        Me.txtIncrement5 = New System.Windows.Forms.TextBox
        Me.txtIncrement4 = New System.Windows.Forms.TextBox
        Me.txtIncrement3 = New System.Windows.Forms.TextBox
        Me.txtIncrement2 = New System.Windows.Forms.TextBox
        Me.txtIncrement1 = New System.Windows.Forms.TextBox
        Me.ksReserveNotMetItem = New GALRARIX.Options.KeySelect
        Me.ksReserveMetItem = New GALRARIX.Options.KeySelect
        Me.ksNextItem = New GALRARIX.Options.KeySelect
        Me.ksPrevItem = New GALRARIX.Options.KeySelect
        Me.ksIncrement9 = New GALRARIX.Options.KeySelect
        Me.ksIncrement8 = New GALRARIX.Options.KeySelect
        Me.ksIncrement7 = New GALRARIX.Options.KeySelect
        Me.ksIncrement6 = New GALRARIX.Options.KeySelect
        Me.ksIncrement5 = New GALRARIX.Options.KeySelect
        Me.ksIncrement4 = New GALRARIX.Options.KeySelect
        Me.ksIncrement3 = New GALRARIX.Options.KeySelect
        Me.ksIncrement2 = New GALRARIX.Options.KeySelect
        Me.Label2 = New System.Windows.Forms.Label
        Me.ksIncrement1 = New GALRARIX.Options.KeySelect
        Me.ksUpdatePrice = New GALRARIX.Options.KeySelect
        Me.ksSoldItem = New GALRARIX.Options.KeySelect
        Me.ksAcceptBid = New GALRARIX.Options.KeySelect
        Me.ksPreviousBid = New GALRARIX.Options.KeySelect
        Me.btnPrintForm = New System.Windows.Forms.Button
        Me.ksNextBid = New GALRARIX.Options.KeySelect
        Me.btnResetKeys = New System.Windows.Forms.Button
        Me.ksBuzzer = New GALRARIX.Options.KeySelect
        Me.ksEditItem = New GALRARIX.Options.KeySelect
        Me.Label1 = New System.Windows.Forms.Label
        Me.ksNewItem = New GALRARIX.Options.KeySelect
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.csSold = New GALRARIX.Options.ColorSelect
        Me.csTitle = New GALRARIX.Options.ColorSelect
        Me.btnResetColors = New System.Windows.Forms.Button
        Me.csAsk = New GALRARIX.Options.ColorSelect
        Me.csText = New GALRARIX.Options.ColorSelect
        Me.csBid = New GALRARIX.Options.ColorSelect
        Me.csLot = New GALRARIX.Options.ColorSelect
        Me.csNumberBackground = New GALRARIX.Options.ColorSelect
        Me.csFormBackground = New GALRARIX.Options.ColorSelect
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.ssBuzzer = New GALRARIX.Options.SoundSelect
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.tsAsk = New GALRARIX.Options.TextSelect
        Me.tsBid = New GALRARIX.Options.TextSelect
        Me.chkSaveWindowState = New System.Windows.Forms.CheckBox
        Me.btnEditList = New System.Windows.Forms.Button
        Me.cmbTextJustification = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkShowChars = New System.Windows.Forms.CheckBox
        Me.chkPriceImmediately = New System.Windows.Forms.CheckBox
        Me.chkShowDescription = New System.Windows.Forms.CheckBox
        Me.chkShowAsk = New System.Windows.Forms.CheckBox
        Me.chkShowTitle = New System.Windows.Forms.CheckBox
        Me.chkShowSold = New System.Windows.Forms.CheckBox
        Me.tsTitle = New GALRARIX.Options.TextSelect
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(644, 465)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtIncrement9)
        Me.TabPage1.Controls.Add(Me.txtIncrement8)
        Me.TabPage1.Controls.Add(Me.txtIncrement7)
        Me.TabPage1.Controls.Add(Me.txtIncrement6)
        Me.TabPage1.Controls.Add(Me.txtIncrement5)
        Me.TabPage1.Controls.Add(Me.txtIncrement4)
        Me.TabPage1.Controls.Add(Me.txtIncrement3)
        Me.TabPage1.Controls.Add(Me.txtIncrement2)
        Me.TabPage1.Controls.Add(Me.txtIncrement1)
        Me.TabPage1.Controls.Add(Me.ksReserveNotMetItem)
        Me.TabPage1.Controls.Add(Me.ksReserveMetItem)
        Me.TabPage1.Controls.Add(Me.ksNextItem)
        Me.TabPage1.Controls.Add(Me.ksPrevItem)
        Me.TabPage1.Controls.Add(Me.ksIncrement9)
        Me.TabPage1.Controls.Add(Me.ksIncrement8)
        Me.TabPage1.Controls.Add(Me.ksIncrement7)
        Me.TabPage1.Controls.Add(Me.ksIncrement6)
        Me.TabPage1.Controls.Add(Me.ksIncrement5)
        Me.TabPage1.Controls.Add(Me.ksIncrement4)
        Me.TabPage1.Controls.Add(Me.ksIncrement3)
        Me.TabPage1.Controls.Add(Me.ksIncrement2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ksIncrement1)
        Me.TabPage1.Controls.Add(Me.ksUpdatePrice)
        Me.TabPage1.Controls.Add(Me.ksSoldItem)
        Me.TabPage1.Controls.Add(Me.ksAcceptBid)
        Me.TabPage1.Controls.Add(Me.ksPreviousBid)
        Me.TabPage1.Controls.Add(Me.btnPrintForm)
        Me.TabPage1.Controls.Add(Me.ksNextBid)
        Me.TabPage1.Controls.Add(Me.btnResetKeys)
        Me.TabPage1.Controls.Add(Me.ksBuzzer)
        Me.TabPage1.Controls.Add(Me.ksEditItem)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ksNewItem)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 439)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Key Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtIncrement9
        '
        Me.txtIncrement9.Location = New System.Drawing.Point(524, 257)
        Me.txtIncrement9.MaxLength = 8
        Me.txtIncrement9.Name = "txtIncrement9"
        Me.txtIncrement9.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement9.TabIndex = 27
        Me.txtIncrement9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement8
        '
        Me.txtIncrement8.Location = New System.Drawing.Point(524, 231)
        Me.txtIncrement8.MaxLength = 8
        Me.txtIncrement8.Name = "txtIncrement8"
        Me.txtIncrement8.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement8.TabIndex = 25
        Me.txtIncrement8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement7
        '
        Me.txtIncrement7.Location = New System.Drawing.Point(524, 205)
        Me.txtIncrement7.MaxLength = 8
        Me.txtIncrement7.Name = "txtIncrement7"
        Me.txtIncrement7.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement7.TabIndex = 23
        Me.txtIncrement7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement6
        '
        Me.txtIncrement6.Location = New System.Drawing.Point(524, 179)
        Me.txtIncrement6.MaxLength = 8
        Me.txtIncrement6.Name = "txtIncrement6"
        Me.txtIncrement6.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement6.TabIndex = 21
        Me.txtIncrement6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement5
        '
        Me.txtIncrement5.Location = New System.Drawing.Point(524, 153)
        Me.txtIncrement5.MaxLength = 8
        Me.txtIncrement5.Name = "txtIncrement5"
        Me.txtIncrement5.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement5.TabIndex = 19
        Me.txtIncrement5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement4
        '
        Me.txtIncrement4.Location = New System.Drawing.Point(524, 127)
        Me.txtIncrement4.MaxLength = 8
        Me.txtIncrement4.Name = "txtIncrement4"
        Me.txtIncrement4.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement4.TabIndex = 17
        Me.txtIncrement4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement3
        '
        Me.txtIncrement3.Location = New System.Drawing.Point(524, 101)
        Me.txtIncrement3.MaxLength = 8
        Me.txtIncrement3.Name = "txtIncrement3"
        Me.txtIncrement3.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement3.TabIndex = 15
        Me.txtIncrement3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement2
        '
        Me.txtIncrement2.Location = New System.Drawing.Point(524, 75)
        Me.txtIncrement2.MaxLength = 8
        Me.txtIncrement2.Name = "txtIncrement2"
        Me.txtIncrement2.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement2.TabIndex = 13
        Me.txtIncrement2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncrement1
        '
        Me.txtIncrement1.Location = New System.Drawing.Point(524, 49)
        Me.txtIncrement1.MaxLength = 8
        Me.txtIncrement1.Name = "txtIncrement1"
        Me.txtIncrement1.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrement1.TabIndex = 11
        Me.txtIncrement1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ksReserveNotMetItem
        '
        Me.ksReserveNotMetItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksReserveNotMetItem.BackColor = System.Drawing.Color.Transparent
        Me.ksReserveNotMetItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksReserveNotMetItem.BoxWidth = CType(100, Long)
        Me.ksReserveNotMetItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksReserveNotMetItem.KeyLabel = "Reserve not met:"
        Me.ksReserveNotMetItem.KeyName = "Reserve Not Met:"
        Me.ksReserveNotMetItem.LabelWidth = CType(130, Long)
        Me.ksReserveNotMetItem.Location = New System.Drawing.Point(26, 153)
        Me.ksReserveNotMetItem.Name = "ksReserveNotMetItem"
        Me.ksReserveNotMetItem.Size = New System.Drawing.Size(230, 20)
        Me.ksReserveNotMetItem.TabIndex = 35
        '
        'ksReserveMetItem
        '
        Me.ksReserveMetItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksReserveMetItem.BackColor = System.Drawing.Color.Transparent
        Me.ksReserveMetItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksReserveMetItem.BoxWidth = CType(100, Long)
        Me.ksReserveMetItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksReserveMetItem.KeyLabel = "Reserve met:"
        Me.ksReserveMetItem.KeyName = "Reserve Met"
        Me.ksReserveMetItem.LabelWidth = CType(130, Long)
        Me.ksReserveMetItem.Location = New System.Drawing.Point(26, 127)
        Me.ksReserveMetItem.Name = "ksReserveMetItem"
        Me.ksReserveMetItem.Size = New System.Drawing.Size(230, 20)
        Me.ksReserveMetItem.TabIndex = 34
        '
        'ksNextItem
        '
        Me.ksNextItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksNextItem.BackColor = System.Drawing.Color.Transparent
        Me.ksNextItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksNextItem.BoxWidth = CType(100, Long)
        Me.ksNextItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksNextItem.KeyLabel = "Next item:"
        Me.ksNextItem.KeyName = "Next Item"
        Me.ksNextItem.LabelWidth = CType(130, Long)
        Me.ksNextItem.Location = New System.Drawing.Point(26, 335)
        Me.ksNextItem.Name = "ksNextItem"
        Me.ksNextItem.Size = New System.Drawing.Size(230, 20)
        Me.ksNextItem.TabIndex = 9
        '
        'ksPrevItem
        '
        Me.ksPrevItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksPrevItem.BackColor = System.Drawing.Color.Transparent
        Me.ksPrevItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksPrevItem.BoxWidth = CType(100, Long)
        Me.ksPrevItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksPrevItem.KeyLabel = "Previous item:"
        Me.ksPrevItem.KeyName = "Previous Item"
        Me.ksPrevItem.LabelWidth = CType(130, Long)
        Me.ksPrevItem.Location = New System.Drawing.Point(26, 309)
        Me.ksPrevItem.Name = "ksPrevItem"
        Me.ksPrevItem.Size = New System.Drawing.Size(230, 20)
        Me.ksPrevItem.TabIndex = 8
        '
        'ksIncrement9
        '
        Me.ksIncrement9.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement9.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement9.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement9.BoxWidth = CType(100, Long)
        Me.ksIncrement9.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement9.KeyLabel = "Increment #9:"
        Me.ksIncrement9.KeyName = "Increment #9"
        Me.ksIncrement9.LabelWidth = CType(90, Long)
        Me.ksIncrement9.Location = New System.Drawing.Point(315, 257)
        Me.ksIncrement9.Name = "ksIncrement9"
        Me.ksIncrement9.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement9.TabIndex = 26
        '
        'ksIncrement8
        '
        Me.ksIncrement8.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement8.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement8.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement8.BoxWidth = CType(100, Long)
        Me.ksIncrement8.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement8.KeyLabel = "Increment #8:"
        Me.ksIncrement8.KeyName = "Increment #8"
        Me.ksIncrement8.LabelWidth = CType(90, Long)
        Me.ksIncrement8.Location = New System.Drawing.Point(315, 231)
        Me.ksIncrement8.Name = "ksIncrement8"
        Me.ksIncrement8.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement8.TabIndex = 24
        '
        'ksIncrement7
        '
        Me.ksIncrement7.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement7.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement7.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement7.BoxWidth = CType(100, Long)
        Me.ksIncrement7.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement7.KeyLabel = "Increment #7:"
        Me.ksIncrement7.KeyName = "Increment #7"
        Me.ksIncrement7.LabelWidth = CType(90, Long)
        Me.ksIncrement7.Location = New System.Drawing.Point(315, 205)
        Me.ksIncrement7.Name = "ksIncrement7"
        Me.ksIncrement7.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement7.TabIndex = 22
        '
        'ksIncrement6
        '
        Me.ksIncrement6.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement6.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement6.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement6.BoxWidth = CType(100, Long)
        Me.ksIncrement6.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement6.KeyLabel = "Increment #6:"
        Me.ksIncrement6.KeyName = "Increment #6"
        Me.ksIncrement6.LabelWidth = CType(90, Long)
        Me.ksIncrement6.Location = New System.Drawing.Point(315, 179)
        Me.ksIncrement6.Name = "ksIncrement6"
        Me.ksIncrement6.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement6.TabIndex = 20
        '
        'ksIncrement5
        '
        Me.ksIncrement5.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement5.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement5.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement5.BoxWidth = CType(100, Long)
        Me.ksIncrement5.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement5.KeyLabel = "Increment #5:"
        Me.ksIncrement5.KeyName = "Increment #5"
        Me.ksIncrement5.LabelWidth = CType(90, Long)
        Me.ksIncrement5.Location = New System.Drawing.Point(315, 153)
        Me.ksIncrement5.Name = "ksIncrement5"
        Me.ksIncrement5.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement5.TabIndex = 18
        '
        'ksIncrement4
        '
        Me.ksIncrement4.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement4.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement4.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement4.BoxWidth = CType(100, Long)
        Me.ksIncrement4.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement4.KeyLabel = "Increment #4:"
        Me.ksIncrement4.KeyName = "Increment #4"
        Me.ksIncrement4.LabelWidth = CType(90, Long)
        Me.ksIncrement4.Location = New System.Drawing.Point(315, 127)
        Me.ksIncrement4.Name = "ksIncrement4"
        Me.ksIncrement4.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement4.TabIndex = 16
        '
        'ksIncrement3
        '
        Me.ksIncrement3.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement3.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement3.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement3.BoxWidth = CType(100, Long)
        Me.ksIncrement3.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement3.KeyLabel = "Increment #3:"
        Me.ksIncrement3.KeyName = "Increment #3"
        Me.ksIncrement3.LabelWidth = CType(90, Long)
        Me.ksIncrement3.Location = New System.Drawing.Point(315, 101)
        Me.ksIncrement3.Name = "ksIncrement3"
        Me.ksIncrement3.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement3.TabIndex = 14
        '
        'ksIncrement2
        '
        Me.ksIncrement2.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement2.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement2.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement2.BoxWidth = CType(100, Long)
        Me.ksIncrement2.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement2.KeyLabel = "Increment #2:"
        Me.ksIncrement2.KeyName = "Increment #2"
        Me.ksIncrement2.LabelWidth = CType(90, Long)
        Me.ksIncrement2.Location = New System.Drawing.Point(315, 75)
        Me.ksIncrement2.Name = "ksIncrement2"
        Me.ksIncrement2.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement2.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(503, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Increment values:"
        '
        'ksIncrement1
        '
        Me.ksIncrement1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksIncrement1.BackColor = System.Drawing.Color.Transparent
        Me.ksIncrement1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksIncrement1.BoxWidth = CType(100, Long)
        Me.ksIncrement1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksIncrement1.KeyLabel = "Increment #1:"
        Me.ksIncrement1.KeyName = "Increment #1"
        Me.ksIncrement1.LabelWidth = CType(90, Long)
        Me.ksIncrement1.Location = New System.Drawing.Point(315, 49)
        Me.ksIncrement1.Name = "ksIncrement1"
        Me.ksIncrement1.Size = New System.Drawing.Size(190, 20)
        Me.ksIncrement1.TabIndex = 10
        '
        'ksUpdatePrice
        '
        Me.ksUpdatePrice.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksUpdatePrice.BackColor = System.Drawing.Color.Transparent
        Me.ksUpdatePrice.BackColorActive = System.Drawing.Color.Yellow
        Me.ksUpdatePrice.BoxWidth = CType(100, Long)
        Me.ksUpdatePrice.KeyCode = System.Windows.Forms.Keys.None
        Me.ksUpdatePrice.KeyLabel = "Update price:"
        Me.ksUpdatePrice.KeyName = "Update Price"
        Me.ksUpdatePrice.LabelWidth = CType(130, Long)
        Me.ksUpdatePrice.Location = New System.Drawing.Point(26, 179)
        Me.ksUpdatePrice.Name = "ksUpdatePrice"
        Me.ksUpdatePrice.Size = New System.Drawing.Size(230, 20)
        Me.ksUpdatePrice.TabIndex = 3
        '
        'ksSoldItem
        '
        Me.ksSoldItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksSoldItem.BackColor = System.Drawing.Color.Transparent
        Me.ksSoldItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksSoldItem.BoxWidth = CType(100, Long)
        Me.ksSoldItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksSoldItem.KeyLabel = "Sold:"
        Me.ksSoldItem.KeyName = "Sold"
        Me.ksSoldItem.LabelWidth = CType(130, Long)
        Me.ksSoldItem.Location = New System.Drawing.Point(26, 101)
        Me.ksSoldItem.Name = "ksSoldItem"
        Me.ksSoldItem.Size = New System.Drawing.Size(230, 20)
        Me.ksSoldItem.TabIndex = 2
        '
        'ksAcceptBid
        '
        Me.ksAcceptBid.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksAcceptBid.BackColor = System.Drawing.Color.Transparent
        Me.ksAcceptBid.BackColorActive = System.Drawing.Color.Yellow
        Me.ksAcceptBid.BoxWidth = CType(100, Long)
        Me.ksAcceptBid.KeyCode = System.Windows.Forms.Keys.None
        Me.ksAcceptBid.KeyLabel = "Accept bid:"
        Me.ksAcceptBid.KeyName = "Accept Bid"
        Me.ksAcceptBid.LabelWidth = CType(130, Long)
        Me.ksAcceptBid.Location = New System.Drawing.Point(26, 205)
        Me.ksAcceptBid.Name = "ksAcceptBid"
        Me.ksAcceptBid.Size = New System.Drawing.Size(230, 20)
        Me.ksAcceptBid.TabIndex = 4
        '
        'ksPreviousBid
        '
        Me.ksPreviousBid.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksPreviousBid.BackColor = System.Drawing.Color.Transparent
        Me.ksPreviousBid.BackColorActive = System.Drawing.Color.Yellow
        Me.ksPreviousBid.BoxWidth = CType(100, Long)
        Me.ksPreviousBid.KeyCode = System.Windows.Forms.Keys.None
        Me.ksPreviousBid.KeyLabel = "Previous bid:"
        Me.ksPreviousBid.KeyName = "Previous Bid"
        Me.ksPreviousBid.LabelWidth = CType(130, Long)
        Me.ksPreviousBid.Location = New System.Drawing.Point(26, 231)
        Me.ksPreviousBid.Name = "ksPreviousBid"
        Me.ksPreviousBid.Size = New System.Drawing.Size(230, 20)
        Me.ksPreviousBid.TabIndex = 5
        '
        'btnPrintForm
        '
        Me.btnPrintForm.Location = New System.Drawing.Point(26, 392)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintForm.TabIndex = 29
        Me.btnPrintForm.Text = "Print Keys"
        Me.btnPrintForm.UseVisualStyleBackColor = True
        '
        'ksNextBid
        '
        Me.ksNextBid.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksNextBid.BackColor = System.Drawing.Color.Transparent
        Me.ksNextBid.BackColorActive = System.Drawing.Color.Yellow
        Me.ksNextBid.BoxWidth = CType(100, Long)
        Me.ksNextBid.KeyCode = System.Windows.Forms.Keys.None
        Me.ksNextBid.KeyLabel = "Next bid:"
        Me.ksNextBid.KeyName = "Next Bid"
        Me.ksNextBid.LabelWidth = CType(130, Long)
        Me.ksNextBid.Location = New System.Drawing.Point(26, 257)
        Me.ksNextBid.Name = "ksNextBid"
        Me.ksNextBid.Size = New System.Drawing.Size(230, 20)
        Me.ksNextBid.TabIndex = 6
        '
        'btnResetKeys
        '
        Me.btnResetKeys.Location = New System.Drawing.Point(520, 392)
        Me.btnResetKeys.Name = "btnResetKeys"
        Me.btnResetKeys.Size = New System.Drawing.Size(95, 23)
        Me.btnResetKeys.TabIndex = 28
        Me.btnResetKeys.Text = "Reset All Keys"
        Me.btnResetKeys.UseVisualStyleBackColor = True
        '
        'ksBuzzer
        '
        Me.ksBuzzer.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.ksBuzzer.BackColorActive = System.Drawing.Color.Yellow
        Me.ksBuzzer.BoxWidth = CType(100, Long)
        Me.ksBuzzer.KeyCode = System.Windows.Forms.Keys.None
        Me.ksBuzzer.KeyLabel = "Buzzer sound:"
        Me.ksBuzzer.KeyName = "Buzzer Sound"
        Me.ksBuzzer.LabelWidth = CType(130, Long)
        Me.ksBuzzer.Location = New System.Drawing.Point(26, 283)
        Me.ksBuzzer.Name = "ksBuzzer"
        Me.ksBuzzer.Size = New System.Drawing.Size(230, 20)
        Me.ksBuzzer.TabIndex = 7
        '
        'ksEditItem
        '
        Me.ksEditItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksEditItem.BackColor = System.Drawing.Color.Transparent
        Me.ksEditItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksEditItem.BoxWidth = CType(100, Long)
        Me.ksEditItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksEditItem.KeyLabel = "Edit item:"
        Me.ksEditItem.KeyName = "Edit Item"
        Me.ksEditItem.LabelWidth = CType(130, Long)
        Me.ksEditItem.Location = New System.Drawing.Point(26, 75)
        Me.ksEditItem.Name = "ksEditItem"
        Me.ksEditItem.Size = New System.Drawing.Size(230, 20)
        Me.ksEditItem.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click on current key to change."
        '
        'ksNewItem
        '
        Me.ksNewItem.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksNewItem.BackColor = System.Drawing.Color.Transparent
        Me.ksNewItem.BackColorActive = System.Drawing.Color.Yellow
        Me.ksNewItem.BoxWidth = CType(100, Long)
        Me.ksNewItem.KeyCode = System.Windows.Forms.Keys.None
        Me.ksNewItem.KeyLabel = "New item:"
        Me.ksNewItem.KeyName = "New Item"
        Me.ksNewItem.LabelWidth = CType(130, Long)
        Me.ksNewItem.Location = New System.Drawing.Point(26, 49)
        Me.ksNewItem.Name = "ksNewItem"
        Me.ksNewItem.Size = New System.Drawing.Size(230, 20)
        Me.ksNewItem.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.csSold)
        Me.TabPage2.Controls.Add(Me.csTitle)
        Me.TabPage2.Controls.Add(Me.btnResetColors)
        Me.TabPage2.Controls.Add(Me.csAsk)
        Me.TabPage2.Controls.Add(Me.csText)
        Me.TabPage2.Controls.Add(Me.csBid)
        Me.TabPage2.Controls.Add(Me.csLot)
        Me.TabPage2.Controls.Add(Me.csNumberBackground)
        Me.TabPage2.Controls.Add(Me.csFormBackground)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 439)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Color Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'csSold
        '
        Me.csSold.BackColor = System.Drawing.Color.Transparent
        Me.csSold.ChangeButtonText = "Change"
        Me.csSold.ColorLabel = "Sold:"
        Me.csSold.Location = New System.Drawing.Point(477, 166)
        Me.csSold.Name = "csSold"
        Me.csSold.SelectedColor = System.Drawing.Color.Empty
        Me.csSold.Size = New System.Drawing.Size(86, 39)
        Me.csSold.TabIndex = 7
        '
        'csTitle
        '
        Me.csTitle.BackColor = System.Drawing.Color.Transparent
        Me.csTitle.ChangeButtonText = "Change"
        Me.csTitle.ColorLabel = "Title:"
        Me.csTitle.Location = New System.Drawing.Point(345, 93)
        Me.csTitle.Name = "csTitle"
        Me.csTitle.SelectedColor = System.Drawing.Color.Empty
        Me.csTitle.Size = New System.Drawing.Size(86, 39)
        Me.csTitle.TabIndex = 2
        '
        'btnResetColors
        '
        Me.btnResetColors.Location = New System.Drawing.Point(500, 288)
        Me.btnResetColors.Name = "btnResetColors"
        Me.btnResetColors.Size = New System.Drawing.Size(95, 23)
        Me.btnResetColors.TabIndex = 8
        Me.btnResetColors.Text = "Reset All Colors"
        Me.btnResetColors.UseVisualStyleBackColor = True
        '
        'csAsk
        '
        Me.csAsk.BackColor = System.Drawing.Color.Transparent
        Me.csAsk.ChangeButtonText = "Change"
        Me.csAsk.ColorLabel = "Ask:"
        Me.csAsk.Location = New System.Drawing.Point(345, 166)
        Me.csAsk.Name = "csAsk"
        Me.csAsk.SelectedColor = System.Drawing.Color.Empty
        Me.csAsk.Size = New System.Drawing.Size(86, 39)
        Me.csAsk.TabIndex = 6
        '
        'csText
        '
        Me.csText.BackColor = System.Drawing.Color.Transparent
        Me.csText.ChangeButtonText = "Change"
        Me.csText.ColorLabel = "Text:"
        Me.csText.Location = New System.Drawing.Point(477, 93)
        Me.csText.Name = "csText"
        Me.csText.SelectedColor = System.Drawing.Color.Empty
        Me.csText.Size = New System.Drawing.Size(86, 39)
        Me.csText.TabIndex = 3
        '
        'csBid
        '
        Me.csBid.BackColor = System.Drawing.Color.Transparent
        Me.csBid.ChangeButtonText = "Change"
        Me.csBid.ColorLabel = "Bid:"
        Me.csBid.Location = New System.Drawing.Point(199, 166)
        Me.csBid.Name = "csBid"
        Me.csBid.SelectedColor = System.Drawing.Color.Empty
        Me.csBid.Size = New System.Drawing.Size(86, 39)
        Me.csBid.TabIndex = 5
        '
        'csLot
        '
        Me.csLot.BackColor = System.Drawing.Color.Transparent
        Me.csLot.ChangeButtonText = "Change"
        Me.csLot.ColorLabel = "Lot:"
        Me.csLot.Location = New System.Drawing.Point(73, 166)
        Me.csLot.Name = "csLot"
        Me.csLot.SelectedColor = System.Drawing.Color.Empty
        Me.csLot.Size = New System.Drawing.Size(86, 39)
        Me.csLot.TabIndex = 4
        '
        'csNumberBackground
        '
        Me.csNumberBackground.BackColor = System.Drawing.Color.Transparent
        Me.csNumberBackground.ChangeButtonText = "Change"
        Me.csNumberBackground.ColorLabel = "Number background:"
        Me.csNumberBackground.Location = New System.Drawing.Point(199, 93)
        Me.csNumberBackground.Name = "csNumberBackground"
        Me.csNumberBackground.SelectedColor = System.Drawing.Color.Empty
        Me.csNumberBackground.Size = New System.Drawing.Size(125, 39)
        Me.csNumberBackground.TabIndex = 1
        '
        'csFormBackground
        '
        Me.csFormBackground.BackColor = System.Drawing.Color.Transparent
        Me.csFormBackground.ChangeButtonText = "Change"
        Me.csFormBackground.ColorLabel = "Background:"
        Me.csFormBackground.Location = New System.Drawing.Point(73, 93)
        Me.csFormBackground.Name = "csFormBackground"
        Me.csFormBackground.SelectedColor = System.Drawing.Color.Empty
        Me.csFormBackground.Size = New System.Drawing.Size(86, 39)
        Me.csFormBackground.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ssBuzzer)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(636, 439)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sound Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ssBuzzer
        '
        Me.ssBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.ssBuzzer.ChangeButtonText = "Change"
        Me.ssBuzzer.ClearButtonText = "Clear"
        Me.ssBuzzer.DefaultButtonText = "Default"
        Me.ssBuzzer.FileNameWidth = CType(100, Long)
        Me.ssBuzzer.Location = New System.Drawing.Point(147, 83)
        Me.ssBuzzer.Name = "ssBuzzer"
        Me.ssBuzzer.Size = New System.Drawing.Size(343, 39)
        Me.ssBuzzer.Sound = Nothing
        Me.ssBuzzer.SoundLabel = "Buzzer:"
        Me.ssBuzzer.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.tsAsk)
        Me.TabPage5.Controls.Add(Me.tsBid)
        Me.TabPage5.Controls.Add(Me.chkSaveWindowState)
        Me.TabPage5.Controls.Add(Me.btnEditList)
        Me.TabPage5.Controls.Add(Me.cmbTextJustification)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.chkShowChars)
        Me.TabPage5.Controls.Add(Me.chkPriceImmediately)
        Me.TabPage5.Controls.Add(Me.chkShowDescription)
        Me.TabPage5.Controls.Add(Me.chkShowAsk)
        Me.TabPage5.Controls.Add(Me.chkShowTitle)
        Me.TabPage5.Controls.Add(Me.chkShowSold)
        Me.TabPage5.Controls.Add(Me.tsTitle)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(636, 439)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Display Settings"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'tsAsk
        '
        Me.tsAsk.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsAsk.BackColor = System.Drawing.Color.Transparent
        Me.tsAsk.BoxWidth = CType(100, Long)
        Me.tsAsk.LabelWidth = CType(70, Long)
        Me.tsAsk.Location = New System.Drawing.Point(133, 191)
        Me.tsAsk.MaxLength = 10
        Me.tsAsk.Name = "tsAsk"
        Me.tsAsk.SelectionLength = 0
        Me.tsAsk.SelectionStart = 0
        Me.tsAsk.Size = New System.Drawing.Size(170, 20)
        Me.tsAsk.TabIndex = 5
        Me.tsAsk.Text = Nothing
        Me.tsAsk.TextLabel = "Ask label:"
        '
        'tsBid
        '
        Me.tsBid.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsBid.BackColor = System.Drawing.Color.Transparent
        Me.tsBid.BoxWidth = CType(100, Long)
        Me.tsBid.LabelWidth = CType(70, Long)
        Me.tsBid.Location = New System.Drawing.Point(133, 165)
        Me.tsBid.MaxLength = 10
        Me.tsBid.Name = "tsBid"
        Me.tsBid.SelectionLength = 0
        Me.tsBid.SelectionStart = 0
        Me.tsBid.Size = New System.Drawing.Size(170, 20)
        Me.tsBid.TabIndex = 4
        Me.tsBid.Text = Nothing
        Me.tsBid.TextLabel = "Bid label:"
        '
        'chkSaveWindowState
        '
        Me.chkSaveWindowState.AutoSize = True
        Me.chkSaveWindowState.Location = New System.Drawing.Point(138, 378)
        Me.chkSaveWindowState.Name = "chkSaveWindowState"
        Me.chkSaveWindowState.Size = New System.Drawing.Size(188, 17)
        Me.chkSaveWindowState.TabIndex = 12
        Me.chkSaveWindowState.Text = "Save size and position of windows"
        Me.chkSaveWindowState.UseVisualStyleBackColor = True
        '
        'btnEditList
        '
        Me.btnEditList.Location = New System.Drawing.Point(133, 49)
        Me.btnEditList.Name = "btnEditList"
        Me.btnEditList.Size = New System.Drawing.Size(134, 23)
        Me.btnEditList.TabIndex = 0
        Me.btnEditList.Text = "Edit Auction Types"
        Me.btnEditList.UseVisualStyleBackColor = True
        '
        'cmbTextJustification
        '
        Me.cmbTextJustification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTextJustification.FormattingEnabled = True
        Me.cmbTextJustification.Items.AddRange(New Object() {"Left", "Center", "Right"})
        Me.cmbTextJustification.Location = New System.Drawing.Point(265, 98)
        Me.cmbTextJustification.Name = "cmbTextJustification"
        Me.cmbTextJustification.Size = New System.Drawing.Size(171, 21)
        Me.cmbTextJustification.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(133, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Text justification:"
        '
        'chkShowChars
        '
        Me.chkShowChars.AutoSize = True
        Me.chkShowChars.Location = New System.Drawing.Point(138, 332)
        Me.chkShowChars.Name = "chkShowChars"
        Me.chkShowChars.Size = New System.Drawing.Size(134, 17)
        Me.chkShowChars.TabIndex = 10
        Me.chkShowChars.Text = "Display characteristics."
        Me.chkShowChars.UseVisualStyleBackColor = True
        '
        'chkPriceImmediately
        '
        Me.chkPriceImmediately.AutoSize = True
        Me.chkPriceImmediately.Location = New System.Drawing.Point(138, 240)
        Me.chkPriceImmediately.Name = "chkPriceImmediately"
        Me.chkPriceImmediately.Size = New System.Drawing.Size(146, 17)
        Me.chkPriceImmediately.TabIndex = 6
        Me.chkPriceImmediately.Text = "Immediately update price."
        Me.chkPriceImmediately.UseVisualStyleBackColor = True
        '
        'chkShowDescription
        '
        Me.chkShowDescription.AutoSize = True
        Me.chkShowDescription.Location = New System.Drawing.Point(138, 355)
        Me.chkShowDescription.Name = "chkShowDescription"
        Me.chkShowDescription.Size = New System.Drawing.Size(139, 17)
        Me.chkShowDescription.TabIndex = 11
        Me.chkShowDescription.Text = "Display item description."
        Me.chkShowDescription.UseVisualStyleBackColor = True
        '
        'chkShowAsk
        '
        Me.chkShowAsk.AutoSize = True
        Me.chkShowAsk.Location = New System.Drawing.Point(138, 309)
        Me.chkShowAsk.Name = "chkShowAsk"
        Me.chkShowAsk.Size = New System.Drawing.Size(123, 17)
        Me.chkShowAsk.TabIndex = 9
        Me.chkShowAsk.Text = "Display asking price."
        Me.chkShowAsk.UseVisualStyleBackColor = True
        '
        'chkShowTitle
        '
        Me.chkShowTitle.AutoSize = True
        Me.chkShowTitle.Location = New System.Drawing.Point(138, 263)
        Me.chkShowTitle.Name = "chkShowTitle"
        Me.chkShowTitle.Size = New System.Drawing.Size(120, 17)
        Me.chkShowTitle.TabIndex = 7
        Me.chkShowTitle.Text = "Display auction title."
        Me.chkShowTitle.UseVisualStyleBackColor = True
        '
        'chkShowSold
        '
        Me.chkShowSold.AutoSize = True
        Me.chkShowSold.Location = New System.Drawing.Point(138, 286)
        Me.chkShowSold.Name = "chkShowSold"
        Me.chkShowSold.Size = New System.Drawing.Size(302, 17)
        Me.chkShowSold.TabIndex = 8
        Me.chkShowSold.Text = "Use 'Sold', 'Reserve Met', and 'Reserve Not Met' indicator."
        Me.chkShowSold.UseVisualStyleBackColor = True
        '
        'tsTitle
        '
        Me.tsTitle.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsTitle.BackColor = System.Drawing.Color.Transparent
        Me.tsTitle.BoxWidth = CType(260, Long)
        Me.tsTitle.LabelWidth = CType(70, Long)
        Me.tsTitle.Location = New System.Drawing.Point(133, 139)
        Me.tsTitle.MaxLength = 80
        Me.tsTitle.Name = "tsTitle"
        Me.tsTitle.SelectionLength = 0
        Me.tsTitle.SelectionStart = 0
        Me.tsTitle.Size = New System.Drawing.Size(330, 20)
        Me.tsTitle.TabIndex = 3
        Me.tsTitle.Text = Nothing
        Me.tsTitle.TextLabel = "Title:"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(500, 483)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(581, 483)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 518)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options - Auction Tote Board"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents csAsk As GALRARIX.Options.ColorSelect
    Friend WithEvents csText As GALRARIX.Options.ColorSelect
    Friend WithEvents csBid As GALRARIX.Options.ColorSelect
    Friend WithEvents csLot As GALRARIX.Options.ColorSelect
    Friend WithEvents csNumberBackground As GALRARIX.Options.ColorSelect
    Friend WithEvents csFormBackground As GALRARIX.Options.ColorSelect
    Friend WithEvents btnResetColors As System.Windows.Forms.Button
    Friend WithEvents tsTitle As GALRARIX.Options.TextSelect
    Friend WithEvents ssBuzzer As GALRARIX.Options.SoundSelect
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ksNextBid As GALRARIX.Options.KeySelect
    Friend WithEvents btnResetKeys As System.Windows.Forms.Button
    Friend WithEvents ksBuzzer As GALRARIX.Options.KeySelect
    Friend WithEvents ksEditItem As GALRARIX.Options.KeySelect
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ksNewItem As GALRARIX.Options.KeySelect
    Friend WithEvents btnPrintForm As System.Windows.Forms.Button
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents chkShowSold As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAsk As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkPriceImmediately As System.Windows.Forms.CheckBox
    Friend WithEvents csTitle As GALRARIX.Options.ColorSelect
    Friend WithEvents csSold As GALRARIX.Options.ColorSelect
    Friend WithEvents ksAcceptBid As GALRARIX.Options.KeySelect
    Friend WithEvents ksPreviousBid As GALRARIX.Options.KeySelect
    Friend WithEvents ksUpdatePrice As GALRARIX.Options.KeySelect
    Friend WithEvents ksSoldItem As GALRARIX.Options.KeySelect
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ksIncrement1 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement8 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement7 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement6 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement5 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement4 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement3 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement2 As GALRARIX.Options.KeySelect
    Friend WithEvents ksIncrement9 As GALRARIX.Options.KeySelect
    Friend WithEvents chkShowChars As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTextJustification As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnEditList As System.Windows.Forms.Button
    Friend WithEvents ksNextItem As GALRARIX.Options.KeySelect
    Friend WithEvents ksPrevItem As GALRARIX.Options.KeySelect
    Friend WithEvents chkSaveWindowState As System.Windows.Forms.CheckBox
    Friend WithEvents ksReserveNotMetItem As GALRARIX.Options.KeySelect
    Friend WithEvents ksReserveMetItem As GALRARIX.Options.KeySelect
    Friend WithEvents txtIncrement9 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement8 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement7 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement6 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement5 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIncrement1 As System.Windows.Forms.TextBox
    Friend WithEvents tsAsk As GALRARIX.Options.TextSelect
    Friend WithEvents tsBid As GALRARIX.Options.TextSelect
End Class
End Namespace
