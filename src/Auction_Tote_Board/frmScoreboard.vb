' Runs the tote board window for an auction and drives the controller form that goes with it.
' Prices, bids, sold status and the option-driven layout are kept here, and most of the values
' shown are written to the controller's labels. Prices arrive as text from the controller, from
' keys or from increment buttons. GetPriceStringValue parses them, CurrentBid or CurrentAsk stores
' them, and UpdatePrice writes them back to the price inputs and then recomputes the nine
' increment buttons. The nested AuctionItemBids keeps an undo-style bid history: the CurrentBid
' setter feeds it, and PrevBid and NextBid replay it behind a flag so the replayed bid is not
' recorded again. Load registers option defaults and reads stored options. If its registration
' check quits, m_oWindowState stays Nothing, and the closing and Shown handlers test for that
' before using it.
Namespace Auction_Tote_Board
Friend Class frmScoreboard

#Region "References and Constants"


    '*************************************************************
    Friend Help As New GALRARIX.Common.HelpFile(frmSplash.Icon, "Auction Tote Board", Application.StartupPath & "\" & "Auction Tote Board.rtf")

    ''' <summary>
    ''' Window name handed to the WindowState helper in Load, which Save and Load then use for this
    ''' form.
    ''' </summary>
    Private Const cWindowName As String = "Scoreboard"

    ''' <summary>
    ''' Longest text a price may have, counting digits, the decimal separator and any sign from
    ''' Decimal.ToString. RestrainToMaxPrice trims decimals to fit and otherwise caps the price at
    ''' 99999999.
    ''' </summary>
    Private Const MAX_PRICE_LENGTH As Long = 8

    ''' <summary>
    ''' Created over this form in Load and given RecordProps there; no other code in this form
    ''' touches it after that.
    ''' </summary>
    Dim m_oStretch As GALRARIX.Common.Stretch

    ''' <summary>
    ''' Stays Nothing until Load passes the registration check, so FormClosing, FormClosed and Shown
    ''' test it before use.
    ''' </summary>
    Private m_oWindowState As GALRARIX.Common.WindowState

    '*************************************************************

    Private psBuzzer As New GALRARIX.Common.PlaySound

    ''' <summary>
    ''' Font auto-sizers for the board's labels, built together at the end of Load and refreshed
    ''' together by RefreshFonts on each resize. The Boolean passed at construction is True only for
    ''' the sold, characteristics and description labels.
    ''' </summary>
    Friend asTitle As GALRARIX.Common.TextAutoSize
    Friend asLotLabel As GALRARIX.Common.TextAutoSize
    Friend asBidLabel As GALRARIX.Common.TextAutoSize
    Friend asAskLabel As GALRARIX.Common.TextAutoSize

    Friend asLot As GALRARIX.Common.TextAutoSize
    Friend asBid As GALRARIX.Common.TextAutoSize
    Friend asAsk As GALRARIX.Common.TextAutoSize

    Friend asSold As GALRARIX.Common.TextAutoSize

    Friend asCreateBy As GALRARIX.Common.TextAutoSize
    Friend asFeatures As GALRARIX.Common.TextAutoSize
    Friend asDescription As GALRARIX.Common.TextAutoSize

#End Region

#Region "Properties"

    '*************************************************************
    Friend Bids As AuctionItemBids = New AuctionItemBids

    ''' <summary>
    ''' Bid history for the current lot, with a movable cursor, BidShownIndex, into mBids. A new bid
    ''' drops everything after the cursor and is appended, as in an undo list. PrevBid and NextBid
    ''' raise ModifyingBid while they write a stored bid back through the form. Without the flag,
    ''' the CurrentBid setter would call AddBid and record the replayed bid as a new one.
    ''' </summary>
    Class AuctionItemBids
        Private mBids As List(Of Decimal) = New List(Of Decimal)
        ''' <summary>
        ''' Starts at 0 and is set to -1 by ClearBids; with an empty list, -1 makes AddBid's remove
        ''' length zero.
        ''' </summary>
        Private BidShownIndex As Long
        Private ModifyingBid As Boolean
        ''' <summary>
        ''' Does nothing while ModifyingBid is set. Example: bids 10, 20, 30 with the cursor on 20
        ''' (index 1) and a new bid of 25 give RemoveLength 3 - 1 - 2 + 1 = 1. So 30 is removed, 25
        ''' is appended and the cursor moves to index 2.
        ''' </summary>
        Friend Sub AddBid(ByVal Bid As Decimal)
            If Not ModifyingBid Then
                '   Clear all bids that occurred after the current viewing bid
                Dim RemoveLength As Long = mBids.Count - 1 - (BidShownIndex + 1) + 1
                If RemoveLength > 0 Then
                    mBids.RemoveRange(BidShownIndex + 1, RemoveLength)
                End If
                '   Add the new bid and show it
                mBids.Add(Bid)
                BidShownIndex = mBids.Count - 1

                ' Refreshes the controller's previous and next buttons through the form's default
                ' instance.
                frmScoreboard.UpdateControlScreenInterface()
            End If
        End Sub

        ''' <summary>
        ''' True only when the cursor sits past the first entry, so a cursor of 0 or -1 disables
        ''' Previous.
        ''' </summary>
        Friend Function AllowPrev() As Boolean
            Return BidShownIndex > 0 And mBids.Count > 0
        End Function
        ''' <summary>
        ''' False when the cursor is on the last entry. After ClearBids, -1 &lt; -1 is false, so
        ''' Next is disabled on an empty list.
        ''' </summary>
        Friend Function AllowNext() As Boolean
            Return BidShownIndex < mBids.Count - 1
        End Function

        ''' <summary>
        ''' Moves the cursor back one entry and writes that bid into the ask, the bid and the
        ''' controller's price inputs. The CurrentBid setter and UpdatePrice both reach AddBid,
        ''' which the raised flag turns into no-ops, so the later entries stay available to NextBid.
        ''' </summary>
        Friend Sub PrevBid()
            If AllowPrev() Then
                ModifyingBid = True
                BidShownIndex -= 1
                Dim NewBid As Decimal = mBids.Item(BidShownIndex)
                '   This sets the price
                frmScoreboard.CurrentAsk = NewBid
                frmScoreboard.CurrentBid = NewBid
                ' The Decimal is passed where UpdatePrice takes text, so it is converted to a
                ' string, parsed again and shown in the price field and boxes.
                frmScoreboard.UpdatePrice(NewBid)
                ModifyingBid = False

                frmScoreboard.UpdateControlScreenInterface()
            End If
        End Sub

        ''' <summary>
        ''' Mirrors PrevBid but moves the cursor forward one entry. The entries after it stay until
        ''' a fresh bid arrives through AddBid.
        ''' </summary>
        Friend Sub NextBid()
            If AllowNext() Then
                ModifyingBid = True
                BidShownIndex += 1
                Dim NewBid As Decimal = mBids.Item(BidShownIndex)
                '   This sets the price
                frmScoreboard.CurrentAsk = NewBid
                frmScoreboard.CurrentBid = NewBid
                frmScoreboard.UpdatePrice(NewBid)
                ModifyingBid = False

                frmScoreboard.UpdateControlScreenInterface()
            End If
        End Sub

        ''' <summary>
        ''' Empties the history and resets the sold status. Called when a new item is shown and when
        ''' the form is first shown.
        ''' </summary>
        Friend Sub ClearBids()
            ' Resetting the sold status here means every cleared history also clears any SOLD or
            ' reserve text.
            frmScoreboard.SoldOption = SoldOptionEnum.None
            ModifyingBid = True
            mBids.Clear()
            BidShownIndex = -1

            frmScoreboard.UpdateControlScreenInterface()

            ModifyingBid = False
        End Sub
    End Class
    '*************************************************************

    Friend mSoldOption As SoldOptionEnum = SoldOptionEnum.None

    ''' <summary>
    ''' Height divided by width of tlpHipBidAsk as designed, measured in Load before any resizing.
    ''' It is zero until then, which UpdateLotBidAskArea treats as not ready.
    ''' </summary>
    Private LotBidAskOrigRatioHeightToWidth As Decimal

#End Region

#Region "Currency Handling"

    ''' <summary>
    ''' Tells UpdatePrice which controller input to leave alone: Field skips the price text field,
    ''' Boxes skips the price boxes, and None updates both.
    ''' </summary>
    Friend Enum PriceFieldsEnum
        None
        Field
        Boxes
    End Enum

    ''' <summary>
    ''' Last accepted price text per input name, so ValidatePriceStringByName can fall back to it
    ''' when new text does not parse.
    ''' </summary>
    Private m_oPreviousPriceStringByName As New Dictionary(Of String, String)

    Private m_dCurrentBid As Decimal

    ''' <summary>
    ''' Setting a bid also writes the controller's bid label, blank for zero or less. Unless a
    ''' replay is in progress, it appends the value to Bids. AcceptBid, UpdatePrice and
    ''' UpdateScreenFromCurrentAuctionItem all set the bid through here.
    ''' </summary>
    Friend Property CurrentBid() As Decimal
        Get
            Return m_dCurrentBid
        End Get
        Set(ByVal value As Decimal)
            m_dCurrentBid = value
            frmController.lblBid.Text = FormatPriceIfNotEmpty(value)
            Bids.AddBid(value)
        End Set
    End Property

    Private m_dCurrentAsk As Decimal

    ''' <summary>
    ''' Unlike CurrentBid, setting the ask only updates the controller's ask label and leaves the
    ''' bid history alone.
    ''' </summary>
    Friend Property CurrentAsk() As Decimal
        Get
            Return m_dCurrentAsk
        End Get
        Set(ByVal value As Decimal)
            m_dCurrentAsk = value
            frmController.lblAsk.Text = FormatPriceIfNotEmpty(value)
        End Set
    End Property
#End Region

#Region "Form Initialization and Closing"

    ''' <summary>
    ''' Saves the window state once the form has closed, skipped when Load stopped before creating
    ''' it.
    ''' </summary>
    Private Sub frmScoreboard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not m_oWindowState Is Nothing Then
            m_oWindowState.Save()
        End If
    End Sub

    ''' <summary>
    ''' CloseScoreboard may cancel the close. On a normal close both this handler and FormClosed
    ''' save the window state.
    ''' </summary>
    Private Sub frmScoreboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CloseScoreboard(e)
        ' Mono's Application.Exit raises FormClosing but not FormClosed, so the position is saved here too.
        If Not e.Cancel AndAlso Not m_oWindowState Is Nothing Then m_oWindowState.Save()
    End Sub

    '*************************************************************
    Private Sub UpdateControlScreenInterface()
        ' Reads the My.Forms backing field instead of frmController, so a call made before the
        ' controller exists does not create its default instance just to set two buttons.
        If Not My.Forms.m_frmController Is Nothing Then
            frmController.btnPreviousBid.Enabled = Bids.AllowPrev()
            frmController.btnNextBid.Enabled = Bids.AllowNext()
        End If
    End Sub
    '*************************************************************

    Friend Sub CloseScoreboard(ByRef e As System.Windows.Forms.FormClosingEventArgs)
        ' Application.Exit raises FormClosing again with ApplicationExitCall as the reason, so
        ' this test lets that second pass through without asking again. Any other close asks
        ' first, with No as the default button. No cancels the close; Yes exits the whole
        ' application rather than only this form.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then
            If MsgBox("Would you like to close the tote board?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Application.Exit()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    '*************************************************************
    Friend Sub ShowHelp()
        Help.Show(frmController)
    End Sub

    ''' <summary>
    ''' Brings an already open options dialog forward. Otherwise it opens the dialog modally over
    ''' the controller when that is visible, else over this board, and applies the options only when
    ''' the dialog returns OK.
    ''' </summary>
    Friend Sub ShowOptions()
        If frmOptions.Visible Then
            frmOptions.Activate()
        Else
            Dim dlgParent As Form
            If frmController.Visible Then
                dlgParent = frmController
            Else
                dlgParent = Me
            End If
            If frmOptions.ShowDialog(dlgParent) = DialogResult.OK Then
                ApplyOptions()
            End If
        End If
    End Sub
#End Region

#Region "Keyboard Handling"

    ''' <summary>
    ''' Cases are tested in order and the first match wins, so if two actions share a key, only the
    ''' earlier case runs. F1, F2 and F11 come first and are also reserved in DisallowedKeys, so no
    ''' binding can take them.
    ''' </summary>
    Friend Sub frmScoreboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                ShowHelp()

            Case Keys.F2
                ShowOptions()

            Case Keys.F11
                m_oWindowState.FlipFullScreen()

            Case SBOptions("Buzzer")
                ' Holding the key repeats KeyDown. The IsLooping test keeps each repeat from
                ' restarting the sound, and KeyUp stops it.
                If Not psBuzzer.IsLooping Then psBuzzer.PlayLooping()

            Case SBOptions("New Item")
                NewItem()


            Case SBOptions("Edit Item")
                ' As the Edit Item button does, the lot's price becomes the one on the board.
                CurrentAuctionItem.StartPrice = CurrentPrice()
                EditItem()


            Case SBOptions("Sold Item")
                SoldToggle()


            Case SBOptions("Reserve Met Item")
                ReserveMetToggle()


            Case SBOptions("Reserve Not Met Item")
                ReserveNotMetToggle()

            Case SBOptions("Update Price")
                UpdatePrice()

            Case SBOptions("Accept Bid")
                AcceptBid()

            Case SBOptions("Previous Bid")
                PreviousBid()

            Case SBOptions("Next Bid")
                NextBid()

            Case SBOptions("Prev Item")
                PreviousAuctionItem()

            Case SBOptions("Next Item")
                NextAuctionItem()

            Case SBOptions("Key Increment 1")
                IncrementPrice1()

            Case SBOptions("Key Increment 2")
                IncrementPrice2()

            Case SBOptions("Key Increment 3")
                IncrementPrice3()

            Case SBOptions("Key Increment 4")
                IncrementPrice4()

            Case SBOptions("Key Increment 5")
                IncrementPrice5()

            Case SBOptions("Key Increment 6")
                IncrementPrice6()

            Case SBOptions("Key Increment 7")
                IncrementPrice7()

            Case SBOptions("Key Increment 8")
                IncrementPrice8()

            Case SBOptions("Key Increment 9")
                IncrementPrice9()

        End Select

        ' Checked after the Select, and e.KeyCode carries no modifiers. So if R is bound to an
        ' action, that action also runs before the registration dialog opens.
        If e.Control AndAlso e.Alt AndAlso e.Shift AndAlso e.KeyCode = Keys.R Then   'Control-Alt-Shift-R
            ShowRegDuringRun()
        End If
    End Sub

    '*************************************************************
    Friend Sub ClearItem()
        ' Replaces the current item with a blank one and rebuilds the display from it; Bids is not
        ' cleared here.
        CurrentAuctionItem = ClearAuctionItem()
        SoldOption = SoldOptionEnum.None
        UpdateScreenFromCurrentAuctionItem(True)
    End Sub
    '*************************************************************


#Region "Increments"



    ''' <summary>
    ''' Example: with 12.5 stored for a name, new text 12.5x fails to parse, so 12.5 is returned and
    ''' stored again. With nothing stored yet, the fallback is an empty string.
    ''' </summary>
    Friend Function ValidatePriceStringByName(ByVal NewPriceString As String, ByVal PriceName As String) As String
        Dim OldPriceString As String = ""
        If m_oPreviousPriceStringByName.ContainsKey(PriceName) Then
            OldPriceString = m_oPreviousPriceStringByName(PriceName)
        End If
        Dim ValidPriceString As String = ValidatePriceStringUsingOldPriceString(NewPriceString, OldPriceString)
        m_oPreviousPriceStringByName(PriceName) = ValidPriceString
        Return ValidPriceString
    End Function


    ''' <summary>
    ''' Only the success flag of the parse is used; the text itself is returned, not the parsed
    ''' value.
    ''' </summary>
    Friend Function ValidatePriceStringUsingOldPriceString(ByVal NewPriceString As String, ByVal PreviousPriceString As String) As String
        Dim IsValid As Boolean
        GetPriceStringValue(NewPriceString, IsValid)
        If IsValid Then
            Return NewPriceString
        Else
            Return PreviousPriceString
        End If
    End Function

    ''' <summary>
    ''' A leading 0 is prepended, so empty text parses as 0 and counts as valid, and .5 becomes 0.5.
    ''' Text starting with a sign, such as -5, becomes 0-5 and fails. On failure the result is 0 and
    ''' IsValid is False. Parsing follows the current culture.
    ''' </summary>
    Friend Function GetPriceStringValue(ByVal PriceString As String, Optional ByRef IsValid As Boolean = False) As Decimal
        Dim Value1 As Decimal = 0
        PriceString = "0" & PriceString
        IsValid = Decimal.TryParse(PriceString, Value1)
        Return Value1
    End Function

    ''' <summary>
    ''' Returns the value the operator is editing: the bid when ShowAsk is 0, otherwise the ask.
    ''' </summary>
    Friend Function CurrentPrice() As Decimal
        If SBOptions.Text("ShowAsk") = 0 Then
            Return CurrentBid
        Else
            Return CurrentAsk
        End If
    End Function

    ''' <summary>
    ''' Each of these nine wrappers adds the value of its numbered increment button; KeyDown calls
    ''' them for the Key Increment bindings.
    ''' </summary>
    Friend Sub IncrementPrice1()
        IncrementPrice(IncrementButtonValue(1))
    End Sub

    Friend Sub IncrementPrice2()
        IncrementPrice(IncrementButtonValue(2))
    End Sub

    Friend Sub IncrementPrice3()
        IncrementPrice(IncrementButtonValue(3))
    End Sub

    Friend Sub IncrementPrice4()
        IncrementPrice(IncrementButtonValue(4))
    End Sub

    Friend Sub IncrementPrice5()
        IncrementPrice(IncrementButtonValue(5))
    End Sub

    Friend Sub IncrementPrice6()
        IncrementPrice(IncrementButtonValue(6))
    End Sub

    Friend Sub IncrementPrice7()
        IncrementPrice(IncrementButtonValue(7))
    End Sub

    Friend Sub IncrementPrice8()
        IncrementPrice(IncrementButtonValue(8))
    End Sub

    Friend Sub IncrementPrice9()
        IncrementPrice(IncrementButtonValue(9))
    End Sub

    ''' <summary>
    ''' The increment always starts from CurrentBid, also in ask mode, where UpdatePrice stores the
    ''' sum as the ask. Example: bid 100 plus 25 gives 125, which is passed to UpdatePrice as text.
    ''' </summary>
    Friend Sub IncrementPrice(ByVal IncrementValue As Decimal)
        UpdatePrice(RestrainToMaxPrice(CurrentBid + IncrementValue))
    End Sub

    ''' <summary>
    ''' Example with the eight-character limit: 123456.789 is ten characters, so decimals are
    ''' dropped one at a time, first to 123456.78 and then to 123456.7, which fits. A whole number
    ''' such as 123456789 has no decimals to drop, so the result becomes 99999999 and WouldBeOverMax
    ''' is set for the caller.
    ''' </summary>
    Friend Function RestrainToMaxPrice(ByVal Price As Decimal, Optional ByRef WouldBeOverMax As Boolean = False) As Decimal
        WouldBeOverMax = False
        If PriceTooLong(Price) Then
            Do While PriceTooLong(Price) AndAlso PriceHasDecimals(Price)
                Price = RemoveOneDecimalFromPrice(Price)
            Loop
            If PriceTooLong(Price) Then
                ' Eight nines, the largest whole number that fits MAX_PRICE_LENGTH characters.
                Price = Decimal.Parse("".PadLeft(MAX_PRICE_LENGTH, "9"))
                WouldBeOverMax = True
            End If
        End If
        Return Price
    End Function

    ''' <summary>
    ''' Compares the length of the Decimal's text, including separator and sign, with
    ''' MAX_PRICE_LENGTH.
    ''' </summary>
    Private Function PriceTooLong(ByVal Price As Decimal) As Boolean
        Return Price.ToString.Length > MAX_PRICE_LENGTH
    End Function

    ''' <summary>
    ''' Drops the last two characters of the text and checks whether the whole-number part is
    ''' unchanged, which happens only when those characters were not integer digits. Examples with a
    ''' period separator: 123.45 becomes 123., and both give 123, so True. 12345 becomes 123, not
    ''' 12345, so False. 10 becomes empty, read as 0, so False. One-character text is False.
    ''' Trailing zeros count, so 1.0 is True.
    ''' </summary>
    Private Function PriceHasDecimals(ByVal Price As Decimal) As Boolean
        Dim PriceString As String = Price.ToString
        If PriceString.Length < 2 Then Return False
        PriceString = PriceString.Remove(PriceString.Length - 2)
        Dim PriceParsed As Decimal = Decimal.Parse("0" & PriceString)
        Return Decimal.ToInt64(Price) = Decimal.ToInt64(PriceParsed)
    End Function

    ''' <summary>
    ''' Removes the last character of the text, one decimal digit per call. Example: 12.50 becomes
    ''' 12.5, then 12.5 becomes 12., which parses as 12.
    ''' </summary>
    Private Function RemoveOneDecimalFromPrice(ByVal Price As Decimal) As Decimal
        If Not PriceHasDecimals(Price) Then Return Price
        Dim PriceString As String = Price.ToString
        PriceString = PriceString.Remove(PriceString.Length - 1)
        Return Decimal.Parse(PriceString)
    End Function

    ''' <summary>
    ''' Counts how many digits RemoveOneDecimalFromPrice strips before none are left. Example: 12.50
    ''' gives 2, 12.5 gives 1 and 12 gives 0, so a price keeps the scale it carries when formatted.
    ''' </summary>
    Private Function PriceDecimalCount(ByVal Price As Decimal) As Integer
        Dim DecimalCount As Integer = 0
        Do While PriceHasDecimals(Price)
            Price = RemoveOneDecimalFromPrice(Price)
            DecimalCount += 1
        Loop
        Return DecimalCount
    End Function

    ''' <summary>
    ''' Recomputes all nine controller increment buttons from CurrentBid. Called after each price or
    ''' bid change and at the end of ApplyOptions.
    ''' </summary>
    Friend Sub UpdateIncrements()
        UpdateIncrementButtons(1, frmController.btnIncrement1)
        UpdateIncrementButtons(2, frmController.btnIncrement2)
        UpdateIncrementButtons(3, frmController.btnIncrement3)
        UpdateIncrementButtons(4, frmController.btnIncrement4)
        UpdateIncrementButtons(5, frmController.btnIncrement5)
        UpdateIncrementButtons(6, frmController.btnIncrement6)
        UpdateIncrementButtons(7, frmController.btnIncrement7)
        UpdateIncrementButtons(8, frmController.btnIncrement8)
        UpdateIncrementButtons(9, frmController.btnIncrement9)
    End Sub

    ''' <summary>
    ''' Fills one button with three text lines. The first is the price that CurrentBid plus the
    ''' increment would reach, or Over Max with the button disabled. The second is the name of its
    ''' bound key, and the third is the increment itself. Always returns True. Example: bid 100 and
    ''' increment 25 show 125, the key name and +25, each formatted by FormatPrice.
    ''' </summary>
    Friend Function UpdateIncrementButtons(ByVal IncrementIndex As Long, ByVal IncrementButton As System.Windows.Forms.Button) As Boolean
        Dim Increment As Decimal
        Dim KeyCode As String
        Dim WouldBeOverMax As Boolean

        Increment = 0
        KeyCode = ""
        Dim CurrentButtonValue As Decimal = 0
        Select Case IncrementIndex
            Case 1
                KeyCode = SBOptions("Key Increment 1")
            Case 2
                KeyCode = SBOptions("Key Increment 2")
            Case 3
                KeyCode = SBOptions("Key Increment 3")
            Case 4
                KeyCode = SBOptions("Key Increment 4")
            Case 5
                KeyCode = SBOptions("Key Increment 5")
            Case 6
                KeyCode = SBOptions("Key Increment 6")
            Case 7
                KeyCode = SBOptions("Key Increment 7")
            Case 8
                KeyCode = SBOptions("Key Increment 8")
            Case 9
                KeyCode = SBOptions("Key Increment 9")
        End Select
        Increment = IncrementButtonValue(IncrementIndex)
        ' Uses the same restraint as IncrementPrice, so the button shows exactly the price a press
        ' would give.
        Dim NewPrice As Decimal = RestrainToMaxPrice(CurrentBid + Increment, WouldBeOverMax)
        If WouldBeOverMax Then
            IncrementButton.Text = "Over Max" & vbCrLf
            IncrementButton.Enabled = False
        Else
            IncrementButton.Text = FormatPrice(NewPrice) & vbCrLf
            IncrementButton.Enabled = True
        End If
        ' Turns the bound key value into its display name for the second line.
        Dim KeyCodeString As String = GALRARIX.Common.CommonFunctions.KeyCodeToStr(KeyCode)
        IncrementButton.Text = IncrementButton.Text & KeyCodeString & vbCrLf
        IncrementButton.Text = IncrementButton.Text & "+" & FormatPrice(Increment)

        Return True

    End Function

    ''' <summary>
    ''' With IncrementSource set to Options, each button has its own stored amount; the defaults
    ''' give button 3 an increment of 100. With Interval1 to Interval10, one chosen interval is
    ''' multiplied by the button number: Interval3 defaults to 5, so button 4 adds 20. Text that
    ''' fails to parse yields 0, and any other IncrementSource leaves every increment at 0.
    ''' </summary>
    Private Function IncrementButtonValue(ByVal IncrementIndex As Long) As Decimal
        Dim Increment As Decimal = 0
        Dim IncrementInterval As Decimal = 0
        Dim IsOK As Boolean
        If SBOptions.Text("IncrementSource") = "Options" Then
            Select Case IncrementIndex
                Case 1
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 1"), IsOK)
                Case 2
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 2"), IsOK)
                Case 3
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 3"), IsOK)
                Case 4
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 4"), IsOK)
                Case 5
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 5"), IsOK)
                Case 6
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 6"), IsOK)
                Case 7
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 7"), IsOK)
                Case 8
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 8"), IsOK)
                Case 9
                    Increment = GetPriceStringValue(SBOptions.Text("Key Increment Value 9"), IsOK)
            End Select
        Else
            Select Case SBOptions.Text("IncrementSource")
                Case "Interval1"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval1"), IsOK)
                Case "Interval2"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval2"), IsOK)
                Case "Interval3"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval3"), IsOK)
                Case "Interval4"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval4"), IsOK)
                Case "Interval5"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval5"), IsOK)
                Case "Interval6"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval6"), IsOK)
                Case "Interval7"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval7"), IsOK)
                Case "Interval8"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval8"), IsOK)
                Case "Interval9"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval9"), IsOK)
                Case "Interval10"
                    IncrementInterval = GetPriceStringValue(SBOptions.Text("IncrementInterval10"), IsOK)
            End Select
            ' Example: an interval of 0.25 on button 3 gives 0.75.
            Increment = IncrementInterval * IncrementIndex
        End If
        Return Increment
    End Function

    ''' <summary>
    ''' Formats as currency with as many decimal places as the value carries. Example: 12.50 keeps
    ''' two places, and 12 gets none.
    ''' </summary>
    Friend Function FormatPrice(ByVal Price As Decimal) As String
        Dim DecimalCount As Integer = PriceDecimalCount(Price)
        Return FormatCurrency(Price, DecimalCount)
    End Function

    ''' <summary>
    ''' Zero and negative prices show as an empty label, which is how a cleared bid or ask
    ''' disappears.
    ''' </summary>
    Friend Function FormatPriceIfNotEmpty(ByVal Price As Decimal) As String
        If Price <= 0 Then
            Return ""
        Else
            Return FormatPrice(Price)
        End If
    End Function

#End Region

#Region "Options for Scoreboard"

    ''' <summary>
    ''' Inserts a blank item into the loaded list just after the current index and opens it in the
    ''' new-item dialog. Index -1 becomes 0 on a non-empty list and stays -1 on an empty one, and an
    ''' index past the end is clamped to the last; then one is added. Example: five items with index
    ''' 2 put the blank at index 3, and an empty list puts it at 0. Without a loaded list, only
    ''' CurrentAuctionItem changes.
    ''' </summary>
    Friend Sub NewItem()
        Dim ShownItem As AuctionItem = CurrentAuctionItem
        If Not IsNothing(CurrentAuctionList) Then
            If CurrentAuctionItemIndex = -1 Then
                CurrentAuctionItemIndex = Math.Min(0, CurrentAuctionList.AuctionItems.Count - 1)
            ElseIf CurrentAuctionItemIndex > CurrentAuctionList.AuctionItems.Count - 1 Then
                CurrentAuctionItemIndex = CurrentAuctionList.AuctionItems.Count - 1
            End If
            CurrentAuctionItemIndex += 1
            CurrentAuctionList.AuctionItems.Insert(CurrentAuctionItemIndex, ClearAuctionItem())
        End If
        CurrentAuctionItem = ClearAuctionItem()
        ' OK shows the new item with a cleared price text and an empty bid history.
        If ShowItem(ItemType.NewItem, CurrentAuctionItem) = DialogResult.OK Then
            ShowNewItemFromCurrentAuctionItem()
        ElseIf IsNothing(CurrentAuctionList) Then
            ' Cancel leaves the lot shown current.
            CurrentAuctionItem = ShownItem
        Else
            ' Cancel takes the blank item out of the list again, so the lot shown stays current.
            CurrentAuctionList.AuctionItems.RemoveAt(CurrentAuctionItemIndex)
            CurrentAuctionItemIndex -= 1
        End If
    End Sub

    ''' <summary>
    ''' Clears the price text and sold status and empties Bids before rebuilding the display, so the
    ''' new item starts with no history to step through.
    ''' </summary>
    Public Sub ShowNewItemFromCurrentAuctionItem()
        frmController.txtPrice.Text = ""
        SoldOption = SoldOptionEnum.None
        Bids.ClearBids()
        UpdateScreenFromCurrentAuctionItem(True)
    End Sub


    ''' <summary>
    ''' Whatever ShowItem leaves in CurItem2 is stored back regardless of the dialog result, and the
    ''' display is rebuilt from it.
    ''' </summary>
    Friend Sub EditItem()
        Dim CurItem2 As AuctionItem = CurrentAuctionItem
        ShowItem(ItemType.EditItem, CurItem2)
        CurrentAuctionItem = CurItem2
        UpdateScreenFromCurrentAuctionItem(False)
    End Sub

#End Region

#Region "Options for Controller"

    ''' <summary>
    ''' Steps the bid history back, then refreshes the increment buttons, whose prices derive from
    ''' the restored bid.
    ''' </summary>
    Friend Sub PreviousBid()
        Bids.PrevBid()
        UpdateIncrements()
    End Sub

    Friend Sub NextBid()
        Bids.NextBid()
        UpdateIncrements()
    End Sub

    ''' <summary>
    ''' In ask mode, copies the ask into the bid, which also records it in Bids. In bid-only mode,
    ''' only the increment buttons are refreshed.
    ''' </summary>
    Friend Sub AcceptBid()
        If SBOptions.Text("ShowAsk") = 1 Then
            CurrentBid = CurrentAsk
        End If
        UpdateIncrements()
    End Sub

    ''' <summary>
    ''' Takes the price from the controller's text field, as the Update Price key does.
    ''' </summary>
    Friend Sub UpdatePrice()
        UpdatePrice(frmController.txtPrice.Text)
    End Sub

    ''' <summary>
    ''' Parses the text, giving 0 when invalid, into the ask in ask mode and into the bid otherwise.
    ''' It then writes the same text back to the controller's price field and boxes, except the one
    ''' named by SkipUpdatingPriceField. m_UpdatingPriceFields is raised around those writes and
    ''' then set back to its earlier value, not to False, so a call made while it was already raised
    ''' leaves it raised.
    ''' </summary>
    Friend Sub UpdatePrice(ByVal NewPrice As String, Optional ByVal SkipUpdatingPriceField As PriceFieldsEnum = PriceFieldsEnum.None)
        If SBOptions.Text("ShowAsk") = 1 Then
            CurrentAsk = GetPriceStringValue(NewPrice)
        Else
            CurrentBid = GetPriceStringValue(NewPrice)
        End If
        Dim IgnorPriceUpdates As Boolean = frmController.m_UpdatingPriceFields
        frmController.m_UpdatingPriceFields = True
        If SkipUpdatingPriceField <> PriceFieldsEnum.Field Then
            frmController.PriceStringToPriceField(NewPrice)
        End If
        If SkipUpdatingPriceField <> PriceFieldsEnum.Boxes Then
            frmController.PriceStringToPriceBoxes(NewPrice)
        End If
        frmController.m_UpdatingPriceFields = IgnorPriceUpdates
        UpdateIncrements()
    End Sub

    Friend Sub SoldRefresh()
        SoldOption = SoldOption      ' Refreshes the lblSold.Text with the current value
    End Sub
#End Region

#Region "Options for Sold"

    ''' <summary>
    ''' None clears the sold label; the other three each set their own label text in SoldOption.
    ''' </summary>
    Friend Enum SoldOptionEnum
        None
        Sold
        ReserveMet
        ReserveNotMet
    End Enum

    ''' <summary>
    ''' Setting writes the matching text into the controller's lblSold only; SoldRefresh re-runs
    ''' this setter to rewrite that text.
    ''' </summary>
    Friend Property SoldOption() As SoldOptionEnum
        Get
            Return mSoldOption
        End Get
        Set(ByVal value As SoldOptionEnum)
            mSoldOption = value
            Select Case mSoldOption
                Case SoldOptionEnum.None
                    frmController.lblSold.Text = ""
                Case SoldOptionEnum.Sold
                    frmController.lblSold.Text = "SOLD"
                Case SoldOptionEnum.ReserveMet
                    frmController.lblSold.Text = "RESERVE MET"
                Case SoldOptionEnum.ReserveNotMet
                    frmController.lblSold.Text = "RESERVE NOT MET"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Does nothing unless ShowSold is 1. Pressing the current state again clears it, and pressing
    ''' another state replaces it, so Sold followed by Reserve Met leaves RESERVE MET.
    ''' </summary>
    Friend Sub SoldToggle()
        If SBOptions.Text("ShowSold") = 1 Then
            If mSoldOption = SoldOptionEnum.Sold Then
                SoldOption = SoldOptionEnum.None
            Else
                SoldOption = SoldOptionEnum.Sold
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same toggle rule as SoldToggle, for the reserve-met state.
    ''' </summary>
    Friend Sub ReserveMetToggle()
        If SBOptions.Text("ShowSold") = 1 Then
            If mSoldOption = SoldOptionEnum.ReserveMet Then
                SoldOption = SoldOptionEnum.None
            Else
                SoldOption = SoldOptionEnum.ReserveMet
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same toggle rule as SoldToggle, for the reserve-not-met state.
    ''' </summary>
    Friend Sub ReserveNotMetToggle()
        If SBOptions.Text("ShowSold") = 1 Then
            If mSoldOption = SoldOptionEnum.ReserveNotMet Then
                SoldOption = SoldOptionEnum.None
            Else
                SoldOption = SoldOptionEnum.ReserveNotMet
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Copies the lot, characteristics and description to the controller. It zeroes whichever of
    ''' bid or ask UpdatePrice will not set, then applies the item's start price and the options.
    ''' </summary>
    Friend Sub UpdateScreenFromCurrentAuctionItem(ByVal NewItem As Boolean)
        frmController.lblChars.Text = CharsToCharString(CurrentAuctionItem.Chars.CharsList).Trim()
        frmController.lblLot.Text = CurrentAuctionItem.Lot
        frmController.lblDescription.Text = CurrentAuctionItem.Description

        '   Initialize the CurrentBid or CurrentAsk to show no bid
        If SBOptions.Text("ShowAsk") = 1 Then    ' Show Ask
            ' In ask mode UpdatePrice below sets the ask, so the bid is zeroed here; this goes
            ' through the CurrentBid setter, which records 0 in Bids.
            CurrentBid = 0
        Else
            CurrentAsk = 0
        End If

        UpdatePrice(CurrentAuctionItem.StartPrice)
        UpdateIncrements()

        ApplyOptions()
    End Sub

    ''' <summary>
    ''' Pushes the stored options onto both forms: colours, label texts, alignment, buzzer sound,
    ''' and which rows, columns, labels and buttons are shown. A hidden part switches its table row
    ''' or column to AutoSize so it collapses, and a shown one goes back to Percent. It ends by
    ''' refreshing the sold text, refitting the lot, bid and ask area and recomputing the
    ''' increments.
    ''' </summary>
    Private Sub ApplyOptions()
        BackColor = SBOptions.Color("FormBackground")
        frmController.BackColor = SBOptions.Color("FormBackground")
        lblLot.BackColor = SBOptions.Color("NumberBackground")
        frmController.lblLot.BackColor = SBOptions.Color("NumberBackground")
        lblBid.BackColor = SBOptions.Color("NumberBackground")
        frmController.lblBid.BackColor = SBOptions.Color("NumberBackground")
        lblAsk.BackColor = SBOptions.Color("NumberBackground")
        frmController.lblAsk.BackColor = SBOptions.Color("NumberBackground")
        lblSold.BackColor = SBOptions.Color("NumberBackground")
        frmController.lblSold.BackColor = SBOptions.Color("NumberBackground")
        lblSold.ForeColor = SBOptions.Color("Sold")
        frmController.lblSold.ForeColor = SBOptions.Color("Sold")

        Dim MyCollection As New Collection

        '*************************************************************
        MyCollection.Add(lblSold)
        ' Sets ForeColor to the Text colour on this form's labels through SetProperty, with
        ' lblSold in the collection. The title, lot, bid and ask labels get their own colours
        ' further down, so those lines must stay after this call.
        GALRARIX.Common.CommonFunctions.SetProperty(Me, GetType(Label), "ForeColor", SBOptions.Color("Text"), MyCollection)
        '*************************************************************

        '*************************************************************
        MyCollection.Clear()
        MyCollection.Add(frmController.lblSold)
        GALRARIX.Common.CommonFunctions.SetProperty(frmController, GetType(Label), "ForeColor", SBOptions.Color("Text"), MyCollection)
        '*************************************************************

        '*************************************************************
        GALRARIX.Common.CommonFunctions.SetProperty(frmController, GetType(RadioButton), "ForeColor", SBOptions.Color("Text"), Nothing)
        '*************************************************************

        lblTitle.ForeColor = SBOptions.Color("Title")
        frmController.lblTitle.ForeColor = SBOptions.Color("Title")
        lblLot.ForeColor = SBOptions.Color("Lot")
        frmController.lblLot.ForeColor = SBOptions.Color("Lot")
        lblBid.ForeColor = SBOptions.Color("Bid")
        frmController.lblBid.ForeColor = SBOptions.Color("Bid")
        lblAsk.ForeColor = SBOptions.Color("Ask")
        frmController.lblAsk.ForeColor = SBOptions.Color("Ask")

        frmController.MyHighlight.SelectedElement(Nothing, False)
        If CurrentAuctionListDirAndFileName = "" Then
            '   If no list is loaded, then no list LotText exists, so revert to
            '    the Options default LotText.

            frmController.lblLotLabel.Text = SBOptions.Text("LotText") & ":"
        Else
            '   If a list is loaded, then use it, even if the list's LotText is an empty string.

            frmController.lblLotLabel.Text = CurrentAuctionList.LotText & ":"
        End If
        If CurrentAuctionListDirAndFileName = "" Then
            '   If no list is loaded, then no list Title exists, so use
            '    the Options default Title.

            frmController.lblTitle.Text = SBOptions.Text("Title")
        Else
            '   If a list is loaded, then use it, even if the list's Title is an empty string.

            frmController.lblTitle.Text = CurrentAuctionList.AuctionTitle
        End If

        lblBidLabel.Text = SBOptions.Text("Bid") & ":"
        frmController.lblBidLabel.Text = SBOptions.Text("Bid") & ":"
        lblAskLabel.Text = SBOptions.Text("Ask") & ":"
        frmController.lblAskLabel.Text = SBOptions.Text("Ask") & ":"

        lblLot.TextAlign = TextJustification()
        lblBid.TextAlign = TextJustification()
        lblAsk.TextAlign = TextJustification()
        frmController.lblLot.TextAlign = TextJustification()
        frmController.lblBid.TextAlign = TextJustification()
        frmController.lblAsk.TextAlign = TextJustification()

        psBuzzer.SoundLocation = SBOptions.Sound("Buzzer")
        ' Row 0 of tlpMain holds the title and rows 3 and 4 the characteristics and description;
        ' in tlpHipBidAsk, column 2 holds the sold label and row 2 the ask.
        If SBOptions.Text("ShowTitle") = 0 Then
            lblTitle.Visible = False
            frmController.lblTitle.Visible = False
            tlpMain.RowStyles(0).SizeType = SizeType.AutoSize
        Else
            lblTitle.Visible = True
            frmController.lblTitle.Visible = True
            tlpMain.RowStyles(0).SizeType = SizeType.Percent
        End If

        If SBOptions.Text("ShowSold") = 0 Then
            lblSold.Visible = False
            frmController.lblSold.Visible = False
            frmController.btnSoldToggle.Visible = False
            frmController.btnReserveMetToggle.Visible = False
            frmController.btnReserveNotMetToggle.Visible = False
            tlpHipBidAsk.ColumnStyles.Item(2).SizeType = SizeType.AutoSize
        Else
            lblSold.Visible = True
            frmController.lblSold.Visible = True
            frmController.btnSoldToggle.Visible = True
            frmController.btnReserveMetToggle.Visible = True
            frmController.btnReserveNotMetToggle.Visible = True
            tlpHipBidAsk.ColumnStyles.Item(2).SizeType = SizeType.Percent

        End If
        If SBOptions.Text("ShowAsk") = 0 Then    ' Don't Show Ask
            lblAsk.Visible = False
            frmController.lblAsk.Visible = False
            lblAskLabel.Visible = False
            frmController.lblAskLabel.Visible = False
            frmController.btnAcceptBid.Visible = False
            tlpHipBidAsk.RowStyles.Item(2).SizeType = SizeType.AutoSize
        Else                            ' Show Ask
            lblAsk.Visible = True
            frmController.lblAsk.Visible = True
            lblAskLabel.Visible = True
            frmController.lblAskLabel.Visible = True
            frmController.btnAcceptBid.Visible = True
            tlpHipBidAsk.RowStyles.Item(2).SizeType = SizeType.Percent
        End If
        If SBOptions.Text("ShowChars") = 0 Then
            lblChars.Visible = False
            frmController.lblChars.Visible = False
            tlpMain.RowStyles(3).SizeType = SizeType.AutoSize
        Else
            lblChars.Visible = True
            frmController.lblChars.Visible = True
            tlpMain.RowStyles(3).SizeType = SizeType.Percent
        End If

        If SBOptions.Text("ShowDescription") = 0 Then
            lblDescription.Visible = False
            frmController.lblDescription.Visible = False
            tlpMain.RowStyles(4).SizeType = SizeType.AutoSize
        Else
            lblDescription.Visible = True
            frmController.lblDescription.Visible = True
            tlpMain.RowStyles(4).SizeType = SizeType.Percent
        End If

        If SBOptions.Text("PriceImmediately") = 0 Then
            frmController.btnUpdatePrice.Visible = True
            frmController.btnUpdatePrice88.Visible = True
        Else
            frmController.btnUpdatePrice.Visible = False
            frmController.btnUpdatePrice88.Visible = False
        End If

        SoldRefresh()

        UpdateLotBidAskArea()
        UpdateIncrements()
    End Sub

    ''' <summary>
    ''' Maps the stored TextJustification values 0, 1 and 2 to left, centre and right, all
    ''' middle-aligned; any other value falls back to left.
    ''' </summary>
    Friend Function TextJustification() As System.Drawing.ContentAlignment
        Select Case SBOptions.Text("TextJustification")
            Case 0
                Return System.Drawing.ContentAlignment.MiddleLeft
            Case 1
                Return System.Drawing.ContentAlignment.MiddleCenter
            Case 2
                Return System.Drawing.ContentAlignment.MiddleRight
            Case Else
                Return System.Drawing.ContentAlignment.MiddleLeft
        End Select
    End Function

    ''' <summary>
    ''' Stops the buzzer that KeyDown started when its key is released.
    ''' </summary>
    Friend Sub frmScoreboard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case SBOptions("Buzzer")
                psBuzzer.StopPlaying()
        End Select
    End Sub
#End Region

#Region "Form Initialization"

    ''' <summary>
    ''' Runs the registration check first. On Quit it calls Application.Exit and skips the rest,
    ''' leaving m_oWindowState Nothing. Otherwise the order matters. Keys are reserved before
    ''' bindings are added, and every option default is registered before LoadFromRegistry. The
    ''' increment radio buttons and interval boxes are then filled from the options. The layout
    ''' ratio is measured before ApplyOptions resizes anything, and the font sizers and window state
    ''' come last.
    ''' </summary>
    Private Sub frmScoreboard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyReg.AddLowerProgramCode(1061)

        MyReg.TrialUnlimited()
        MyReg.HideSerialReg = False
        MyReg.RegisterNowURL = "http://www.vendor.example/register"
        MyReg.Icon = Me.Icon

        If MyReg.VerifyRegStartUp = GALRARIX.Registration.RegMain.VerifyRegReturn.Quit Then
            Application.Exit()
        Else
            CreateDefaultMyDocumentsFolders()
            SaveDefaultCharacteristicsList()
            m_oStretch = New GALRARIX.Common.Stretch(CType(Me, Control), Nothing)

            m_oStretch.RecordProps()

            ' Called before any KeyAdd, so the reserved list is in place when the bindings are
            ' registered.
            DisallowedKeys(SBOptions)

            SBOptions.KeyAdd("New Item", Keys.N, "")
            SBOptions.KeyAdd("Edit Item", Keys.C, "")
            SBOptions.KeyAdd("Sold Item", Keys.S, "")
            SBOptions.KeyAdd("Reserve Met Item", Keys.D, "")
            SBOptions.KeyAdd("Reserve Not Met Item", Keys.F, "")

            SBOptions.KeyAdd("Update Price", Keys.P, "")
            SBOptions.KeyAdd("Accept Bid", Keys.A, "")
            SBOptions.KeyAdd("Previous Bid", Keys.PageDown, "")
            SBOptions.KeyAdd("Next Bid", Keys.PageUp, "")

            SBOptions.KeyAdd("Buzzer", Keys.B, "")

            SBOptions.KeyAdd("Next Item", Keys.Home, "")
            SBOptions.KeyAdd("Prev Item", Keys.End, "")
            SBOptions.KeyAdd("Key Increment 1", Keys.Q, "")
            SBOptions.KeyAdd("Key Increment 2", Keys.W, "")
            SBOptions.KeyAdd("Key Increment 3", Keys.E, "")
            SBOptions.KeyAdd("Key Increment 4", Keys.R, "")
            SBOptions.KeyAdd("Key Increment 5", Keys.T, "")
            SBOptions.KeyAdd("Key Increment 6", Keys.Y, "")
            SBOptions.KeyAdd("Key Increment 7", Keys.U, "")
            SBOptions.KeyAdd("Key Increment 8", Keys.I, "")
            SBOptions.KeyAdd("Key Increment 9", Keys.O, "")


            SBOptions.TextAdd("Key Increment Value 1", "25", "")
            SBOptions.TextAdd("Key Increment Value 2", "50", "")
            SBOptions.TextAdd("Key Increment Value 3", "100", "")
            SBOptions.TextAdd("Key Increment Value 4", "250", "")
            SBOptions.TextAdd("Key Increment Value 5", "500", "")
            SBOptions.TextAdd("Key Increment Value 6", "1000", "")
            SBOptions.TextAdd("Key Increment Value 7", "2500", "")
            SBOptions.TextAdd("Key Increment Value 8", "5000", "")
            SBOptions.TextAdd("Key Increment Value 9", "10000", "")

            SBOptions.TextAdd("IncrementSource", "Options", "")
            SBOptions.TextAdd("IncrementInterval1", "0.25", "")
            SBOptions.TextAdd("IncrementInterval2", "1", "")
            SBOptions.TextAdd("IncrementInterval3", "5", "")
            SBOptions.TextAdd("IncrementInterval4", "10", "")
            SBOptions.TextAdd("IncrementInterval5", "25", "")
            SBOptions.TextAdd("IncrementInterval6", "100", "")
            SBOptions.TextAdd("IncrementInterval7", "200", "")
            SBOptions.TextAdd("IncrementInterval8", "500", "")
            SBOptions.TextAdd("IncrementInterval9", "1000", "")
            SBOptions.TextAdd("IncrementInterval10", "10000", "")

            SBOptions.ColorAdd("FormBackground", Color.FromArgb(64, 64, 64), "")
            SBOptions.ColorAdd("NumberBackground", Color.Black, "")
            SBOptions.ColorAdd("Title", Color.White, "")
            SBOptions.ColorAdd("Text", Color.White, "")
            SBOptions.ColorAdd("Lot", Color.White, "")
            SBOptions.ColorAdd("Bid", Color.Green, "")
            SBOptions.ColorAdd("Ask", Color.Orange, "")
            SBOptions.ColorAdd("Sold", Color.Red, "")

            SBOptions.SoundAdd("Buzzer", My.Application.Info.DirectoryPath & "\BuzzerLoop.wav", "")

            SBOptions.TextAdd("LotText", "LOT", "")
            SBOptions.TextAdd("Bid", "BID", "")
            SBOptions.TextAdd("Ask", "ASK", "")
            SBOptions.TextAdd("ShowSold", 0, "")
            SBOptions.TextAdd("ShowTitle", 1, "")
            SBOptions.TextAdd("ShowAsk", 0, "")
            SBOptions.TextAdd("ShowChars", 1, "")
            SBOptions.TextAdd("ShowDescription", 0, "")
            SBOptions.TextAdd("PriceImmediately", 1, "")
            SBOptions.TextAdd("AuctionType", "Other Auction", "")
            '*************************************
            SBOptions.TextAdd("TextJustification", 0, "")
            SBOptions.TextAdd("Title", "Title", "")
            SBOptions.TextAdd("SaveWindowState", 1, "")
            SBOptions.TextAdd("ShowHelpAfterSplash", 1, "")


            SBOptions.LoadFromRegistry("Auction Tote Board")

            ' Checks the controller radio button matching IncrementSource; any other value,
            ' including Options, checks the Options button.
            Select Case SBOptions.Text("IncrementSource")
                Case "Interval1"
                    frmController.rbIncrementSourceInterval1.Checked = True
                Case "Interval2"
                    frmController.rbIncrementSourceInterval2.Checked = True
                Case "Interval3"
                    frmController.rbIncrementSourceInterval3.Checked = True
                Case "Interval4"
                    frmController.rbIncrementSourceInterval4.Checked = True
                Case "Interval5"
                    frmController.rbIncrementSourceInterval5.Checked = True
                Case "Interval6"
                    frmController.rbIncrementSourceInterval6.Checked = True
                Case "Interval7"
                    frmController.rbIncrementSourceInterval7.Checked = True
                Case "Interval8"
                    frmController.rbIncrementSourceInterval8.Checked = True
                Case "Interval9"
                    frmController.rbIncrementSourceInterval9.Checked = True
                Case "Interval10"
                    frmController.rbIncrementSourceInterval10.Checked = True
                Case Else
                    frmController.rbIncrementSourceOptions.Checked = True
            End Select

            frmController.txtIncrementInterval1.Text = (SBOptions.Text("IncrementInterval1"))
            frmController.txtIncrementInterval2.Text = (SBOptions.Text("IncrementInterval2"))
            frmController.txtIncrementInterval3.Text = (SBOptions.Text("IncrementInterval3"))
            frmController.txtIncrementInterval4.Text = (SBOptions.Text("IncrementInterval4"))
            frmController.txtIncrementInterval5.Text = (SBOptions.Text("IncrementInterval5"))
            frmController.txtIncrementInterval6.Text = (SBOptions.Text("IncrementInterval6"))
            frmController.txtIncrementInterval7.Text = (SBOptions.Text("IncrementInterval7"))
            frmController.txtIncrementInterval8.Text = (SBOptions.Text("IncrementInterval8"))
            frmController.txtIncrementInterval9.Text = (SBOptions.Text("IncrementInterval9"))
            frmController.txtIncrementInterval10.Text = (SBOptions.Text("IncrementInterval10"))

            ' Measured from the designed size before ApplyOptions calls UpdateLotBidAskArea, which
            ' resizes tlpHipBidAsk and would change this ratio if it were taken later.
            LotBidAskOrigRatioHeightToWidth = tlpHipBidAsk.Height / tlpHipBidAsk.Width

            ApplyOptions()

            asTitle = New GALRARIX.Common.TextAutoSize(False, lblTitle)

            asLotLabel = New GALRARIX.Common.TextAutoSize(False, lblLotLabel)
            asBidLabel = New GALRARIX.Common.TextAutoSize(False, lblBidLabel)
            asAskLabel = New GALRARIX.Common.TextAutoSize(False, lblAskLabel)

            asLot = New GALRARIX.Common.TextAutoSize(False, lblLot)
            asBid = New GALRARIX.Common.TextAutoSize(False, lblBid)
            asAsk = New GALRARIX.Common.TextAutoSize(False, lblAsk)

            asSold = New GALRARIX.Common.TextAutoSize(True, lblSold)

            asCreateBy = New GALRARIX.Common.TextAutoSize(False, lblCreatedBy)

            asFeatures = New GALRARIX.Common.TextAutoSize(True, lblChars)
            asDescription = New GALRARIX.Common.TextAutoSize(True, lblDescription)

            m_oWindowState = New GALRARIX.Common.WindowState _
                ("Auction Tote Board", Me.cWindowName, Me)

            Dim loaded As Boolean = False
            ' Restores the saved state only when SaveWindowState allows it. If that is off or Load
            ' returns False, the form opens in the normal state.
            If SaveWindowState() Then
                loaded = m_oWindowState.Load()
            End If

            If Not loaded Then
                Me.WindowState = FormWindowState.Normal

            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until Load has created the sizers, because SizeChanged can fire before then.
    ''' asTitle stands in for all eleven, which Load creates together.
    ''' </summary>
    Friend Sub RefreshFonts()
        If Not IsNothing(asTitle) Then
            asTitle.RefreshFont()

            asLotLabel.RefreshFont()
            asBidLabel.RefreshFont()
            asAskLabel.RefreshFont()

            asLot.RefreshFont()
            asBid.RefreshFont()
            asAsk.RefreshFont()

            asSold.RefreshFont()

            asCreateBy.RefreshFont()

            asFeatures.RefreshFont()
            asDescription.RefreshFont()
        End If
    End Sub

    ''' <summary>
    ''' Reserves keys that may not be bound to actions: the function keys handled directly in
    ''' KeyDown, digits and number pad keys, arrows, editing keys, separators, and system keys.
    ''' </summary>
    Private Sub DisallowedKeys(ByVal SBOptionStore As GALRARIX.Options.OptionStore)
        SBOptionStore.KeyDisallow(Keys.Escape)
        SBOptionStore.KeyDisallow(Keys.F1)
        SBOptionStore.KeyDisallow(Keys.F2)
        SBOptionStore.KeyDisallow(Keys.F10)
        SBOptionStore.KeyDisallow(Keys.F11)
        SBOptionStore.KeyDisallow(Keys.Capital)
        SBOptionStore.KeyDisallow(Keys.Tab)
        SBOptionStore.KeyDisallow(Keys.Menu)  'altKey
        SBOptionStore.KeyDisallow(Keys.Oemplus)
        SBOptionStore.KeyDisallow(Keys.OemMinus)
        SBOptionStore.KeyDisallow(Keys.Enter)  'returnKey
        SBOptionStore.KeyDisallow(Keys.Subtract) 'minusKey
        SBOptionStore.KeyDisallow(Keys.Add)  'plusKey
        SBOptionStore.KeyDisallow(Keys.OemPeriod)
        SBOptionStore.KeyDisallow(Keys.Decimal)
        SBOptionStore.KeyDisallow(Keys.NumLock)
        SBOptionStore.KeyDisallow(Keys.Scroll)
        SBOptionStore.KeyDisallow(Keys.LWin)
        SBOptionStore.KeyDisallow(Keys.RWin)
        SBOptionStore.KeyDisallow(Keys.Apps)
        SBOptionStore.KeyDisallow(Keys.D0)
        SBOptionStore.KeyDisallow(Keys.D1)
        SBOptionStore.KeyDisallow(Keys.D2)
        SBOptionStore.KeyDisallow(Keys.D3)
        SBOptionStore.KeyDisallow(Keys.D4)
        SBOptionStore.KeyDisallow(Keys.D5)
        SBOptionStore.KeyDisallow(Keys.D6)
        SBOptionStore.KeyDisallow(Keys.D7)
        SBOptionStore.KeyDisallow(Keys.D8)
        SBOptionStore.KeyDisallow(Keys.D9)
        SBOptionStore.KeyDisallow(Keys.NumPad0)
        SBOptionStore.KeyDisallow(Keys.NumPad1)
        SBOptionStore.KeyDisallow(Keys.NumPad2)
        SBOptionStore.KeyDisallow(Keys.NumPad3)
        SBOptionStore.KeyDisallow(Keys.NumPad4)
        SBOptionStore.KeyDisallow(Keys.NumPad5)
        SBOptionStore.KeyDisallow(Keys.NumPad6)
        SBOptionStore.KeyDisallow(Keys.NumPad7)
        SBOptionStore.KeyDisallow(Keys.NumPad8)
        SBOptionStore.KeyDisallow(Keys.NumPad9)
        SBOptionStore.KeyDisallow(Keys.Up)
        SBOptionStore.KeyDisallow(Keys.Down)
        SBOptionStore.KeyDisallow(Keys.Left)
        SBOptionStore.KeyDisallow(Keys.Right)
        SBOptionStore.KeyDisallow(Keys.OemSemicolon)          ';:
        SBOptions.KeyDisallow(Keys.Back)
        SBOptions.KeyDisallow(Keys.Delete)
        SBOptionStore.KeyDisallow(Keys.Space)

    End Sub

    ''' <summary>
    ''' Returns at once when Load stopped at the registration check. Otherwise it clears the bids
    ''' and item, applies the options, starts the registration timer, and only then shows the
    ''' controller. Last, it adds both forms to the registration notice containers.
    ''' </summary>
    Private Sub frmScoreboard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Under Mono the board is still shown after Quit's Application.Exit in Load.
        If m_oWindowState Is Nothing Then Exit Sub
        UpdateControlScreenInterface()

        Bids.ClearBids()
        ClearItem()
        ApplyOptions()

        tmrReg.Enabled = True

        frmController.Show()

        MyReg.UnlicensedNoticeContainers.Add(Me)
        MyReg.UnlicensedNoticeContainers.Add(frmController)

    End Sub

    ''' <summary>
    ''' Refits the lot, bid and ask table and the label fonts whenever the board is resized.
    ''' </summary>
    Private Sub frmScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        UpdateLotBidAskArea()
        RefreshFonts()
    End Sub

    ''' <summary>
    ''' Keeps tlpHipBidAsk at its designed height-to-width ratio, as large as pnlHipBidAsk allows,
    ''' and centres it. Example with ratio 0.5 and a panel 300 high by 400 wide: 0.75 is larger, so
    ''' the table becomes 400 wide and 400 / 2 = 200 high, with Top (300 - 200) / 2 = 50 and Left 0.
    ''' A panel 100 high by 400 wide gives 0.25, so the table becomes 100 / 0.5 = 200 wide and 100
    ''' high, with Left 100.
    ''' </summary>
    Friend Sub UpdateLotBidAskArea()
        If LotBidAskOrigRatioHeightToWidth = 0 Then Return

        Dim CurrentPnlHipBidAskRatioHeightToWidth As Double = pnlHipBidAsk.Height / pnlHipBidAsk.Width

        If CurrentPnlHipBidAskRatioHeightToWidth > LotBidAskOrigRatioHeightToWidth Then
            '   TableLayoutPanel is too tall compared with original so enlarge Width
            tlpHipBidAsk.Height = (pnlHipBidAsk.Width) / (1 / LotBidAskOrigRatioHeightToWidth)
            tlpHipBidAsk.Width = pnlHipBidAsk.Width
        Else
            '   TableLayoutPanel is too long compared with original so enlarge Width
            tlpHipBidAsk.Width = (pnlHipBidAsk.Height) / LotBidAskOrigRatioHeightToWidth
            tlpHipBidAsk.Height = pnlHipBidAsk.Height
        End If

        tlpHipBidAsk.Top = (pnlHipBidAsk.Height - tlpHipBidAsk.Height) / 2
        tlpHipBidAsk.Left = (pnlHipBidAsk.Width - tlpHipBidAsk.Width) / 2
    End Sub

#End Region

#Region "Registration Checking"

    ''' <summary>
    ''' Stops the timer while the check runs, so a tick cannot start a second check, and restarts it
    ''' afterwards. The lower program code depends on whether a list file is loaded. The Auction
    ''' List override is added only when code 1056 requires one and a list is loaded.
    ''' </summary>
    Private Sub ShowRegDuringRun()
        tmrReg.Enabled = False
        Dim ProgramCodeOverride As New Collection
        Dim LowerProgramCode As Long
        LowerProgramCode = If(CurrentAuctionListDirAndFileName = "", 1061, 1056)
        If MyReg.ProgramCodeRequiresOverride(1056) Then
            '   If saving auction lists requires override, then it must be enabled.
            If (CurrentAuctionListDirAndFileName <> "") Then
                ProgramCodeOverride.Add("Auction List", Nothing, Nothing, Nothing)
            End If
        End If
        MyReg.VerifyRegDuringRun(15, LowerProgramCode, _
                        ProgramCodeOverride, "")
        tmrReg.Enabled = True
    End Sub


    ''' <summary>
    ''' Repeats the registration check on each tick; the timer is first enabled in Shown.
    ''' </summary>
    Private Sub tmrReg_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrReg.Tick
        ShowRegDuringRun()
    End Sub


    ''' <summary>
    ''' Marks the arrow keys as input keys so they reach KeyDown instead of moving focus between
    ''' controls.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles MyBase.PreviewKeyDown
        If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
            e.IsInputKey = True
        End If
    End Sub

#End Region

    Private Sub lblTitle_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.SizeChanged

    End Sub
End Class
End Namespace
