Imports System.IO

Namespace Auction_Tote_Board
''' <summary>
''' The program's globals: its options, registration, the open auction list and its current item,
''' and the files that keep auction lists and auction types (characteristics).
''' </summary>
Friend Module modScoreboard

#Region "Globals"

    Friend SBOptions As New GALRARIX.Options.OptionStore

    Friend MyReg As New GALRARIX.Registration.RegMain("Auction Tote Board", 1056, "www.vendor.example", GetType(modScoreboard).Assembly.GetName().Version.ToString())

    Friend g_unnmAT As New ProgramNames

    ''' <summary>
    ''' The open auction list; Nothing when none is open.
    ''' </summary>
    Friend CurrentAuctionList As AuctionList

    ''' <summary>
    ''' The file of the open auction list; "" when none is open.
    ''' </summary>
    Friend CurrentAuctionListDirAndFileName As String = ""

    ''' <summary>
    ''' The characteristics of the open list's auction type.
    ''' </summary>
    Friend CurrentAuctionChars As New ACharsList

    Friend CurrentAuctionItemIndex As Long = -1

    ''' <summary>
    ''' Folders of the characteristics files and of the auction list files, each ending in a
    ''' separator. Set by CreateDefaultMyDocumentsFolders.
    ''' </summary>
    Friend CharsDir As String = ""
    Friend AuctionListsDir As String = ""

    Private Const cCharsExtension As String = ".Characteristics"

    Private mCurrentAuctionItem As AuctionItem = ClearAuctionItem()

    ''' <summary>
    ''' With a list open this is the list's item at CurrentAuctionItemIndex, so reading and writing it
    ''' reads and writes the list; otherwise it is a lot of its own.
    ''' </summary>
    Friend Property CurrentAuctionItem() As AuctionItem
        Get
            If ListItemIsCurrent() Then
                Return CurrentAuctionList.AuctionItems(CInt(CurrentAuctionItemIndex))
            End If
            Return mCurrentAuctionItem
        End Get
        Set(ByVal value As AuctionItem)
            If ListItemIsCurrent() Then
                CurrentAuctionList.AuctionItems(CInt(CurrentAuctionItemIndex)) = value
            Else
                mCurrentAuctionItem = value
            End If
        End Set
    End Property

    Private Function ListItemIsCurrent() As Boolean
        Return Not IsNothing(CurrentAuctionList) AndAlso CurrentAuctionItemIndex >= 0 _
            AndAlso CurrentAuctionItemIndex < CurrentAuctionList.AuctionItems.Count
    End Function

#End Region

#Region "Items"

    Friend Function ClearAuctionItem() As AuctionItem
        Return New AuctionItem
    End Function

    Friend Function ShowItem(ByVal NewOrEdit As ItemType, ByRef AuctionItem As AuctionItem) As DialogResult
        Return frmNewItem.ShowItem(NewOrEdit, AuctionItem)
    End Function

    ''' <summary>
    ''' Steps to the next item of the open list and shows it; nothing at the end or without a list.
    ''' </summary>
    Friend Sub NextAuctionItem()
        If IsNothing(CurrentAuctionList) Then Exit Sub
        If CurrentAuctionItemIndex < CurrentAuctionList.AuctionItems.Count - 1 Then
            CurrentAuctionItemIndex += 1
            frmScoreboard.ShowNewItemFromCurrentAuctionItem()
        End If
    End Sub

    Friend Sub PreviousAuctionItem()
        If IsNothing(CurrentAuctionList) Then Exit Sub
        If CurrentAuctionItemIndex > 0 And CurrentAuctionList.AuctionItems.Count > 0 Then
            CurrentAuctionItemIndex = Math.Min(CurrentAuctionItemIndex, CurrentAuctionList.AuctionItems.Count) - 1
            frmScoreboard.ShowNewItemFromCurrentAuctionItem()
        End If
    End Sub

    Friend Function CharsToCharString(ByVal Chars As List(Of AChar)) As String
        Dim Texts As New List(Of String)
        For Each Ch As AChar In Chars
            Texts.Add(Ch.CharText)
        Next
        Return String.Join("     ", Texts.ToArray())
    End Function

    Friend Function SaveWindowState() As Boolean
        Return CBool(SBOptions.Text("SaveWindowState"))
    End Function

#End Region

