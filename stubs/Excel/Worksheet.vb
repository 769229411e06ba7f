' Stand-in for Microsoft.Office.Interop.Excel.Worksheet: one sheet of a ClosedXML workbook, plus the shapes and
' cell IDs that the .xlsx file does not keep.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlDirection
        xlUp = -4162
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly X As IXLWorksheet
        Friend ReadOnly Ids As New Dictionary(Of String, String)
        Public ReadOnly Property Shapes As New Shapes

        Friend Sub New(book As Workbook, x As IXLWorksheet)
            Me.Book = book
            Me.X = x
        End Sub

        Public Property Name As String
            Get
                Return X.Name
            End Get
            Set(value As String)
                X.Name = value
            End Set
        End Property

        ' Cells(row, column) gives the cell's Range; assigning to it sets the cell's value.
        Public Property Cells(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Return New Excel.Range(Me, X.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
            End Get
            Set(value As Object)
                DirectCast(Cells(RowIndex, ColumnIndex), Excel.Range).Value = value
            End Set
        End Property

        ' Range("A1"), Range("A2:N10000"), Range("$AB$1"); assigning to it sets the value of every cell.
        Public Property Range(Cell1 As String) As Object
            Get
                Return New Excel.Range(Me, X.Range(Cell1.Replace(" ", "")))
            End Get
            Set(value As Object)
                DirectCast(Range(Cell1), Excel.Range).Value = value
            End Set
        End Property

        Public ReadOnly Property Rows As Excel.Range
            Get
                Return New Excel.Range(Me, X.Range(1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber), True)
            End Get
        End Property

        Public Sub Activate()
            X.SetTabActive()
        End Sub

        ' Copies this sheet into the workbook of Before, in front of it ("Name (2)" when the name is taken).
        Public Sub Copy(Before As Object)
            Dim target = DirectCast(Before, Worksheet)
            Dim newName = X.Name, n = 1
            While target.Book.X.Worksheets.Contains(newName)
                n += 1
                newName = X.Name & " (" & n & ")"
            End While
            X.CopyTo(target.Book.X, newName, target.X.Position)
        End Sub

        Public Sub Delete()
            X.Delete()
        End Sub
    End Class

End Namespace
