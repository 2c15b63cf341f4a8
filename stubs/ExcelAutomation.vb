' Stands for Microsoft Excel, the host program that Excel automation drives: the objects that
' CreateObject("Excel.Application") hands back (Application, Workbooks, Workbook, Sheets,
' Worksheet, Range). Excel is not installed here, so this plain stand-in opens a workbook and
' hands the reading of it to the ExcelDataReader package. Only the members the program calls.
Option Strict On

Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' The automation object that CreateObject("Excel.Application") finds by its ProgId.
    ''' </summary>
    <ProgId("Excel.Application")> _
    Public Class Application
        Private ReadOnly m_oWorkbooks As New Workbooks

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return m_oWorkbooks
            End Get
        End Property

        ''' <summary>
        ''' Closes every workbook still open, without saving.
        ''' </summary>
        Public Sub Quit()
            m_oWorkbooks.CloseAll()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_oOpen As New List(Of Workbook)

        Public ReadOnly Property Count() As Integer
            Get
                Return m_oOpen.Count
            End Get
        End Property

        ''' <summary>
        ''' Reads every worksheet of the workbook into memory (the file is not held open).
        ''' </summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim oBook As New Workbook(Me)
            Using oStream As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using oReader As Global.ExcelDataReader.IExcelDataReader = Global.ExcelDataReader.ExcelReaderFactory.CreateReader(oStream)
                    Do
                        Dim oSheet As New Worksheet(oReader.Name)
                        While oReader.Read()
                            Dim aCells(oReader.FieldCount - 1) As Object
                            For nCol As Integer = 0 To oReader.FieldCount - 1
                                aCells(nCol) = oReader.GetValue(nCol)
                            Next
                            oSheet.Rows.Add(aCells)
                        End While
                        oBook.Worksheets.Add(oSheet)
                    Loop While oReader.NextResult()
                End Using
            End Using
            m_oOpen.Add(oBook)
            Return oBook
        End Function

        Friend Sub Remove(ByVal Book As Workbook)
            m_oOpen.Remove(Book)
        End Sub

        Friend Sub CloseAll()
            m_oOpen.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly m_oOwner As Workbooks
        Private ReadOnly m_oWorksheets As New Sheets

        Friend Sub New(ByVal Owner As Workbooks)
            m_oOwner = Owner
        End Sub

        Public ReadOnly Property Worksheets() As Sheets
            Get
                Return m_oWorksheets
            End Get
        End Property

        ''' <summary>
        ''' The stand-in only reads, so there is never anything to save.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            m_oOwner.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly m_oSheets As New List(Of Worksheet)

        Public ReadOnly Property Count() As Integer
            Get
                Return m_oSheets.Count
            End Get
        End Property

        ''' <summary>
        ''' A sheet by its 1-based position or by its name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return m_oSheets.Find(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                End If
                Return m_oSheets(Convert.ToInt32(Index) - 1)
            End Get
        End Property

        Friend Sub Add(ByVal Sheet As Worksheet)
            m_oSheets.Add(Sheet)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_sName As String
        Friend ReadOnly Rows As New List(Of Object())

        Friend Sub New(ByVal Name As String)
            m_sName = Name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_sName
            End Get
        End Property

        ''' <summary>
        ''' The rows the sheet holds, as wide as its widest row.
        ''' </summary>
        Public ReadOnly Property UsedRange() As Range
            Get
                Dim nColumns As Integer = 1
                For Each aCells As Object() In Rows
                    nColumns = Math.Max(nColumns, aCells.Length)
                Next
                Return New Range(Rows, Math.Max(Rows.Count, 1), nColumns)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly m_oRows As List(Of Object())
        Private ReadOnly m_nRows As Integer
        Private ReadOnly m_nColumns As Integer

        Friend Sub New(ByVal Rows As List(Of Object()), ByVal RowCount As Integer, ByVal ColumnCount As Integer)
            m_oRows = Rows
            m_nRows = RowCount
            m_nColumns = ColumnCount
        End Sub

        ''' <summary>
        ''' As in Excel: one cell gives its value, more give a 2-D array with lower bounds of 1,
        ''' empty cells being Nothing.
        ''' </summary>
        Public ReadOnly Property Value() As Object
            Get
                Dim aValues As Array = Array.CreateInstance(GetType(Object), New Integer() {m_nRows, m_nColumns}, New Integer() {1, 1})
                For nRow As Integer = 0 To m_oRows.Count - 1
                    For nCol As Integer = 0 To m_oRows(nRow).Length - 1
                        aValues.SetValue(m_oRows(nRow)(nCol), nRow + 1, nCol + 1)
                    Next
                Next
                If m_nRows = 1 AndAlso m_nColumns = 1 Then Return aValues.GetValue(1, 1)
                Return aValues
            End Get
        End Property
    End Class

End Namespace
