' Stand-in for ADODB over the Excel ODBC/OLE DB driver: a Connection names a workbook file, a Recordset runs
' "Select <* | columns> From [Sheet$] [Where ...] [Order By ...]" on one of its sheets (first used row = field names).
Namespace ADODB

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend Book As Microsoft.Office.Interop.Excel.Workbook

        ' "Driver={Microsoft Excel Driver (...)};DBQ=<file>" or "Provider=...;Data Source=<file>;Extended Properties=..."
        Public Property ConnectionString As String

        Public ReadOnly Property State As Integer
            Get
                Return If(Book Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ' Reads the workbook as its file holds it now.
        Public Sub Open()
            Dim m = Regex.Match(ConnectionString, "(?:DBQ|Data Source)\s*=\s*(?:""([^""]*)""|([^;]*))", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("ConnectionString names no workbook (DBQ= or Data Source=)")
            Book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Trim(m.Groups(1).Value & m.Groups(2).Value))
        End Sub

        Public Sub Close()
            Book.Close()
            Book = Nothing
        End Sub
    End Class

    Public Class Recordset
        Private _view As DataView
        Private _pos As Integer

        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

        Public ReadOnly Property State As Integer
            Get
                Return If(_view Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ' The row count with a client cursor; -1 with a server cursor, as ADO gives.
        Public ReadOnly Property RecordCount As Integer
            Get
                Return If(CursorLocation = CursorLocationEnum.adUseClient, _view.Count, -1)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return _pos >= _view.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(_view(_pos))
            End Get
        End Property

        ''' <summary>
        ''' CursorType and LockType are ignored here, unlike ADO, where they choose the kind of
        ''' cursor and locking. Source must also be SQL text and ActiveConnection a Connection,
        ''' where ADO also takes a Command object or a connection string.
        ''' </summary>
        Public Sub Open(Source As Object, ActiveConnection As Connection, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
            Dim m = Regex.Match(CStr(Source), "^\s*Select\s+(?<d>Distinct\s+)?(?<cols>.+?)\s+From\s+\[(?<sheet>[^\]]+)\$\]\s*(?:Where\s+(?<where>.+?))?\s*(?:Order\s+By\s+(?<order>.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Throw New ArgumentException("Unsupported statement: " & CStr(Source))
            Dim table = ReadSheet(ActiveConnection.Book.Worksheets(m.Groups("sheet").Value))
            _view = New DataView(table, m.Groups("where").Value, m.Groups("order").Value, DataViewRowState.CurrentRows)
            Dim cols = m.Groups("cols").Value.Trim()
            If cols <> "*" OrElse m.Groups("d").Success Then
                Dim names = If(cols = "*", table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray(), cols.Split(","c).Select(Function(c) c.Trim().Trim("["c, "]"c)).ToArray())
                _view = New DataView(_view.ToTable(m.Groups("d").Success, names))
            End If
            _pos = 0
        End Sub

        ' The sheet's used rows below the first used one (its field names); a column whose filled cells are all numbers (or all dates) is numeric
        ' (a date column), any other is text, as the Excel driver types them.
        Private Shared Function ReadSheet(ws As Microsoft.Office.Interop.Excel.Worksheet) As DataTable
            Dim table As New DataTable(ws.Name)
            Dim firstRow = If(ws.X.FirstRowUsed()?.RowNumber(), 1), lastRow = If(ws.X.LastRowUsed()?.RowNumber(), 0), lastCol = If(ws.X.LastColumnUsed()?.ColumnNumber(), 0)
            Dim values(lastRow, lastCol) As Object
            For r = 1 To lastRow
                For c = 1 To lastCol
                    values(r, c) = ws.Cells(r, c).Value
                Next
            Next
            For c = 1 To lastCol
                Dim col = c
                Dim filled = Enumerable.Range(firstRow + 1, Math.Max(lastRow - firstRow, 0)).Select(Function(r) values(r, col)).Where(Function(v) v IsNot Nothing).ToList()
                Dim type = If(filled.Count > 0 AndAlso filled.All(Function(v) TypeOf v Is Double), GetType(Double),
                           If(filled.Count > 0 AndAlso filled.All(Function(v) TypeOf v Is Date), GetType(Date), GetType(String)))
                table.Columns.Add(If(values(firstRow, c) Is Nothing, "F" & c, CStr(values(firstRow, c))), type)
            Next
            For r = firstRow + 1 To lastRow
                Dim row = table.NewRow()
                For c = 1 To lastCol
                    If values(r, c) IsNot Nothing Then row(c - 1) = If(table.Columns(c - 1).DataType Is GetType(String), CStr(values(r, c)), values(r, c))
                Next
                table.Rows.Add(row)
            Next
            Return table
        End Function

        Public Sub MoveNext()
            ' Moving past the end only raises the position here, unlike ADO, which raises an error
            ' when MoveNext is called while EOF is already true.
            _pos += 1
        End Sub

        Public Sub Close()
            _view = Nothing
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly _row As DataRowView

        Friend Sub New(row As DataRowView)
            _row = row
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                ' Any index is read as a column name, so Fields(0) looks for a column named "0",
                ' unlike ADO, which takes a number as the field's ordinal position.
                Return New Field(_row(CStr(Index)))
            End Get
        End Property
    End Class

    Public Class Field
        ' DBNull for an empty cell.
        Public ReadOnly Property Value As Object

        Friend Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

End Namespace
