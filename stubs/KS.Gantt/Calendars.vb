' Stand-in for KS.Gantt.Calendars: the chart's calendars (working weekdays and holiday exceptions), used to shade
' non-working days and to count working-day delays.
Namespace KS.Gantt.Calendars

    Public Class WorkingHour
        Public Property StartHour As Double
        Public Property EndHour As Double
    End Class

    Public Class CalendarException
        Friend ReadOnly Dia As Date
        Friend ReadOnly Util As Boolean

        Public Sub New(day As Date, working As Boolean)
            Dia = day.Date
            Util = working
        End Sub
    End Class

    ' Monday to Friday are working days until the program says otherwise.
    Public Class Calendar
        Private ReadOnly _uteis() As Boolean = {False, True, True, True, True, True, False}
        Private ReadOnly _excecoes As New Dictionary(Of Date, Boolean)

        Public Property Description As String = ""

        Public Sub SetWorkingDay(day As DayOfWeek, working As Boolean)
            _uteis(day) = working
        End Sub

        ' A day with working hours is a working day.
        Public Sub AddWorkingHour(day As DayOfWeek, hour As WorkingHour)
            _uteis(day) = True
        End Sub

        Public Sub AddException(exception As CalendarException)
            _excecoes(exception.Dia) = exception.Util
        End Sub

        Friend Function DiaUtil(d As Date) As Boolean
            Dim util As Boolean
            If _excecoes.TryGetValue(d.Date, util) Then Return util
            Return _uteis(d.DayOfWeek)
        End Function
    End Class

    Public Class CalendarCollection
        Private ReadOnly _lista As New List(Of Calendar)

        Public Sub New()
            AddDefaultCalendar()
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Calendar
            Get
                Return _lista(index)
            End Get
        End Property

        Friend ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Sub Add(c As Calendar)
            _lista.Add(c)
        End Sub

        Public Sub AddDefaultCalendar()
            _lista.Add(New Calendar With {.Description = "Standard"})
        End Sub

        Public Sub Clear()
            _lista.Clear()
        End Sub
    End Class

End Namespace
