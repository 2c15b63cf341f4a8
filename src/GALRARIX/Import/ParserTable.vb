' Turns a table of string fields, whose first row is a header, into one dictionary per data row.
' LoadRows stores the rows and must be called before either parse method. ParseByColumnNames finds
' each requested name in the header row. ParseByColumnIndices keys each requested position by its
' decimal text instead. Both methods build a key-to-column-position mapping and hand it to
' ParseDataRows, which walks every row after the header. It fills missing cells with empty strings
' and drops rows whose mapped cells are all empty.
Option Strict On

Namespace GALRARIX.Import
Friend Class ParserTable
    ''' <summary>
    ''' Rows supplied by LoadRows. Row 0 is skipped as a header by both parse methods, even when
    ''' columns are chosen by index.
    ''' </summary>
    Private m_oRows As List(Of List(Of String))

    Public Sub LoadRows(ByVal Rows As List(Of List(Of String)))
        m_oRows = Rows
    End Sub

    Public Function ParseByColumnNames(ByVal ColumnNames As List(Of String)) As List(Of Dictionary(Of String, String))
        Return ParseTableDataByColumnNames(m_oRows, ColumnNames)
    End Function

    Public Function ParseByColumnIndices(ByVal ColumnIndices As List(Of Long)) As List(Of Dictionary(Of String, String))
        Return ParseTableDataByColumnIndices(m_oRows, ColumnIndices)
    End Function

    Private Function ParseTableDataByColumnNames(ByVal Rows As List(Of List(Of String)), ByVal ColumnNames As List(Of String)) As List(Of Dictionary(Of String, String))
        ' At least two rows are needed because row 0 is the header, so empty, header-only or
        ' unloaded input gives an empty list.
        If Rows IsNot Nothing AndAlso Rows.Count > 1 Then
            Dim oColumnMapping As Dictionary(Of String, Long) = CreateColumnMappingFromColumnNamesAndHeaderRow(ColumnNames, Rows(0))
            Return ParseDataRows(Rows, oColumnMapping)
        End If
        Return New List(Of Dictionary(Of String, String))
    End Function

    Private Shared Function ParseTableDataByColumnIndices(ByVal Rows As List(Of List(Of String)), ByVal ColumnIndices As List(Of Long)) As List(Of Dictionary(Of String, String))
        If Rows IsNot Nothing AndAlso Rows.Count > 1 Then
            Dim oColumnMapping As Dictionary(Of String, Long) = CreateColumnMappingFromColumnIndices(ColumnIndices)
            Return ParseDataRows(Rows, oColumnMapping)
        End If
        Return New List(Of Dictionary(Of String, String))
    End Function

    Private Shared Function CreateColumnMappingFromColumnNamesAndHeaderRow(ByVal ColumnNames As List(Of String), ByVal HeaderRow As List(Of String)) As Dictionary(Of String, Long)
        Dim oColumnMapping As New Dictionary(Of String, Long)
        For Each sColumnName As String In ColumnNames
            ' IndexOf does an exact, case-sensitive match and uses the first matching header cell.
            ' A name absent from the header maps to -1, which makes that key "" in every row.
            ' Repeated requested names collapse into one key.
            oColumnMapping.Item(sColumnName) = HeaderRow.IndexOf(sColumnName)
        Next sColumnName
        Return oColumnMapping
    End Function

    Private Shared Function CreateColumnMappingFromColumnIndices(ByVal ColumnIndices As List(Of Long)) As Dictionary(Of String, Long)
        Dim oColumnMapping As New Dictionary(Of String, Long)
        For Each nColumnIndex As Long In ColumnIndices
            ' The key is the index as text, so index 3 becomes key "3". Repeated indices collapse
            ' into one key.
            oColumnMapping.Item(CStr(nColumnIndex)) = nColumnIndex
        Next nColumnIndex
        Return oColumnMapping
    End Function

    Private Shared Function ParseDataRows(ByVal Rows As List(Of List(Of String)), ByVal ColumnMapping As Dictionary(Of String, Long)) As List(Of Dictionary(Of String, String))
        Dim oDataRows As New List(Of Dictionary(Of String, String))
        Dim nRow As Long
        ' Starts at 1 so the header row is never returned as data.
        For nRow = 1 To Rows.Count - 1
            Dim oFields As List(Of String) = Rows(CInt(nRow))
            Dim oField As New Dictionary(Of String, String)
            Dim bHasNonEmptyValue As Boolean = False
            For Each oItem As KeyValuePair(Of String, Long) In ColumnMapping
                Dim sValue As String
                ' A position of -1 or one past the end of a short row yields "". For example,
                ' mapping {"Name": 2} against a row of two fields gives Name = "".
                If oItem.Value >= 0 AndAlso oItem.Value < oFields.Count Then
                    sValue = oFields(CInt(oItem.Value))
                    If sValue <> "" Then
                        bHasNonEmptyValue = True
                    End If
                Else
                    sValue = ""
                End If
                oField(oItem.Key) = sValue
            Next oItem
            ' A row is kept only if at least one mapped cell is non-empty, so blank or fully empty
            ' lines vanish from the result.
            If bHasNonEmptyValue Then
                oDataRows.Add(oField)
            End If
        Next nRow
        Return oDataRows
    End Function

End Class
End Namespace
