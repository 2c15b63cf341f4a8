' Handles events for the operator's controller window, which drives a separate scoreboard form
' named frmScoreboard. Label text typed here is copied onto the matching scoreboard labels, and
' buttons and most keys are forwarded to frmScoreboard methods. A price is edited either in one
' text box or in eight single-character boxes held in row 0 of the tlpCalc grid, and each side is
' rewritten from the other. While one side writes the other, the m_UpdatingPriceFields flag is
' set, so the TextChanged events those writes raise do not start another round. Load must run
' before any resize does real work, and increment options are saved to the registry as soon as
' they change.
Option Explicit On

Namespace Auction_Tote_Board
Partial Friend Class frmController
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set while SetAndSaveIncrementInterval rewrites a box with its validated text. The
    ''' TextChanged event raised by that rewrite then returns early instead of saving a second time.
    ''' </summary>
    Private i As Boolean

    ''' <summary>
    ''' F11 is handled here, and every other key goes to the scoreboard's own handler, so the
    ''' operator's shortcuts work the same in either window.
    ''' </summary>
    Private Sub frmController_KeyDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F11
                ' After the window flips between full screen and normal, the highlight is cleared,
                ' since its marked element may no longer sit where it was drawn.
                m_oWindowState.FlipFullScreen()
                MyHighlight.SelectedElement(Nothing, False)
            Case Else
                frmScoreboard.frmScoreboard_KeyDown(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Key releases are forwarded as well, so the scoreboard sees a matching KeyUp for each KeyDown
    ''' passed on above.
    ''' </summary>
    Private Sub frmController_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        frmScoreboard.frmScoreboard_KeyUp(sender, e)
    End Sub

    ''' <summary>
    ''' The order of steps matters. The auto-sizers are created first, then the stretcher records
    ''' the designer's layout, and the saved window state is restored last. A size restored from the
    ''' saved state then goes through SizeChanged with m_oStretch already in place.
    ''' </summary>
    Private Sub frmController_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first four auto-sizers are built with True and the three caption labels with False,
        ' which gives the two groups different sizing behaviour inside TextAutoSize.
        asTitle = New GALRARIX.Common.TextAutoSize(True, lblTitle)
        asChars = New GALRARIX.Common.TextAutoSize(True, lblChars)
        asDescription = New GALRARIX.Common.TextAutoSize(True, lblDescription)
        asSold = New GALRARIX.Common.TextAutoSize(True, lblSold)
        asLotLabel = New GALRARIX.Common.TextAutoSize(False, lblLotLabel)
        asBidLabel = New GALRARIX.Common.TextAutoSize(False, lblBidLabel)
        asAskLabel = New GALRARIX.Common.TextAutoSize(False, lblAskLabel)

        m_oStretch = New GALRARIX.Common.Stretch(Me)
        m_oStretch.RecordProps()
        ' Stretched once at the recorded size, so the fonts start at the whole point sizes every resize
        ' gives: at the designer's 9.75 pt, Mono draws no text in the 24-pixel calculator buttons.
        m_oStretch.StretchProps()

        ' Restoring only happens when SaveWindowState() allows it; otherwise the form keeps its
        ' designer size and position.
        m_oWindowState = New GALRARIX.Common.WindowState("Auction Tote Board", cWindowName, Me)
        If SaveWindowState() Then
            m_oWindowState.Load()
        End If
    End Sub

    ''' <summary>
    ''' m_oCover is created before InitializeComponent, so it already exists when any handler that
    ''' uses it can run.
    ''' </summary>
    Sub New()
        m_oCover = New GALRARIX.Common.RedrawCover(Me)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmController_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' m_oStretch stays Nothing until Load runs, so any size changes raised during construction
        ' skip the stretch.
        If Not IsNothing(m_oStretch) Then
            ' The cover stays up while every control is re-scaled, and Uncover removes it only
            ' once the whole layout is final.
            m_oCover.Cover()
            ' Layout of the calculator grid is suspended, so it is laid out once after all the
            ' stretched properties are set instead of once per property.
            tlpCalc.SuspendLayout()
            m_oStretch.StretchProps()
            tlpCalc.ResumeLayout()
            ' The highlight is cleared because the elements it marks have just moved and changed
            ' size.
            MyHighlight.SelectedElement(Nothing, False)
            m_oCover.Uncover()
        End If
    End Sub

    Private Sub ledtPeriodTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyHighlight.SelectedElement(CType(sender, System.Windows.Forms.Control), False)
    End Sub

    Private Sub lednScoreHome_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyHighlight.SelectedElement(CType(sender, System.Windows.Forms.Control), False)
    End Sub

    Private Sub lednPeriod_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyHighlight.SelectedElement(CType(sender, System.Windows.Forms.Control), False)
    End Sub

    Private Sub lednScoreVisitor_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyHighlight.SelectedElement(CType(sender, System.Windows.Forms.Control), False)
    End Sub

    Private Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        MyHighlight.SelectedElement(CType(sender, System.Windows.Forms.Control), False)
    End Sub

    ''' <summary>
    ''' Focus moving to any of these buttons or price boxes clears the scoreboard highlight, because
    ''' none of them stands for a highlighted element.
    ''' </summary>
    Private Sub HighlightNothing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnItemNext.Enter, btnItemPrev.Enter, btnLotSet.Enter, btnUpdatePrice.Enter, txtPrice.Enter, btnIncrement1.Enter, btnAcceptBid.Enter, btnIncrement2.Enter, btnUpdatePrice88.Enter, btnLotEdit.Enter, btnNextBid.Enter, btnPreviousBid.Enter, txtPrice8.Enter, txtPrice7.Enter, txtPrice6.Enter, txtPrice5.Enter, txtPrice4.Enter, txtPrice3.Enter, txtPrice2.Enter, txtPrice1.Enter, btnIncrement4.Enter, btnIncrement3.Enter, btnIncrement6.Enter, btnIncrement5.Enter, btnIncrement8.Enter, btnIncrement7.Enter, btnIncrement9.Enter, btnHelp.Enter, btnOptions.Enter, btnExit.Enter, btnSoldToggle.Enter, btnClearPrice.Enter
        MyHighlight.SelectNothing()
    End Sub

    ''' <summary>
    ''' Marking the four arrow keys as input keys makes the focused control raise KeyDown for them
    ''' instead of using them to move focus. That way they reach frmController_KeyDown and then the
    ''' scoreboard.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, btnItemNext.PreviewKeyDown, btnItemPrev.PreviewKeyDown, btnLotSet.PreviewKeyDown, btnUpdatePrice.PreviewKeyDown, btnIncrement1.PreviewKeyDown, btnAcceptBid.PreviewKeyDown, btnIncrement2.PreviewKeyDown, btnUpdatePrice88.PreviewKeyDown, btnLotEdit.PreviewKeyDown, btnNextBid.PreviewKeyDown, btnPreviousBid.PreviewKeyDown, btnIncrement4.PreviewKeyDown, btnIncrement3.PreviewKeyDown, btnIncrement6.PreviewKeyDown, btnIncrement5.PreviewKeyDown, btnIncrement8.PreviewKeyDown, btnIncrement7.PreviewKeyDown, btnIncrement9.PreviewKeyDown, btnHelp.PreviewKeyDown, btnOptions.PreviewKeyDown, btnExit.PreviewKeyDown, btnSoldToggle.PreviewKeyDown, btnClearPrice.PreviewKeyDown
        If e.KeyCode = Windows.Forms.Keys.Left _
            Or e.KeyCode = Windows.Forms.Keys.Right _
            Or e.KeyCode = Windows.Forms.Keys.Up _
            Or e.KeyCode = Windows.Forms.Keys.Down Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs)
        frmScoreboard.CloseScoreboard(New System.Windows.Forms.FormClosingEventArgs( _
                            System.Windows.Forms.CloseReason.UserClosing, False))
    End Sub

    Private Sub btnExit_Click_1(ByVal sender As Object, _
                                ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every calculator button copies its caption into the text box in row 0 of its own tlpCalc
    ''' column. For example, a button captioned "5" in column 3 sets the column-3 box to "5", and
    ''' that box's TextChanged handler then does the filling, validating and focus moves.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
    Handles Button102.Click, Button103.Click, Button104.Click, Button105.Click, _
            Button106.Click, Button107.Click, Button108.Click, Button109.Click, Button110.Click, Button111.Click, _
            Button112.Click, Button113.Click, Button114.Click, Button115.Click, Button116.Click, Button117.Click, _
            Button118.Click, Button119.Click, Button120.Click, Button121.Click, Button122.Click, Button123.Click, _
            Button124.Click, Button125.Click, Button126.Click, Button127.Click, Button128.Click, Button129.Click, _
            Button130.Click, Button131.Click, Button132.Click, Button133.Click, Button134.Click, Button135.Click, _
            Button136.Click, Button137.Click, Button138.Click, Button139.Click, Button140.Click, Button141.Click, _
            Button142.Click, Button143.Click, Button144.Click, Button145.Click, Button146.Click, Button147.Click, _
            Button148.Click, Button149.Click, Button150.Click, Button151.Click, Button152.Click, Button153.Click, _
            Button154.Click, Button155.Click, Button156.Click, Button157.Click, Button158.Click, Button159.Click, _
            Button160.Click, Button161.Click, Button162.Click, Button163.Click, Button164.Click, Button165.Click, _
            Button166.Click, Button167.Click, Button168.Click, Button169.Click, Button170.Click, Button171.Click, _
            Button172.Click, Button173.Click, Button174.Click, Button175.Click, Button176.Click, Button177.Click, _
            Button178.Click, Button179.Click, Button180.Click, Button181.Click, Button182.Click, Button183.Click, _
            Button184.Click, Button185.Click, btnCalc.Click, Button187.Click, Button188.Click, Button189.Click
        Dim btnSender As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Dim sender_label As String = btnSender.Text
        Dim sender_tlp_cellpos As System.Windows.Forms.TableLayoutPanelCellPosition
        ' GetCellPosition gives the column the button was placed in. Only its column is used, so a
        ' button may sit in any row below the boxes.
        sender_tlp_cellpos = tlpCalc.GetCellPosition(btnSender)
        Dim sender_tlp_column As Long = sender_tlp_cellpos.Column
        ' The cast assumes each column that holds a button also has a TextBox in row 0.
        Dim blankTextBox As System.Windows.Forms.TextBox _
                        = CType(tlpCalc.GetControlFromPosition(sender_tlp_column, 0), System.Windows.Forms.TextBox)
        blankTextBox.Text = sender_label
    End Sub

    Private Sub btnLotSet_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
    Handles btnLotSet.Click
        frmScoreboard.NewItem()
    End Sub

    ''' <summary>
    ''' Before the item editor opens, the price now on the scoreboard is copied into the item's
    ''' start price, so the editor starts from the live figure.
    ''' </summary>
    Private Sub btnLotEdit_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) _
    Handles btnLotEdit.Click
        CurrentAuctionItem.StartPrice = frmScoreboard.CurrentPrice
        frmScoreboard.EditItem()
    End Sub

    Private Sub btnUpdatePrice88_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles btnUpdatePrice88.Click
        ' The single price field's text is sent with PriceFieldsEnum.None, so neither set of price
        ' boxes is named as the source of the change.
        frmScoreboard.UpdatePrice(txtPrice.Text, frmScoreboard.PriceFieldsEnum.None)
    End Sub

    Private Sub btnAcceptBid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptBid.Click
        frmScoreboard.AcceptBid()
    End Sub

    ''' <summary>
    ''' One handler serves all eight digit boxes. It pads or clears the neighbouring boxes, rebuilds
    ''' and validates the whole price, and writes it back to the boxes and to txtPrice. It can also
    ''' move focus to the next box and push the price to the scoreboard.
    ''' </summary>
    Private Sub txtPrice8_TextChanged(ByVal sender As Object _
                                      , ByVal e As System.EventArgs _
                                      ) Handles txtPrice8.TextChanged _
                                      , txtPrice7.TextChanged _
                                      , txtPrice6.TextChanged _
                                      , txtPrice5.TextChanged _
                                      , txtPrice4.TextChanged _
                                      , txtPrice3.TextChanged _
                                      , txtPrice2.TextChanged _
                                      , txtPrice1.TextChanged
        Dim sender_tlp_cellpos As System.Windows.Forms.TableLayoutPanelCellPosition
        ' The box's column in tlpCalc is its digit position. The loops below treat column 0 as the
        ' leftmost box and column 7 as the rightmost.
        sender_tlp_cellpos = tlpCalc.GetPositionFromControl(sender)
        Dim sender_tlp_column As Long = sender_tlp_cellpos.Column
        Dim thisTextBox As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The filling writes below raise TextChanged on the other boxes. With the flag set, those
        ' nested calls skip both guarded blocks and only rebuild and validate.
        If Not m_UpdatingPriceFields Then
            m_UpdatingPriceFields = True
            ' Emptying a box also empties every box to its left. For example, clearing column 5
            ' blanks columns 0 to 4, so no digits are left standing above a gap.
            If thisTextBox.Text = "" Then
                ' This i is a local loop variable, so the field of the same name is not touched
                ' here.
                For i As Long = 0 To sender_tlp_column - 1
                    Dim FillingTextBox As System.Windows.Forms.TextBox
                    FillingTextBox = CType(tlpCalc.GetControlFromPosition(i, 0), System.Windows.Forms.TextBox)
                    FillingTextBox.Text = ""
                Next
            Else
                ' A non-blank entry fills each blank box to its right with "0". For example,
                ' typing 3 into column 5 with columns 6 and 7 empty sets both to "0", so the boxes
                ' read 300 rather than a bare 3.
                For i As Long = 7 To sender_tlp_column + 1 Step -1
                    Dim FillingTextBox As System.Windows.Forms.TextBox
                    FillingTextBox = CType(tlpCalc.GetControlFromPosition(i, 0), System.Windows.Forms.TextBox)
                    If FillingTextBox.Text.Trim = "" Then
                        FillingTextBox.Text = "0"
                    End If
                Next
            End If
            m_UpdatingPriceFields = False
        End If

        Dim ConcatinatedPriceString As String = ""
        ' The boxes are read again after the filling, so the string includes any zeros just added.
        ConcatinatedPriceString = ConcatinatePrice88()

        Dim ValidatedString As String
        ' Validation runs even when the flag is set. Only the guarded block below decides whether
        ' its result is written anywhere.
        ValidatedString = frmScoreboard.ValidatePriceStringByName(ConcatinatedPriceString, "PriceBoxes")


        If Not m_UpdatingPriceFields Then
            m_UpdatingPriceFields = True
            ' When validation changed the text, the corrected string is spread back over the boxes
            ' and focus stays where it is. Only text that passed unchanged moves focus on.
            If ValidatedString <> ConcatinatedPriceString Then
                PriceStringToPriceBoxes(ValidatedString)
            ElseIf thisTextBox.Focused Then
                Dim NextTextBox As System.Windows.Forms.TextBox
                ' When typing, focus moves to the next column to the right, and SelectAll makes
                ' the next keystroke replace that box's contents. This lets digits be typed in one
                ' run across the boxes.
                NextTextBox = CType(tlpCalc.GetControlFromPosition(sender_tlp_column + 1, 0) _
                                    , System.Windows.Forms.TextBox)
                ' A column with no text box, past the last one, returns Nothing, so focus stays in
                ' the last box.
                If Not IsNothing(NextTextBox) Then
                    NextTextBox.Focus()
                    NextTextBox.SelectAll()
                End If
            End If
            ' Writing txtPrice raises txtPrice_TextChanged, which returns without writing anything
            ' because the flag is still set.
            PriceStringToPriceField(ValidatedString)
            ' When the PriceImmediately option is set, every accepted edit reaches the scoreboard
            ' at once, marked as coming from the boxes. Otherwise the price waits for Enter or an
            ' update button.
            If CBool(SBOptions.Text("PriceImmediately")) Then
                frmScoreboard.UpdatePrice(ValidatedString, Auction_Tote_Board.frmScoreboard.PriceFieldsEnum.Boxes)
            End If
            m_UpdatingPriceFields = False
        End If
    End Sub

    ''' <summary>
    ''' The boxes are joined from txtPrice8 down to txtPrice1, so txtPrice8 gives the leftmost
    ''' character. Blank boxes add nothing: boxes reading "", "", "", "", "1", "2", "5", "0" give
    ''' "1250".
    ''' </summary>
    Private Function ConcatinatePrice88() As String
        ConcatinatePrice88 = _
                txtPrice8.Text _
                & txtPrice7.Text _
                & txtPrice6.Text _
                & txtPrice5.Text _
                & txtPrice4.Text _
                & txtPrice3.Text _
                & txtPrice2.Text _
                & txtPrice1.Text
        ' Trim removes spaces only at the two ends of the joined string, not spaces inside it.
        ConcatinatePrice88 = ConcatinatePrice88.Trim

    End Function

    ''' <summary>
    ''' The caret and selection are saved first, because writing txtPrice.Text below moves them.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        Dim iStart As Long = txtPrice.SelectionStart
        Dim iLen As Long = txtPrice.SelectionLength


        Dim PriceString As String = txtPrice.Text
        Dim ValidatedString As String
        ValidatedString = frmScoreboard.ValidatePriceStringByName(PriceString, "PriceField")

        ' The flag blocks the nested TextChanged events raised by the writes below, on this box
        ' and on the eight digit boxes.
        If Not m_UpdatingPriceFields Then
            m_UpdatingPriceFields = True
            ' The field is rewritten only when validation changed its text. Text that passed
            ' unchanged is left alone so the user's typing is not disturbed.
            If ValidatedString <> PriceString Then
                PriceStringToPriceField(ValidatedString)
            End If
            ' The boxes are always rewritten from the validated string, keeping both views on the
            ' same price.
            PriceStringToPriceBoxes(ValidatedString)
            If CBool(SBOptions.Text("PriceImmediately")) Then
                ' This is the same immediate update as in the boxes handler, but marked as coming
                ' from the single field.
                Auction_Tote_Board.frmScoreboard.UpdatePrice(ValidatedString, Auction_Tote_Board.frmScoreboard.PriceFieldsEnum.Field)
            End If
            m_UpdatingPriceFields = False

            ' The selection saved before any writes is put back, so typing in the field carries on
            ' from the same spot.
            txtPrice.SelectionStart = CInt(iStart)
            txtPrice.SelectionLength = CInt(iLen)
        End If
    End Sub

    ''' <summary>
    ''' The price is spread across the boxes right-aligned, with txtPrice1 taking the last
    ''' character. For example, "1250" gives txtPrice4 = "1", txtPrice3 = "2", txtPrice2 = "5",
    ''' txtPrice1 = "0", and txtPrice8 to txtPrice5 blank. Only the last eight characters of a
    ''' longer string appear in the boxes.
    ''' </summary>
    Friend Sub PriceStringToPriceBoxes(ByVal PriceString As String)
        txtPrice8.Text = CharFromRight(PriceString, 7)
        txtPrice7.Text = CharFromRight(PriceString, 6)
        txtPrice6.Text = CharFromRight(PriceString, 5)
        txtPrice5.Text = CharFromRight(PriceString, 4)
        txtPrice4.Text = CharFromRight(PriceString, 3)
        txtPrice3.Text = CharFromRight(PriceString, 2)
        txtPrice2.Text = CharFromRight(PriceString, 1)
        txtPrice1.Text = CharFromRight(PriceString, 0)
    End Sub

    ''' <summary>
    ''' Returns the single character that lies CharIndexFromRight places from the end of the string,
    ''' where 0 means the last character. An index past the start of the string returns "".
    ''' </summary>
    Private Function CharFromRight(ByVal TheString As String, _
                                   ByVal CharIndexFromRight As Integer) _
                                   As String
        Dim iIndexFromLeft As Integer
        Dim StringLength As Integer
        StringLength = TheString.Length
        If CharIndexFromRight < StringLength Then
            ' Mid counts from 1, so length minus index points straight at the character. For
            ' "1250", index 0 gives position 4 ("0") and index 3 gives position 1 ("1").
            iIndexFromLeft = StringLength - CharIndexFromRight
            CharFromRight = Mid(TheString, iIndexFromLeft, 1)
        Else
            CharFromRight = ""
        End If
    End Function


    Friend Sub PriceStringToPriceField(ByVal PriceString As String)
        txtPrice.Text = PriceString
    End Sub

    Private Sub btnUpdatePrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdatePrice.Click
        frmScoreboard.UpdatePrice(txtPrice.Text, frmScoreboard.PriceFieldsEnum.None)
    End Sub

    ''' <summary>
    ''' The handlers from here on copy each controller label's text onto the scoreboard label of the
    ''' same name. Any text set here therefore appears on the display with no further call.
    ''' </summary>
    Private Sub lblLot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLot.TextChanged
        frmScoreboard.lblLot.Text = lblLot.Text
    End Sub

    Private Sub lblBid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBid.TextChanged
        frmScoreboard.lblBid.Text = lblBid.Text
    End Sub

    Private Sub lblAsk_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAsk.TextChanged
        frmScoreboard.lblAsk.Text = lblAsk.Text
    End Sub

    Private Sub lblLotLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLotLabel.TextChanged
        frmScoreboard.lblLotLabel.Text = lblLotLabel.Text
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        frmScoreboard.lblTitle.Text = lblTitle.Text
    End Sub

    Private Sub lblChars_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblChars.TextChanged
        frmScoreboard.lblChars.Text = lblChars.Text
    End Sub

    Private Sub lblDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDescription.TextChanged
        frmScoreboard.lblDescription.Text = lblDescription.Text
    End Sub

    Private Sub btnPreviousBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousBid.Click
        frmScoreboard.PreviousBid()
    End Sub

    Private Sub btnNextBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextBid.Click
        frmScoreboard.NextBid()
    End Sub

    Private Sub btnIncrement1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement1.Click
        frmScoreboard.IncrementPrice1()
    End Sub

    Private Sub btnIncrement2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement2.Click
        frmScoreboard.IncrementPrice2()
    End Sub

    Private Sub btnIncrement3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement3.Click
        frmScoreboard.IncrementPrice3()
    End Sub

    Private Sub btnIncrement4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement4.Click
        frmScoreboard.IncrementPrice4()
    End Sub

    Private Sub btnIncrement5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement5.Click
        frmScoreboard.IncrementPrice5()
    End Sub

    Private Sub btnIncrement6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement6.Click
        frmScoreboard.IncrementPrice6()
    End Sub

    Private Sub btnIncrement7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement7.Click
        frmScoreboard.IncrementPrice7()
    End Sub

    Private Sub btnIncrement8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement8.Click
        frmScoreboard.IncrementPrice8()
    End Sub

    Private Sub btnIncrement9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncrement9.Click
        frmScoreboard.IncrementPrice9()
    End Sub

    ''' <summary>
    ''' Enter in any digit box sends the single field's price, which the boxes have already been
    ''' copied into. Marking the key handled stops the box from processing the Enter any further.
    ''' </summary>
    Private Sub txtPrice8_KeyPress(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtPrice8.KeyPress, _
                txtPrice7.KeyPress, txtPrice6.KeyPress, txtPrice5.KeyPress, _
                txtPrice4.KeyPress, txtPrice3.KeyPress, txtPrice2.KeyPress, txtPrice1.KeyPress
        Dim sender_tlp_cellpos As System.Windows.Forms.TableLayoutPanelCellPosition
        sender_tlp_cellpos = tlpCalc.GetPositionFromControl(sender)
        Dim sender_tlp_column As Long = sender_tlp_cellpos.Column
        If CStr(e.KeyChar) = vbCr Then
            frmScoreboard.UpdatePrice(txtPrice.Text, frmScoreboard.PriceFieldsEnum.None)
            e.Handled = True
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmScoreboard.ShowHelp()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmScoreboard.ShowOptions()
    End Sub

    Private Sub btnExit_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub


    Private Sub btnSoldToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoldToggle.Click
        frmScoreboard.SoldToggle()
    End Sub

    Private Sub btnClearPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPrice.Click
        txtPrice.Text = ""
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        ' Pressing Enter in the single price field sends its current text to the scoreboard.
        If CStr(e.KeyChar) = vbCr Then
            frmScoreboard.UpdatePrice(txtPrice.Text, frmScoreboard.PriceFieldsEnum.None)
        End If
    End Sub

    Private Sub btnItemPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemPrev.Click
        PreviousAuctionItem()
    End Sub

    ''' <summary>
    ''' This button lets the operator choose an auction list, edit it, and then show either its
    ''' first item or a cleared item.
    ''' </summary>
    Private Sub btnAuctionList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuctionList.Click
        ' When the registration feature check reports the feature disabled, the handler returns
        ' before any dialog opens.
        If MyReg.FeatureEnable(1056, "Auction List") = GALRARIX.Registration.RegMain.FeatureStateReturn.Disable Then Exit Sub
        If frmAuctionList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' An empty file name after OK means no list is chosen. That case goes to the Else
            ' branch, which hides the item-navigation buttons and shows a blank item.
            If CurrentAuctionListDirAndFileName <> "" Then
                frmAuctionListEdit.ShowDialog(Me)
                btnItemNext.Visible = True
                btnItemPrev.Visible = True

                ' The index is reset before the redraw so the board shows the first item of the
                ' newly chosen list, with the bids and sold state of the previous lot cleared.
                CurrentAuctionItemIndex = 0
                frmScoreboard.ShowNewItemFromCurrentAuctionItem()
                lblAuctionListName.Text = CurrentAuctionList.ListName
            Else
                btnItemNext.Visible = False
                btnItemPrev.Visible = False
                CurrentAuctionItem = ClearAuctionItem()
                frmScoreboard.ShowNewItemFromCurrentAuctionItem()
                lblAuctionListName.Text = "none selected"
            End If
        End If

    End Sub

    Private Sub btnItemNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemNext.Click
        NextAuctionItem()
    End Sub

    ''' <summary>
    ''' The window is activated first, so the splash dialog opens owned by a window that is already
    ''' in front. The help window appears only after the splash closes, and only when
    ''' ShowHelpAfterSplash is set.
    ''' </summary>
    Private Sub frmController_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
        frmSplash.ShowDialog(Me)
        If CBool(SBOptions.Text("ShowHelpAfterSplash")) Then
            frmScoreboard.ShowHelp()
        End If
    End Sub

    Private Sub btnReserveMetToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReserveMetToggle.Click
        frmScoreboard.ReserveMetToggle()
    End Sub

    Private Sub btnReserveNotMetToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReserveNotMetToggle.Click
        frmScoreboard.ReserveNotMetToggle()
    End Sub


    Private Sub lblSold_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSold.TextChanged
        frmScoreboard.lblSold.Text = lblSold.Text
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio button being cleared and for the one being set.
    ''' Testing Checked means only the newly chosen source is saved and applied, once per change.
    ''' </summary>
    Private Sub SetAndSaveIncrementSource(ByVal ChangedRadioButton As System.Windows.Forms.RadioButton, _
                                            ByVal SourceName As String)
        If ChangedRadioButton.Checked Then
            SBOptions.Text("IncrementSource") = SourceName
            ' The option is saved to the registry before the scoreboard re-reads its increments,
            ' so the saved value and the displayed increments match.
            SBOptions.SaveToRegistry(g_unnmAT.PublicName)
            frmScoreboard.UpdateIncrements()
        End If
    End Sub

    Private Sub rbIncrementSourceOptions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceOptions.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Options")
    End Sub

    Private Sub rbIncrementSourceInterval1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval1.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval1")
    End Sub

    Private Sub rbIncrementSourceInterval2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval2.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval2")
    End Sub

    Private Sub rbIncrementSourceInterval3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval3.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval3")
    End Sub

    Private Sub rbIncrementSourceInterval4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval4.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval4")
    End Sub

    Private Sub rbIncrementSourceInterval5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval5.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval5")
    End Sub

    Private Sub rbIncrementSourceInterval6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval6.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval6")
    End Sub

    Private Sub rbIncrementSourceInterval7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval7.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval7")
    End Sub

    Private Sub rbIncrementSourceInterval8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval8.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval8")
    End Sub

    Private Sub rbIncrementSourceInterval9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval9.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval9")
    End Sub

    Private Sub rbIncrementSourceInterval10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncrementSourceInterval10.CheckedChanged
        SetAndSaveIncrementSource(CType(sender, System.Windows.Forms.RadioButton), "Interval10")
    End Sub

    ''' <summary>
    ''' Each interval box is validated under its own option name, and the result is written back,
    ''' saved and applied on every keystroke.
    ''' </summary>
    Private Sub SetAndSaveIncrementInterval(ByVal ChangedTextBox As System.Windows.Forms.TextBox, _
                                            ByVal TextOptionName As String)
        ' The caret and selection are saved here and restored below, after the validated text has
        ' been written into the box.
        Dim iStart As Long = ChangedTextBox.SelectionStart
        Dim iLen As Long = ChangedTextBox.SelectionLength


        Dim PriceString As String = ChangedTextBox.Text
        Dim ValidatedString As String
        ValidatedString = frmScoreboard.ValidatePriceStringByName(PriceString, TextOptionName)

        ' Rewriting the box below raises its TextChanged event again. That nested call validates,
        ' then stops here because i is set, so only the outer call saves the value.
        If i Then Exit Sub

        i = True
        If ValidatedString <> PriceString Then
            ChangedTextBox.Text = ValidatedString
        End If
        i = False

        ChangedTextBox.SelectionStart = CInt(iStart)
        ChangedTextBox.SelectionLength = CInt(iLen)

        ' The validated string is saved, not the raw text, so the registry never holds text that
        ' failed validation.
        SBOptions.Text(TextOptionName) = ValidatedString
        SBOptions.SaveToRegistry(g_unnmAT.PublicName)
        frmScoreboard.UpdateIncrements()
    End Sub

    Private Sub txtIncrementInterval1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval1.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval1")
    End Sub

    Private Sub txtIncrementInterval2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval2.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval2")
    End Sub

    Private Sub txtIncrementInterval3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval3.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval3")
    End Sub

    Private Sub txtIncrementInterval4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval4.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval4")
    End Sub

    Private Sub txtIncrementInterval5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval5.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval5")
    End Sub

    Private Sub txtIncrementInterval6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval6.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval6")
    End Sub

    Private Sub txtIncrementInterval7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval7.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval7")
    End Sub

    Private Sub txtIncrementInterval8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval8.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval8")
    End Sub

    Private Sub txtIncrementInterval9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval9.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval9")
    End Sub

    Private Sub txtIncrementInterval10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrementInterval10.TextChanged
        SetAndSaveIncrementInterval(CType(sender, System.Windows.Forms.TextBox), _
                                    "IncrementInterval10")
    End Sub
End Class
End Namespace
