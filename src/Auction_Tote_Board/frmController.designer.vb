Namespace Auction_Tote_Board
Partial Class frmController
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmController))
        Me.MyHighlight = New GALRARIX.Common.Highlight()
        Me.lblSold = New System.Windows.Forms.Label()
        Me.lblChars = New System.Windows.Forms.Label()
        Me.lblAsk = New System.Windows.Forms.Label()
        Me.lblAskLabel = New System.Windows.Forms.Label()
        Me.lblBid = New System.Windows.Forms.Label()
        Me.lblBidLabel = New System.Windows.Forms.Label()
        Me.lblLot = New System.Windows.Forms.Label()
        Me.lblLotLabel = New System.Windows.Forms.Label()
        Me.tmrClocks = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReg = New System.Windows.Forms.Timer(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.btnItemNext = New System.Windows.Forms.Button()
        Me.btnItemPrev = New System.Windows.Forms.Button()
        Me.btnLotSet = New System.Windows.Forms.Button()
        Me.btnCalculator = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.btnUpdatePrice = New System.Windows.Forms.Button()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.btnIncrement1 = New System.Windows.Forms.Button()
        Me.btnAcceptBid = New System.Windows.Forms.Button()
        Me.btnIncrement2 = New System.Windows.Forms.Button()
        Me.btnUpdatePrice88 = New System.Windows.Forms.Button()
        Me.btnLotEdit = New System.Windows.Forms.Button()
        Me.lblCreatedBy = New System.Windows.Forms.Label()
        Me.btnNextBid = New System.Windows.Forms.Button()
        Me.btnPreviousBid = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Button91 = New System.Windows.Forms.Button()
        Me.Button92 = New System.Windows.Forms.Button()
        Me.Button93 = New System.Windows.Forms.Button()
        Me.Button94 = New System.Windows.Forms.Button()
        Me.Button95 = New System.Windows.Forms.Button()
        Me.Button96 = New System.Windows.Forms.Button()
        Me.Button97 = New System.Windows.Forms.Button()
        Me.Button98 = New System.Windows.Forms.Button()
        Me.Button99 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button100 = New System.Windows.Forms.Button()
        Me.Button101 = New System.Windows.Forms.Button()
        Me.tlpCalc = New System.Windows.Forms.TableLayoutPanel()
        Me.Button102 = New System.Windows.Forms.Button()
        Me.Button103 = New System.Windows.Forms.Button()
        Me.Button104 = New System.Windows.Forms.Button()
        Me.Button105 = New System.Windows.Forms.Button()
        Me.Button106 = New System.Windows.Forms.Button()
        Me.Button107 = New System.Windows.Forms.Button()
        Me.Button108 = New System.Windows.Forms.Button()
        Me.Button109 = New System.Windows.Forms.Button()
        Me.Button110 = New System.Windows.Forms.Button()
        Me.Button111 = New System.Windows.Forms.Button()
        Me.Button112 = New System.Windows.Forms.Button()
        Me.Button113 = New System.Windows.Forms.Button()
        Me.Button114 = New System.Windows.Forms.Button()
        Me.Button115 = New System.Windows.Forms.Button()
        Me.Button116 = New System.Windows.Forms.Button()
        Me.Button117 = New System.Windows.Forms.Button()
        Me.Button118 = New System.Windows.Forms.Button()
        Me.Button119 = New System.Windows.Forms.Button()
        Me.Button120 = New System.Windows.Forms.Button()
        Me.Button121 = New System.Windows.Forms.Button()
        Me.Button122 = New System.Windows.Forms.Button()
        Me.Button123 = New System.Windows.Forms.Button()
        Me.Button124 = New System.Windows.Forms.Button()
        Me.Button125 = New System.Windows.Forms.Button()
        Me.Button126 = New System.Windows.Forms.Button()
        Me.Button127 = New System.Windows.Forms.Button()
        Me.Button128 = New System.Windows.Forms.Button()
        Me.Button129 = New System.Windows.Forms.Button()
        Me.Button130 = New System.Windows.Forms.Button()
        Me.Button131 = New System.Windows.Forms.Button()
        Me.Button132 = New System.Windows.Forms.Button()
        Me.Button133 = New System.Windows.Forms.Button()
        Me.Button134 = New System.Windows.Forms.Button()
        Me.Button135 = New System.Windows.Forms.Button()
        Me.Button136 = New System.Windows.Forms.Button()
        Me.Button137 = New System.Windows.Forms.Button()
        Me.Button138 = New System.Windows.Forms.Button()
        Me.Button139 = New System.Windows.Forms.Button()
        Me.Button140 = New System.Windows.Forms.Button()
        Me.Button141 = New System.Windows.Forms.Button()
        Me.Button142 = New System.Windows.Forms.Button()
        Me.Button143 = New System.Windows.Forms.Button()
        Me.Button144 = New System.Windows.Forms.Button()
        Me.Button145 = New System.Windows.Forms.Button()
        Me.Button146 = New System.Windows.Forms.Button()
        Me.Button147 = New System.Windows.Forms.Button()
        Me.Button148 = New System.Windows.Forms.Button()
        Me.Button149 = New System.Windows.Forms.Button()
        Me.Button150 = New System.Windows.Forms.Button()
        Me.Button151 = New System.Windows.Forms.Button()
        Me.Button152 = New System.Windows.Forms.Button()
        Me.Button153 = New System.Windows.Forms.Button()
        Me.Button154 = New System.Windows.Forms.Button()
        Me.Button155 = New System.Windows.Forms.Button()
        Me.Button156 = New System.Windows.Forms.Button()
        Me.Button157 = New System.Windows.Forms.Button()
        Me.Button158 = New System.Windows.Forms.Button()
        Me.Button159 = New System.Windows.Forms.Button()
        Me.Button160 = New System.Windows.Forms.Button()
        Me.Button161 = New System.Windows.Forms.Button()
        Me.Button162 = New System.Windows.Forms.Button()
        Me.Button163 = New System.Windows.Forms.Button()
        Me.Button164 = New System.Windows.Forms.Button()
        Me.Button165 = New System.Windows.Forms.Button()
        Me.Button166 = New System.Windows.Forms.Button()
        Me.Button167 = New System.Windows.Forms.Button()
        Me.Button168 = New System.Windows.Forms.Button()
        Me.Button169 = New System.Windows.Forms.Button()
        Me.Button170 = New System.Windows.Forms.Button()
        Me.Button171 = New System.Windows.Forms.Button()
        Me.Button172 = New System.Windows.Forms.Button()
        Me.Button173 = New System.Windows.Forms.Button()
        Me.Button174 = New System.Windows.Forms.Button()
        Me.Button175 = New System.Windows.Forms.Button()
        Me.Button176 = New System.Windows.Forms.Button()
        Me.Button177 = New System.Windows.Forms.Button()
        Me.Button178 = New System.Windows.Forms.Button()
        Me.txtPrice8 = New System.Windows.Forms.TextBox()
        Me.txtPrice7 = New System.Windows.Forms.TextBox()
        Me.Button179 = New System.Windows.Forms.Button()
        Me.txtPrice6 = New System.Windows.Forms.TextBox()
        Me.Button180 = New System.Windows.Forms.Button()
        Me.txtPrice5 = New System.Windows.Forms.TextBox()
        Me.Button181 = New System.Windows.Forms.Button()
        Me.txtPrice4 = New System.Windows.Forms.TextBox()
        Me.Button182 = New System.Windows.Forms.Button()
        Me.txtPrice3 = New System.Windows.Forms.TextBox()
        Me.Button183 = New System.Windows.Forms.Button()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.Button184 = New System.Windows.Forms.Button()
        Me.txtPrice1 = New System.Windows.Forms.TextBox()
        Me.Button185 = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.Button187 = New System.Windows.Forms.Button()
        Me.Button188 = New System.Windows.Forms.Button()
        Me.Button189 = New System.Windows.Forms.Button()
        Me.btnIncrement4 = New System.Windows.Forms.Button()
        Me.btnIncrement3 = New System.Windows.Forms.Button()
        Me.btnIncrement6 = New System.Windows.Forms.Button()
        Me.btnIncrement5 = New System.Windows.Forms.Button()
        Me.btnIncrement8 = New System.Windows.Forms.Button()
        Me.btnIncrement7 = New System.Windows.Forms.Button()
        Me.btnIncrement9 = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnSoldToggle = New System.Windows.Forms.Button()
        Me.btnClearPrice = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAuctionList = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAuctionListName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnReserveMetToggle = New System.Windows.Forms.Button()
        Me.btnReserveNotMetToggle = New System.Windows.Forms.Button()
        Me.txtIncrementInterval1 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval1 = New System.Windows.Forms.RadioButton()
        Me.rbIncrementSourceInterval2 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval2 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval4 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval4 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval3 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval3 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval8 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval8 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval7 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval7 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval6 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval6 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval5 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval5 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval10 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval10 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceInterval9 = New System.Windows.Forms.RadioButton()
        Me.txtIncrementInterval9 = New System.Windows.Forms.TextBox()
        Me.rbIncrementSourceOptions = New System.Windows.Forms.RadioButton()
        Me.lblIncrementIntervals = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tlpCalc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyHighlight
        '
        Me.MyHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MyHighlight.HideHighlight = False
        Me.MyHighlight.Location = New System.Drawing.Point(918, 9)
        Me.MyHighlight.Name = "MyHighlight"
        Me.MyHighlight.Size = New System.Drawing.Size(28, 25)
        Me.MyHighlight.TabIndex = 2
        Me.MyHighlight.TabStop = False
        Me.MyHighlight.Thickness = CType(0, Long)
        Me.MyHighlight.ThicknessProportion = 1.0!
        Me.MyHighlight.Visible = False
        '
        'lblSold
        '
        Me.lblSold.BackColor = System.Drawing.Color.Black
        Me.lblSold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSold.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSold.ForeColor = System.Drawing.Color.Red
        Me.lblSold.Location = New System.Drawing.Point(706, 145)
        Me.lblSold.Name = "lblSold"
        Me.lblSold.Size = New System.Drawing.Size(238, 42)
        Me.lblSold.TabIndex = 25
        Me.lblSold.Text = "SOLD"
        Me.lblSold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChars
        '
        Me.lblChars.BackColor = System.Drawing.Color.Transparent
        Me.lblChars.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChars.ForeColor = System.Drawing.Color.White
        Me.lblChars.Location = New System.Drawing.Point(354, 421)
        Me.lblChars.Name = "lblChars"
        Me.lblChars.Size = New System.Drawing.Size(586, 48)
        Me.lblChars.TabIndex = 42
        Me.lblChars.Text = "NOT PREGNANT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "another"
        Me.lblChars.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblChars.UseMnemonic = False
        '
        'lblAsk
        '
        Me.lblAsk.BackColor = System.Drawing.Color.Black
        Me.lblAsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAsk.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsk.ForeColor = System.Drawing.Color.Orange
        Me.lblAsk.Location = New System.Drawing.Point(248, 148)
        Me.lblAsk.Name = "lblAsk"
        Me.lblAsk.Size = New System.Drawing.Size(301, 42)
        Me.lblAsk.TabIndex = 13
        Me.lblAsk.Text = "$99,999,999"
        Me.lblAsk.UseMnemonic = False
        '
        'lblAskLabel
        '
        Me.lblAskLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblAskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAskLabel.ForeColor = System.Drawing.Color.White
        Me.lblAskLabel.Location = New System.Drawing.Point(96, 148)
        Me.lblAskLabel.Name = "lblAskLabel"
        Me.lblAskLabel.Size = New System.Drawing.Size(146, 42)
        Me.lblAskLabel.TabIndex = 12
        Me.lblAskLabel.Text = "ASK:"
        Me.lblAskLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAskLabel.UseMnemonic = False
        '
        'lblBid
        '
        Me.lblBid.BackColor = System.Drawing.Color.Black
        Me.lblBid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBid.ForeColor = System.Drawing.Color.Green
        Me.lblBid.Location = New System.Drawing.Point(248, 103)
        Me.lblBid.Name = "lblBid"
        Me.lblBid.Size = New System.Drawing.Size(301, 42)
        Me.lblBid.TabIndex = 11
        Me.lblBid.Text = "$99,999,999"
        Me.lblBid.UseMnemonic = False
        '
        'lblBidLabel
        '
        Me.lblBidLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblBidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBidLabel.ForeColor = System.Drawing.Color.White
        Me.lblBidLabel.Location = New System.Drawing.Point(96, 103)
        Me.lblBidLabel.Name = "lblBidLabel"
        Me.lblBidLabel.Size = New System.Drawing.Size(146, 42)
        Me.lblBidLabel.TabIndex = 10
        Me.lblBidLabel.Text = "BID:"
        Me.lblBidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBidLabel.UseMnemonic = False
        '
        'lblLot
        '
        Me.lblLot.BackColor = System.Drawing.Color.Black
        Me.lblLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLot.ForeColor = System.Drawing.Color.White
        Me.lblLot.Location = New System.Drawing.Point(248, 55)
        Me.lblLot.Name = "lblLot"
        Me.lblLot.Size = New System.Drawing.Size(301, 42)
        Me.lblLot.TabIndex = 9
        Me.lblLot.Text = "1234 AB"
        Me.lblLot.UseMnemonic = False
        '
        'lblLotLabel
        '
        Me.lblLotLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblLotLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotLabel.ForeColor = System.Drawing.Color.White
        Me.lblLotLabel.Location = New System.Drawing.Point(96, 55)
        Me.lblLotLabel.Name = "lblLotLabel"
        Me.lblLotLabel.Size = New System.Drawing.Size(146, 42)
        Me.lblLotLabel.TabIndex = 8
        Me.lblLotLabel.Text = "HIP:"
        Me.lblLotLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLotLabel.UseMnemonic = False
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
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.White
        Me.lblDescription.Location = New System.Drawing.Point(354, 479)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(586, 48)
        Me.lblDescription.TabIndex = 43
        Me.lblDescription.Text = "This is the free form text area that allows for a detailed description of the ite" & _
            "m at auction."
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDescription.UseMnemonic = False
        '
        'btnItemNext
        '
        Me.btnItemNext.Location = New System.Drawing.Point(878, 55)
        Me.btnItemNext.Name = "btnItemNext"
        Me.btnItemNext.Size = New System.Drawing.Size(67, 42)
        Me.btnItemNext.TabIndex = 18
        Me.btnItemNext.TabStop = False
        Me.btnItemNext.Text = "Next" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Item"
        Me.btnItemNext.UseVisualStyleBackColor = True
        Me.btnItemNext.Visible = False
        '
        'btnItemPrev
        '
        Me.btnItemPrev.Location = New System.Drawing.Point(808, 55)
        Me.btnItemPrev.Name = "btnItemPrev"
        Me.btnItemPrev.Size = New System.Drawing.Size(64, 42)
        Me.btnItemPrev.TabIndex = 17
        Me.btnItemPrev.TabStop = False
        Me.btnItemPrev.Text = "Previous" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Item"
        Me.btnItemPrev.UseVisualStyleBackColor = True
        Me.btnItemPrev.Visible = False
        '
        'btnLotSet
        '
        Me.btnLotSet.Location = New System.Drawing.Point(555, 55)
        Me.btnLotSet.Name = "btnLotSet"
        Me.btnLotSet.Size = New System.Drawing.Size(70, 42)
        Me.btnLotSet.TabIndex = 14
        Me.btnLotSet.TabStop = False
        Me.btnLotSet.Text = "New Item"
        Me.btnLotSet.UseVisualStyleBackColor = True
        '
        'btnCalculator
        '
        Me.btnCalculator.AutoSize = True
        Me.btnCalculator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCalculator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculator.Location = New System.Drawing.Point(3, 31)
        Me.btnCalculator.Name = "btnCalculator"
        Me.btnCalculator.Size = New System.Drawing.Size(36, 22)
        Me.btnCalculator.TabIndex = 82
        Me.btnCalculator.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.AutoSize = True
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(3, 59)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(36, 22)
        Me.Button11.TabIndex = 83
        Me.Button11.Text = "0"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(129, 3)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(36, 22)
        Me.TextBox5.TabIndex = 93
        Me.TextBox5.Text = "1"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(171, 3)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(36, 22)
        Me.TextBox6.TabIndex = 94
        Me.TextBox6.Text = "6"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(213, 3)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(36, 22)
        Me.TextBox7.TabIndex = 95
        Me.TextBox7.Text = "1"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(255, 3)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(36, 22)
        Me.TextBox8.TabIndex = 96
        Me.TextBox8.Text = "5"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(297, 3)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(38, 22)
        Me.TextBox9.TabIndex = 97
        Me.TextBox9.Text = "0"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUpdatePrice
        '
        Me.btnUpdatePrice.Location = New System.Drawing.Point(875, 190)
        Me.btnUpdatePrice.Name = "btnUpdatePrice"
        Me.btnUpdatePrice.Size = New System.Drawing.Size(67, 53)
        Me.btnUpdatePrice.TabIndex = 32
        Me.btnUpdatePrice.TabStop = False
        Me.btnUpdatePrice.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Price"
        Me.btnUpdatePrice.UseVisualStyleBackColor = True
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(762, 207)
        Me.txtPrice.MaxLength = 8
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(107, 20)
        Me.txtPrice.TabIndex = 31
        Me.txtPrice.TabStop = False
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnIncrement1
        '
        Me.btnIncrement1.Location = New System.Drawing.Point(441, 222)
        Me.btnIncrement1.Name = "btnIncrement1"
        Me.btnIncrement1.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement1.TabIndex = 33
        Me.btnIncrement1.TabStop = False
        Me.btnIncrement1.Text = "$16,200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement1.UseVisualStyleBackColor = True
        '
        'btnAcceptBid
        '
        Me.btnAcceptBid.Location = New System.Drawing.Point(555, 148)
        Me.btnAcceptBid.Name = "btnAcceptBid"
        Me.btnAcceptBid.Size = New System.Drawing.Size(70, 42)
        Me.btnAcceptBid.TabIndex = 24
        Me.btnAcceptBid.TabStop = False
        Me.btnAcceptBid.Text = "Accept" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bid"
        Me.btnAcceptBid.UseVisualStyleBackColor = True
        '
        'btnIncrement2
        '
        Me.btnIncrement2.Location = New System.Drawing.Point(526, 222)
        Me.btnIncrement2.Name = "btnIncrement2"
        Me.btnIncrement2.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement2.TabIndex = 34
        Me.btnIncrement2.TabStop = False
        Me.btnIncrement2.Text = "$16,250" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement2.UseVisualStyleBackColor = True
        '
        'btnUpdatePrice88
        '
        Me.btnUpdatePrice88.Location = New System.Drawing.Point(350, 191)
        Me.btnUpdatePrice88.Name = "btnUpdatePrice88"
        Me.btnUpdatePrice88.Size = New System.Drawing.Size(68, 52)
        Me.btnUpdatePrice88.TabIndex = 27
        Me.btnUpdatePrice88.TabStop = False
        Me.btnUpdatePrice88.Text = "Update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Price"
        Me.btnUpdatePrice88.UseVisualStyleBackColor = True
        '
        'btnLotEdit
        '
        Me.btnLotEdit.Location = New System.Drawing.Point(631, 55)
        Me.btnLotEdit.Name = "btnLotEdit"
        Me.btnLotEdit.Size = New System.Drawing.Size(69, 42)
        Me.btnLotEdit.TabIndex = 15
        Me.btnLotEdit.TabStop = False
        Me.btnLotEdit.Text = "Edit Item"
        Me.btnLotEdit.UseVisualStyleBackColor = True
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedBy.ForeColor = System.Drawing.Color.White
        Me.lblCreatedBy.Location = New System.Drawing.Point(461, 196)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(206, 20)
        Me.lblCreatedBy.TabIndex = 29
        Me.lblCreatedBy.Text = "www.vendor.example"
        '
        'btnNextBid
        '
        Me.btnNextBid.Location = New System.Drawing.Point(631, 103)
        Me.btnNextBid.Name = "btnNextBid"
        Me.btnNextBid.Size = New System.Drawing.Size(69, 39)
        Me.btnNextBid.TabIndex = 20
        Me.btnNextBid.TabStop = False
        Me.btnNextBid.Text = "Next" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bid"
        Me.btnNextBid.UseVisualStyleBackColor = True
        '
        'btnPreviousBid
        '
        Me.btnPreviousBid.Location = New System.Drawing.Point(555, 103)
        Me.btnPreviousBid.Name = "btnPreviousBid"
        Me.btnPreviousBid.Size = New System.Drawing.Size(70, 39)
        Me.btnPreviousBid.TabIndex = 19
        Me.btnPreviousBid.TabStop = False
        Me.btnPreviousBid.Text = "Previous" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bid"
        Me.btnPreviousBid.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AutoSize = True
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(36, 22)
        Me.Button2.TabIndex = 120
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(3, 87)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(36, 22)
        Me.Button3.TabIndex = 119
        Me.Button3.Text = "1"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(3, 171)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(36, 22)
        Me.Button4.TabIndex = 122
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.AutoSize = True
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 143)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 22)
        Me.Button5.TabIndex = 121
        Me.Button5.Text = "3"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.AutoSize = True
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(3, 227)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 22)
        Me.Button6.TabIndex = 124
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.AutoSize = True
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(3, 199)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 22)
        Me.Button7.TabIndex = 123
        Me.Button7.Text = "5"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.AutoSize = True
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(3, 255)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 22)
        Me.Button8.TabIndex = 125
        Me.Button8.Text = "7"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.AutoSize = True
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(3, 283)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(36, 22)
        Me.Button9.TabIndex = 126
        Me.Button9.Text = "8"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button89, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button90, 5, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button91, 6, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button92, 7, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button93, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button94, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button95, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button96, 4, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button97, 5, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button98, 6, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button99, 7, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Button78, 7, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button79, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button80, 2, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button81, 3, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button82, 4, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button83, 5, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button84, 6, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button85, 7, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Button86, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button87, 2, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button88, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Button67, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button68, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button69, 5, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button70, 6, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button71, 7, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button72, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button73, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button74, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button75, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button76, 5, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button77, 6, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button56, 6, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button57, 7, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button58, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button59, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button60, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button61, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button62, 5, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button63, 6, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button64, 7, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button65, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button66, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Button45, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button46, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button47, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button48, 5, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button49, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button50, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button51, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button52, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button53, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button54, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button55, 5, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button34, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button35, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button36, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button37, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button38, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button39, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button40, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button41, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button42, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button43, 7, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button44, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button13, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button14, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button15, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button16, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button17, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button28, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button29, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button30, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button31, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button32, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button33, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox6, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox7, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox8, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox9, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCalculator, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button11, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button12, 0, 11)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(9, 190)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.330279!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(338, 341)
        Me.TableLayoutPanel1.TabIndex = 128
        '
        'Button89
        '
        Me.Button89.AutoSize = True
        Me.Button89.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.Location = New System.Drawing.Point(171, 283)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(36, 22)
        Me.Button89.TabIndex = 211
        Me.Button89.Text = "8"
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Button90
        '
        Me.Button90.AutoSize = True
        Me.Button90.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.Location = New System.Drawing.Point(213, 283)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(36, 22)
        Me.Button90.TabIndex = 210
        Me.Button90.Text = "8"
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.AutoSize = True
        Me.Button91.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button91.Location = New System.Drawing.Point(255, 283)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(36, 22)
        Me.Button91.TabIndex = 209
        Me.Button91.Text = "8"
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.AutoSize = True
        Me.Button92.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button92.Location = New System.Drawing.Point(297, 283)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(38, 22)
        Me.Button92.TabIndex = 208
        Me.Button92.Text = "8"
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.AutoSize = True
        Me.Button93.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button93.Location = New System.Drawing.Point(45, 311)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(36, 27)
        Me.Button93.TabIndex = 207
        Me.Button93.Text = "9"
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.AutoSize = True
        Me.Button94.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button94.Location = New System.Drawing.Point(87, 311)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(36, 27)
        Me.Button94.TabIndex = 206
        Me.Button94.Text = "9"
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Me.Button95.AutoSize = True
        Me.Button95.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button95.Location = New System.Drawing.Point(129, 311)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(36, 27)
        Me.Button95.TabIndex = 205
        Me.Button95.Text = "9"
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.AutoSize = True
        Me.Button96.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button96.Location = New System.Drawing.Point(171, 311)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(36, 27)
        Me.Button96.TabIndex = 202
        Me.Button96.Text = "9"
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Me.Button97.AutoSize = True
        Me.Button97.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button97.Location = New System.Drawing.Point(213, 311)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(36, 27)
        Me.Button97.TabIndex = 204
        Me.Button97.Text = "9"
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.AutoSize = True
        Me.Button98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button98.Location = New System.Drawing.Point(255, 311)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(36, 27)
        Me.Button98.TabIndex = 203
        Me.Button98.Text = "9"
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.AutoSize = True
        Me.Button99.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button99.Location = New System.Drawing.Point(297, 311)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(38, 27)
        Me.Button99.TabIndex = 212
        Me.Button99.Text = "9"
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button78
        '
        Me.Button78.AutoSize = True
        Me.Button78.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.Location = New System.Drawing.Point(297, 227)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(38, 22)
        Me.Button78.TabIndex = 200
        Me.Button78.Text = "6"
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.AutoSize = True
        Me.Button79.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.Location = New System.Drawing.Point(45, 255)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(36, 22)
        Me.Button79.TabIndex = 199
        Me.Button79.Text = "7"
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.AutoSize = True
        Me.Button80.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.Location = New System.Drawing.Point(87, 255)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(36, 22)
        Me.Button80.TabIndex = 198
        Me.Button80.Text = "7"
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.AutoSize = True
        Me.Button81.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.Location = New System.Drawing.Point(129, 255)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(36, 22)
        Me.Button81.TabIndex = 197
        Me.Button81.Text = "7"
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.AutoSize = True
        Me.Button82.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.Location = New System.Drawing.Point(171, 255)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(36, 22)
        Me.Button82.TabIndex = 196
        Me.Button82.Text = "7"
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.AutoSize = True
        Me.Button83.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button83.Location = New System.Drawing.Point(213, 255)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(36, 22)
        Me.Button83.TabIndex = 195
        Me.Button83.Text = "7"
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.AutoSize = True
        Me.Button84.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.Location = New System.Drawing.Point(255, 255)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(36, 22)
        Me.Button84.TabIndex = 194
        Me.Button84.Text = "7"
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.AutoSize = True
        Me.Button85.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.Location = New System.Drawing.Point(297, 255)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(38, 22)
        Me.Button85.TabIndex = 191
        Me.Button85.Text = "7"
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.AutoSize = True
        Me.Button86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.Location = New System.Drawing.Point(45, 283)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(36, 22)
        Me.Button86.TabIndex = 193
        Me.Button86.Text = "8"
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.AutoSize = True
        Me.Button87.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.Location = New System.Drawing.Point(87, 283)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(36, 22)
        Me.Button87.TabIndex = 192
        Me.Button87.Text = "8"
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.AutoSize = True
        Me.Button88.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.Location = New System.Drawing.Point(129, 283)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(36, 22)
        Me.Button88.TabIndex = 201
        Me.Button88.Text = "8"
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.AutoSize = True
        Me.Button67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.Location = New System.Drawing.Point(129, 199)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(36, 22)
        Me.Button67.TabIndex = 189
        Me.Button67.Text = "5"
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.AutoSize = True
        Me.Button68.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.Location = New System.Drawing.Point(171, 199)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(36, 22)
        Me.Button68.TabIndex = 188
        Me.Button68.Text = "5"
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.AutoSize = True
        Me.Button69.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.Location = New System.Drawing.Point(213, 199)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(36, 22)
        Me.Button69.TabIndex = 187
        Me.Button69.Text = "5"
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.AutoSize = True
        Me.Button70.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.Location = New System.Drawing.Point(255, 199)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(36, 22)
        Me.Button70.TabIndex = 186
        Me.Button70.Text = "5"
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.AutoSize = True
        Me.Button71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(297, 199)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(38, 22)
        Me.Button71.TabIndex = 185
        Me.Button71.Text = "5"
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.AutoSize = True
        Me.Button72.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button72.Location = New System.Drawing.Point(45, 227)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(36, 22)
        Me.Button72.TabIndex = 184
        Me.Button72.Text = "6"
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.AutoSize = True
        Me.Button73.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.Location = New System.Drawing.Point(87, 227)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(36, 22)
        Me.Button73.TabIndex = 183
        Me.Button73.Text = "6"
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.AutoSize = True
        Me.Button74.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.Location = New System.Drawing.Point(129, 227)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(36, 22)
        Me.Button74.TabIndex = 180
        Me.Button74.Text = "6"
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.AutoSize = True
        Me.Button75.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.Location = New System.Drawing.Point(171, 227)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(36, 22)
        Me.Button75.TabIndex = 182
        Me.Button75.Text = "6"
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.AutoSize = True
        Me.Button76.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(213, 227)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(36, 22)
        Me.Button76.TabIndex = 181
        Me.Button76.Text = "6"
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button77
        '
        Me.Button77.AutoSize = True
        Me.Button77.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.Location = New System.Drawing.Point(255, 227)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(36, 22)
        Me.Button77.TabIndex = 190
        Me.Button77.Text = "6"
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.AutoSize = True
        Me.Button56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.Location = New System.Drawing.Point(255, 143)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(36, 22)
        Me.Button56.TabIndex = 178
        Me.Button56.Text = "3"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.AutoSize = True
        Me.Button57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.Location = New System.Drawing.Point(297, 143)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(38, 22)
        Me.Button57.TabIndex = 177
        Me.Button57.Text = "3"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.AutoSize = True
        Me.Button58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.Location = New System.Drawing.Point(45, 171)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(36, 22)
        Me.Button58.TabIndex = 176
        Me.Button58.Text = "4"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.AutoSize = True
        Me.Button59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.Location = New System.Drawing.Point(87, 171)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(36, 22)
        Me.Button59.TabIndex = 175
        Me.Button59.Text = "4"
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.AutoSize = True
        Me.Button60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.Location = New System.Drawing.Point(129, 171)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(36, 22)
        Me.Button60.TabIndex = 174
        Me.Button60.Text = "4"
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.AutoSize = True
        Me.Button61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.Location = New System.Drawing.Point(171, 171)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(36, 22)
        Me.Button61.TabIndex = 173
        Me.Button61.Text = "4"
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.AutoSize = True
        Me.Button62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.Location = New System.Drawing.Point(213, 171)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(36, 22)
        Me.Button62.TabIndex = 172
        Me.Button62.Text = "4"
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.AutoSize = True
        Me.Button63.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.Location = New System.Drawing.Point(255, 171)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(36, 22)
        Me.Button63.TabIndex = 169
        Me.Button63.Text = "4"
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.AutoSize = True
        Me.Button64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.Location = New System.Drawing.Point(297, 171)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(38, 22)
        Me.Button64.TabIndex = 171
        Me.Button64.Text = "4"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.AutoSize = True
        Me.Button65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.Location = New System.Drawing.Point(45, 199)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(36, 22)
        Me.Button65.TabIndex = 170
        Me.Button65.Text = "5"
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.AutoSize = True
        Me.Button66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.Location = New System.Drawing.Point(87, 199)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(36, 22)
        Me.Button66.TabIndex = 179
        Me.Button66.Text = "5"
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.AutoSize = True
        Me.Button45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(87, 115)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(36, 22)
        Me.Button45.TabIndex = 167
        Me.Button45.Text = "2"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.AutoSize = True
        Me.Button46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.Location = New System.Drawing.Point(129, 115)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(36, 22)
        Me.Button46.TabIndex = 166
        Me.Button46.Text = "2"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.AutoSize = True
        Me.Button47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.Location = New System.Drawing.Point(171, 115)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(36, 22)
        Me.Button47.TabIndex = 165
        Me.Button47.Text = "2"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.AutoSize = True
        Me.Button48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.Location = New System.Drawing.Point(213, 115)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(36, 22)
        Me.Button48.TabIndex = 164
        Me.Button48.Text = "2"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.AutoSize = True
        Me.Button49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(255, 115)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(36, 22)
        Me.Button49.TabIndex = 163
        Me.Button49.Text = "2"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.AutoSize = True
        Me.Button50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.Location = New System.Drawing.Point(297, 115)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(38, 22)
        Me.Button50.TabIndex = 162
        Me.Button50.Text = "2"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.AutoSize = True
        Me.Button51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Location = New System.Drawing.Point(45, 143)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(36, 22)
        Me.Button51.TabIndex = 161
        Me.Button51.Text = "3"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.AutoSize = True
        Me.Button52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.Location = New System.Drawing.Point(87, 143)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(36, 22)
        Me.Button52.TabIndex = 158
        Me.Button52.Text = "3"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.AutoSize = True
        Me.Button53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Location = New System.Drawing.Point(129, 143)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(36, 22)
        Me.Button53.TabIndex = 160
        Me.Button53.Text = "3"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.AutoSize = True
        Me.Button54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.Location = New System.Drawing.Point(171, 143)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(36, 22)
        Me.Button54.TabIndex = 159
        Me.Button54.Text = "3"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.AutoSize = True
        Me.Button55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.Location = New System.Drawing.Point(213, 143)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(36, 22)
        Me.Button55.TabIndex = 168
        Me.Button55.Text = "3"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.AutoSize = True
        Me.Button34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(213, 59)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(36, 22)
        Me.Button34.TabIndex = 156
        Me.Button34.Text = "0"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.AutoSize = True
        Me.Button35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(255, 59)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(36, 22)
        Me.Button35.TabIndex = 155
        Me.Button35.Text = "0"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.AutoSize = True
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(297, 59)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(38, 22)
        Me.Button36.TabIndex = 154
        Me.Button36.Text = "0"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.AutoSize = True
        Me.Button37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Location = New System.Drawing.Point(45, 87)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(36, 22)
        Me.Button37.TabIndex = 153
        Me.Button37.Text = "1"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.AutoSize = True
        Me.Button38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(87, 87)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(36, 22)
        Me.Button38.TabIndex = 152
        Me.Button38.Text = "1"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.AutoSize = True
        Me.Button39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Location = New System.Drawing.Point(129, 87)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(36, 22)
        Me.Button39.TabIndex = 151
        Me.Button39.Text = "1"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.AutoSize = True
        Me.Button40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.Location = New System.Drawing.Point(171, 87)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(36, 22)
        Me.Button40.TabIndex = 150
        Me.Button40.Text = "1"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.AutoSize = True
        Me.Button41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(213, 87)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(36, 22)
        Me.Button41.TabIndex = 147
        Me.Button41.Text = "1"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.AutoSize = True
        Me.Button42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(255, 87)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(36, 22)
        Me.Button42.TabIndex = 149
        Me.Button42.Text = "1"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.AutoSize = True
        Me.Button43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Location = New System.Drawing.Point(297, 87)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(38, 22)
        Me.Button43.TabIndex = 148
        Me.Button43.Text = "1"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.AutoSize = True
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Location = New System.Drawing.Point(45, 115)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(36, 22)
        Me.Button44.TabIndex = 157
        Me.Button44.Text = "2"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.AutoSize = True
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(45, 31)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(36, 22)
        Me.Button13.TabIndex = 145
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.AutoSize = True
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(87, 31)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(36, 22)
        Me.Button14.TabIndex = 144
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.AutoSize = True
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(129, 31)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(36, 22)
        Me.Button15.TabIndex = 143
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.AutoSize = True
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(171, 31)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(36, 22)
        Me.Button16.TabIndex = 142
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.AutoSize = True
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(213, 31)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(36, 22)
        Me.Button17.TabIndex = 141
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.AutoSize = True
        Me.Button28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(255, 31)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(36, 22)
        Me.Button28.TabIndex = 140
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.AutoSize = True
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(297, 31)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(38, 22)
        Me.Button29.TabIndex = 139
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.AutoSize = True
        Me.Button30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(45, 59)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(36, 22)
        Me.Button30.TabIndex = 136
        Me.Button30.Text = "0"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.AutoSize = True
        Me.Button31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(87, 59)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(36, 22)
        Me.Button31.TabIndex = 138
        Me.Button31.Text = "0"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.AutoSize = True
        Me.Button32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(129, 59)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(36, 22)
        Me.Button32.TabIndex = 137
        Me.Button32.Text = "0"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.AutoSize = True
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(171, 59)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(36, 22)
        Me.Button33.TabIndex = 146
        Me.Button33.Text = "0"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(3, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(36, 22)
        Me.TextBox2.TabIndex = 131
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(45, 3)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(36, 22)
        Me.TextBox3.TabIndex = 132
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(87, 3)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(36, 22)
        Me.TextBox4.TabIndex = 133
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button12
        '
        Me.Button12.AutoSize = True
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(3, 311)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(36, 27)
        Me.Button12.TabIndex = 135
        Me.Button12.Text = "9"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button10, 4, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Button100, 5, 10)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 11
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Button10
        '
        Me.Button10.AutoSize = True
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(103, 203)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(19, 14)
        Me.Button10.TabIndex = 211
        Me.Button10.Text = "8"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.AutoSize = True
        Me.Button100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button100.Location = New System.Drawing.Point(128, 203)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(19, 14)
        Me.Button100.TabIndex = 210
        Me.Button100.Text = "8"
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Me.Button101.AutoSize = True
        Me.Button101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button101.Location = New System.Drawing.Point(255, 283)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(36, 22)
        Me.Button101.TabIndex = 209
        Me.Button101.Text = "8"
        Me.Button101.UseVisualStyleBackColor = True
        '
        'tlpCalc
        '
        Me.tlpCalc.ColumnCount = 8
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpCalc.Controls.Add(Me.Button102, 4, 10)
        Me.tlpCalc.Controls.Add(Me.Button103, 5, 10)
        Me.tlpCalc.Controls.Add(Me.Button104, 6, 10)
        Me.tlpCalc.Controls.Add(Me.Button105, 7, 10)
        Me.tlpCalc.Controls.Add(Me.Button106, 1, 11)
        Me.tlpCalc.Controls.Add(Me.Button107, 2, 11)
        Me.tlpCalc.Controls.Add(Me.Button108, 3, 11)
        Me.tlpCalc.Controls.Add(Me.Button109, 4, 11)
        Me.tlpCalc.Controls.Add(Me.Button110, 5, 11)
        Me.tlpCalc.Controls.Add(Me.Button111, 6, 11)
        Me.tlpCalc.Controls.Add(Me.Button112, 7, 11)
        Me.tlpCalc.Controls.Add(Me.Button113, 7, 8)
        Me.tlpCalc.Controls.Add(Me.Button114, 1, 9)
        Me.tlpCalc.Controls.Add(Me.Button115, 2, 9)
        Me.tlpCalc.Controls.Add(Me.Button116, 3, 9)
        Me.tlpCalc.Controls.Add(Me.Button117, 4, 9)
        Me.tlpCalc.Controls.Add(Me.Button118, 5, 9)
        Me.tlpCalc.Controls.Add(Me.Button119, 6, 9)
        Me.tlpCalc.Controls.Add(Me.Button120, 7, 9)
        Me.tlpCalc.Controls.Add(Me.Button121, 1, 10)
        Me.tlpCalc.Controls.Add(Me.Button122, 2, 10)
        Me.tlpCalc.Controls.Add(Me.Button123, 3, 10)
        Me.tlpCalc.Controls.Add(Me.Button124, 3, 7)
        Me.tlpCalc.Controls.Add(Me.Button125, 4, 7)
        Me.tlpCalc.Controls.Add(Me.Button126, 5, 7)
        Me.tlpCalc.Controls.Add(Me.Button127, 6, 7)
        Me.tlpCalc.Controls.Add(Me.Button128, 7, 7)
        Me.tlpCalc.Controls.Add(Me.Button129, 1, 8)
        Me.tlpCalc.Controls.Add(Me.Button130, 2, 8)
        Me.tlpCalc.Controls.Add(Me.Button131, 3, 8)
        Me.tlpCalc.Controls.Add(Me.Button132, 4, 8)
        Me.tlpCalc.Controls.Add(Me.Button133, 5, 8)
        Me.tlpCalc.Controls.Add(Me.Button134, 6, 8)
        Me.tlpCalc.Controls.Add(Me.Button135, 6, 5)
        Me.tlpCalc.Controls.Add(Me.Button136, 7, 5)
        Me.tlpCalc.Controls.Add(Me.Button137, 1, 6)
        Me.tlpCalc.Controls.Add(Me.Button138, 2, 6)
        Me.tlpCalc.Controls.Add(Me.Button139, 3, 6)
        Me.tlpCalc.Controls.Add(Me.Button140, 4, 6)
        Me.tlpCalc.Controls.Add(Me.Button141, 5, 6)
        Me.tlpCalc.Controls.Add(Me.Button142, 6, 6)
        Me.tlpCalc.Controls.Add(Me.Button143, 7, 6)
        Me.tlpCalc.Controls.Add(Me.Button144, 1, 7)
        Me.tlpCalc.Controls.Add(Me.Button145, 2, 7)
        Me.tlpCalc.Controls.Add(Me.Button146, 2, 4)
        Me.tlpCalc.Controls.Add(Me.Button147, 3, 4)
        Me.tlpCalc.Controls.Add(Me.Button148, 4, 4)
        Me.tlpCalc.Controls.Add(Me.Button149, 5, 4)
        Me.tlpCalc.Controls.Add(Me.Button150, 6, 4)
        Me.tlpCalc.Controls.Add(Me.Button151, 7, 4)
        Me.tlpCalc.Controls.Add(Me.Button152, 1, 5)
        Me.tlpCalc.Controls.Add(Me.Button153, 2, 5)
        Me.tlpCalc.Controls.Add(Me.Button154, 3, 5)
        Me.tlpCalc.Controls.Add(Me.Button155, 4, 5)
        Me.tlpCalc.Controls.Add(Me.Button156, 5, 5)
        Me.tlpCalc.Controls.Add(Me.Button157, 5, 2)
        Me.tlpCalc.Controls.Add(Me.Button158, 6, 2)
        Me.tlpCalc.Controls.Add(Me.Button159, 7, 2)
        Me.tlpCalc.Controls.Add(Me.Button160, 1, 3)
        Me.tlpCalc.Controls.Add(Me.Button161, 2, 3)
        Me.tlpCalc.Controls.Add(Me.Button162, 3, 3)
        Me.tlpCalc.Controls.Add(Me.Button163, 4, 3)
        Me.tlpCalc.Controls.Add(Me.Button164, 5, 3)
        Me.tlpCalc.Controls.Add(Me.Button165, 6, 3)
        Me.tlpCalc.Controls.Add(Me.Button166, 7, 3)
        Me.tlpCalc.Controls.Add(Me.Button167, 1, 4)
        Me.tlpCalc.Controls.Add(Me.Button168, 1, 1)
        Me.tlpCalc.Controls.Add(Me.Button169, 2, 1)
        Me.tlpCalc.Controls.Add(Me.Button170, 3, 1)
        Me.tlpCalc.Controls.Add(Me.Button171, 4, 1)
        Me.tlpCalc.Controls.Add(Me.Button172, 5, 1)
        Me.tlpCalc.Controls.Add(Me.Button173, 6, 1)
        Me.tlpCalc.Controls.Add(Me.Button174, 7, 1)
        Me.tlpCalc.Controls.Add(Me.Button175, 1, 2)
        Me.tlpCalc.Controls.Add(Me.Button176, 2, 2)
        Me.tlpCalc.Controls.Add(Me.Button177, 3, 2)
        Me.tlpCalc.Controls.Add(Me.Button178, 4, 2)
        Me.tlpCalc.Controls.Add(Me.txtPrice8, 0, 0)
        Me.tlpCalc.Controls.Add(Me.txtPrice7, 1, 0)
        Me.tlpCalc.Controls.Add(Me.Button179, 0, 10)
        Me.tlpCalc.Controls.Add(Me.txtPrice6, 2, 0)
        Me.tlpCalc.Controls.Add(Me.Button180, 0, 9)
        Me.tlpCalc.Controls.Add(Me.txtPrice5, 3, 0)
        Me.tlpCalc.Controls.Add(Me.Button181, 0, 8)
        Me.tlpCalc.Controls.Add(Me.txtPrice4, 4, 0)
        Me.tlpCalc.Controls.Add(Me.Button182, 0, 7)
        Me.tlpCalc.Controls.Add(Me.txtPrice3, 5, 0)
        Me.tlpCalc.Controls.Add(Me.Button183, 0, 6)
        Me.tlpCalc.Controls.Add(Me.txtPrice2, 6, 0)
        Me.tlpCalc.Controls.Add(Me.Button184, 0, 5)
        Me.tlpCalc.Controls.Add(Me.txtPrice1, 7, 0)
        Me.tlpCalc.Controls.Add(Me.Button185, 0, 4)
        Me.tlpCalc.Controls.Add(Me.btnCalc, 0, 1)
        Me.tlpCalc.Controls.Add(Me.Button187, 0, 3)
        Me.tlpCalc.Controls.Add(Me.Button188, 0, 2)
        Me.tlpCalc.Controls.Add(Me.Button189, 0, 11)
        Me.tlpCalc.Location = New System.Drawing.Point(9, 190)
        Me.tlpCalc.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpCalc.Name = "tlpCalc"
        Me.tlpCalc.RowCount = 12
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333611!))
        Me.tlpCalc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.330279!))
        Me.tlpCalc.Size = New System.Drawing.Size(338, 338)
        Me.tlpCalc.TabIndex = 26
        '
        'Button102
        '
        Me.Button102.AutoSize = True
        Me.Button102.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button102.Location = New System.Drawing.Point(171, 283)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(36, 22)
        Me.Button102.TabIndex = 84
        Me.Button102.Text = "8"
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.AutoSize = True
        Me.Button103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button103.Location = New System.Drawing.Point(213, 283)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(36, 22)
        Me.Button103.TabIndex = 85
        Me.Button103.Text = "8"
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.AutoSize = True
        Me.Button104.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button104.Location = New System.Drawing.Point(255, 283)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(36, 22)
        Me.Button104.TabIndex = 86
        Me.Button104.Text = "8"
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button105
        '
        Me.Button105.AutoSize = True
        Me.Button105.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button105.Location = New System.Drawing.Point(297, 283)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(38, 22)
        Me.Button105.TabIndex = 87
        Me.Button105.Text = "8"
        Me.Button105.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.AutoSize = True
        Me.Button106.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button106.Location = New System.Drawing.Point(45, 311)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(36, 24)
        Me.Button106.TabIndex = 89
        Me.Button106.Text = "9"
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button107
        '
        Me.Button107.AutoSize = True
        Me.Button107.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button107.Location = New System.Drawing.Point(87, 311)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(36, 24)
        Me.Button107.TabIndex = 90
        Me.Button107.Text = "9"
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.AutoSize = True
        Me.Button108.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button108.Location = New System.Drawing.Point(129, 311)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(36, 24)
        Me.Button108.TabIndex = 91
        Me.Button108.Text = "9"
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button109
        '
        Me.Button109.AutoSize = True
        Me.Button109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button109.Location = New System.Drawing.Point(171, 311)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(36, 24)
        Me.Button109.TabIndex = 92
        Me.Button109.Text = "9"
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.AutoSize = True
        Me.Button110.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button110.Location = New System.Drawing.Point(213, 311)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(36, 24)
        Me.Button110.TabIndex = 93
        Me.Button110.Text = "9"
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.AutoSize = True
        Me.Button111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button111.Location = New System.Drawing.Point(255, 311)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(36, 24)
        Me.Button111.TabIndex = 94
        Me.Button111.Text = "9"
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button112
        '
        Me.Button112.AutoSize = True
        Me.Button112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button112.Location = New System.Drawing.Point(297, 311)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(38, 24)
        Me.Button112.TabIndex = 95
        Me.Button112.Text = "9"
        Me.Button112.UseVisualStyleBackColor = True
        '
        'Button113
        '
        Me.Button113.AutoSize = True
        Me.Button113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button113.Location = New System.Drawing.Point(297, 227)
        Me.Button113.Name = "Button113"
        Me.Button113.Size = New System.Drawing.Size(38, 22)
        Me.Button113.TabIndex = 71
        Me.Button113.Text = "6"
        Me.Button113.UseVisualStyleBackColor = True
        '
        'Button114
        '
        Me.Button114.AutoSize = True
        Me.Button114.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button114.Location = New System.Drawing.Point(45, 255)
        Me.Button114.Name = "Button114"
        Me.Button114.Size = New System.Drawing.Size(36, 22)
        Me.Button114.TabIndex = 73
        Me.Button114.Text = "7"
        Me.Button114.UseVisualStyleBackColor = True
        '
        'Button115
        '
        Me.Button115.AutoSize = True
        Me.Button115.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button115.Location = New System.Drawing.Point(87, 255)
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(36, 22)
        Me.Button115.TabIndex = 74
        Me.Button115.Text = "7"
        Me.Button115.UseVisualStyleBackColor = True
        '
        'Button116
        '
        Me.Button116.AutoSize = True
        Me.Button116.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button116.Location = New System.Drawing.Point(129, 255)
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(36, 22)
        Me.Button116.TabIndex = 75
        Me.Button116.Text = "7"
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button117
        '
        Me.Button117.AutoSize = True
        Me.Button117.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button117.Location = New System.Drawing.Point(171, 255)
        Me.Button117.Name = "Button117"
        Me.Button117.Size = New System.Drawing.Size(36, 22)
        Me.Button117.TabIndex = 76
        Me.Button117.Text = "7"
        Me.Button117.UseVisualStyleBackColor = True
        '
        'Button118
        '
        Me.Button118.AutoSize = True
        Me.Button118.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button118.Location = New System.Drawing.Point(213, 255)
        Me.Button118.Name = "Button118"
        Me.Button118.Size = New System.Drawing.Size(36, 22)
        Me.Button118.TabIndex = 77
        Me.Button118.Text = "7"
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Button119
        '
        Me.Button119.AutoSize = True
        Me.Button119.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button119.Location = New System.Drawing.Point(255, 255)
        Me.Button119.Name = "Button119"
        Me.Button119.Size = New System.Drawing.Size(36, 22)
        Me.Button119.TabIndex = 78
        Me.Button119.Text = "7"
        Me.Button119.UseVisualStyleBackColor = True
        '
        'Button120
        '
        Me.Button120.AutoSize = True
        Me.Button120.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button120.Location = New System.Drawing.Point(297, 255)
        Me.Button120.Name = "Button120"
        Me.Button120.Size = New System.Drawing.Size(38, 22)
        Me.Button120.TabIndex = 79
        Me.Button120.Text = "7"
        Me.Button120.UseVisualStyleBackColor = True
        '
        'Button121
        '
        Me.Button121.AutoSize = True
        Me.Button121.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button121.Location = New System.Drawing.Point(45, 283)
        Me.Button121.Name = "Button121"
        Me.Button121.Size = New System.Drawing.Size(36, 22)
        Me.Button121.TabIndex = 81
        Me.Button121.Text = "8"
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button122
        '
        Me.Button122.AutoSize = True
        Me.Button122.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button122.Location = New System.Drawing.Point(87, 283)
        Me.Button122.Name = "Button122"
        Me.Button122.Size = New System.Drawing.Size(36, 22)
        Me.Button122.TabIndex = 82
        Me.Button122.Text = "8"
        Me.Button122.UseVisualStyleBackColor = True
        '
        'Button123
        '
        Me.Button123.AutoSize = True
        Me.Button123.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button123.Location = New System.Drawing.Point(129, 283)
        Me.Button123.Name = "Button123"
        Me.Button123.Size = New System.Drawing.Size(36, 22)
        Me.Button123.TabIndex = 83
        Me.Button123.Text = "8"
        Me.Button123.UseVisualStyleBackColor = True
        '
        'Button124
        '
        Me.Button124.AutoSize = True
        Me.Button124.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button124.Location = New System.Drawing.Point(129, 199)
        Me.Button124.Name = "Button124"
        Me.Button124.Size = New System.Drawing.Size(36, 22)
        Me.Button124.TabIndex = 59
        Me.Button124.Text = "5"
        Me.Button124.UseVisualStyleBackColor = True
        '
        'Button125
        '
        Me.Button125.AutoSize = True
        Me.Button125.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button125.Location = New System.Drawing.Point(171, 199)
        Me.Button125.Name = "Button125"
        Me.Button125.Size = New System.Drawing.Size(36, 22)
        Me.Button125.TabIndex = 60
        Me.Button125.Text = "5"
        Me.Button125.UseVisualStyleBackColor = True
        '
        'Button126
        '
        Me.Button126.AutoSize = True
        Me.Button126.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button126.Location = New System.Drawing.Point(213, 199)
        Me.Button126.Name = "Button126"
        Me.Button126.Size = New System.Drawing.Size(36, 22)
        Me.Button126.TabIndex = 61
        Me.Button126.Text = "5"
        Me.Button126.UseVisualStyleBackColor = True
        '
        'Button127
        '
        Me.Button127.AutoSize = True
        Me.Button127.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button127.Location = New System.Drawing.Point(255, 199)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(36, 22)
        Me.Button127.TabIndex = 62
        Me.Button127.Text = "5"
        Me.Button127.UseVisualStyleBackColor = True
        '
        'Button128
        '
        Me.Button128.AutoSize = True
        Me.Button128.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button128.Location = New System.Drawing.Point(297, 199)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(38, 22)
        Me.Button128.TabIndex = 63
        Me.Button128.Text = "5"
        Me.Button128.UseVisualStyleBackColor = True
        '
        'Button129
        '
        Me.Button129.AutoSize = True
        Me.Button129.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button129.Location = New System.Drawing.Point(45, 227)
        Me.Button129.Name = "Button129"
        Me.Button129.Size = New System.Drawing.Size(36, 22)
        Me.Button129.TabIndex = 65
        Me.Button129.Text = "6"
        Me.Button129.UseVisualStyleBackColor = True
        '
        'Button130
        '
        Me.Button130.AutoSize = True
        Me.Button130.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button130.Location = New System.Drawing.Point(87, 227)
        Me.Button130.Name = "Button130"
        Me.Button130.Size = New System.Drawing.Size(36, 22)
        Me.Button130.TabIndex = 66
        Me.Button130.Text = "6"
        Me.Button130.UseVisualStyleBackColor = True
        '
        'Button131
        '
        Me.Button131.AutoSize = True
        Me.Button131.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button131.Location = New System.Drawing.Point(129, 227)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(36, 22)
        Me.Button131.TabIndex = 67
        Me.Button131.Text = "6"
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.AutoSize = True
        Me.Button132.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button132.Location = New System.Drawing.Point(171, 227)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(36, 22)
        Me.Button132.TabIndex = 68
        Me.Button132.Text = "6"
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button133
        '
        Me.Button133.AutoSize = True
        Me.Button133.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button133.Location = New System.Drawing.Point(213, 227)
        Me.Button133.Name = "Button133"
        Me.Button133.Size = New System.Drawing.Size(36, 22)
        Me.Button133.TabIndex = 69
        Me.Button133.Text = "6"
        Me.Button133.UseVisualStyleBackColor = True
        '
        'Button134
        '
        Me.Button134.AutoSize = True
        Me.Button134.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button134.Location = New System.Drawing.Point(255, 227)
        Me.Button134.Name = "Button134"
        Me.Button134.Size = New System.Drawing.Size(36, 22)
        Me.Button134.TabIndex = 70
        Me.Button134.Text = "6"
        Me.Button134.UseVisualStyleBackColor = True
        '
        'Button135
        '
        Me.Button135.AutoSize = True
        Me.Button135.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button135.Location = New System.Drawing.Point(255, 143)
        Me.Button135.Name = "Button135"
        Me.Button135.Size = New System.Drawing.Size(36, 22)
        Me.Button135.TabIndex = 46
        Me.Button135.Text = "3"
        Me.Button135.UseVisualStyleBackColor = True
        '
        'Button136
        '
        Me.Button136.AutoSize = True
        Me.Button136.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button136.Location = New System.Drawing.Point(297, 143)
        Me.Button136.Name = "Button136"
        Me.Button136.Size = New System.Drawing.Size(38, 22)
        Me.Button136.TabIndex = 47
        Me.Button136.Text = "3"
        Me.Button136.UseVisualStyleBackColor = True
        '
        'Button137
        '
        Me.Button137.AutoSize = True
        Me.Button137.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button137.Location = New System.Drawing.Point(45, 171)
        Me.Button137.Name = "Button137"
        Me.Button137.Size = New System.Drawing.Size(36, 22)
        Me.Button137.TabIndex = 49
        Me.Button137.Text = "4"
        Me.Button137.UseVisualStyleBackColor = True
        '
        'Button138
        '
        Me.Button138.AutoSize = True
        Me.Button138.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button138.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button138.Location = New System.Drawing.Point(87, 171)
        Me.Button138.Name = "Button138"
        Me.Button138.Size = New System.Drawing.Size(36, 22)
        Me.Button138.TabIndex = 50
        Me.Button138.Text = "4"
        Me.Button138.UseVisualStyleBackColor = True
        '
        'Button139
        '
        Me.Button139.AutoSize = True
        Me.Button139.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button139.Location = New System.Drawing.Point(129, 171)
        Me.Button139.Name = "Button139"
        Me.Button139.Size = New System.Drawing.Size(36, 22)
        Me.Button139.TabIndex = 51
        Me.Button139.Text = "4"
        Me.Button139.UseVisualStyleBackColor = True
        '
        'Button140
        '
        Me.Button140.AutoSize = True
        Me.Button140.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button140.Location = New System.Drawing.Point(171, 171)
        Me.Button140.Name = "Button140"
        Me.Button140.Size = New System.Drawing.Size(36, 22)
        Me.Button140.TabIndex = 52
        Me.Button140.Text = "4"
        Me.Button140.UseVisualStyleBackColor = True
        '
        'Button141
        '
        Me.Button141.AutoSize = True
        Me.Button141.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button141.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button141.Location = New System.Drawing.Point(213, 171)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(36, 22)
        Me.Button141.TabIndex = 53
        Me.Button141.Text = "4"
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button142
        '
        Me.Button142.AutoSize = True
        Me.Button142.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button142.Location = New System.Drawing.Point(255, 171)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(36, 22)
        Me.Button142.TabIndex = 54
        Me.Button142.Text = "4"
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button143
        '
        Me.Button143.AutoSize = True
        Me.Button143.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button143.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button143.Location = New System.Drawing.Point(297, 171)
        Me.Button143.Name = "Button143"
        Me.Button143.Size = New System.Drawing.Size(38, 22)
        Me.Button143.TabIndex = 55
        Me.Button143.Text = "4"
        Me.Button143.UseVisualStyleBackColor = True
        '
        'Button144
        '
        Me.Button144.AutoSize = True
        Me.Button144.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button144.Location = New System.Drawing.Point(45, 199)
        Me.Button144.Name = "Button144"
        Me.Button144.Size = New System.Drawing.Size(36, 22)
        Me.Button144.TabIndex = 57
        Me.Button144.Text = "5"
        Me.Button144.UseVisualStyleBackColor = True
        '
        'Button145
        '
        Me.Button145.AutoSize = True
        Me.Button145.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button145.Location = New System.Drawing.Point(87, 199)
        Me.Button145.Name = "Button145"
        Me.Button145.Size = New System.Drawing.Size(36, 22)
        Me.Button145.TabIndex = 58
        Me.Button145.Text = "5"
        Me.Button145.UseVisualStyleBackColor = True
        '
        'Button146
        '
        Me.Button146.AutoSize = True
        Me.Button146.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button146.Location = New System.Drawing.Point(87, 115)
        Me.Button146.Name = "Button146"
        Me.Button146.Size = New System.Drawing.Size(36, 22)
        Me.Button146.TabIndex = 34
        Me.Button146.Text = "2"
        Me.Button146.UseVisualStyleBackColor = True
        '
        'Button147
        '
        Me.Button147.AutoSize = True
        Me.Button147.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button147.Location = New System.Drawing.Point(129, 115)
        Me.Button147.Name = "Button147"
        Me.Button147.Size = New System.Drawing.Size(36, 22)
        Me.Button147.TabIndex = 35
        Me.Button147.Text = "2"
        Me.Button147.UseVisualStyleBackColor = True
        '
        'Button148
        '
        Me.Button148.AutoSize = True
        Me.Button148.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button148.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button148.Location = New System.Drawing.Point(171, 115)
        Me.Button148.Name = "Button148"
        Me.Button148.Size = New System.Drawing.Size(36, 22)
        Me.Button148.TabIndex = 36
        Me.Button148.Text = "2"
        Me.Button148.UseVisualStyleBackColor = True
        '
        'Button149
        '
        Me.Button149.AutoSize = True
        Me.Button149.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button149.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button149.Location = New System.Drawing.Point(213, 115)
        Me.Button149.Name = "Button149"
        Me.Button149.Size = New System.Drawing.Size(36, 22)
        Me.Button149.TabIndex = 37
        Me.Button149.Text = "2"
        Me.Button149.UseVisualStyleBackColor = True
        '
        'Button150
        '
        Me.Button150.AutoSize = True
        Me.Button150.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button150.Location = New System.Drawing.Point(255, 115)
        Me.Button150.Name = "Button150"
        Me.Button150.Size = New System.Drawing.Size(36, 22)
        Me.Button150.TabIndex = 38
        Me.Button150.Text = "2"
        Me.Button150.UseVisualStyleBackColor = True
        '
        'Button151
        '
        Me.Button151.AutoSize = True
        Me.Button151.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button151.Location = New System.Drawing.Point(297, 115)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(38, 22)
        Me.Button151.TabIndex = 39
        Me.Button151.Text = "2"
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button152
        '
        Me.Button152.AutoSize = True
        Me.Button152.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button152.Location = New System.Drawing.Point(45, 143)
        Me.Button152.Name = "Button152"
        Me.Button152.Size = New System.Drawing.Size(36, 22)
        Me.Button152.TabIndex = 41
        Me.Button152.Text = "3"
        Me.Button152.UseVisualStyleBackColor = True
        '
        'Button153
        '
        Me.Button153.AutoSize = True
        Me.Button153.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button153.Location = New System.Drawing.Point(87, 143)
        Me.Button153.Name = "Button153"
        Me.Button153.Size = New System.Drawing.Size(36, 22)
        Me.Button153.TabIndex = 42
        Me.Button153.Text = "3"
        Me.Button153.UseVisualStyleBackColor = True
        '
        'Button154
        '
        Me.Button154.AutoSize = True
        Me.Button154.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button154.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button154.Location = New System.Drawing.Point(129, 143)
        Me.Button154.Name = "Button154"
        Me.Button154.Size = New System.Drawing.Size(36, 22)
        Me.Button154.TabIndex = 43
        Me.Button154.Text = "3"
        Me.Button154.UseVisualStyleBackColor = True
        '
        'Button155
        '
        Me.Button155.AutoSize = True
        Me.Button155.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button155.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button155.Location = New System.Drawing.Point(171, 143)
        Me.Button155.Name = "Button155"
        Me.Button155.Size = New System.Drawing.Size(36, 22)
        Me.Button155.TabIndex = 44
        Me.Button155.Text = "3"
        Me.Button155.UseVisualStyleBackColor = True
        '
        'Button156
        '
        Me.Button156.AutoSize = True
        Me.Button156.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button156.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button156.Location = New System.Drawing.Point(213, 143)
        Me.Button156.Name = "Button156"
        Me.Button156.Size = New System.Drawing.Size(36, 22)
        Me.Button156.TabIndex = 45
        Me.Button156.Text = "3"
        Me.Button156.UseVisualStyleBackColor = True
        '
        'Button157
        '
        Me.Button157.AutoSize = True
        Me.Button157.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button157.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button157.Location = New System.Drawing.Point(213, 59)
        Me.Button157.Name = "Button157"
        Me.Button157.Size = New System.Drawing.Size(36, 22)
        Me.Button157.TabIndex = 21
        Me.Button157.Text = "0"
        Me.Button157.UseVisualStyleBackColor = True
        '
        'Button158
        '
        Me.Button158.AutoSize = True
        Me.Button158.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button158.Location = New System.Drawing.Point(255, 59)
        Me.Button158.Name = "Button158"
        Me.Button158.Size = New System.Drawing.Size(36, 22)
        Me.Button158.TabIndex = 22
        Me.Button158.Text = "0"
        Me.Button158.UseVisualStyleBackColor = True
        '
        'Button159
        '
        Me.Button159.AutoSize = True
        Me.Button159.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button159.Location = New System.Drawing.Point(297, 59)
        Me.Button159.Name = "Button159"
        Me.Button159.Size = New System.Drawing.Size(38, 22)
        Me.Button159.TabIndex = 23
        Me.Button159.Text = "0"
        Me.Button159.UseVisualStyleBackColor = True
        '
        'Button160
        '
        Me.Button160.AutoSize = True
        Me.Button160.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button160.Location = New System.Drawing.Point(45, 87)
        Me.Button160.Name = "Button160"
        Me.Button160.Size = New System.Drawing.Size(36, 22)
        Me.Button160.TabIndex = 25
        Me.Button160.Text = "1"
        Me.Button160.UseVisualStyleBackColor = True
        '
        'Button161
        '
        Me.Button161.AutoSize = True
        Me.Button161.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button161.Location = New System.Drawing.Point(87, 87)
        Me.Button161.Name = "Button161"
        Me.Button161.Size = New System.Drawing.Size(36, 22)
        Me.Button161.TabIndex = 26
        Me.Button161.Text = "1"
        Me.Button161.UseVisualStyleBackColor = True
        '
        'Button162
        '
        Me.Button162.AutoSize = True
        Me.Button162.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button162.Location = New System.Drawing.Point(129, 87)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(36, 22)
        Me.Button162.TabIndex = 27
        Me.Button162.Text = "1"
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Button163
        '
        Me.Button163.AutoSize = True
        Me.Button163.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button163.Location = New System.Drawing.Point(171, 87)
        Me.Button163.Name = "Button163"
        Me.Button163.Size = New System.Drawing.Size(36, 22)
        Me.Button163.TabIndex = 28
        Me.Button163.Text = "1"
        Me.Button163.UseVisualStyleBackColor = True
        '
        'Button164
        '
        Me.Button164.AutoSize = True
        Me.Button164.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button164.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button164.Location = New System.Drawing.Point(213, 87)
        Me.Button164.Name = "Button164"
        Me.Button164.Size = New System.Drawing.Size(36, 22)
        Me.Button164.TabIndex = 29
        Me.Button164.Text = "1"
        Me.Button164.UseVisualStyleBackColor = True
        '
        'Button165
        '
        Me.Button165.AutoSize = True
        Me.Button165.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button165.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button165.Location = New System.Drawing.Point(255, 87)
        Me.Button165.Name = "Button165"
        Me.Button165.Size = New System.Drawing.Size(36, 22)
        Me.Button165.TabIndex = 30
        Me.Button165.Text = "1"
        Me.Button165.UseVisualStyleBackColor = True
        '
        'Button166
        '
        Me.Button166.AutoSize = True
        Me.Button166.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button166.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button166.Location = New System.Drawing.Point(297, 87)
        Me.Button166.Name = "Button166"
        Me.Button166.Size = New System.Drawing.Size(38, 22)
        Me.Button166.TabIndex = 31
        Me.Button166.Text = "1"
        Me.Button166.UseVisualStyleBackColor = True
        '
        'Button167
        '
        Me.Button167.AutoSize = True
        Me.Button167.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button167.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button167.Location = New System.Drawing.Point(45, 115)
        Me.Button167.Name = "Button167"
        Me.Button167.Size = New System.Drawing.Size(36, 22)
        Me.Button167.TabIndex = 33
        Me.Button167.Text = "2"
        Me.Button167.UseVisualStyleBackColor = True
        '
        'Button168
        '
        Me.Button168.AutoSize = True
        Me.Button168.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button168.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button168.Location = New System.Drawing.Point(45, 31)
        Me.Button168.Name = "Button168"
        Me.Button168.Size = New System.Drawing.Size(36, 22)
        Me.Button168.TabIndex = 9
        Me.Button168.UseVisualStyleBackColor = True
        '
        'Button169
        '
        Me.Button169.AutoSize = True
        Me.Button169.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button169.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button169.Location = New System.Drawing.Point(87, 31)
        Me.Button169.Name = "Button169"
        Me.Button169.Size = New System.Drawing.Size(36, 22)
        Me.Button169.TabIndex = 10
        Me.Button169.UseVisualStyleBackColor = True
        '
        'Button170
        '
        Me.Button170.AutoSize = True
        Me.Button170.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button170.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button170.Location = New System.Drawing.Point(129, 31)
        Me.Button170.Name = "Button170"
        Me.Button170.Size = New System.Drawing.Size(36, 22)
        Me.Button170.TabIndex = 11
        Me.Button170.UseVisualStyleBackColor = True
        '
        'Button171
        '
        Me.Button171.AutoSize = True
        Me.Button171.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button171.Location = New System.Drawing.Point(171, 31)
        Me.Button171.Name = "Button171"
        Me.Button171.Size = New System.Drawing.Size(36, 22)
        Me.Button171.TabIndex = 12
        Me.Button171.UseVisualStyleBackColor = True
        '
        'Button172
        '
        Me.Button172.AutoSize = True
        Me.Button172.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button172.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button172.Location = New System.Drawing.Point(213, 31)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(36, 22)
        Me.Button172.TabIndex = 13
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button173
        '
        Me.Button173.AutoSize = True
        Me.Button173.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button173.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button173.Location = New System.Drawing.Point(255, 31)
        Me.Button173.Name = "Button173"
        Me.Button173.Size = New System.Drawing.Size(36, 22)
        Me.Button173.TabIndex = 14
        Me.Button173.UseVisualStyleBackColor = True
        '
        'Button174
        '
        Me.Button174.AutoSize = True
        Me.Button174.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button174.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button174.Location = New System.Drawing.Point(297, 31)
        Me.Button174.Name = "Button174"
        Me.Button174.Size = New System.Drawing.Size(38, 22)
        Me.Button174.TabIndex = 15
        Me.Button174.UseVisualStyleBackColor = True
        '
        'Button175
        '
        Me.Button175.AutoSize = True
        Me.Button175.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button175.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button175.Location = New System.Drawing.Point(45, 59)
        Me.Button175.Name = "Button175"
        Me.Button175.Size = New System.Drawing.Size(36, 22)
        Me.Button175.TabIndex = 17
        Me.Button175.Text = "0"
        Me.Button175.UseVisualStyleBackColor = True
        '
        'Button176
        '
        Me.Button176.AutoSize = True
        Me.Button176.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button176.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button176.Location = New System.Drawing.Point(87, 59)
        Me.Button176.Name = "Button176"
        Me.Button176.Size = New System.Drawing.Size(36, 22)
        Me.Button176.TabIndex = 18
        Me.Button176.Text = "0"
        Me.Button176.UseVisualStyleBackColor = True
        '
        'Button177
        '
        Me.Button177.AutoSize = True
        Me.Button177.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button177.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button177.Location = New System.Drawing.Point(129, 59)
        Me.Button177.Name = "Button177"
        Me.Button177.Size = New System.Drawing.Size(36, 22)
        Me.Button177.TabIndex = 19
        Me.Button177.Text = "0"
        Me.Button177.UseVisualStyleBackColor = True
        '
        'Button178
        '
        Me.Button178.AutoSize = True
        Me.Button178.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button178.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button178.Location = New System.Drawing.Point(171, 59)
        Me.Button178.Name = "Button178"
        Me.Button178.Size = New System.Drawing.Size(36, 22)
        Me.Button178.TabIndex = 20
        Me.Button178.Text = "0"
        Me.Button178.UseVisualStyleBackColor = True
        '
        'txtPrice8
        '
        Me.txtPrice8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice8.Location = New System.Drawing.Point(3, 3)
        Me.txtPrice8.MaxLength = 1
        Me.txtPrice8.Name = "txtPrice8"
        Me.txtPrice8.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice8.TabIndex = 0
        Me.txtPrice8.TabStop = False
        Me.txtPrice8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrice7
        '
        Me.txtPrice7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice7.Location = New System.Drawing.Point(45, 3)
        Me.txtPrice7.MaxLength = 1
        Me.txtPrice7.Name = "txtPrice7"
        Me.txtPrice7.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice7.TabIndex = 1
        Me.txtPrice7.TabStop = False
        Me.txtPrice7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button179
        '
        Me.Button179.AutoSize = True
        Me.Button179.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button179.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button179.Location = New System.Drawing.Point(3, 283)
        Me.Button179.Name = "Button179"
        Me.Button179.Size = New System.Drawing.Size(36, 22)
        Me.Button179.TabIndex = 80
        Me.Button179.Text = "8"
        Me.Button179.UseVisualStyleBackColor = True
        '
        'txtPrice6
        '
        Me.txtPrice6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice6.Location = New System.Drawing.Point(87, 3)
        Me.txtPrice6.MaxLength = 1
        Me.txtPrice6.Name = "txtPrice6"
        Me.txtPrice6.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice6.TabIndex = 2
        Me.txtPrice6.TabStop = False
        Me.txtPrice6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button180
        '
        Me.Button180.AutoSize = True
        Me.Button180.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button180.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button180.Location = New System.Drawing.Point(3, 255)
        Me.Button180.Name = "Button180"
        Me.Button180.Size = New System.Drawing.Size(36, 22)
        Me.Button180.TabIndex = 72
        Me.Button180.Text = "7"
        Me.Button180.UseVisualStyleBackColor = True
        '
        'txtPrice5
        '
        Me.txtPrice5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice5.Location = New System.Drawing.Point(129, 3)
        Me.txtPrice5.MaxLength = 1
        Me.txtPrice5.Name = "txtPrice5"
        Me.txtPrice5.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice5.TabIndex = 3
        Me.txtPrice5.TabStop = False
        Me.txtPrice5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button181
        '
        Me.Button181.AutoSize = True
        Me.Button181.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button181.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button181.Location = New System.Drawing.Point(3, 227)
        Me.Button181.Name = "Button181"
        Me.Button181.Size = New System.Drawing.Size(36, 22)
        Me.Button181.TabIndex = 64
        Me.Button181.Text = "6"
        Me.Button181.UseVisualStyleBackColor = True
        '
        'txtPrice4
        '
        Me.txtPrice4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice4.Location = New System.Drawing.Point(171, 3)
        Me.txtPrice4.MaxLength = 1
        Me.txtPrice4.Name = "txtPrice4"
        Me.txtPrice4.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice4.TabIndex = 4
        Me.txtPrice4.TabStop = False
        Me.txtPrice4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button182
        '
        Me.Button182.AutoSize = True
        Me.Button182.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button182.Location = New System.Drawing.Point(3, 199)
        Me.Button182.Name = "Button182"
        Me.Button182.Size = New System.Drawing.Size(36, 22)
        Me.Button182.TabIndex = 56
        Me.Button182.Text = "5"
        Me.Button182.UseVisualStyleBackColor = True
        '
        'txtPrice3
        '
        Me.txtPrice3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice3.Location = New System.Drawing.Point(213, 3)
        Me.txtPrice3.MaxLength = 1
        Me.txtPrice3.Name = "txtPrice3"
        Me.txtPrice3.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice3.TabIndex = 5
        Me.txtPrice3.TabStop = False
        Me.txtPrice3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button183
        '
        Me.Button183.AutoSize = True
        Me.Button183.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button183.Location = New System.Drawing.Point(3, 171)
        Me.Button183.Name = "Button183"
        Me.Button183.Size = New System.Drawing.Size(36, 22)
        Me.Button183.TabIndex = 48
        Me.Button183.Text = "4"
        Me.Button183.UseVisualStyleBackColor = True
        '
        'txtPrice2
        '
        Me.txtPrice2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice2.Location = New System.Drawing.Point(255, 3)
        Me.txtPrice2.MaxLength = 1
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(36, 22)
        Me.txtPrice2.TabIndex = 6
        Me.txtPrice2.TabStop = False
        Me.txtPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button184
        '
        Me.Button184.AutoSize = True
        Me.Button184.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button184.Location = New System.Drawing.Point(3, 143)
        Me.Button184.Name = "Button184"
        Me.Button184.Size = New System.Drawing.Size(36, 22)
        Me.Button184.TabIndex = 40
        Me.Button184.Text = "3"
        Me.Button184.UseVisualStyleBackColor = True
        '
        'txtPrice1
        '
        Me.txtPrice1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice1.Location = New System.Drawing.Point(297, 3)
        Me.txtPrice1.MaxLength = 1
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(38, 22)
        Me.txtPrice1.TabIndex = 7
        Me.txtPrice1.TabStop = False
        Me.txtPrice1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button185
        '
        Me.Button185.AutoSize = True
        Me.Button185.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button185.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button185.Location = New System.Drawing.Point(3, 115)
        Me.Button185.Name = "Button185"
        Me.Button185.Size = New System.Drawing.Size(36, 22)
        Me.Button185.TabIndex = 32
        Me.Button185.Text = "2"
        Me.Button185.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.AutoSize = True
        Me.btnCalc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalc.Location = New System.Drawing.Point(3, 31)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(36, 22)
        Me.btnCalc.TabIndex = 8
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'Button187
        '
        Me.Button187.AutoSize = True
        Me.Button187.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button187.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button187.Location = New System.Drawing.Point(3, 87)
        Me.Button187.Name = "Button187"
        Me.Button187.Size = New System.Drawing.Size(36, 22)
        Me.Button187.TabIndex = 24
        Me.Button187.Text = "1"
        Me.Button187.UseVisualStyleBackColor = True
        '
        'Button188
        '
        Me.Button188.AutoSize = True
        Me.Button188.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button188.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button188.Location = New System.Drawing.Point(3, 59)
        Me.Button188.Name = "Button188"
        Me.Button188.Size = New System.Drawing.Size(36, 22)
        Me.Button188.TabIndex = 16
        Me.Button188.Text = "0"
        Me.Button188.UseVisualStyleBackColor = True
        '
        'Button189
        '
        Me.Button189.AutoSize = True
        Me.Button189.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button189.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button189.Location = New System.Drawing.Point(3, 311)
        Me.Button189.Name = "Button189"
        Me.Button189.Size = New System.Drawing.Size(36, 24)
        Me.Button189.TabIndex = 88
        Me.Button189.Text = "9"
        Me.Button189.UseVisualStyleBackColor = True
        '
        'btnIncrement4
        '
        Me.btnIncrement4.Location = New System.Drawing.Point(441, 288)
        Me.btnIncrement4.Name = "btnIncrement4"
        Me.btnIncrement4.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement4.TabIndex = 36
        Me.btnIncrement4.TabStop = False
        Me.btnIncrement4.Text = "$16,250" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement4.UseVisualStyleBackColor = True
        '
        'btnIncrement3
        '
        Me.btnIncrement3.Location = New System.Drawing.Point(611, 222)
        Me.btnIncrement3.Name = "btnIncrement3"
        Me.btnIncrement3.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement3.TabIndex = 35
        Me.btnIncrement3.TabStop = False
        Me.btnIncrement3.Text = "$16,200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement3.UseVisualStyleBackColor = True
        '
        'btnIncrement6
        '
        Me.btnIncrement6.Location = New System.Drawing.Point(611, 288)
        Me.btnIncrement6.Name = "btnIncrement6"
        Me.btnIncrement6.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement6.TabIndex = 38
        Me.btnIncrement6.TabStop = False
        Me.btnIncrement6.Text = "$16,250" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement6.UseVisualStyleBackColor = True
        '
        'btnIncrement5
        '
        Me.btnIncrement5.Location = New System.Drawing.Point(526, 288)
        Me.btnIncrement5.Name = "btnIncrement5"
        Me.btnIncrement5.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement5.TabIndex = 37
        Me.btnIncrement5.TabStop = False
        Me.btnIncrement5.Text = "$16,200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement5.UseVisualStyleBackColor = True
        '
        'btnIncrement8
        '
        Me.btnIncrement8.Location = New System.Drawing.Point(526, 354)
        Me.btnIncrement8.Name = "btnIncrement8"
        Me.btnIncrement8.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement8.TabIndex = 40
        Me.btnIncrement8.TabStop = False
        Me.btnIncrement8.Text = "$16,250" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement8.UseVisualStyleBackColor = True
        '
        'btnIncrement7
        '
        Me.btnIncrement7.Location = New System.Drawing.Point(441, 354)
        Me.btnIncrement7.Name = "btnIncrement7"
        Me.btnIncrement7.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement7.TabIndex = 39
        Me.btnIncrement7.TabStop = False
        Me.btnIncrement7.Text = "$16,200" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$50" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement7.UseVisualStyleBackColor = True
        '
        'btnIncrement9
        '
        Me.btnIncrement9.Location = New System.Drawing.Point(611, 354)
        Me.btnIncrement9.Name = "btnIncrement9"
        Me.btnIncrement9.Size = New System.Drawing.Size(79, 60)
        Me.btnIncrement9.TabIndex = 41
        Me.btnIncrement9.TabStop = False
        Me.btnIncrement9.Text = "$16,250" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "$100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btnIncrement9.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 55)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(78, 37)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.Location = New System.Drawing.Point(12, 98)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(78, 37)
        Me.btnOptions.TabIndex = 6
        Me.btnOptions.TabStop = False
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(12, 141)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(78, 37)
        Me.btnExit.TabIndex = 7
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnSoldToggle
        '
        Me.btnSoldToggle.Location = New System.Drawing.Point(706, 103)
        Me.btnSoldToggle.Name = "btnSoldToggle"
        Me.btnSoldToggle.Size = New System.Drawing.Size(61, 39)
        Me.btnSoldToggle.TabIndex = 21
        Me.btnSoldToggle.TabStop = False
        Me.btnSoldToggle.Text = "Sold" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Toggle"
        Me.btnSoldToggle.UseVisualStyleBackColor = True
        '
        'btnClearPrice
        '
        Me.btnClearPrice.Location = New System.Drawing.Point(350, 249)
        Me.btnClearPrice.Name = "btnClearPrice"
        Me.btnClearPrice.Size = New System.Drawing.Size(68, 52)
        Me.btnClearPrice.TabIndex = 28
        Me.btnClearPrice.TabStop = False
        Me.btnClearPrice.Text = "Clear" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Price"
        Me.btnClearPrice.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(707, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 21)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Price:"
        '
        'btnAuctionList
        '
        Me.btnAuctionList.Location = New System.Drawing.Point(706, 55)
        Me.btnAuctionList.Name = "btnAuctionList"
        Me.btnAuctionList.Size = New System.Drawing.Size(96, 42)
        Me.btnAuctionList.TabIndex = 16
        Me.btnAuctionList.TabStop = False
        Me.btnAuctionList.Text = "Auction List Actions"
        Me.btnAuctionList.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(706, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Current Auction List:"
        Me.Label2.UseMnemonic = False
        '
        'lblAuctionListName
        '
        Me.lblAuctionListName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuctionListName.ForeColor = System.Drawing.Color.White
        Me.lblAuctionListName.Location = New System.Drawing.Point(697, 32)
        Me.lblAuctionListName.Name = "lblAuctionListName"
        Me.lblAuctionListName.Size = New System.Drawing.Size(203, 20)
        Me.lblAuctionListName.TabIndex = 4
        Me.lblAuctionListName.Text = "none selected"
        Me.lblAuctionListName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAuctionListName.UseMnemonic = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(12, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(670, 42)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Spring Select Sale"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.UseMnemonic = False
        '
        'btnReserveMetToggle
        '
        Me.btnReserveMetToggle.Location = New System.Drawing.Point(773, 103)
        Me.btnReserveMetToggle.Name = "btnReserveMetToggle"
        Me.btnReserveMetToggle.Size = New System.Drawing.Size(79, 39)
        Me.btnReserveMetToggle.TabIndex = 22
        Me.btnReserveMetToggle.TabStop = False
        Me.btnReserveMetToggle.Text = "Reserve Met " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Toggle"
        Me.btnReserveMetToggle.UseVisualStyleBackColor = True
        '
        'btnReserveNotMetToggle
        '
        Me.btnReserveNotMetToggle.Location = New System.Drawing.Point(858, 103)
        Me.btnReserveNotMetToggle.Name = "btnReserveNotMetToggle"
        Me.btnReserveNotMetToggle.Size = New System.Drawing.Size(87, 39)
        Me.btnReserveNotMetToggle.TabIndex = 23
        Me.btnReserveNotMetToggle.TabStop = False
        Me.btnReserveNotMetToggle.Text = "Reserve Not Met Toggle"
        Me.btnReserveNotMetToggle.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval1
        '
        Me.txtIncrementInterval1.Location = New System.Drawing.Point(23, 43)
        Me.txtIncrementInterval1.MaxLength = 8
        Me.txtIncrementInterval1.Name = "txtIncrementInterval1"
        Me.txtIncrementInterval1.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval1.TabIndex = 129
        Me.txtIncrementInterval1.TabStop = False
        Me.txtIncrementInterval1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval1
        '
        Me.rbIncrementSourceInterval1.AutoSize = True
        Me.rbIncrementSourceInterval1.Location = New System.Drawing.Point(3, 46)
        Me.rbIncrementSourceInterval1.Name = "rbIncrementSourceInterval1"
        Me.rbIncrementSourceInterval1.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval1.TabIndex = 130
        Me.rbIncrementSourceInterval1.UseVisualStyleBackColor = True
        '
        'rbIncrementSourceInterval2
        '
        Me.rbIncrementSourceInterval2.AutoSize = True
        Me.rbIncrementSourceInterval2.Location = New System.Drawing.Point(3, 72)
        Me.rbIncrementSourceInterval2.Name = "rbIncrementSourceInterval2"
        Me.rbIncrementSourceInterval2.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval2.TabIndex = 132
        Me.rbIncrementSourceInterval2.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval2
        '
        Me.txtIncrementInterval2.Location = New System.Drawing.Point(23, 69)
        Me.txtIncrementInterval2.MaxLength = 8
        Me.txtIncrementInterval2.Name = "txtIncrementInterval2"
        Me.txtIncrementInterval2.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval2.TabIndex = 131
        Me.txtIncrementInterval2.TabStop = False
        Me.txtIncrementInterval2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval4
        '
        Me.rbIncrementSourceInterval4.AutoSize = True
        Me.rbIncrementSourceInterval4.Location = New System.Drawing.Point(3, 124)
        Me.rbIncrementSourceInterval4.Name = "rbIncrementSourceInterval4"
        Me.rbIncrementSourceInterval4.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval4.TabIndex = 136
        Me.rbIncrementSourceInterval4.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval4
        '
        Me.txtIncrementInterval4.Location = New System.Drawing.Point(23, 121)
        Me.txtIncrementInterval4.MaxLength = 8
        Me.txtIncrementInterval4.Name = "txtIncrementInterval4"
        Me.txtIncrementInterval4.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval4.TabIndex = 135
        Me.txtIncrementInterval4.TabStop = False
        Me.txtIncrementInterval4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval3
        '
        Me.rbIncrementSourceInterval3.AutoSize = True
        Me.rbIncrementSourceInterval3.Location = New System.Drawing.Point(3, 98)
        Me.rbIncrementSourceInterval3.Name = "rbIncrementSourceInterval3"
        Me.rbIncrementSourceInterval3.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval3.TabIndex = 134
        Me.rbIncrementSourceInterval3.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval3
        '
        Me.txtIncrementInterval3.Location = New System.Drawing.Point(23, 95)
        Me.txtIncrementInterval3.MaxLength = 8
        Me.txtIncrementInterval3.Name = "txtIncrementInterval3"
        Me.txtIncrementInterval3.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval3.TabIndex = 133
        Me.txtIncrementInterval3.TabStop = False
        Me.txtIncrementInterval3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval8
        '
        Me.rbIncrementSourceInterval8.AutoSize = True
        Me.rbIncrementSourceInterval8.Location = New System.Drawing.Point(115, 98)
        Me.rbIncrementSourceInterval8.Name = "rbIncrementSourceInterval8"
        Me.rbIncrementSourceInterval8.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval8.TabIndex = 144
        Me.rbIncrementSourceInterval8.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval8
        '
        Me.txtIncrementInterval8.Location = New System.Drawing.Point(135, 95)
        Me.txtIncrementInterval8.MaxLength = 8
        Me.txtIncrementInterval8.Name = "txtIncrementInterval8"
        Me.txtIncrementInterval8.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval8.TabIndex = 143
        Me.txtIncrementInterval8.TabStop = False
        Me.txtIncrementInterval8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval7
        '
        Me.rbIncrementSourceInterval7.AutoSize = True
        Me.rbIncrementSourceInterval7.Location = New System.Drawing.Point(115, 72)
        Me.rbIncrementSourceInterval7.Name = "rbIncrementSourceInterval7"
        Me.rbIncrementSourceInterval7.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval7.TabIndex = 142
        Me.rbIncrementSourceInterval7.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval7
        '
        Me.txtIncrementInterval7.Location = New System.Drawing.Point(135, 69)
        Me.txtIncrementInterval7.MaxLength = 8
        Me.txtIncrementInterval7.Name = "txtIncrementInterval7"
        Me.txtIncrementInterval7.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval7.TabIndex = 141
        Me.txtIncrementInterval7.TabStop = False
        Me.txtIncrementInterval7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval6
        '
        Me.rbIncrementSourceInterval6.AutoSize = True
        Me.rbIncrementSourceInterval6.Location = New System.Drawing.Point(115, 46)
        Me.rbIncrementSourceInterval6.Name = "rbIncrementSourceInterval6"
        Me.rbIncrementSourceInterval6.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval6.TabIndex = 140
        Me.rbIncrementSourceInterval6.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval6
        '
        Me.txtIncrementInterval6.Location = New System.Drawing.Point(135, 43)
        Me.txtIncrementInterval6.MaxLength = 8
        Me.txtIncrementInterval6.Name = "txtIncrementInterval6"
        Me.txtIncrementInterval6.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval6.TabIndex = 139
        Me.txtIncrementInterval6.TabStop = False
        Me.txtIncrementInterval6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval5
        '
        Me.rbIncrementSourceInterval5.AutoSize = True
        Me.rbIncrementSourceInterval5.Location = New System.Drawing.Point(3, 150)
        Me.rbIncrementSourceInterval5.Name = "rbIncrementSourceInterval5"
        Me.rbIncrementSourceInterval5.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval5.TabIndex = 138
        Me.rbIncrementSourceInterval5.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval5
        '
        Me.txtIncrementInterval5.Location = New System.Drawing.Point(23, 147)
        Me.txtIncrementInterval5.MaxLength = 8
        Me.txtIncrementInterval5.Name = "txtIncrementInterval5"
        Me.txtIncrementInterval5.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval5.TabIndex = 137
        Me.txtIncrementInterval5.TabStop = False
        Me.txtIncrementInterval5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval10
        '
        Me.rbIncrementSourceInterval10.AutoSize = True
        Me.rbIncrementSourceInterval10.Location = New System.Drawing.Point(115, 150)
        Me.rbIncrementSourceInterval10.Name = "rbIncrementSourceInterval10"
        Me.rbIncrementSourceInterval10.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval10.TabIndex = 148
        Me.rbIncrementSourceInterval10.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval10
        '
        Me.txtIncrementInterval10.Location = New System.Drawing.Point(135, 147)
        Me.txtIncrementInterval10.MaxLength = 8
        Me.txtIncrementInterval10.Name = "txtIncrementInterval10"
        Me.txtIncrementInterval10.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval10.TabIndex = 147
        Me.txtIncrementInterval10.TabStop = False
        Me.txtIncrementInterval10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceInterval9
        '
        Me.rbIncrementSourceInterval9.AutoSize = True
        Me.rbIncrementSourceInterval9.Location = New System.Drawing.Point(115, 124)
        Me.rbIncrementSourceInterval9.Name = "rbIncrementSourceInterval9"
        Me.rbIncrementSourceInterval9.Size = New System.Drawing.Size(14, 13)
        Me.rbIncrementSourceInterval9.TabIndex = 146
        Me.rbIncrementSourceInterval9.UseVisualStyleBackColor = True
        '
        'txtIncrementInterval9
        '
        Me.txtIncrementInterval9.Location = New System.Drawing.Point(135, 121)
        Me.txtIncrementInterval9.MaxLength = 8
        Me.txtIncrementInterval9.Name = "txtIncrementInterval9"
        Me.txtIncrementInterval9.Size = New System.Drawing.Size(67, 20)
        Me.txtIncrementInterval9.TabIndex = 145
        Me.txtIncrementInterval9.TabStop = False
        Me.txtIncrementInterval9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbIncrementSourceOptions
        '
        Me.rbIncrementSourceOptions.AutoSize = True
        Me.rbIncrementSourceOptions.BackColor = System.Drawing.Color.Transparent
        Me.rbIncrementSourceOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbIncrementSourceOptions.ForeColor = System.Drawing.Color.White
        Me.rbIncrementSourceOptions.Location = New System.Drawing.Point(3, 3)
        Me.rbIncrementSourceOptions.Name = "rbIncrementSourceOptions"
        Me.rbIncrementSourceOptions.Size = New System.Drawing.Size(187, 17)
        Me.rbIncrementSourceOptions.TabIndex = 149
        Me.rbIncrementSourceOptions.Text = "Use increments from Options"
        Me.rbIncrementSourceOptions.UseVisualStyleBackColor = False
        '
        'lblIncrementIntervals
        '
        Me.lblIncrementIntervals.AutoSize = True
        Me.lblIncrementIntervals.BackColor = System.Drawing.Color.Transparent
        Me.lblIncrementIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncrementIntervals.ForeColor = System.Drawing.Color.White
        Me.lblIncrementIntervals.Location = New System.Drawing.Point(0, 23)
        Me.lblIncrementIntervals.Name = "lblIncrementIntervals"
        Me.lblIncrementIntervals.Size = New System.Drawing.Size(222, 13)
        Me.lblIncrementIntervals.TabIndex = 150
        Me.lblIncrementIntervals.Text = "Increments are multiples of the below:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.rbIncrementSourceOptions)
        Me.Panel1.Controls.Add(Me.lblIncrementIntervals)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval1)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval1)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval10)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval2)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval10)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval2)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval9)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval3)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval9)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval3)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval8)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval4)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval8)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval4)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval7)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval5)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval7)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval5)
        Me.Panel1.Controls.Add(Me.rbIncrementSourceInterval6)
        Me.Panel1.Controls.Add(Me.txtIncrementInterval6)
        Me.Panel1.Location = New System.Drawing.Point(710, 246)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(228, 168)
        Me.Panel1.TabIndex = 151
        '
        'frmController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnReserveNotMetToggle)
        Me.Controls.Add(Me.btnReserveMetToggle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblAuctionListName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnAuctionList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClearPrice)
        Me.Controls.Add(Me.btnSoldToggle)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnIncrement9)
        Me.Controls.Add(Me.btnIncrement8)
        Me.Controls.Add(Me.btnIncrement7)
        Me.Controls.Add(Me.btnIncrement6)
        Me.Controls.Add(Me.btnIncrement5)
        Me.Controls.Add(Me.btnIncrement4)
        Me.Controls.Add(Me.btnIncrement3)
        Me.Controls.Add(Me.tlpCalc)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.btnPreviousBid)
        Me.Controls.Add(Me.btnNextBid)
        Me.Controls.Add(Me.lblCreatedBy)
        Me.Controls.Add(Me.btnLotEdit)
        Me.Controls.Add(Me.btnUpdatePrice88)
        Me.Controls.Add(Me.btnIncrement2)
        Me.Controls.Add(Me.btnAcceptBid)
        Me.Controls.Add(Me.btnIncrement1)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.btnUpdatePrice)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.btnLotSet)
        Me.Controls.Add(Me.btnItemPrev)
        Me.Controls.Add(Me.btnItemNext)
        Me.Controls.Add(Me.lblSold)
        Me.Controls.Add(Me.lblChars)
        Me.Controls.Add(Me.lblAsk)
        Me.Controls.Add(Me.lblAskLabel)
        Me.Controls.Add(Me.lblBid)
        Me.Controls.Add(Me.lblBidLabel)
        Me.Controls.Add(Me.lblLot)
        Me.Controls.Add(Me.lblLotLabel)
        Me.Controls.Add(Me.lblDescription)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmController"
        Me.Text = "Control Screen - Auction Tote Board"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.tlpCalc.ResumeLayout(False)
        Me.tlpCalc.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
