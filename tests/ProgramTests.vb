Imports Auction_Tote_Board

''' <summary>
''' Drives the board and controller through their default instances, as the program joins them.
''' The board's Load (registration, registry) is not run: the options these jobs read are added here.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' TempDir gets a fresh GUID, so each test instance has its own folder. It ends with a
    ''' separator, so file names can simply be appended to it, as OpenList does. Dispose deletes the
    ''' folder and everything the test wrote into it.
    ''' </summary>
    Private ReadOnly TempDir As String = Path.Combine(Path.GetTempPath(), "ToteBoard" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
    ''' <summary>
    ''' Board and Controller are the My.Forms default instances, the same objects the program code
    ''' reaches. They outlive each test, so whatever a test leaves on them is still there for the
    ''' next one.
    ''' </summary>
    Private ReadOnly Board As frmScoreboard = My.MyProject.Forms.frmScoreboard
    Private ReadOnly Controller As frmController = My.MyProject.Forms.frmController

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this setup runs before each test and Dispose
    ''' runs after it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(TempDir)
        ' Characteristics saving and reading goes to the fresh temporary folder.
        ' CharacteristicsAreSavedAndReadBackByAuctionType relies on this when it expects the
        ' default list to be the only auction type.
        CharsDir = TempDir
        ' The list globals are shared. Clearing them first keeps a list left open by an earlier
        ' test from carrying over.
        CloseList()
        ' Each entry is split at "=", so index 0 is the option name and index 1 its value. Names
        ' with spaces, such as "Key Increment Value 2", split correctly. "Key Increment Value
        ' 2=50" is the step behind 100 becoming 150 in the increment and key tests. "LotText=LOT"
        ' is what NewLotIsEnteredIntoTheOpenListAndShownOnBothWindows checks stays unchanged.
        For Each Opt In {"ShowAsk=0", "ShowSold=1", "PriceImmediately=1", "IncrementSource=Options", "Key Increment Value 2=50", "IncrementInterval3=5", "AuctionType=Other Auction", "LotText=LOT"}
            SBOptions.TextAdd(Opt.Split("="c)(0), Opt.Split("="c)(1))
        Next
        ' These are the bindings KeysRunTheirActions presses: PageDown/PageUp for previous and
        ' next bid, Home for next item, S for sold and W for increment 2.
        SBOptions.KeyAdd("Previous Bid", Keys.PageDown)
        SBOptions.KeyAdd("Next Bid", Keys.PageUp)
        SBOptions.KeyAdd("Next Item", Keys.Home)
        SBOptions.KeyAdd("Sold Item", Keys.S)
        SBOptions.KeyAdd("Key Increment 2", Keys.W)
        ' This runs after CloseList, so the board is redrawn from the state with no list open
        ' (item index -1). Nothing shown by an earlier test remains.
        Board.ShowNewItemFromCurrentAuctionItem()
    End Sub

    ''' <summary>
    ''' CloseList runs before the folder is deleted, so no global still names a list file inside it.
    ''' The True argument removes the folder together with its files.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseList()
        Directory.Delete(TempDir, True)
    End Sub

    Private Sub CloseList()
        CurrentAuctionList = Nothing
        CurrentAuctionListDirAndFileName = ""
        ' -1 stands for "no current item". StepsStopAtEitherEndOfTheList expects it to stay -1
        ' when stepping with no list open.
        CurrentAuctionItemIndex = -1
    End Sub

    ''' <summary>
    ''' The list is built in memory only, and each lot gets StartPrice 10. Its LotText "HIP" differs
    ''' from the "LOT" option, so tests can tell which one is used. The file name points into
    ''' TempDir, giving SaveAuctionList a target. The index is set to 0 even when no lots are
    ''' passed; the empty-list case in the new-lot test uses this.
    ''' </summary>
    Private Function OpenList(ParamArray Lots As String()) As AuctionList
        CurrentAuctionList = New AuctionList With {.ListName = "Spring", .AuctionTitle = "Spring Sale", .LotText = "HIP", .AuctionType = "Horses"}
        For Each Lot In Lots
            CurrentAuctionList.AuctionItems.Add(New AuctionItem With {.Lot = Lot, .StartPrice = 10})
        Next
        CurrentAuctionListDirAndFileName = TempDir & "Spring.AuctionList"
        CurrentAuctionItemIndex = 0
        Return CurrentAuctionList
    End Function

    ''' <summary>
    ''' Runs Open; once the modal dialog it shows is up, Answer fills and closes it.
    ''' </summary>
    Private Sub AnswerDialog(ByVal Open As Action, ByVal Answer As Action)
        ' A Timer with Interval and Tick is the Windows Forms timer. Its Tick is raised by the
        ' message loop that a modal ShowDialog keeps running, so Answer runs while Open is still
        ' blocked inside the dialog. The 200 ms delay gives the dialog time to appear.
        Dim Ticker As New Timer With {.Interval = 200}
        AddHandler Ticker.Tick, Sub()
                                    ' The timer is stopped before Answer so the handler fires only
                                    ' once, even though the dialog's loop keeps running until
                                    ' Answer closes it.
                                    Ticker.Stop()
                                    Answer()
                                End Sub
        Ticker.Start()
        ' Open returns only when the dialog closes. If Open shows no modal dialog, the timer is
        ' disposed before it ticks and Answer never runs.
        Open()
        Ticker.Dispose()
    End Sub

    Private Sub AnswerNewItem(ByVal Answer As Action(Of frmNewItem))
        ' Answer receives the default frmNewItem instance, which the tests expect to be the dialog
        ' that NewItem shows.
        AnswerDialog(AddressOf Board.NewItem, Sub() Answer(My.MyProject.Forms.frmNewItem))
    End Sub

    <Fact>
    Public Sub BoardShownAfterQuitDoesNothing()
        ' On Quit the board's Load leaves m_oWindowState Nothing, as a board whose Load never ran.
        Using QuitBoard As New frmScoreboard
            ' OnShown is protected, so it is called through reflection. This raises the Shown
            ' event without the form ever being displayed.
            GetType(Form).GetMethod("OnShown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(QuitBoard, {EventArgs.Empty})
            Assert.False(QuitBoard.tmrReg.Enabled)
            Assert.DoesNotContain(Of ContainerControl)(QuitBoard, MyReg.UnlicensedNoticeContainers)
        End Using
    End Sub

    <Fact>
    Public Sub SortedAuctionTypeGridDeletesTheTypeItsRowShows()
        ' Because CharsDir is the empty temporary folder, these three lists are the only auction
        ' types the grid can show.
        For Each Name In {"Cattle", "Goats", "Horses"}
            SaveCharacteristics(New ACharsList With {.ListName = Name}, True)
        Next
        Dim Types As frmAuctionType = My.MyProject.Forms.frmAuctionType
        Types.Show()
        ' A descending sort gives the rows Horses, Goats, Cattle, so row 1 shows Goats. The delete
        ' that follows must remove that row's type.
        Types.dgvItems.Sort(Types.dgvItems.Columns("AuctionTypeName"), ComponentModel.ListSortDirection.Descending)
        Assert.Equal("Goats", Types.dgvItems.Rows(1).Cells("AuctionTypeName").Value)

        ' A click on that row's Delete link, answered Yes.
        AnswerDialog(Sub() GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Types.dgvItems, {New DataGridViewCellEventArgs(Types.dgvItems.Columns("Delete").Index, 1)}),
                     Sub() Application.OpenForms(Application.OpenForms.Count - 1).AcceptButton.PerformClick())
        ' The confirmation is answered by clicking the AcceptButton of the last open form, which
        ' is taken to be the message box raised by the Delete click.
        Types.Close()
        Assert.Equal({"Cattle", "Horses"}, AuctionTypes())
    End Sub

    <Fact>
    Public Sub NewLotIsEnteredIntoTheOpenListAndShownOnBothWindows()
        ' Two lots are opened with index 0 current. The new lot is expected at index 1, right
        ' after the current one, growing the list to three.
        OpenList("1", "2")
        ' A single characteristic is loaded, so item 0 of clbChars is "Gelding".
        CurrentAuctionChars = New ACharsList With {.ListName = "Horses"}
        CurrentAuctionChars.Add(New AChar With {.CharText = "Gelding"})
        AnswerNewItem(Sub(Dialog)
                          Dialog.txtLot.Text = "1A"
                          ' "2x5" is typed between two valid texts. The final bid of 25 shows the
                          ' price box ends up holding only the valid value.
                          Dialog.txtPrice.Text = "2x5"
                          Dialog.txtPrice.Text = "25"
                          Dialog.clbChars.SetItemChecked(0, True)
                          Dialog.DialogResult = DialogResult.OK
                      End Sub)

        Assert.Equal(3, CurrentAuctionList.AuctionItems.Count)
        Assert.Equal(1, CurrentAuctionItemIndex)
        Assert.Equal("1A", CurrentAuctionList.AuctionItems(1).Lot)
        Assert.Equal("Gelding", CurrentAuctionList.AuctionItems(1).Chars.CharsList(0).CharText)
        ' The new lot is expected to show on the board at once: its price as the bid, its lot text
        ' and its characteristics.
        Assert.Equal(25D, Board.CurrentBid)
        Assert.Equal("1A", Board.lblLot.Text)
        Assert.Equal("Gelding", Board.lblChars.Text)

        ' Cancel leaves the list and the current lot as they were.
        AnswerNewItem(Sub(Dialog) Dialog.DialogResult = DialogResult.Cancel)
        ' After Cancel, the count is still 3 and the current lot is still "1A".
        Assert.Equal(3, CurrentAuctionList.AuctionItems.Count)
        Assert.Equal("1A", CurrentAuctionItem.Lot)

        ' Done keeps the list's lot text out of the options.
        CurrentAuctionList.LotText = "TAG"
        AnswerNewItem(Sub(Dialog) Dialog.btnOk.PerformClick())
        Assert.Equal("TAG", CurrentAuctionList.LotText)
        Assert.Equal("LOT", SBOptions.Text("LotText"))

        ' An empty list takes a new lot after a cancelled one.
        OpenList()
        ' OpenList() left an empty list with index 0. A cancelled lot adds nothing, and the OK
        ' that follows adds the only item.
        AnswerNewItem(Sub(Dialog) Dialog.DialogResult = DialogResult.Cancel)
        AnswerNewItem(Sub(Dialog) Dialog.DialogResult = DialogResult.OK)
        Assert.Equal(1, CurrentAuctionList.AuctionItems.Count)
    End Sub

    <Fact>
    Public Sub LotIsEditedWithTheBoardsPrice()
        ' The default characteristics list, which appears as type "Other Auction" (the AuctionType
        ' option), is saved before the edit dialog opens.
        SaveDefaultCharacteristicsList()
        Board.UpdatePrice("40")
        Dim PriceShown As String = ""
        SBOptions.KeyAdd("Edit Item", Keys.C)
        ' The key handler is called directly, so no key press has to reach a focused window.
        AnswerDialog(Sub() Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.C)),
                     Sub()
                         ' The price is read inside Answer because the dialog closes as soon as
                         ' DialogResult is set.
                         PriceShown = My.MyProject.Forms.frmNewItem.txtPrice.Text
                         My.MyProject.Forms.frmNewItem.txtDescription.Text = "Oak chair"
                         My.MyProject.Forms.frmNewItem.DialogResult = DialogResult.OK
                     End Sub)
        ' The edit dialog opens with the board's price of 40, and the edit leaves CurrentBid at
        ' 40.
        Assert.Equal("40", PriceShown)
        Assert.Equal("Oak chair", CurrentAuctionItem.Description)
        Assert.Equal("Oak chair", Board.lblDescription.Text)
        Assert.Equal(40D, Board.CurrentBid)
    End Sub

    <Fact>
    Public Sub OptionsOkSavesAndAppliesCancelLeavesThem()
        ' GetSetting and SaveSetting keep values under HKCU at this path for the program name.
        ' Every value found is copied into Saved so the Finally block can rebuild the key.
        Const Hive As String = "Software\VB and VBA Program Settings\Auction Tote Board"
        Dim Saved As New Dictionary(Of String, Object)
        Using Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Hive)
            ' OpenSubKey returns Nothing when the key is absent. The empty array then gives
            ' nothing to copy.
            For Each Section In If(Key?.GetSubKeyNames(), {})
                Using SectionKey = Key.OpenSubKey(Section)
                    For Each Name In SectionKey.GetValueNames()
                        ' Each value is stored as "section\name". The restore splits on "\" to get
                        ' back the subkey and the value name.
                        Saved(Section & "\" & Name) = SectionKey.GetValue(Name)
                    Next
                End Using
            Next
        End Using
        Try
            ' Bid is set to a known text. The dialog then changes it to OFFER, and the board label
            ' shows it with a colon added.
            SBOptions.TextAdd("Bid", "BID")
            Dim Options As frmOptions = Nothing
            AnswerDialog(AddressOf Board.ShowOptions, Sub()
                                                          Options = My.MyProject.Forms.frmOptions
                                                          ' Typing "7x5" after "75" must leave 75. That value
                                                          ' then goes both to SBOptions and, through
                                                          ' SaveSetting, to the "Text" section.
                                                          Options.txtIncrement2.Text = "75"
                                                          Options.txtIncrement2.Text = "7x5"
                                                          Options.tsBid.Text = "OFFER"
                                                          Options.btnOk.PerformClick()
                                                      End Sub)
            Assert.Equal("75", SBOptions.Text("Key Increment Value 2"))
            Assert.Equal("75", GetSetting("Auction Tote Board", "Text", "Key Increment Value 2"))
            Assert.Equal("OFFER:", Board.lblBidLabel.Text)

            AnswerDialog(AddressOf Board.ShowOptions, Sub()
                                                          ' Cancel throws away the 80 typed here, so the saved
                                                          ' 75 stays.
                                                          My.MyProject.Forms.frmOptions.txtIncrement2.Text = "80"
                                                          My.MyProject.Forms.frmOptions.btnCancel.PerformClick()
                                                      End Sub)
            Assert.Equal("75", SBOptions.Text("Key Increment Value 2"))

            ' The controller's interval boxes save at once, and keep the last valid text.
            Controller.txtIncrementInterval3.Text = "20"
            Controller.txtIncrementInterval3.Text = "2x0"
            Assert.Equal("20", SBOptions.Text("IncrementInterval3"))
            Assert.Equal("20", GetSetting("Auction Tote Board", "Text", "IncrementInterval3"))
        Finally
            ' The False argument means no exception if the key is missing. Values written by this
            ' test that were absent before are gone after the rebuild.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Hive, False)
            For Each Value In Saved
                Using Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Hive & "\" & Value.Key.Split("\"c)(0))
                    Key.SetValue(Value.Key.Split("\"c)(1), Value.Value)
                End Using
            Next
        End Try
    End Sub

    <Fact>
    Public Sub AcceptBidTakesTheAskAndSoldStatesShowOneAtATime()
        ' With ShowAsk on, the test expects AcceptBid to turn the asked 120 into the current bid.
        SBOptions.Text("ShowAsk") = "1"
        Board.UpdatePrice("120")
        Board.AcceptBid()
        Assert.Equal(120D, Board.CurrentBid)

        ' Sold is set first. ReserveMet then replaces it on the controller, and a second toggle
        ' clears it. With ShowSold at 0, ReserveNotMet shows nothing.
        Board.SoldToggle()
        Board.ReserveMetToggle()
        Assert.Equal("RESERVE MET", Controller.lblSold.Text)
        Board.ReserveMetToggle()
        Assert.Equal("", Controller.lblSold.Text)
        SBOptions.Text("ShowSold") = "0"
        Board.ReserveNotMetToggle()
        Assert.Equal("", Controller.lblSold.Text)
    End Sub

    <Fact>
    Public Sub PriceTypedInTheFieldIsValidatedAndShown()
        ' The assertions fit txtPriceN holding the Nth digit from the right: 1250 puts 1 in
        ' txtPrice4 and 0 in txtPrice1.
        Controller.txtPrice.Text = "1250"
        Assert.Equal(1250D, Board.CurrentBid)
        Assert.Equal("1", Controller.txtPrice4.Text)
        Assert.Equal("0", Controller.txtPrice1.Text)
        ' "12a50" is rejected and the box goes back to the last valid text. Decimal text such as
        ' "12.5" is accepted.
        Controller.txtPrice.Text = "12a50"
        Assert.Equal("1250", Controller.txtPrice.Text)
        Controller.txtPrice.Text = "12.5"
        Assert.Equal(12.5D, Board.CurrentBid)

        ' 1234567.89 loses its fraction and becomes 1234567. 123456789 is capped at 99999999, and
        ' the optional flag reports the cap.
        Assert.Equal(1234567D, Board.RestrainToMaxPrice(1234567.89D))
        Dim OverMax As Boolean
        Assert.Equal(99999999D, Board.RestrainToMaxPrice(123456789D, OverMax))
        Assert.True(OverMax)
    End Sub

    <Fact>
    Public Sub IncrementsComeFromOptionsOrFromTheChosenInterval()
        ' With the "Options" source, increment 2 adds the option's 50 (100 to 150). Switching to
        ' Interval3 makes the same call add 10 (150 to 160).
        Board.UpdatePrice("100")
        Board.IncrementPrice2()
        Assert.Equal(150D, Board.CurrentBid)

        SBOptions.Text("IncrementSource") = "Interval3"
        Board.IncrementPrice2()
        Assert.Equal(160D, Board.CurrentBid)
    End Sub

    <Fact>
    Public Sub BidAfterSteppingBackDropsTheLaterBids()
        ' The history is 100, 200, 300. Two steps back reach 100. A new bid of 150 drops 200 and
        ' 300, so Next is disabled, and Previous then Next lands on 150.
        For Each Bid In {"100", "200", "300"}
            Board.UpdatePrice(Bid)
        Next
        Board.PreviousBid()
        Board.PreviousBid()
        Assert.Equal(100D, Board.CurrentBid)
        Board.UpdatePrice("150")
        Assert.False(Controller.btnNextBid.Enabled)
        Board.PreviousBid()
        Board.NextBid()
        Assert.Equal(150D, Board.CurrentBid)
    End Sub

    <Fact>
    Public Sub KeysRunTheirActions()
        Board.UpdatePrice("100")
        ' W adds 50. PageDown goes back to 100 and PageUp returns to 150. S shows SOLD on the
        ' board. After OpenList, Home moves from index 0 to 1.
        Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.W))
        Assert.Equal(150D, Board.CurrentBid)
        Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.PageDown))
        Assert.Equal(100D, Board.CurrentBid)
        Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.PageUp))
        Assert.Equal(150D, Board.CurrentBid)
        Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.S))
        Assert.Equal("SOLD", Board.lblSold.Text)

        OpenList("1", "2")
        Board.frmScoreboard_KeyDown(Controller, New KeyEventArgs(Keys.Home))
        Assert.Equal(1, CurrentAuctionItemIndex)
    End Sub

    <Fact>
    Public Sub StepsStopAtEitherEndOfTheList()
        ' With no list open, both steps leave the index at -1.
        PreviousAuctionItem()
        NextAuctionItem()
        Assert.Equal(-1, CurrentAuctionItemIndex)

        OpenList("7", "8")
        ' With two lots, stepping back from 0 stays at 0. Two steps forward stop at index 1, and
        ' the board shows lot "8".
        PreviousAuctionItem()
        Assert.Equal(0, CurrentAuctionItemIndex)
        NextAuctionItem()
        NextAuctionItem()
        Assert.Equal(1, CurrentAuctionItemIndex)
        Assert.Equal("8", Board.lblLot.Text)
    End Sub

    <Fact>
    Public Sub ListIsSavedAndReadBack()
        Dim List As AuctionList = OpenList("12A", "13")
        ' Angle brackets in the description and a fractional StartPrice must come back exactly.
        ' The second lot keeps only its lot text.
        List.AuctionItems(0).Description = "Bay mare <5 yrs>"
        List.AuctionItems(0).StartPrice = 1250.5D
        List.AuctionItems(0).Chars.ListName = "Horses"
        List.AuctionItems(0).Chars.Add(New AChar With {.CharText = "In foal"})
        ' SaveAuctionList writes to the TempDir path OpenList set, and ReadAuctionList reads that
        ' same path back.
        SaveAuctionList()

        Dim Read As AuctionList = ReadAuctionList(CurrentAuctionListDirAndFileName)
        Assert.Equal({"Spring", "Spring Sale", "HIP", "Horses"}, {Read.ListName, Read.AuctionTitle, Read.LotText, Read.AuctionType})
        Assert.Equal(2, Read.AuctionItems.Count)
        Dim Item As AuctionItem = Read.AuctionItems(0)
        Assert.Equal({"12A", "Bay mare <5 yrs>", "Horses", "In foal"}, {Item.Lot, Item.Description, Item.Chars.ListName, Item.Chars.CharsList.Single().CharText})
        Assert.Equal(1250.5D, Item.StartPrice)
        Assert.Equal("13", Read.AuctionItems(1).Lot)
    End Sub

    <Fact>
    Public Sub CharacteristicsAreSavedAndReadBackByAuctionType()
        ' The temporary folder starts empty, so the default list is the only auction type.
        SaveDefaultCharacteristicsList()
        Assert.Equal({"Other Auction"}, AuctionTypes())

        Dim Chars As New ACharsList With {.ListName = "Horses"}
        Chars.Add(New AChar With {.CharText = "Gelding"})
        Chars.Add(New AChar With {.CharText = "Cribber"})
        SaveCharacteristics(Chars, True)
        ' The read-back still holds both characteristics. This shows the second call, passing
        ' False, leaves the saved Horses list unchanged.
        SaveCharacteristics(New ACharsList With {.ListName = "Horses"}, False)

        Dim Read As ACharsList = AuctionCharsFromAuctionType("Horses")
        Assert.Equal("Horses", Read.ListName)
        ' CharsListSorted orders by text, so Cribber comes before Gelding although it was added
        ' later.
        Assert.Equal({"Cribber", "Gelding"}, Read.CharsListSorted.Select(Function(C) C.CharText))
        ' The lookup ignores case: "horses" finds "Horses". AuctionTypes returns names in
        ' alphabetical order.
        Assert.True(AuctionTypeAlreadyExist("horses"))
        Assert.Equal({"Horses", "Other Auction"}, AuctionTypes())
    End Sub

End Class
