Imports System.IO.Compression
Imports Auction_Tote_Board
Imports GALRARIX.Import

''' <summary>
''' Tests for the auction-list side: a workbook is parsed through ParserExcel, and frmAuctionList is
''' driven to open and then close a saved list.
''' </summary>
Public Class AuctionListTests

    ''' <summary>
    ''' These are the columns asked of the parser. "Category" in the first workbook is not among
    ''' them, and the second workbook has no "Starting Price" column.
    ''' </summary>
    Private Shared ReadOnly FlexColumns As New List(Of String) From {"lotnum", "leaddesc", "Starting Price"}

    ''' <summary>
    ''' Writes a one-sheet .xlsx: strings as inline strings, numbers as numbers.
    ''' </summary>
    Private Shared Function MakeWorkbook(ParamArray Rows As Object()()) As String
        ' A new GUID in the name keeps each workbook apart in the shared temp folder. The caller
        ' deletes the file in its Finally block.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "AuctionFlex" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim Main As String = "http://schemas.openxmlformats.org/"
        Dim SheetData As New Text.StringBuilder
        For R As Integer = 0 To Rows.Length - 1
            SheetData.Append("<row r=""" & (R + 1) & """>")
            For C As Integer = 0 To Rows(R).Length - 1
                ' The column letter is 'A' plus the index, so this covers single letters A to Z
                ' only. For example, C = 2 in row index 1 gives "C2".
                Dim Ref As String = ChrW(AscW("A"c) + C) & (R + 1)
                ' Values go in without XML escaping, so test text must not hold characters such as
                ' & or <. Inline strings avoid the need for a shared-strings part.
                If TypeOf Rows(R)(C) Is String Then
                    SheetData.Append("<c r=""" & Ref & """ t=""inlineStr""><is><t>" & Rows(R)(C) & "</t></is></c>")
                Else
                    ' The invariant culture writes 12.5 as "12.5" on any machine. Nothing converts
                    ' to an empty string, so the blank row still gets an empty number cell.
                    SheetData.Append("<c r=""" & Ref & """><v>" & Convert.ToString(Rows(R)(C), Globalization.CultureInfo.InvariantCulture) & "</v></c>")
                End If
            Next
            SheetData.Append("</row>")
        Next
        ' This is the smallest package Excel opens: content types, the root relationship to the
        ' workbook, the workbook naming one sheet, that sheet's relationship and the sheet data.
        Dim Parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""" & Main & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/>" &
                "<Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & Main & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Main & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & Main & "spreadsheetml/2006/main"" xmlns:r=""" & Main & "officeDocument/2006/relationships""><sheets><sheet name=""Sheet1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & Main & "package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Main & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<worksheet xmlns=""" & Main & "spreadsheetml/2006/main""><sheetData>" & SheetData.ToString & "</sheetData></worksheet>"}}
        ' In Create mode only one entry stream may be open at a time. Each StreamWriter is
        ' therefore disposed before the next entry is made, and the archive is closed before the
        ' name is returned.
        Using Zip As ZipArchive = ZipFile.Open(FileName, ZipArchiveMode.Create)
            For Each Part In Parts
                Using Writer As New StreamWriter(Zip.CreateEntry(Part.Key).Open())
                    Writer.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & Part.Value)
                End Using
            Next
        End Using
        Return FileName
    End Function

    <Fact>
    Public Sub AuctionFlexWorkbookIsImportedThroughExcel()
        ' The third row is blank and the fourth gives lotnum as the number 13. This checks that
        ' empty rows are skipped and that numbers arrive as text.
        Dim FileName As String = MakeWorkbook({"lotnum", "Category", "leaddesc", "Starting Price"},
                                              {"12A", "Furniture", "Oak chair", 12.5},
                                              {"", "", "", Nothing},
                                              {13, "Lamps", "Brass lamp", 100})
        Try
            Dim Parser As New ParserExcel
            ' The test needs Excel on the machine; it fails here if ParserExcel reports Excel as
            ' absent.
            Assert.True(Parser.IsExcelInstalled)
            Parser.LoadRowsFromFile(FileName)
            Dim Rows = Parser.ParseByColumnNames(FlexColumns)

            ' The empty row is dropped; numbers come through as their text.
            Assert.Equal(2, Rows.Count)
            Assert.Equal("12A", Rows(0)("lotnum"))
            Assert.Equal("Oak chair", Rows(0)("leaddesc"))
            ' The text is parsed back to Decimal, so the check does not depend on how the number
            ' is printed.
            Assert.Equal(12.5D, Decimal.Parse(Rows(0)("Starting Price")))
            Assert.Equal("13", Rows(1)("lotnum"))
            Assert.Equal("Brass lamp", Rows(1)("leaddesc"))
        Finally
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub WorkbookMissingAColumnGivesEmptyTextForIt()
        ' "Starting Price" is missing from this sheet, yet the row is expected to hold it as empty
        ' text rather than lack the key.
        Dim FileName As String = MakeWorkbook({"lotnum", "leaddesc"}, {"1", "Clock"})
        Try
            Dim Parser As New ParserExcel
            Parser.LoadRowsFromFile(FileName)
            Dim Rows = Parser.ParseByColumnNames(FlexColumns)

            Assert.Single(Rows)
            Assert.Equal("Clock", Rows(0)("leaddesc"))
            Assert.Equal("", Rows(0)("Starting Price"))
        Finally
            File.Delete(FileName)
        End Try
    End Sub

    <Fact>
    Public Sub AuctionListFormOpensAndClosesAList()
        ' The directory keeps a trailing separator because file names are joined to it by plain
        ' concatenation, as in Dir & "Spring Sale.AuctionList".
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "AuctionLists" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Dir)
        ' AuctionListsDir and CharsDir are shared module state. They are saved here and restored
        ' in Finally so other tests see the original folders.
        Dim OldListsDir As String = AuctionListsDir, OldCharsDir As String = CharsDir
        AuctionListsDir = Dir
        CharsDir = Dir
        Try
            ' The characteristics list is named "Cattle" to match the list's AuctionType. Opening
            ' the list is then expected to load "Bred" into CurrentAuctionChars.
            Dim Chars As New ACharsList With {.ListName = "Cattle"}
            Chars.Add(New AChar With {.CharText = "Bred"})
            SaveCharacteristics(Chars, True)
            CurrentAuctionList = New AuctionList With {.ListName = "Spring Sale", .AuctionType = "Cattle"}
            CurrentAuctionListDirAndFileName = Dir & "Spring Sale.AuctionList"
            SaveAuctionList()
            ' The globals are cleared after saving so the form starts with no list open. That is
            ' why btnCloseList is expected to be disabled.
            CurrentAuctionList = Nothing
            CurrentAuctionListDirAndFileName = ""

            Using Form As New frmAuctionList
                Form.Show()
                Assert.False(Form.btnCloseList.Enabled)
                ' The list box is expected to show list names without the .AuctionList extension.
                Form.lstAuctionLists.SelectedItem = "Spring Sale"
                Form.btnOpen.PerformClick()
                Assert.Equal(DialogResult.OK, Form.DialogResult)
            End Using
            Assert.Equal(Dir & "Spring Sale.AuctionList", CurrentAuctionListDirAndFileName)
            Assert.Equal("Spring Sale", CurrentAuctionList.ListName)
            Assert.True(CurrentAuctionChars.CharsContainChar(New AChar With {.CharText = "Bred"}))

            ' A second form checks closing: both the file name and the current list must be
            ' cleared.
            Using Form As New frmAuctionList
                Form.Show()
                Form.btnCloseList.PerformClick()
                Assert.Equal(DialogResult.OK, Form.DialogResult)
            End Using
            Assert.Equal("", CurrentAuctionListDirAndFileName)
            Assert.Null(CurrentAuctionList)
        Finally
            ' The globals are reset even when an assertion fails, before the temp folder is
            ' deleted recursively.
            CurrentAuctionList = Nothing
            CurrentAuctionListDirAndFileName = ""
            AuctionListsDir = OldListsDir
            CharsDir = OldCharsDir
            Directory.Delete(Dir, True)
        End Try
    End Sub

End Class
