Namespace Auction_Tote_Board
Friend Class frmAuctionListEdit

    Private Sub btnNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewItem.Click

        ' Get a new auction item
        Dim Item As AuctionItem = Nothing
        ' The new item is added only if the dialog returns OK; on cancel it is discarded.
        Item = ClearAuctionItem()

        ' Display the auction item
        Dim result As DialogResult = frmNewItem.ShowItem(ItemType.NewItem, Item)
        If (result = Windows.Forms.DialogResult.OK) Then

            ' Add the new item to the auction list
            CurrentAuctionList.AuctionItems.Add(Item)

            ' Update the display
            LoadAuctionItems()

        End If

    End Sub

    Private Sub frmAuctionListEdit_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Save changes to the auction list
        SaveAuctionList()

    End Sub

    Private Sub frmAuctionListEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Display the auction list name and title
        lblAuctionListName.Text = "Auction List Name: " & CurrentAuctionList.ListName
        ' Setting the text raises TextChanged, which writes the same title back to the list.
        txtAuctionTitle.Text = CurrentAuctionList.AuctionTitle

        ' Load the auction items
        LoadAuctionItems()

    End Sub

    ''' <summary>
    ''' Every add, edit, delete, move, sort and import ends here, so saving first writes each change
    ''' to the list as soon as it is made, not only when the form closes.
    ''' </summary>
    Private Sub LoadAuctionItems()

        ' Save changes to the auction list
        SaveAuctionList()

        ' Show the lot text in the lot column header and the sort button
        dgvItems.Columns("LotNumber").HeaderText = CurrentAuctionList.LotText
        btnSortByLotNumber.Text = "Sort by " & CurrentAuctionList.LotText & " Number"

        ' Get the index of the selected items
        Dim itemIndex As Long = 0
        ' The selected index is read before the rows are cleared, because clearing drops the
        ' selection; with no selection it stays 0.
        If dgvItems.SelectedRows.Count = 1 Then itemIndex = dgvItems.SelectedRows(0).Index

        ' Clear the rows of the grid
        dgvItems.Rows.Clear()

        ' Add each auction item to the grid
        For Each Item As AuctionItem In CurrentAuctionList.AuctionItems

            ' Add rows to the grid
            Dim NewRow As New DataGridViewRow
            Dim Index As Long = dgvItems.Rows.Add(NewRow)

            ' Add items to the rows
            dgvItems.Rows(Index).Cells("LotNumber").Value = Item.Lot
            dgvItems.Rows(Index).Cells("StartPrice").Value = Item.StartPrice
            dgvItems.Rows(Index).Cells("Characteristics").Value = CharsToCharString(Item.Chars.CharsList)
            dgvItems.Rows(Index).Cells("Description").Value = Item.Description
            dgvItems.Rows(Index).Cells("Edit").Value = "Edit"
            dgvItems.Rows(Index).Cells("Delete").Value = "Delete"

        Next

        ' If there are items in the grid, select the appropriate one so the 'move item
        ' up and down buttons' status may be determined
        If Not IsNothing(itemIndex) And dgvItems.Rows.Count > 0 Then
            If itemIndex < dgvItems.Rows.Count Then
                dgvItems.Rows(itemIndex).Selected = True
            Else
                ' After deleting the last row the old index is one past the end, so the row above
                ' is selected instead. For example, with 5 rows and row 4 deleted, 4 rows remain
                ' and row 3 is selected.
                dgvItems.Rows(itemIndex - 1).Selected = True
            End If
        End If

        ' Update the move item up and down buttons
        UpdateMoveButtons()

    End Sub

    ''' <summary>
    ''' The grid's columns do not sort, so the clicked cell's row is the item's index in
    ''' AuctionItems. Clicks in columns other than Edit and Delete do nothing.
    ''' </summary>
    Private Sub dgvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellClick

        ' Ignore clicks on the column headers
        If e.RowIndex < 0 Then Exit Sub

        ' Get the index of the clicked auction item and the type of action that should be performed
        Dim itemIndex As Long = e.RowIndex
        Dim actionName As String = dgvItems.Columns(e.ColumnIndex).Name

        ' Perform the requested action (edit the selected item or delete the selected item)
        If actionName = "Edit" Then

            ' Get the selected auction item
            Dim Item As AuctionItem = CurrentAuctionList.AuctionItems(itemIndex)

            ' Display the selected auction item for editing
            Dim result As DialogResult = frmNewItem.ShowItem(ItemType.EditItem, Item)

            If result = DialogResult.OK Then

                ' Replace the edited item in the auction list
                CurrentAuctionList.AuctionItems(itemIndex) = Item

                ' Update the display
                LoadAuctionItems()

            End If

        ElseIf actionName = "Delete" Then

            ' Ask the user if they are sure they want to delete the selected auction item
            Dim result As MsgBoxResult = MsgBox("Are you sure you want to delete this auction item?", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.Yes Then

                ' Remove the selected item from the auction list
                CurrentAuctionList.AuctionItems.RemoveAt(itemIndex)

                ' Update the display
                LoadAuctionItems()

            End If

        End If

    End Sub

    Private Sub btnFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinished.Click

        ' Close the form
        Me.Close()

    End Sub

    Private Sub dgvItems_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItems.SelectionChanged

        UpdateMoveButtons()

    End Sub

    Private Sub UpdateMoveButtons()

        ' With no selected row, both buttons are disabled, since the move handlers need a selected
        ' row.
        If dgvItems.SelectedRows.Count = 1 Then
            If dgvItems.SelectedRows(0).Index > 0 Then
                btnMoveSelectedUp.Enabled = True
            Else
                btnMoveSelectedUp.Enabled = False
            End If
            If dgvItems.SelectedRows(0).Index < dgvItems.Rows.Count - 1 Then
                btnMoveSelectedDown.Enabled = True
            Else
                btnMoveSelectedDown.Enabled = False
            End If
        Else
            btnMoveSelectedUp.Enabled = False
            btnMoveSelectedDown.Enabled = False
        End If

    End Sub

    Private Sub btnMoveSelectedDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveSelectedDown.Click

        ' Get the index of the selected items
        Dim itemIndex As Long = dgvItems.SelectedRows(0).Index

        ' Remove the selected item from the auction list
        Dim Item As AuctionItem = CurrentAuctionList.AuctionItems(itemIndex)
        CurrentAuctionList.AuctionItems.RemoveAt(itemIndex)
        ' Selecting the row at the new position before reloading lets LoadAuctionItems read that
        ' index and reselect it, so the moved item stays highlighted. The down button is enabled
        ' only when a row below exists, so index + 1 is always a valid row.
        CurrentAuctionList.AuctionItems.Insert(itemIndex + 1, Item)

        ' Select the new item
        dgvItems.Rows(itemIndex + 1).Selected = True

        ' Update the display
        LoadAuctionItems()

    End Sub

    Private Sub btnMoveSelectedUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveSelectedUp.Click

        ' Get the index of the selected item
        Dim itemIndex As Long = dgvItems.SelectedRows(0).Index

        ' Remove the selected item from the auction list
        Dim Item As AuctionItem = CurrentAuctionList.AuctionItems(itemIndex)
        CurrentAuctionList.AuctionItems.RemoveAt(itemIndex)
        ' The up button is enabled only when the index is above 0, so index - 1 is always a valid
        ' row, and selecting it keeps the moved item highlighted after the reload.
        CurrentAuctionList.AuctionItems.Insert(itemIndex - 1, Item)

        ' Select the new item
        dgvItems.Rows(itemIndex - 1).Selected = True

        ' Update the display
        LoadAuctionItems()

    End Sub

    Private Sub txtAuctionTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAuctionTitle.TextChanged
        ' The title is written to the list on every keystroke, so the save on close picks it up.
        CurrentAuctionList.AuctionTitle = txtAuctionTitle.Text
    End Sub

    Private Sub btnSortByLotNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortByLotNumber.Click

        ' Ask the user if they are sure they want to reorder the auction items
        Dim result As MsgBoxResult = MsgBox("Are you sure you want to reorder all auction items by their " & CurrentAuctionList.LotText & " number?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
        If result = MsgBoxResult.No Then Exit Sub

        ' Sort the auction items
        CurrentAuctionList.AuctionItems.Sort(AddressOf CompareAuctionItems)

        ' Redisplay the auction items in the correct order
        LoadAuctionItems()

    End Sub

    Private Function CompareAuctionItems(ByVal A As AuctionItem, ByVal B As AuctionItem) As Integer
        ' Lots are compared as text, not as numbers, so "10" sorts before "9"; a Nothing lot sorts
        ' first.
        Return String.Compare(A.Lot, B.Lot)
    End Function

    ''' <summary>
    ''' Attempts to import auction items from an Auction Flex workbook.
    ''' </summary>
    Private Sub btnImportAuctionFlex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportAuctionFlex.Click

        ' Display an information message box to the user
        Dim ErrorMessage As String = Nothing
        Dim result As MsgBoxResult = MsgBox("This will allow you to import a list of auction items exported from the Auction Flex application." & vbNewLine & vbNewLine & _
                                            "The file you select must be a Microsoft Excel workbook containing the following columns in the first worksheet:" & vbNewLine & _
                                            "- ""lotnum"" - " & CurrentAuctionList.LotText & " number for each item" & vbNewLine & _
                                            "- ""leaddesc"" - Description for each item" & vbNewLine & _
                                            "- ""Starting Price"" - Starting price for each item" & vbNewLine & vbNewLine & _
                                            "Note: It may take a up to a minute to import the auction items after you select the workbook.  Please be patient." & vbNewLine & vbNewLine & _
                                            "Click OK to continue and select the workbook to import.", _
                                            MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "Auction Tote Board")
        If result <> MsgBoxResult.Ok Then Exit Sub

        ' Attempt to parse the workbook
        Dim Items As System.Collections.Generic.List(Of System.Collections.Generic.Dictionary(Of String, String))
        ' Nothing means the import could not run, and ErrorMessage explains why; an empty list
        ' means the workbook had no matching rows.
        Items = ImportAuctionFlex(ErrorMessage)

        ' Verify that the parse was successful
        If Items Is Nothing Then
            MsgBox(ErrorMessage, MsgBoxStyle.Exclamation, "Auction Tote Board")
            Exit Sub
        ElseIf Items.Count = 0 Then
            MsgBox("No auction items were found.  Please verify the data in the workbook and try again.", MsgBoxStyle.Exclamation, "Auction Tote Board")
            Exit Sub
        End If

        ' Add the auction items to the current auction list
        For Each Item As System.Collections.Generic.Dictionary(Of String, String) In Items
            Dim NewItem As New AuctionItem
            With NewItem
                ' Mid is 1-based; the lot is cut to 20 characters and the description to 100.
                .Lot = Mid(Item("lotnum").Trim, 1, 20)
                .Description = Mid(Item("leaddesc").Trim, 1, 100)
                ' Currency style accepts a currency symbol, thousands separators and parentheses
                ' in the current culture. If parsing fails, the start price is set to 0 and the
                ' row is still imported.
                Decimal.TryParse(Item("Starting Price").Trim, Globalization.NumberStyles.Currency, Nothing, .StartPrice)
            End With
            ' Imported items are appended after the existing ones, with no check for repeated lot
            ' numbers.
            CurrentAuctionList.AuctionItems.Add(NewItem)
        Next

        ' Update the display
        LoadAuctionItems()
        MsgBox("The import was successful.", MsgBoxStyle.Information, "Auction Tote Board")

    End Sub

    ''' <summary>
    ''' Attempts to import items from an auction flex workbook using simple column names without any checking on structure or validity.
    ''' </summary>
    Private Function ImportAuctionFlex(ByRef ErrorMessage As String) As System.Collections.Generic.List(Of System.Collections.Generic.Dictionary(Of String, String))

        'Reset the error message
        ErrorMessage = Nothing

        ' Use the ParserExcel object to import from a workbook
        Dim Parser As New GALRARIX.Import.ParserExcel

        ' Verify that Excel is installed
        If Parser.IsExcelInstalled Then

            ' Load the workbook and perform a simple import
            ' by column name with no checking on the structure or data
            Parser.LoadRowsFromPrompt()
            Dim ColumnList As New System.Collections.Generic.List(Of String)
            With ColumnList
                .Add("lotnum")
                .Add("leaddesc")
                .Add("Starting Price")
            End With
            ImportAuctionFlex = Parser.ParseByColumnNames(ColumnList)
            Exit Function

        Else
            ErrorMessage = "Microsoft Excel is required to import from Auction Flex, but Excel not installed."
            ' Returning Nothing with a message here is what makes the caller show this text
            ' instead of the "no items" message.
            Return Nothing
        End If

    End Function

End Class
End Namespace
