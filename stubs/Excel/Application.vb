' Stand-in for the Excel host (Microsoft.Office.Interop.Excel Application, Workbooks, Workbook, Sheets, Window,
' WorksheetFunction): workbooks live in memory as ClosedXML workbooks, opened from and saved to real .xlsx files.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
    End Enum

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
        Public ReadOnly Property ActiveWindow As New Window
        Public ReadOnly Property WorksheetFunction As New WorksheetFunction
        Public ReadOnly Property PathSeparator As String = IO.Path.DirectorySeparatorChar.ToString()
        ''' <summary>
        ''' Calculation and the four flags below are only stored here; unlike Excel, setting them
        ''' changes no recalculation, redraw, event, alert or status-bar behaviour. Close, for one,
        ''' never prompts, whatever DisplayAlerts holds.
        ''' </summary>
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic
        Public Property ScreenUpdating As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property DisplayStatusBar As Boolean = True

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        ' Showing Excel hands the workbooks to the user: here each one that has a file is saved to it.
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    For Each wb In Workbooks.Items
                        If wb.File <> "" Then wb.X.Save()
                    Next
                End If
            End Set
        End Property

        ' Quitting ends Excel: its workbooks are dropped unsaved.
        Public Sub Quit()
            Workbooks.Items.Clear()
        End Sub

        Public Sub Calculate()
            For Each wb In Workbooks.Items
                wb.X.RecalculateAllFormulas()
            Next
        End Sub
    End Class

    Public Class Window
        Public Property Zoom As Object = 100
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>
        ''' Each call adds a new in-memory Workbook, even for a file that is already open, where
        ''' Excel would return or reopen the open workbook.
        ''' </summary>
        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook(_app, New XLWorkbook(Filename), Filename)
            Items.Add(wb)
            Return wb
        End Function

        Public Function Add() As Workbook
            Dim x As New XLWorkbook()
            x.Worksheets.Add("Sheet1")
            Dim wb As New Workbook(_app, x, "")
            Items.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly X As XLWorkbook
        Friend File As String
        Private ReadOnly _sheets As New Dictionary(Of IXLWorksheet, Worksheet)
        Private Shared _count As Integer

        Public ReadOnly Property Application As Application
        Public ReadOnly Property Worksheets As Sheets
        Public ReadOnly Property xlCalculationAutomatic As XlCalculation = XlCalculation.xlCalculationAutomatic
        Public ReadOnly Property xlCalculationManual As XlCalculation = XlCalculation.xlCalculationManual

        Friend Sub New(app As Application, x As XLWorkbook, file As String)
            Application = app
            Me.X = x
            Me.File = If(file = "", "", IO.Path.GetFullPath(file))
            Worksheets = New Sheets(Me)
            If file = "" Then _count += 1 : _name = "Book" & _count
        End Sub

        Private ReadOnly _name As String

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public ReadOnly Property ThisWorkbook As Workbook
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(File = "", _name, IO.Path.GetFileName(File))
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return If(File = "", "", IO.Path.GetDirectoryName(File))
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return If(File = "", _name, File)
            End Get
        End Property

        Public Property ScreenUpdating As Boolean
            Get
                Return Application.ScreenUpdating
            End Get
            Set(value As Boolean)
                Application.ScreenUpdating = value
            End Set
        End Property

        Public ReadOnly Property WorksheetFunction As WorksheetFunction
            Get
                Return Application.WorksheetFunction
            End Get
        End Property

        Public Function IsNull(Expression As Object) As Boolean
            Return Expression Is Nothing OrElse TypeOf Expression Is DBNull
        End Function

        Public Sub SaveAs(Filename As String)
            File = IO.Path.GetFullPath(Filename)
            X.SaveAs(File)
        End Sub

        ' Saves to the file it was opened from or last saved as.
        Public Sub Save()
            X.SaveAs(File)
        End Sub

        ' Closes without saving, as Excel does with its alerts off.
        Public Sub Close()
            Application.Workbooks.Items.Remove(Me)
            X.Dispose()
        End Sub

        Friend Function Wrap(ws As IXLWorksheet) As Worksheet
            If Not _sheets.ContainsKey(ws) Then _sheets(ws) = New Worksheet(Me, ws)
            Return _sheets(ws)
        End Function
    End Class

    ' Worksheets(name) or Worksheets(position, from 1).
    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _book As Workbook

        Friend Sub New(book As Workbook)
            _book = book
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return _book.Wrap(_book.X.Worksheet(CStr(Index)))
                Return _book.Wrap(_book.X.Worksheet(CInt(Index)))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _book.X.Worksheets.Select(Function(w) _book.Wrap(w)).ToList().GetEnumerator()
        End Function
    End Class

    Public Class WorksheetFunction
        ' WORKDAY: the date (as a serial number) that lies Days working days from StartDate, skipping weekends and Holidays.
        Public Function WorkDay(Arg1 As Object, Arg2 As Object, Optional Arg3 As Object = Nothing) As Double
            Dim d As Date = CDate(Arg1).Date
            Dim n As Integer = CInt(Fix(CDbl(Arg2)))
            Dim holidays As New HashSet(Of Date)
            If Arg3 IsNot Nothing Then
                ' Here the holidays argument must be a Range, and an array fails this cast, while
                ' Excel's WORKDAY also accepts an array of dates; only Date and number cells are
                ' counted as holidays.
                For Each c As Range In DirectCast(Arg3, Range)
                    Dim v = c.Value
                    If TypeOf v Is Date Then holidays.Add(CDate(v).Date)
                    If TypeOf v Is Double Then holidays.Add(Date.FromOADate(CDbl(v)).Date)
                Next
            End If
            While n <> 0
                d = d.AddDays(Math.Sign(n))
                If d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday AndAlso Not holidays.Contains(d) Then n -= Math.Sign(n)
            End While
            Return d.ToOADate()
        End Function
    End Class

End Namespace
