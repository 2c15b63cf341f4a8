Namespace Auction_Tote_Board

''' <summary>
''' Whether frmNewItem creates a lot or edits the current one.
''' </summary>
Friend Enum ItemType
    NewItem
    EditItem
End Enum

''' <summary>
''' One characteristic of a lot, such as "NOT PREGNANT". Lists show it by its text.
''' </summary>
Friend Class AChar
    Friend CharText As String = ""

    Public Overrides Function ToString() As String
        Return CharText
    End Function
End Class

''' <summary>
''' The characteristics of one auction type (ListName), or those chosen for one lot.
''' </summary>
Friend Class ACharsList
    Friend ListName As String = ""
    Friend CharsList As New List(Of AChar)

    ''' <summary>
    ''' A copy of CharsList in text order; its items are the same AChar objects.
    ''' </summary>
    Friend ReadOnly Property CharsListSorted() As List(Of AChar)
        Get
            Dim Sorted As New List(Of AChar)(CharsList)
            Sorted.Sort(Function(A As AChar, B As AChar) String.Compare(A.CharText, B.CharText, StringComparison.CurrentCultureIgnoreCase))
            Return Sorted
        End Get
    End Property

    Friend Sub Add(ByVal NewChar As AChar)
        CharsList.Add(NewChar)
    End Sub

    ''' <summary>
    ''' Compares by text, because a lot's characteristics and its type's list are loaded separately.
    ''' </summary>
    Friend Function CharsContainChar(ByVal FindChar As AChar) As Boolean
        For Each Ch As AChar In CharsList
            If Ch.CharText = FindChar.CharText Then Return True
        Next
        Return False
    End Function
End Class

''' <summary>
''' One lot: its number, description, start price and characteristics.
''' </summary>
Friend Class AuctionItem
    Friend Lot As String = ""
    Friend Description As String = ""
    Friend StartPrice As Decimal = 0
    Friend Chars As New ACharsList
End Class

''' <summary>
''' An auction list as kept in its file: the list's name, title, lot text, auction type and lots.
''' </summary>
Friend Class AuctionList
    Friend ListName As String = ""
    Friend AuctionTitle As String = ""
    Friend LotText As String = ""
    Friend AuctionType As String = ""
    Friend AuctionItems As New List(Of AuctionItem)
End Class

''' <summary>
''' The program's names; PublicName is the registry name every option is saved under.
''' </summary>
Friend Class ProgramNames
    Friend ReadOnly PublicName As String = "Auction Tote Board"
End Class

End Namespace
