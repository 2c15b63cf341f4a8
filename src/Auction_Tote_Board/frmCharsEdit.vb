' Shows one ACharsList's characteristics in a grid and lets the user edit, delete and add entries
' while the dialog is open. EditChars holds the list in mChars, fills the grid through LoadChars
' and blocks in ShowDialog. Each grid action changes mChars and reloads the grid, and the list
' goes back through the ByRef argument once the dialog closes. Saving is left to the caller.
Option Explicit On

Namespace Auction_Tote_Board
Friend Class frmCharsEdit

#Region "Subs and functions"

    ''' <summary>
    ''' Set by EditChars before the dialog opens; every handler reads it, so the form has to be
    ''' shown through EditChars.
    ''' </summary>
    Private mChars As ACharsList

    Friend Sub EditChars(ByRef Chars As ACharsList, ByVal OwnerForm As Form)
        mChars = Chars
        lblCharsName.Text = "Characteristic List: " & mChars.ListName
        LoadChars()
        Me.ShowDialog(OwnerForm)

        ' Runs only after the dialog closes, handing the edited list back to the caller's
        ' variable.
        Chars = mChars
    End Sub

    Private Sub LoadChars()
        'if there are any selected rows then store that number so we can reselect it after reload
        Dim LastIndex As Long = 0
        ' As in the auction type list, a lone selected row is reselected after the rebuild, or the
        ' row above it when the list shrank.
        If dgvItems.SelectedRows.Count = 1 Then LastIndex = dgvItems.SelectedRows.Item(0).Index

        dgvItems.Rows.Clear()
        For Each Ch As AChar In mChars.CharsListSorted
            Dim NewRow As New DataGridViewRow
            Dim RowIndex As Long = dgvItems.Rows.Add(NewRow)
            dgvItems.Rows.Item(RowIndex).Cells.Item("Characteristic").Value = Ch.CharText
            dgvItems.Rows.Item(RowIndex).Cells.Item("Edit").Value = "Edit"
            dgvItems.Rows.Item(RowIndex).Cells.Item("Delete").Value = "Delete"
        Next

        If Not IsNothing(LastIndex) And dgvItems.Rows.Count > 0 Then
            If LastIndex < dgvItems.Rows.Count Then
                dgvItems.Rows(LastIndex).Selected = True
            Else
                dgvItems.Rows((LastIndex - 1)).Selected = True
            End If
        End If
    End Sub

    Private Sub dgvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellClick
        'get the clicked row's index in CharsListSorted, found by its text because a header click
        'can sort the grid, and the column clicked on
        If e.RowIndex < 0 Then Exit Sub
        ' Texts are matched exactly, so when two entries share a text the first one in
        ' CharsListSorted is used.
        Dim RowIndex As Long = mChars.CharsListSorted.FindIndex(Function(Ch As AChar) Ch.CharText = CStr(dgvItems.Rows(e.RowIndex).Cells("Characteristic").Value))
        Dim ColumnClicked As String = dgvItems.Columns.Item(e.ColumnIndex).Name

        If ColumnClicked = "Edit" Then
            Dim ACh As AChar = mChars.CharsListSorted.Item(RowIndex)
            Dim NewText As String = InputBox("Characteric text:", , ACh.CharText)
            ' Empty input, including Cancel, keeps the old text; the grid reloads either way.
            If Not NewText = "" Then ACh.CharText = NewText
            LoadChars()
        ElseIf ColumnClicked = "Delete" Then
            If MsgBox("Are you sure you want to delete this characteristic?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The entry is looked up in CharsListSorted but removed from CharsList.
                mChars.CharsList.Remove(mChars.CharsListSorted.Item(RowIndex))
                LoadChars()
            End If
        End If
    End Sub

    Private Sub btnFinished_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFinished.Click
        Me.Close()
    End Sub

    Private Sub btnNewChar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewChar.Click
        Dim AddChar As New AChar
        Dim CharText As String = InputBox("New characteric text:")
        ' Empty input or Cancel adds nothing.
        If Not CharText = "" Then
            AddChar.CharText = CharText
            mChars.Add(AddChar)
            LoadChars()

            'find new added character and highlight it
            For I As Integer = 0 To dgvItems.Rows.Count - 1
                ' Selects the first row with the new text, which may be an older entry with the
                ' same text.
                If dgvItems.Rows(I).Cells("Characteristic").Value = CharText Then
                    dgvItems.Rows(I).Selected = True
                    Exit For
                End If
            Next
        End If
    End Sub

#End Region

End Class
End Namespace
