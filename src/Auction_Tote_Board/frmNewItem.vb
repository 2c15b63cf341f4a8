Namespace Auction_Tote_Board
Friend Class frmNewItem
    ''' <summary>
    ''' Scratch copy of the options, committed to SBOptions only in btnOk_Click, so Cancel discards
    ''' LotText and AuctionType changes.
    ''' </summary>
    Private PageOptionStore As New GALRARIX.Options.OptionStore
    Private mNewOrEdit As ItemType
    Private mAuctionItem As AuctionItem
    ''' <summary>
    ''' Shows the dialog modally and on OK replaces the caller's item with a newly built one; on
    ''' Cancel the passed item is left as it was.
    ''' </summary>
    Friend Function ShowItem(ByVal NewOrEdit As ItemType, ByRef AuctionItem As AuctionItem) As DialogResult

        'set the item being edited
        mAuctionItem = AuctionItem
        ' Must be set before UpdateCharsList runs, both below and from the combo's change event,
        ' because that method reads the mode and the item.
        mNewOrEdit = NewOrEdit

        'Copy scoreboard options to the option store used by this dialog 
        'note this may not be entirely necessary
        PageOptionStore.Copy(SBOptions)

        'intialize
        If CurrentAuctionListDirAndFileName = "" Then
            txtLotText.Text = PageOptionStore.Text("LotText")
            tlpChooseCharList.Visible = True

            'load auction types
            LoadAuctionTypes()

            'load the page with the last selected AuctionType
            Dim AuctionTypeName As String = SBOptions.Text("AuctionType")

            If IsNothing(cmbAuctionType.Items.IndexOf(AuctionTypeName)) = False Then
                ' IndexOf gives -1 for a name no longer in the list, which leaves no type
                ' selected, so FormClosing will then refuse OK until one is chosen.
                cmbAuctionType.SelectedIndex = cmbAuctionType.Items.IndexOf(AuctionTypeName)
            End If
        Else
            txtLotText.Text = CurrentAuctionList.LotText
            ' With a list open, characteristics come from CurrentAuctionChars, so the type chooser
            ' is hidden.
            tlpChooseCharList.Visible = False
        End If

        'fill the charsList based on the auction type - this is done here and upon selection change in the auction type list
        UpdateCharsList()

        Select Case NewOrEdit
            Case ItemType.NewItem
                Me.Text = "New Item - Auction Tote Board"
                lblPrice.Text = "Start Price:"

                'Defaults
                txtLot.Text = ""
                txtPrice.Text = ""
                txtDescription.Text = ""
            Case ItemType.EditItem
                Me.Text = "Edit Item - Auction Tote Board"
                lblPrice.Text = "Price:"

                'load object
                txtLot.Text = AuctionItem.Lot
                ' Setting the text raises txtPrice_TextChanged, so the loaded price passes the
                ' same validation as typed input.
                txtPrice.Text = AuctionItem.StartPrice
                txtDescription.Text = AuctionItem.Description
        End Select

        'show this dialog
        ' Closing from the title bar must not return the OK of an earlier showing.
        Me.DialogResult = Windows.Forms.DialogResult.None
        Me.ShowDialog(frmController)

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            'return an object to the caller
            Dim ret As New AuctionItem

            ' The result is a new AuctionItem, so only the characteristics, description, lot and
            ' price on this form are carried back.
            For Each aCharacteristic As AChar In clbChars.CheckedItems
                ret.Chars.CharsList.Add(aCharacteristic)
            Next

            ret.Description = txtDescription.Text
            ret.Lot = txtLot.Text
            ' An empty or unparsable price leaves StartPrice at 0.
            Decimal.TryParse(txtPrice.Text, ret.StartPrice)

            'assign the return object to the "ByRef"-object passed by the caller
            AuctionItem = ret

            'return the dialog result so the caller can test for it
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If
    End Function

    Private Sub LoadAuctionTypes()
        cmbAuctionType.Items.Clear()
        Dim auctiontypes As List(Of String) = modScoreboard.AuctionTypes()

        For Each s As String In auctiontypes
            cmbAuctionType.Items.Add(s)
        Next
    End Sub

    Private Function GetAuctionChars() As ACharsList
        Dim AuctionCharsList As ACharsList

        'determine the characteristics based on the auction type
        If CurrentAuctionListDirAndFileName = "" Then
            'if the auction type list = "", get it from the cmb
            If cmbAuctionType.SelectedItem Is Nothing Then
                AuctionCharsList = New ACharsList()
            Else
                AuctionCharsList = AuctionCharsFromAuctionType(cmbAuctionType.SelectedItem.ToString)
            End If
        Else
            'if the auction type list is set by a previous persistent auction, get it from the static list
            AuctionCharsList = CurrentAuctionChars
        End If

        Return AuctionCharsList
    End Function

    Private Sub UpdateCharsList()
        'fill the charsList based on the auction type
        clbChars.Items.Clear()
        Dim AuctionCharsList As ACharsList = Me.GetAuctionChars

        For Each aChar As AChar In AuctionCharsList.CharsList

            Dim IsChecked As Boolean = False
            ' For EditItem, mAuctionItem must not be Nothing.
            If mNewOrEdit = ItemType.NewItem Then
                IsChecked = False

            Else
                'only select the characteristics that apply to the item
                IsChecked = mAuctionItem.Chars.CharsContainChar(aChar)

            End If
            clbChars.Items.Add(aChar, IsChecked)
        Next

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' With a list open, the lot label belongs to the list; otherwise it travels through
        ' PageOptionStore.
        If CurrentAuctionListDirAndFileName <> "" Then
            'if a list is active, save the Lot Number
            CurrentAuctionList.LotText = txtLotText.Text
        End If

        ' We are committing the option selections to the Options object.
        If CurrentAuctionListDirAndFileName <> "" OrElse cmbAuctionType.SelectedIndex <> -1 Then
            SBOptions.Copy(PageOptionStore)
            ' This runs before FormClosing validates, so the same condition is checked here and
            ' nothing is written when closing will be refused.
            SBOptions.SaveToRegistry("Auction Tote Board")
        End If

        ' Now we will indicate to callers that the image should be updated.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Dim m_UpdatingPrice As Boolean
    ''' <summary>
    ''' Writing txtPrice.Text below raises this event again; the flag stops that nested call.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        If m_UpdatingPrice = True Then
            Exit Sub
        End If

        m_UpdatingPrice = True

        Dim sCurrentPrice As String = txtPrice.Text
        Dim sNewPrice As String = frmScoreboard.ValidatePriceStringByName(sCurrentPrice, "NewItemPrice")

        If sNewPrice <> sCurrentPrice Then txtPrice.Text = sNewPrice

        m_UpdatingPrice = False
    End Sub

    Private Sub btnEditChars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditChars.Click
        Dim AuctionChars As ACharsList = GetAuctionChars()

        frmCharsEdit.EditChars(AuctionChars, Me)
        SaveCharacteristics(AuctionChars, True)

        'update the list with all possible chars for the type of auction 
        UpdateCharsList()
    End Sub

    Private Sub frmNewItem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set here because controls take focus only once the form is visible.
        txtLot.Focus()
    End Sub

    Private Sub txtLotText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLotText.TextChanged
        If CurrentAuctionListDirAndFileName = "" Then PageOptionStore.Text("LotText") = txtLotText.Text
    End Sub

    Private Sub TableLayoutPanel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub lblCharacteristics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub frmNewItem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            'validate if auctionlist doesn't exist
            If CurrentAuctionListDirAndFileName = "" Then
                'no list
                If cmbAuctionType.SelectedIndex = -1 Then
                    'and no auction selected
                    'ask for an auctiontye
                    lblCharacteristics.ForeColor = Drawing.Color.Red
                    MsgBox("Please choose a characteristics type.")
                    cmbAuctionType.Focus()
                    ' DialogResult is reset as well as cancelling the close, so ShowItem does not
                    ' see OK.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    e.Cancel = True

                End If
            End If
        End If
    End Sub

    Private Sub btnEditAuctionTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAuctionTypes.Click
        'store current 
        Dim CurrentAuctionType As Object = Nothing
        If Not cmbAuctionType.SelectedItem Is Nothing Then
            CurrentAuctionType = cmbAuctionType.SelectedItem.ToString
        End If

        'show form
        frmAuctionType.ShowDialog(Me)

        'refresh
        LoadAuctionTypes()

        'load the page with the last selected AuctionType
        Try
            cmbAuctionType.SelectedItem = CurrentAuctionType
        Catch ex As Exception
            cmbAuctionType.SelectedIndex = -1
        End Try

        ' When the previously selected type was removed in the editor, nothing is selected and the
        ' label is marked red.
        If IsNothing(cmbAuctionType.SelectedItem) Then
            lblCharacteristics.ForeColor = Drawing.Color.Red
        End If

    End Sub

    Private Sub cmbAuctionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAuctionType.SelectedIndexChanged

        ' Skips the change raised while the combo is empty, as after Items.Clear in
        ' LoadAuctionTypes.
        If cmbAuctionType.Items.Count > 0 Then
            'add to options
            PageOptionStore.Text("AuctionType") = cmbAuctionType.SelectedItem.ToString

            'change text color back to black
            lblCharacteristics.ForeColor = Drawing.Color.Black
            UpdateCharsList()
        End If
    End Sub
End Class
End Namespace
