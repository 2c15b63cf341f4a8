Namespace Auction_Tote_Board
Friend Class frmAuctionListChooseChars

    Friend mAuctionType As String = ""

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend Function ChooseCharacteristicName(ByRef CharacteristicName As String) As DialogResult

        ' Reset the red warning left by an earlier empty OK.
        lblCharacteristics.ForeColor = Color.Black
        ' Closing from the title bar must not return the OK or Retry of an earlier call.
        Me.DialogResult = Windows.Forms.DialogResult.None

        ' Load the user-defined Auction Types.
        LoadAuctionTypes()

        ' Restore the selection that Edit List handed back to the caller, if it still exists.
        cmbAuctionType.SelectedIndex = cmbAuctionType.Items.IndexOf(CharacteristicName)

        ' Have the Auction Type selected.
        Me.ShowDialog(frmAuctionType)

        ' Every exit path copies this value back. Cancel has cleared it, and Edit List has set
        ' it to the current selection.
        CharacteristicName = mAuctionType

        ' The result is OK, Cancel or Retry. Retry comes from Edit List, and the caller should
        ' reopen the type editor and then call this again.
        Return Me.DialogResult


    End Function

    Private Sub LoadAuctionTypes()

        ' Load the user-defined Auction Types into the combo.

        cmbAuctionType.Items.Clear()

        ' Items were cleared first so reloading after an edit doesn't duplicate entries.
        For Each lAuctionType As String In AuctionTypes()
            cmbAuctionType.Items.Add(lAuctionType)
        Next


    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' An Auction Type has been selected.
        If cmbAuctionType.SelectedIndex <> -1 Then

            mAuctionType = cmbAuctionType.SelectedItem.ToString

            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()

        Else

            lblCharacteristics.ForeColor = Color.Red
            MsgBox("Please select your auction's characteristics.")
            cmbAuctionType.Focus()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cleared so the caller gets an empty name on Cancel.
        mAuctionType = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmAuctionListChooseChars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Private Sub btnEditAuctionTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAuctionTypes.Click

        ' Save the current selection in case it gets deleted.
        Dim lDefault As Object = Nothing
        If Not IsNothing(cmbAuctionType.SelectedItem) Then
            lDefault = cmbAuctionType.SelectedItem.ToString
        End If
        mAuctionType = If(lDefault Is Nothing, "", lDefault.ToString)

        ' Throw back to the Auction Types form to update the Auction Types.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()

    End Sub
End Class
End Namespace
