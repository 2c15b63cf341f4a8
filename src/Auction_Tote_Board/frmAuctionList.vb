Namespace Auction_Tote_Board
''' <summary>
''' Chooses the auction list: creates a new one, opens one of the lists in AuctionListsDir, or
''' closes the open one. OK leaves CurrentAuctionListDirAndFileName set to the open list's file,
''' or to "" when the list was closed; Cancel changes nothing.
''' </summary>
Friend Class frmAuctionList

    Private Const cListExtension As String = ".AuctionList"

    Private Sub frmAuctionList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default instance is shown again and again: closing it from its title bar must not
        ' return the OK of an earlier showing.
        Me.DialogResult = Windows.Forms.DialogResult.None
        LoadAuctionLists()
    End Sub

    Private Sub LoadAuctionLists()

        lstAuctionLists.Items.Clear()
        If IO.Directory.Exists(AuctionListsDir) Then
            Dim FileNames As String() = IO.Directory.GetFiles(AuctionListsDir, "*" & cListExtension)
            Array.Sort(FileNames)
            For Each FileName As String In FileNames
                lstAuctionLists.Items.Add(IO.Path.GetFileNameWithoutExtension(FileName))
            Next
        End If

        txtNewListName.Text = ""
        If CurrentAuctionListDirAndFileName = "" Then
            lblCurrentList.Text = "Open list: none"
        Else
            lblCurrentList.Text = "Open list: " & CurrentAuctionList.ListName
        End If
        btnCloseList.Enabled = (CurrentAuctionListDirAndFileName <> "")

    End Sub

    Private Function AuctionListFileName(ByVal ListName As String) As String
        Return IO.Path.Combine(AuctionListsDir, ListName & cListExtension)
    End Function

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        ' The name becomes the file name, so characters invalid there are removed.
        Dim ListName As String = txtNewListName.Text.Trim
        For Each C As Char In IO.Path.GetInvalidFileNameChars
            ListName = ListName.Replace(C, "")
        Next C
        If ListName = "" Then
            MsgBox("Please enter a name for the new auction list.")
            txtNewListName.Focus()
            Exit Sub
        End If
        If IO.File.Exists(AuctionListFileName(ListName)) Then
            MsgBox("An auction list with the same name already exists.  Please choose another name.")
            txtNewListName.Focus()
            Exit Sub
        End If

        ' Choose the auction type; Retry (Edit List) opens the auction types, then asks again.
        Dim AuctionType As String = ""
        Dim Result As DialogResult
        Do
            Result = frmAuctionListChooseChars.ChooseCharacteristicName(AuctionType)
            If Result = Windows.Forms.DialogResult.Retry Then frmAuctionType.ShowDialog(Me)
        Loop While Result = Windows.Forms.DialogResult.Retry
        If Result <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim NewList As New AuctionList
        NewList.ListName = ListName
        NewList.AuctionType = AuctionType
        NewList.AuctionTitle = SBOptions.Text("Title")
        NewList.LotText = SBOptions.Text("LotText")

        CurrentAuctionList = NewList
        CurrentAuctionListDirAndFileName = AuctionListFileName(ListName)
        CurrentAuctionChars = AuctionCharsFromAuctionType(AuctionType)
        SaveAuctionList()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        If lstAuctionLists.SelectedIndex = -1 Then
            MsgBox("Please select the auction list to open.")
            Exit Sub
        End If

        Dim DirAndFileName As String = AuctionListFileName(lstAuctionLists.SelectedItem.ToString)
        CurrentAuctionList = ReadAuctionList(DirAndFileName)
        CurrentAuctionListDirAndFileName = DirAndFileName
        CurrentAuctionChars = AuctionCharsFromAuctionType(CurrentAuctionList.AuctionType)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub lstAuctionLists_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAuctionLists.DoubleClick
        If lstAuctionLists.SelectedIndex <> -1 Then btnOpen.PerformClick()
    End Sub

    Private Sub btnCloseList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseList.Click

        ' The list is already saved after every change, so closing only forgets it.
        CurrentAuctionListDirAndFileName = ""
        CurrentAuctionList = Nothing
        CurrentAuctionChars = Nothing

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
