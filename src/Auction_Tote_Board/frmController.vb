Imports GALRARIX.Common

Namespace Auction_Tote_Board
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmController
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through a Handles clause; assigning a new instance to this
    ''' field moves those handlers to it, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents MyHighlight As GALRARIX.Common.Highlight

    ''' <summary>
    ''' These fields are Friend, so any code in the assembly can change these controls directly;
    ''' such calls have to come from the UI thread.
    ''' </summary>
    Friend WithEvents lblSold As System.Windows.Forms.Label
    ''' <summary>
    ''' lblChars is a Label, like the other labels declared here, and a Label never takes keyboard
    ''' focus, so the user can only read it; anything it shows must come from code setting its Text.
    ''' </summary>
    Friend WithEvents lblChars As System.Windows.Forms.Label
    Friend WithEvents lblAsk As System.Windows.Forms.Label
    Friend WithEvents lblAskLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Label.Text to Nothing leaves the label showing an empty string, because the
    ''' Control.Text setter stores Nothing as an empty string; any number shown here must first be
    ''' formatted into a string by the code that sets it.
    ''' </summary>
    Friend WithEvents lblBid As System.Windows.Forms.Label
    Friend WithEvents lblBidLabel As System.Windows.Forms.Label
    Friend WithEvents lblLot As System.Windows.Forms.Label
    Friend WithEvents lblLotLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so its handlers can touch the
    ''' labels directly, but a slow handler freezes the whole form until it returns.
    ''' </summary>
    Friend WithEvents tmrClocks As System.Windows.Forms.Timer
    ''' <summary>
    ''' This is the same UI-thread timer type as tmrClocks, so its Tick handlers also run one at a
    ''' time and never overlap with button clicks.
    ''' </summary>
    Friend WithEvents tmrReg As System.Windows.Forms.Timer
    ''' <summary>
    ''' Label.UseMnemonic defaults to True, so an ampersand in text assigned here shows as an
    ''' underline cue on the next character rather than a literal &amp;, unless that property is set
    ''' to False.
    ''' </summary>
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    ''' <summary>
    ''' A Button raises Click for a mouse click and also for Space or Enter while it has focus, so a
    ''' handler bound to these navigation buttons runs for keyboard presses as well.
    ''' </summary>
    Friend WithEvents btnItemNext As System.Windows.Forms.Button
    Friend WithEvents btnItemPrev As System.Windows.Forms.Button
    Friend WithEvents btnLotSet As System.Windows.Forms.Button
    Friend WithEvents btnCalculator As System.Windows.Forms.Button
    ''' <summary>
    ''' Handles clauses refer to these fields by name, so renaming a field means renaming it in
    ''' every Handles clause too, or the project stops compiling.
    ''' </summary>
    Friend WithEvents Button11 As System.Windows.Forms.Button
    ''' <summary>
    ''' TextBox.TextChanged fires on every change of Text, including changes made by code, so a
    ''' handler bound to one of these boxes also runs when the form itself fills the box.
    ''' </summary>
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdatePrice As System.Windows.Forms.Button
    ''' <summary>
    ''' A plain TextBox does not limit input to digits, so any code that reads a price from here has
    ''' to convert the String with a check such as Decimal.TryParse and handle empty or non-numeric
    ''' text.
    ''' </summary>
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents btnIncrement1 As System.Windows.Forms.Button
    Friend WithEvents btnAcceptBid As System.Windows.Forms.Button
    Friend WithEvents btnIncrement2 As System.Windows.Forms.Button
    Friend WithEvents btnUpdatePrice88 As System.Windows.Forms.Button
    Friend WithEvents btnLotEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' A Label can only show text, so whatever lblCreatedBy displays has to be written into its
    ''' Text by code; the label keeps no value of its own beyond that string.
    ''' </summary>
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents btnNextBid As System.Windows.Forms.Button
    Friend WithEvents btnPreviousBid As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' Controls inside a TableLayoutPanel are placed by row and column cell, and the layout
    ''' overwrites their Location, so moving a button here means changing its cell with
    ''' SetCellPosition, SetRow or SetColumn.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents Button92 As System.Windows.Forms.Button
    Friend WithEvents Button93 As System.Windows.Forms.Button
    Friend WithEvents Button94 As System.Windows.Forms.Button
    Friend WithEvents Button95 As System.Windows.Forms.Button
    Friend WithEvents Button96 As System.Windows.Forms.Button
    Friend WithEvents Button97 As System.Windows.Forms.Button
    Friend WithEvents Button98 As System.Windows.Forms.Button
    Friend WithEvents Button99 As System.Windows.Forms.Button
    ''' <summary>
    ''' The numbered buttons are declared in runs of eleven, such as 89 to 99 and then 78 to 88,
    ''' down to 34 to 44, but declaration order changes neither layout nor tab order, since those
    ''' come from each control's own properties.
    ''' </summary>
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents Button82 As System.Windows.Forms.Button
    Friend WithEvents Button83 As System.Windows.Forms.Button
    Friend WithEvents Button84 As System.Windows.Forms.Button
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    ''' <summary>
    ''' Setting a container's Visible or Enabled to False hides or disables every control placed in
    ''' it, so the whole panel's buttons can be switched at once through this one field.
    ''' </summary>
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button100 As System.Windows.Forms.Button
    Friend WithEvents Button101 As System.Windows.Forms.Button
    ''' <summary>
    ''' In a TableLayoutPanel, Absolute and AutoSize column and row styles are sized first, and
    ''' Percent styles share what space is left, so only the Percent cells grow or shrink when the
    ''' panel is resized.
    ''' </summary>
    Friend WithEvents tlpCalc As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button102 As System.Windows.Forms.Button
    Friend WithEvents Button103 As System.Windows.Forms.Button
    Friend WithEvents Button104 As System.Windows.Forms.Button
    Friend WithEvents Button105 As System.Windows.Forms.Button
    Friend WithEvents Button106 As System.Windows.Forms.Button
    Friend WithEvents Button107 As System.Windows.Forms.Button
    Friend WithEvents Button108 As System.Windows.Forms.Button
    Friend WithEvents Button109 As System.Windows.Forms.Button
    Friend WithEvents Button110 As System.Windows.Forms.Button
    Friend WithEvents Button111 As System.Windows.Forms.Button
    Friend WithEvents Button112 As System.Windows.Forms.Button
    Friend WithEvents Button113 As System.Windows.Forms.Button
    Friend WithEvents Button114 As System.Windows.Forms.Button
    Friend WithEvents Button115 As System.Windows.Forms.Button
    Friend WithEvents Button116 As System.Windows.Forms.Button
    Friend WithEvents Button117 As System.Windows.Forms.Button
    Friend WithEvents Button118 As System.Windows.Forms.Button
    Friend WithEvents Button119 As System.Windows.Forms.Button
    Friend WithEvents Button120 As System.Windows.Forms.Button
    Friend WithEvents Button121 As System.Windows.Forms.Button
    Friend WithEvents Button122 As System.Windows.Forms.Button
    Friend WithEvents Button123 As System.Windows.Forms.Button
    Friend WithEvents Button124 As System.Windows.Forms.Button
    Friend WithEvents Button125 As System.Windows.Forms.Button
    Friend WithEvents Button126 As System.Windows.Forms.Button
    Friend WithEvents Button127 As System.Windows.Forms.Button
    Friend WithEvents Button128 As System.Windows.Forms.Button
    Friend WithEvents Button129 As System.Windows.Forms.Button
    Friend WithEvents Button130 As System.Windows.Forms.Button
    Friend WithEvents Button131 As System.Windows.Forms.Button
    Friend WithEvents Button132 As System.Windows.Forms.Button
    Friend WithEvents Button133 As System.Windows.Forms.Button
    Friend WithEvents Button134 As System.Windows.Forms.Button
    Friend WithEvents Button135 As System.Windows.Forms.Button
    Friend WithEvents Button136 As System.Windows.Forms.Button
    Friend WithEvents Button137 As System.Windows.Forms.Button
    Friend WithEvents Button187 As System.Windows.Forms.Button
    Friend WithEvents Button188 As System.Windows.Forms.Button
    Friend WithEvents Button189 As System.Windows.Forms.Button
    ''' <summary>
    ''' Nine increment buttons are declared, btnIncrement1 to btnIncrement9, out of numeric order;
    ''' field order sets neither TabIndex nor position, so code that needs them in sequence must
    ''' name each one rather than rely on this order.
    ''' </summary>
    Friend WithEvents btnIncrement4 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement3 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement6 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement5 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement8 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement7 As System.Windows.Forms.Button
    Friend WithEvents btnIncrement9 As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    ''' <summary>
    ''' A plain Button has no checked state of its own, so any on or off state this toggle switches
    ''' has to be stored in a field or another property and shown again by code.
    ''' </summary>
    Friend WithEvents btnSoldToggle As System.Windows.Forms.Button
    Friend WithEvents btnClearPrice As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAuctionList As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAuctionListName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    ''' <summary>
    ''' These two toggles are separate Buttons, and WinForms does nothing to keep their states
    ''' opposite; if one must be off whenever the other is on, the click handlers have to enforce
    ''' that.
    ''' </summary>
    Friend WithEvents btnReserveMetToggle As System.Windows.Forms.Button
    Friend WithEvents btnReserveNotMetToggle As System.Windows.Forms.Button
    ''' <summary>
    ''' Ten interval boxes are declared, txtIncrementInterval1 to txtIncrementInterval10, and the
    ''' Text of each is a String, so using an interval as a number needs a conversion that can fail
    ''' on empty input.
    ''' </summary>
    Friend WithEvents txtIncrementInterval1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A RadioButton with AutoCheck on, the default, clears every other RadioButton in the same
    ''' parent when it is checked, so these eleven source buttons, ten numbered plus
    ''' rbIncrementSourceOptions, act as a single choice only while they share one container.
    ''' </summary>
    Friend WithEvents rbIncrementSourceInterval1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncrementSourceInterval2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval2 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval4 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval4 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval3 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval3 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval8 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval8 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval7 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval7 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval6 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval6 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval5 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval5 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckedChanged fires for the radio button being checked and also for the one being cleared,
    ''' so a handler shared by these buttons runs twice for each switch and has to test Checked
    ''' before acting.
    ''' </summary>
    Friend WithEvents rbIncrementSourceInterval10 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval10 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceInterval9 As System.Windows.Forms.RadioButton
    Friend WithEvents txtIncrementInterval9 As System.Windows.Forms.TextBox
    Friend WithEvents rbIncrementSourceOptions As System.Windows.Forms.RadioButton
    Friend WithEvents lblIncrementIntervals As System.Windows.Forms.Label
    ''' <summary>
    ''' Locations of controls inside a Panel are measured from the panel's top-left corner, so
    ''' moving the panel moves all of them together, and with AutoScroll off, children outside its
    ''' bounds are clipped.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' A Const with no modifier inside a class is Private, so only this form's code can use this
    ''' name.
    ''' </summary>
    Const cWindowName As String = "Control"

#Region " Members "

    ''' <summary>
    ''' Dim at class level declares a Private field, and each of these holds Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim m_oStretch As Stretch
    ''' <summary>
    ''' This field is distinct from the WindowState property that the form inherits, so assigning
    ''' the field never changes the form's own window state, and reading one says nothing about the
    ''' other.
    ''' </summary>
    Dim m_oWindowState As WindowState
    ''' <summary>
    ''' A class-level field keeps its value for as long as the form instance exists, so whatever it
    ''' holds is shared by every method of the form, across every file of this partial class.
    ''' </summary>
    Dim m_oCover As RedrawCover

    ' Auto size elements
    Dim asTitle As TextAutoSize
    ''' <summary>
    ''' Each of these holds Nothing until it is assigned, so any code that uses one has to run after
    ''' that assignment.
    ''' </summary>
    Dim asChars As TextAutoSize
    ''' <summary>
    ''' Unlike the Friend control fields above, these Dim fields are Private, so only this class can
    ''' reach them, and renaming one affects only this class's code.
    ''' </summary>
    Dim asDescription As TextAutoSize
    Dim asSold As TextAutoSize
    Dim asLotLabel As TextAutoSize
    Dim asBidLabel As TextAutoSize
    Dim asAskLabel As TextAutoSize

    ''' <summary>
    ''' This is Friend, so code outside this form can read or set it, and it starts as False each
    ''' time the form is created.
    ''' </summary>
    Friend m_UpdatingPriceFields As Boolean
#End Region

End Class
End Namespace