#Region "Files"

    ''' <summary>
    ''' Makes the program's folders under My Documents and points CharsDir and AuctionListsDir at
    ''' them.
    ''' </summary>
    Friend Sub CreateDefaultMyDocumentsFolders()
        Dim BaseDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Auction Tote Board")
        CharsDir = Path.Combine(BaseDir, "Characteristics") & Path.DirectorySeparatorChar
        AuctionListsDir = Path.Combine(BaseDir, "Auction Lists") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(CharsDir)
        Directory.CreateDirectory(AuctionListsDir)
    End Sub

    ''' <summary>
    ''' Makes sure at least one auction type exists.
    ''' </summary>
    Friend Sub SaveDefaultCharacteristicsList()
        If AuctionTypes.Count = 0 Then
            Dim DefaultChars As New ACharsList
            DefaultChars.ListName = "Other Auction"
            SaveCharacteristics(DefaultChars, False)
        End If
    End Sub

    ''' <summary>
    ''' The names of the auction types, one a characteristics file in CharsDir, in name order.
    ''' </summary>
    Friend Function AuctionTypes() As List(Of String)
        Dim Types As New List(Of String)
        If Directory.Exists(CharsDir) Then
            For Each FileName As String In Directory.GetFiles(CharsDir, "*" & cCharsExtension)
                Types.Add(Path.GetFileNameWithoutExtension(FileName))
            Next
        End If
        Types.Sort(StringComparer.OrdinalIgnoreCase)
        Return Types
    End Function

    Friend Function AuctionTypeAlreadyExist(ByVal AuctionType As String) As Boolean
        For Each TypeName As String In AuctionTypes()
            If String.Compare(TypeName, AuctionType, True) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Writes CharsDir &amp; ListName &amp; ".Characteristics"; an existing file is kept unless
    ''' Overwrite.
    ''' </summary>
    Friend Sub SaveCharacteristics(ByVal Chars As ACharsList, ByVal Overwrite As Boolean)
        Dim FileName As String = CharsDir & Chars.ListName & cCharsExtension
        If File.Exists(FileName) And Not Overwrite Then Exit Sub
        CharsToXml(Chars, "Characteristics").Save(FileName)
    End Sub

    Friend Function AuctionCharsFromAuctionType(ByVal AuctionType As String) As ACharsList
        Dim FileName As String = CharsDir & AuctionType & cCharsExtension
        If Not File.Exists(FileName) Then
            Dim NoChars As New ACharsList
            NoChars.ListName = AuctionType
            Return NoChars
        End If
        Return CharsFromXml(XElement.Load(FileName))
    End Function

    ''' <summary>
    ''' Writes the open list to its file; nothing when no list is open.
    ''' </summary>
    Friend Sub SaveAuctionList()
        If IsNothing(CurrentAuctionList) OrElse CurrentAuctionListDirAndFileName = "" Then Exit Sub
        Dim ListXml As New XElement("AuctionList", _
            New XAttribute("ListName", CurrentAuctionList.ListName), _
            New XAttribute("AuctionTitle", CurrentAuctionList.AuctionTitle), _
            New XAttribute("LotText", CurrentAuctionList.LotText), _
            New XAttribute("AuctionType", CurrentAuctionList.AuctionType))
        For Each Item As AuctionItem In CurrentAuctionList.AuctionItems
            Dim ItemXml As XElement = CharsToXml(Item.Chars, "Item")
            ItemXml.Add(New XAttribute("Lot", Item.Lot), _
                        New XAttribute("Description", Item.Description), _
                        New XAttribute("StartPrice", Item.StartPrice.ToString(Globalization.CultureInfo.InvariantCulture)))
            ListXml.Add(ItemXml)
        Next
        ListXml.Save(CurrentAuctionListDirAndFileName)
    End Sub

    ''' <summary>
    ''' Reads a list file written by SaveAuctionList.
    ''' </summary>
    Friend Function ReadAuctionList(ByVal DirAndFileName As String) As AuctionList
        Dim ListXml As XElement = XElement.Load(DirAndFileName)
        Dim ReadList As New AuctionList
        ReadList.ListName = CStr(ListXml.Attribute("ListName"))
        ReadList.AuctionTitle = CStr(ListXml.Attribute("AuctionTitle"))
        ReadList.LotText = CStr(ListXml.Attribute("LotText"))
        ReadList.AuctionType = CStr(ListXml.Attribute("AuctionType"))
        For Each ItemXml As XElement In ListXml.Elements("Item")
            Dim Item As New AuctionItem
            Item.Lot = CStr(ItemXml.Attribute("Lot"))
            Item.Description = CStr(ItemXml.Attribute("Description"))
            Item.StartPrice = Decimal.Parse(CStr(ItemXml.Attribute("StartPrice")), Globalization.CultureInfo.InvariantCulture)
            Item.Chars = CharsFromXml(ItemXml)
            ReadList.AuctionItems.Add(Item)
        Next
        Return ReadList
    End Function

    Private Function CharsToXml(ByVal Chars As ACharsList, ByVal ElementName As String) As XElement
        Dim CharsXml As New XElement(ElementName, New XAttribute("CharsListName", Chars.ListName))
        For Each Ch As AChar In Chars.CharsList
            CharsXml.Add(New XElement("Char", Ch.CharText))
        Next
        Return CharsXml
    End Function

    Private Function CharsFromXml(ByVal CharsXml As XElement) As ACharsList
        Dim Chars As New ACharsList
        Chars.ListName = CStr(CharsXml.Attribute("CharsListName"))
        For Each CharXml As XElement In CharsXml.Elements("Char")
            Dim Ch As New AChar
            Ch.CharText = CharXml.Value
            Chars.Add(Ch)
        Next
        Return Chars
    End Function

#End Region

End Module
End Namespace
