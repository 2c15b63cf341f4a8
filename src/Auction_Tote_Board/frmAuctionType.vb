' Lets the user list, rename, edit, copy, delete and create auction types, each kept as a
' characteristics file in modScoreboard.CharsDir. Each grid action maps the clicked row back to
' modScoreboard.AuctionTypes by its shown name. It then works on the file or on an ACharsList
' loaded through modScoreboard, saves through SaveCharacteristics and calls LoadAuctionTypes to
' rebuild the grid. Names for rename, copy and new types come from PromptNewFileName, and every
' caller treats its empty result as "do nothing".
Option Explicit On

Namespace Auction_Tote_Board
''' <summary>
''' Lists one row per auction type. Each type is a file named CharsDir &amp; name &amp;
''' ".Characteristics", and the grid is filled in the order of modScoreboard.AuctionTypes.
''' </summary>
Friend Class frmAuctionType

#Region "Form subs and functions"

    ''' <summary>
    ''' The grid is filled once here; after that, each action reloads it itself.
    ''' </summary>
    Private Sub frmAuctionType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadAuctionTypes()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from modScoreboard.AuctionTypes in list order. A header click sorts the
    ''' grid, so CellClick finds a row's type by the name the row shows.
    ''' </summary>
    Private Sub LoadAuctionTypes()
        'if there are any selected rows then store that number so we can reselect it after reload
        Dim LastIndex As Long = 0
        ' Only a single selected row is remembered; with none or several selected, LastIndex stays
        ' 0 and the first row is reselected after the rebuild.
        If dgvItems.SelectedRows.Count = 1 Then LastIndex = dgvItems.SelectedRows.Item(0).Index

        dgvItems.Rows.Clear()
        For Each Str As String In modScoreboard.AuctionTypes
            Dim NewRow As New DataGridViewRow
            ' Rows.Add returns the new row's index, which is used to fill its cells by column
            ' name; the four action columns get fixed button captions.
            Dim RowIndex As Long = dgvItems.Rows.Add(NewRow)
            dgvItems.Rows.Item(RowIndex).Cells.Item("AuctionTypeName").Value = Str
            dgvItems.Rows.Item(RowIndex).Cells.Item("Rename").Value = "Rename"
            dgvItems.Rows.Item(RowIndex).Cells.Item("Edit").Value = "Edit Characteristics"
            dgvItems.Rows.Item(RowIndex).Cells.Item("Copy").Value = "Copy"
            dgvItems.Rows.Item(RowIndex).Cells.Item("Delete").Value = "Delete"
        Next

        If Not IsNothing(LastIndex) And dgvItems.Rows.Count > 0 Then
            If LastIndex < dgvItems.Rows.Count Then
                dgvItems.Rows(LastIndex).Selected = True
            Else
                ' Reached when the list shrank, e.g. deleting the last of four rows leaves
                ' LastIndex 3 with only 3 rows, so row 2 is selected instead.
                dgvItems.Rows((LastIndex - 1)).Selected = True
            End If
        End If
    End Sub

    Private Sub dgvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellClick
        ' Header clicks arrive with row index -1 and are ignored here, so they only sort the grid.
        If e.RowIndex < 0 Then Exit Sub
        'get the clicked row's index in AuctionTypes and the column clicked on
        Dim RowIndex As Long = modScoreboard.AuctionTypes.IndexOf(CStr(dgvItems.Rows(e.RowIndex).Cells("AuctionTypeName").Value))
        Dim ColumnClicked As String = dgvItems.Columns.Item(e.ColumnIndex).Name

        If ColumnClicked = "Rename" Then
            Dim CurrentFileName As String = modScoreboard.AuctionTypes.Item(RowIndex)
            Dim NewFileName As String = PromptNewFileName(CurrentFileName)
            ' An empty name means the prompt was cancelled or left no usable name, and an
            ' unchanged name needs no work.
            If Not NewFileName = "" And Not CurrentFileName = NewFileName Then
                ' RenameFile takes a bare new name rather than a path, so the file stays in
                ' CharsDir.
                My.Computer.FileSystem.RenameFile(modScoreboard.CharsDir & CurrentFileName & ".Characteristics", NewFileName & ".Characteristics")

                'Also rename the list name in the file.
                Dim UpdatedChars As ACharsList = modScoreboard.AuctionCharsFromAuctionType(NewFileName)
                UpdatedChars.ListName = NewFileName
                modScoreboard.SaveCharacteristics(UpdatedChars, True)

                LoadAuctionTypes()
            End If
        ElseIf ColumnClicked = "Edit" Then
            Dim Chars As ACharsList = modScoreboard.AuctionCharsFromAuctionType(modScoreboard.AuctionTypes.Item(RowIndex))
            frmCharsEdit.EditChars(Chars, Me)
            ' EditChars blocks until the editor closes, so this save runs on the edited list.
            modScoreboard.SaveCharacteristics(Chars, True)
            LoadAuctionTypes()
        ElseIf ColumnClicked = "Copy" Then
            ' The copy starts from the source type's characteristics, takes the new name as its
            ' ListName and is saved only after the editor closes.
            Dim NewFileName As String = PromptNewFileName("")
            If Not NewFileName = "" Then
                Dim CopyChars As ACharsList = modScoreboard.AuctionCharsFromAuctionType(modScoreboard.AuctionTypes.Item(RowIndex))
                CopyChars.ListName = NewFileName
                frmCharsEdit.EditChars(CopyChars, Me)

                modScoreboard.SaveCharacteristics(CopyChars, True)
                LoadAuctionTypes()
            End If
        ElseIf ColumnClicked = "Delete" Then
            ' The count is checked before asking for confirmation, so the last remaining type
            ' can't be deleted.
            If modScoreboard.AuctionTypes.Count > 1 Then
                If MsgBox("Are you sure you want to delete this auction type?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim FileName As String = modScoreboard.AuctionTypes.Item(RowIndex)
                    My.Computer.FileSystem.DeleteFile(modScoreboard.CharsDir & FileName & ".Characteristics")
                    LoadAuctionTypes()
                End If
            Else
                MsgBox("You must leave at least one auction type in the list.")
            End If
        End If
    End Sub

    Private Sub btnFinished_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinished.Click
        Me.Close()
    End Sub

    Private Sub btnNewAuctionType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewAuctionType.Click
        Dim NewFileName As String = PromptNewFileName("")
        If Not NewFileName = "" Then
            ' A new type starts as an empty ACharsList named by the prompt.
            Dim NewChars As New ACharsList
            NewChars.ListName = NewFileName
            modScoreboard.SaveCharacteristics(NewChars, True)
            LoadAuctionTypes()

            'go through list and select the new auction type
            For I As Integer = 0 To dgvItems.Rows.Count - 1
                If dgvItems.Rows(I).Cells("AuctionTypeName").Value = NewFileName Then
                    dgvItems.Rows(I).Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

#Region "Functions"

    Private Function PromptNewFileName(ByVal CurrentFileName As String) As String

        Dim NewFileName As String = ""
        Dim ReEnter As Boolean = False
        Do
            ReEnter = False

            ' InputBox returns an empty string on Cancel, which is caught by the empty check
            ' below.
            NewFileName = InputBox("Auction type name:", , CurrentFileName)

            'remove any invalid characters
            For Each C As Char In System.IO.Path.GetInvalidFileNameChars
                ' Characters not allowed in file names are removed, e.g. "Spring/Fall" becomes
                ' "SpringFall"; a name made only of such characters ends up empty.
                NewFileName = NewFileName.Replace(C, "")
            Next C

            'check that it satisfies criteria
            If NewFileName = "" Then Return ""

            ' Keeping the current name is allowed, so a rename can be confirmed unchanged. Any
            ' other name already in use reopens the prompt, again defaulting to the current name.
            If Not NewFileName = CurrentFileName And AuctionTypeAlreadyExist(NewFileName) Then
                MsgBox("Another characteristic file with the same name already exist.  Please choose another name.")
                ReEnter = True
            End If
        Loop Until ReEnter = False

        PromptNewFileName = NewFileName
    End Function

#End Region


End Class
End Namespace
