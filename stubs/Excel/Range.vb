' Stand-in for Microsoft.Office.Interop.Excel.Range, Interior and Font: a rectangle of cells of a ClosedXML sheet.
' Its value can be read through conversions (IConvertible) as Excel's default member allows.
Namespace Microsoft.Office.Interop.Excel

    Public Class Range
        Implements IEnumerable, IConvertible
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly X As IXLRange
        Private ReadOnly _rows As Boolean

        Public Property Name As Object

        Friend Sub New(sheet As Worksheet, x As IXLRange, Optional rows As Boolean = False)
            Me.Sheet = sheet
            Me.X = x
            _rows = rows
        End Sub

        Private ReadOnly Property R1 As Integer
            Get
                Return X.RangeAddress.FirstAddress.RowNumber
            End Get
        End Property

        Private ReadOnly Property C1 As Integer
            Get
                Return X.RangeAddress.FirstAddress.ColumnNumber
            End Get
        End Property

        ' One cell: its value (Nothing when empty). Several: a 1-based (rows, columns) array of values.
        Public Property Value As Object
            Get
                If X.RowCount() = 1 AndAlso X.ColumnCount() = 1 Then Return Read(X.FirstCell())
                Dim a = Array.CreateInstance(GetType(Object), {X.RowCount(), X.ColumnCount()}, {1, 1})
                For r = 1 To X.RowCount()
                    For c = 1 To X.ColumnCount()
                        a.SetValue(Read(X.Cell(r, c)), r, c)
                    Next
                Next
                Return a
            End Get
            Set(value As Object)
                If TypeOf value Is Range Then value = DirectCast(value, Range).Value
                If value Is Nothing OrElse TypeOf value Is DBNull OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                    X.Clear(XLClearOptions.Contents)
                    Return
                End If
                ' The same converted value goes into every cell, so an array is not spread over
                ' the cells as Excel does when a 2-D array is assigned to a multi-cell range.
                For r = 1 To X.RowCount()
                    For c = 1 To X.ColumnCount()
                        X.Cell(r, c).Value = XLCellValue.FromObject(value)
                    Next
                Next
            End Set
        End Property

        Private Shared Function Read(cell As IXLCell) As Object
            Dim v As XLCellValue
            Try
                v = cell.Value
            Catch ex As Exception ' a formula ClosedXML cannot evaluate keeps the value Excel last saved
                v = cell.CachedValue
            End Try
            Select Case v.Type
                Case XLDataType.Blank : Return Nothing
                Case XLDataType.Boolean : Return v.GetBoolean()
                Case XLDataType.Number : Return v.GetNumber()
                Case XLDataType.Text : Return v.GetText()
                Case XLDataType.DateTime : Return v.GetDateTime()
                Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                ' Error values come back here as their text, while through Excel interop an error
                ' cell reads as an Integer error code.
                Case Else : Return v.ToString()
            End Select
        End Function

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public Property ID As String
            Get
                Dim v As String = Nothing
                Sheet.Ids.TryGetValue(Address, v)
                Return v
            End Get
            Set(value As String)
                Sheet.Ids(Address) = value
            End Set
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return R1
            End Get
        End Property

        ' The number of cells; on Rows, the number of rows.
        Public ReadOnly Property Count As Integer
            Get
                Return If(_rows, X.RowCount(), X.RowCount() * X.ColumnCount())
            End Get
        End Property

        Public ReadOnly Property Address As String
            Get
                If X.RowCount() = 1 AndAlso X.ColumnCount() = 1 Then Return X.FirstCell().Address.ToStringFixed()
                Return X.RangeAddress.ToStringFixed()
            End Get
        End Property

        Public ReadOnly Property Columns(Index As Integer) As Range
            Get
                Return New Range(Sheet, X.Column(Index).AsRange())
            End Get
        End Property

        Public Function Offset(RowOffset As Integer, ColumnOffset As Object) As Range
            Dim a = X.RangeAddress
            Return New Range(Sheet, Sheet.X.Range(R1 + RowOffset, C1 + CInt(ColumnOffset), a.LastAddress.RowNumber + RowOffset, a.LastAddress.ColumnNumber + CInt(ColumnOffset)))
        End Function

        ' Ctrl+Up: to the top of the filled block, or up to the next filled cell (row 1 when there is none).
        Public Function [End](Direction As XlDirection) As Range
            ' Direction is ignored and every call searches upward, while Excel moves in whichever
            ' direction it is given.
            Dim r = R1
            If Not X.FirstCell().IsEmpty() AndAlso r > 1 AndAlso Not Sheet.X.Cell(r - 1, C1).IsEmpty() Then
                While r > 1 AndAlso Not Sheet.X.Cell(r - 1, C1).IsEmpty()
                    r -= 1
                End While
            ElseIf r > 1 Then
                Dim last = Sheet.X.Range(1, C1, r - 1, C1).LastCellUsed()
                r = If(last Is Nothing, 1, last.Address.RowNumber)
            End If
            Return New Range(Sheet, Sheet.X.Cell(r, C1).AsRange())
        End Function

        ' Position and size in points, from the sheet's row heights and column widths.
        Public ReadOnly Property Top As Double
            Get
                Return Enumerable.Range(1, R1 - 1).Sum(Function(i) Sheet.X.Row(i).Height)
            End Get
        End Property

        Public ReadOnly Property Left As Double
            Get
                ' Column widths are in characters, turned into pixels as width × 7 + 5 and then
                ' into points at 0.75 per pixel; for example the default width 8.43 gives (59.01 +
                ' 5) × 0.75 ≈ 48 points. Excel measures with the workbook's own font, so workbooks
                ' with other default fonts can differ.
                Return Enumerable.Range(1, C1 - 1).Sum(Function(i) (Sheet.X.Column(i).Width * 7 + 5) * 0.75)
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return Enumerable.Range(R1, X.RowCount()).Sum(Function(i) Sheet.X.Row(i).Height)
            End Get
        End Property

        ' For Each gives the cells, row by row.
        Public Iterator Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            For r = 1 To X.RowCount()
                For c = 1 To X.ColumnCount()
                    Yield New Range(Sheet, X.Cell(r, c).AsRange())
                Next
            Next
        End Function

        ' Comparing the range compares its value.
        Public Shared Operator =(a As Range, b As Object) As Object
            Return a.Value = b
        End Operator
        Public Shared Operator <>(a As Range, b As Object) As Object
            Return Not (a.Value = b)
        End Operator
        Public Shared Operator =(a As Object, b As Range) As Object
            Return a = b.Value
        End Operator
        Public Shared Operator <>(a As Object, b As Range) As Object
            Return Not (a = b.Value)
        End Operator

        Private Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Private Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Convert.ToBoolean(Value, p)
        End Function
        Private Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Convert.ToByte(Value, p)
        End Function
        Private Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Convert.ToChar(Value, p)
        End Function
        Private Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Convert.ToDateTime(Value, p)
        End Function
        Private Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Convert.ToDecimal(Value, p)
        End Function
        Private Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Convert.ToDouble(Value, p)
        End Function
        Private Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Convert.ToInt16(Value, p)
        End Function
        Private Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Convert.ToInt32(Value, p)
        End Function
        Private Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Convert.ToInt64(Value, p)
        End Function
        Private Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Convert.ToSByte(Value, p)
        End Function
        Private Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Convert.ToSingle(Value, p)
        End Function
        Private Function ToStringP(p As IFormatProvider) As String Implements IConvertible.ToString
            Return Convert.ToString(Value, p)
        End Function
        Private Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Convert.ChangeType(Value, t, p)
        End Function
        Private Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Convert.ToUInt16(Value, p)
        End Function
        Private Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Convert.ToUInt32(Value, p)
        End Function
        Private Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Convert.ToUInt64(Value, p)
        End Function
    End Class

    ' Colours are Excel's: a number B*65536 + G*256 + R.
    Public Class Interior
        Private ReadOnly _r As Range

        Friend Sub New(r As Range)
            _r = r
        End Sub

        Public Property Color As Object
            Get
                ' Only the first cell is read, while for a range with mixed fills Excel returns
                ' Null instead.
                Dim f = _r.X.FirstCell().Style.Fill
                Return If(f.PatternType = XLFillPatternValues.None, 16777215.0, ToBgr(_r.Sheet.Book.X, f.BackgroundColor))
            End Get
            Set(value As Object)
                _r.X.Style.Fill.BackgroundColor = FromBgr(value)
            End Set
        End Property

        ' -4142 (xlColorIndexNone) without a fill, else the nearest of the 56 palette colours. Setting 0 or -4142 clears the fill.
        Public Property ColorIndex As Object
            Get
                If _r.X.FirstCell().Style.Fill.PatternType = XLFillPatternValues.None Then Return -4142
                Dim c = Drawing.ColorTranslator.FromOle(CInt(Color))
                Return Enumerable.Range(1, 56).OrderBy(Function(i) Distance(XLColor.IndexedColors(i + 7).Color, c)).First()
            End Get
            Set(value As Object)
                If CInt(value) <= 0 Then
                    For Each cell In _r.X.CellsUsed(XLCellsUsedOptions.All)
                        cell.Style.Fill.PatternType = XLFillPatternValues.None
                    Next
                Else
                    _r.X.Style.Fill.BackgroundColor = XLColor.IndexedColors(CInt(value) + 7)
                End If
            End Set
        End Property

        Private Shared Function Distance(a As Drawing.Color, b As Drawing.Color) As Integer
            Return (CInt(a.R) - b.R) ^ 2 + (CInt(a.G) - b.G) ^ 2 + (CInt(a.B) - b.B) ^ 2
        End Function

        Friend Shared Function FromBgr(value As Object) As XLColor
            Dim n = CLng(value) And &HFFFFFF
            Return XLColor.FromArgb(CInt(n And 255), CInt((n >> 8) And 255), CInt(n >> 16))
        End Function

        Friend Shared Function ToBgr(book As XLWorkbook, c As XLColor) As Double
            Dim rgb As Drawing.Color
            If c.ColorType = XLColorType.Theme Then
                ' The theme colour's tint is not applied, so a tinted theme colour reads as its
                ' base colour; Excel reports the tinted colour.
                rgb = book.Theme.ResolveThemeColor(c.ThemeColor).Color
            ElseIf c.ColorType = XLColorType.Indexed AndAlso c.Indexed >= 64 Then
                Return 0 ' automatic (system) colour: black
            Else
                rgb = c.Color
            End If
            Return Drawing.ColorTranslator.ToOle(Drawing.Color.FromArgb(rgb.R, rgb.G, rgb.B))
        End Function
    End Class

    ' The font of a range, or of a shape's text (then it only holds its colour).
    Public Class Font
        Private ReadOnly _r As Range
        Private _color As Object = 0.0

        Friend Sub New(r As Range)
            _r = r
        End Sub

        Public Property Color As Object
            Get
                If _r Is Nothing Then Return _color
                Return Interior.ToBgr(_r.Sheet.Book.X, _r.X.FirstCell().Style.Font.FontColor)
            End Get
            Set(value As Object)
                If _r Is Nothing Then _color = value Else _r.X.Style.Font.FontColor = Interior.FromBgr(value)
            End Set
        End Property
    End Class

End Namespace
