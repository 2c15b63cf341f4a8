' Lets the user edit a working copy of the application options and commits it only when the dialog
' closes with OK. On load, SBOptions is copied into a page-local OptionStore, and the key, color
' and text selector controls are registered with transfer helpers bound to that store. The
' remaining controls are filled directly from the store. Each control's change handler writes its
' value back into the local store as the user edits, so Cancel discards edits simply because the
' store is never copied back. The auction title is the exception: when an auction list file is
' open, title edits go straight into the current list, which is saved on each change.
Namespace Auction_Tote_Board
Friend Class frmOptions

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
    Private Sub TextSelect4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Commits only when DialogResult is OK, which btnOk_Click sets just before Close; any other
    ''' result leaves SBOptions untouched.
    ''' </summary>
    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Save the options if OK pressed.
        If DialogResult = Windows.Forms.DialogResult.OK Then
            ' The copy has to come before SaveToRegistry so that the registry receives the edited
            ' values rather than the old ones.
            SBOptions.Copy(PageOptionStore)
            SBOptions.SaveToRegistry("Auction Tote Board")
        End If

        ' Dispose the form.
        Dispose()
    End Sub
    ''' <summary>
    ''' Working copy of the options; every edit on this form lands here, never in SBOptions, until
    ''' an OK close.
    ''' </summary>
    Dim PageOptionStore As New GALRARIX.Options.OptionStore
    ''' <summary>
    ''' The transfer helpers are built during field initialization with PageOptionStore, so they
    ''' read and write the same store that frmOptions_Load later fills via Copy.
    ''' </summary>
    Dim KeyT As New GALRARIX.Options.KeyTransfer(PageOptionStore)
    Dim ColorT As New GALRARIX.Options.ColorTransfer(PageOptionStore)
    Dim TextT As New GALRARIX.Options.TextTransfer(PageOptionStore)
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copy current options to local store.
        PageOptionStore.Copy(SBOptions)

        ' Load keysettings into page option store.
        KeyT.AddKeySelect(ksNewItem, "New Item")
        ' Each selector control is paired with the option name it edits; the name passed here must
        ' match the key used in the store.
        KeyT.AddKeySelect(ksEditItem, "Edit Item")
        KeyT.AddKeySelect(ksSoldItem, "Sold Item")
        KeyT.AddKeySelect(ksReserveMetItem, "Reserve Met Item")
        KeyT.AddKeySelect(ksReserveNotMetItem, "Reserve Not Met Item")
        KeyT.AddKeySelect(ksUpdatePrice, "Update Price")
        KeyT.AddKeySelect(ksAcceptBid, "Accept Bid")
        KeyT.AddKeySelect(ksPreviousBid, "Previous Bid")
        KeyT.AddKeySelect(ksNextBid, "Next Bid")
        KeyT.AddKeySelect(ksBuzzer, "Buzzer")
        KeyT.AddKeySelect(ksPrevItem, "Prev Item")
        KeyT.AddKeySelect(ksNextItem, "Next Item")
        KeyT.AddKeySelect(ksIncrement1, "Key Increment 1")
        KeyT.AddKeySelect(ksIncrement2, "Key Increment 2")
        KeyT.AddKeySelect(ksIncrement3, "Key Increment 3")
        KeyT.AddKeySelect(ksIncrement4, "Key Increment 4")
        KeyT.AddKeySelect(ksIncrement5, "Key Increment 5")
        KeyT.AddKeySelect(ksIncrement6, "Key Increment 6")
        KeyT.AddKeySelect(ksIncrement7, "Key Increment 7")
        KeyT.AddKeySelect(ksIncrement8, "Key Increment 8")
        KeyT.AddKeySelect(ksIncrement9, "Key Increment 9")

        ' Pushes stored values into the key selectors; it must run after all the AddKeySelect
        ' registrations, or later ones would stay unfilled.
        KeyT.LoadFromStore("")

        ' Load color settings.
        ColorT.AddColorSelect(csFormBackground, "FormBackground")
        ColorT.AddColorSelect(csNumberBackground, "NumberBackground")
        ColorT.AddColorSelect(csTitle, "Title")
        ColorT.AddColorSelect(csText, "Text")
        ColorT.AddColorSelect(csLot, "Lot")
        ColorT.AddColorSelect(csBid, "Bid")
        ColorT.AddColorSelect(csAsk, "Ask")
        ColorT.AddColorSelect(csSold, "Sold")
        ' Same ordering rule as for the keys: every color selector is registered before the values
        ' are loaded.
        ColorT.LoadFromStore("")

        ' Load sound settings.
        ssBuzzer.Sound = PageOptionStore.Sound("Buzzer")

        ' Load the text settings.
        If CurrentAuctionListDirAndFileName = "" Then
            tsTitle.Text = PageOptionStore.Text("Title")
        Else
            tsTitle.Text = CurrentAuctionList.AuctionTitle
        End If

        With TextT
            .AddTextSelect(tsBid, "Bid")
            .AddTextSelect(tsAsk, "Ask")
            ' Loads only after both text selectors are registered.
            .LoadFromStore("")
        End With

        ' Load display settings.
        cmbTextJustification.SelectedIndex = PageOptionStore.Text("TextJustification")

        ' Load increment values.
        txtIncrement1.Text = PageOptionStore.Text("Key Increment Value 1")
        ' Each assignment in this block raises that box's TextChanged handler when the text
        ' differs, so loaded values pass through ValidateAndSetIncrementAmount and the validated
        ' text is stored back.
        txtIncrement2.Text = PageOptionStore.Text("Key Increment Value 2")
        txtIncrement3.Text = PageOptionStore.Text("Key Increment Value 3")
        txtIncrement4.Text = PageOptionStore.Text("Key Increment Value 4")
        txtIncrement5.Text = PageOptionStore.Text("Key Increment Value 5")
        txtIncrement6.Text = PageOptionStore.Text("Key Increment Value 6")
        txtIncrement7.Text = PageOptionStore.Text("Key Increment Value 7")
        txtIncrement8.Text = PageOptionStore.Text("Key Increment Value 8")
        txtIncrement9.Text = PageOptionStore.Text("Key Increment Value 9")

        ' Load fields.
        chkShowSold.CheckState = PageOptionStore.Text("ShowSold")
        ' The Click handlers below write CheckState back under these same names, so the round trip
        ' relies on VB implicit conversion between the stored value and CheckState. Assigning
        ' CheckState in code does not raise Click, so loading writes nothing back.
        chkShowTitle.CheckState = PageOptionStore.Text("ShowTitle")
        chkShowAsk.CheckState = PageOptionStore.Text("ShowAsk")
        chkShowChars.CheckState = PageOptionStore.Text("ShowChars")
        chkShowDescription.CheckState = PageOptionStore.Text("ShowDescription")
        chkPriceImmediately.CheckState = PageOptionStore.Text("PriceImmediately")
        chkSaveWindowState.CheckState = PageOptionStore.Text("SaveWindowState")

    End Sub
    ''' <summary>
    ''' A CheckBox toggles its CheckState before raising Click, so the handler reads the new state.
    ''' </summary>
    Private Sub chkSaveWindowState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveWindowState.Click
        PageOptionStore.Text("SaveWindowState") = chkSaveWindowState.CheckState
    End Sub
    ''' <summary>
    ''' Leaves DialogResult as Cancel so frmOptions_FormClosed skips the copy and save.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Close form. DO NOT save options.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Close form. AND save options.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Resets only after the user answers Yes. KeyT is bound to PageOptionStore, and nothing here
    ''' touches SBOptions directly.
    ''' </summary>
    Private Sub btnResetKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetKeys.Click
        ' Ask the user if they are sure they want to reset.
        If MsgBox("Are you sure you want to reset all keys?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Reset All Keys?") = MsgBoxResult.Yes Then
            KeyT.LoadFromDefaults("")
        End If
    End Sub
    Private Sub btnResetColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetColors.Click
        ' Ask the user if they are sure they want to reset.
        If MsgBox("Are you sure you want to reset all colors?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Reset All Colors?") = MsgBoxResult.Yes Then
            ColorT.LoadFromDefaults("")
        End If
    End Sub

    ''' <summary>
    ''' Records the newly chosen sound in the working store under the same name read at load.
    ''' </summary>
    Private Sub ssBuzzer_SoundChanged(ByRef sender As GALRARIX.Options.SoundSelect, ByVal NewSound As String) Handles ssBuzzer.SoundChanged
        PageOptionStore.Sound("Buzzer") = NewSound
    End Sub
    ''' <summary>
    ''' Puts the store's default buzzer sound into the selector.
    ''' </summary>
    Private Sub ssBuzzer_DefaultClicked(ByRef sender As GALRARIX.Options.SoundSelect) Handles ssBuzzer.DefaultClicked
        ssBuzzer.Sound = PageOptionStore.SoundDefault("Buzzer")
    End Sub

    ''' <summary>
    ''' Any dialog result other than Cancel prints. Landscape is forced after the user's settings
    ''' are copied, so it overrides their orientation choice. Only the client area is captured.
    ''' </summary>
    Private Sub btnPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintForm.Click

        ' Show the PrintDialog.
        ' If the user clicked OK in the PrintDialog,
        ' assign the settings selected by the user 
        ' and print the form.
        If PrintDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
            PrintForm1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = True
            PrintForm1.Print(Me, PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)
        End If

    End Sub

    ''' <summary>
    ''' Each checkbox handler stores its new CheckState under the option name read in
    ''' frmOptions_Load.
    ''' </summary>
    Private Sub chkShowSold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowSold.Click
        PageOptionStore.Text("ShowSold") = chkShowSold.CheckState
    End Sub
    Private Sub chkShowTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowTitle.Click
        PageOptionStore.Text("ShowTitle") = chkShowTitle.CheckState
    End Sub
    Private Sub chkShowAsk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowAsk.Click
        PageOptionStore.Text("ShowAsk") = chkShowAsk.CheckState
    End Sub
    Private Sub chkShowDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDescription.Click
        PageOptionStore.Text("ShowDescription") = chkShowDescription.CheckState
    End Sub
    Private Sub chkPriceImmediately_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPriceImmediately.Click
        PageOptionStore.Text("PriceImmediately") = chkPriceImmediately.CheckState
    End Sub


    Private Sub csPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csLot.Load

    End Sub

    Private Sub csFormBackground_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csFormBackground.Load

    End Sub


    Private Sub ColorSelect1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csTitle.Load

    End Sub

    Private Sub ksStartStopClock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ksNewItem.Load

    End Sub
    ''' <summary>
    ''' Same pattern as the other checkbox handlers.
    ''' </summary>
    Private Sub chkShowChars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowChars.Click
        PageOptionStore.Text("ShowChars") = chkShowChars.CheckState
    End Sub


    ''' <summary>
    ''' Runs on every text change, including the assignment in frmOptions_Load. With a list open,
    ''' each change is written to the list and saved immediately, so it persists even if the dialog
    ''' is later cancelled.
    ''' </summary>
    Private Sub tsTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsTitle.TextChanged
        If CurrentAuctionListDirAndFileName = "" Then
            PageOptionStore.Text("Title") = tsTitle.Text
        Else
            ' Save the commited text into the Auction's title.
            CurrentAuctionList.AuctionTitle = tsTitle.Text

            SaveAuctionList()
        End If
    End Sub

    ''' <summary>
    ''' Stores the index itself, which frmOptions_Load reads back into SelectedIndex; with nothing
    ''' selected, SelectedIndex is -1.
    ''' </summary>
    Private Sub cmbTextJustification_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTextJustification.SelectedIndexChanged
        PageOptionStore.Text("TextJustification") = cmbTextJustification.SelectedIndex
    End Sub

    ''' <summary>
    ''' Opens the auction type editor modally, with this form as owner.
    ''' </summary>
    Private Sub btnEditList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditList.Click
        frmAuctionType.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Shared by all nine increment boxes. It validates the text, replaces it if validation changed
    ''' it, restores the caret and stores the validated text under TextOptionName.
    ''' </summary>
    Private Sub ValidateAndSetIncrementAmount(ByVal ChangedTextBox As TextBox, _
                                      ByVal TextOptionName As String)
        ' Get the selection information, and the changed text.
        Dim SelectionStart As Long = ChangedTextBox.SelectionStart
        ' The selection is captured before Text may be reassigned, because replacing the text
        ' moves the caret. It is restored afterwards so typing continues in place.
        Dim SelectionLength As Long = ChangedTextBox.SelectionLength
        Dim ChangingText As String = ChangedTextBox.Text

        ' Validate the new price.
        Dim ValidatedText As String = frmScoreboard.ValidatePriceStringByName(ChangingText, TextOptionName)

        ' Do not validate if we are already in validation mode.
        ' This prevents a continuous loop.
        If InValidation Then Exit Sub
        ' Assigning Text below re-raises TextChanged and re-enters this method. The nested call
        ' still runs validation, then sees InValidation True and exits. Only the outer call
        ' restores the selection and stores the result.
        InValidation = True

        ' Change the text.
        If ValidatedText <> ChangingText Then
            ChangedTextBox.Text = ValidatedText
        End If

        ' Remove validate variable.
        InValidation = False

        ' Reset selection info.
        ChangedTextBox.SelectionStart = SelectionStart
        ChangedTextBox.SelectionLength = SelectionLength

        ' Save the text into the option.
        PageOptionStore.Text(TextOptionName) = ValidatedText
    End Sub
    ''' <summary>
    ''' A single flag is shared by all increment boxes; it is True only during the guarded text
    ''' replacement.
    ''' </summary>
    Dim InValidation As Boolean
    ''' <summary>
    ''' The cast holds because only the increment TextBoxes are wired to these handlers; each
    ''' handler passes the option name that frmOptions_Load read for its box.
    ''' </summary>
    Private Sub txtIncrement1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement1.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 1")
    End Sub
    Private Sub txtIncrement2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement2.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 2")
    End Sub
    Private Sub txtIncrement3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement3.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 3")
    End Sub
    Private Sub txtIncrement4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement4.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 4")
    End Sub
    Private Sub txtIncrement5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement5.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 5")
    End Sub
    Private Sub txtIncrement6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement6.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 6")
    End Sub
    Private Sub txtIncrement7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement7.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 7")
    End Sub
    Private Sub txtIncrement8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement8.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 8")
    End Sub
    Private Sub txtIncrement9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncrement9.TextChanged
        ' Validate the increment value.
        ValidateAndSetIncrementAmount(CType(sender, TextBox), "Key Increment Value 9")
    End Sub
End Class
End Namespace
