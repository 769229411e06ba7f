' Stand-in for Telerik UI for WinForms (RadChartView, Telerik.Charting): a control that paints its
' categorical series (bars, lines, step lines) from their data points or their DataTable, with a
' category axis, a value axis, grid lines, labels, title and legend.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports Telerik.Charting

Namespace Telerik.WinControls.UI

    Public Class RadChartView
        Inherits RadControl

        Private _dataSource As Object
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(27, 157, 222), Color.FromArgb(142, 196, 65), Color.FromArgb(255, 135, 0), Color.FromArgb(186, 32, 47), Color.FromArgb(102, 80, 170)}

        Public Sub New()
            Axes = New AxisCollection()
            Series = New ChartSeriesCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Property AreaDesign As CartesianArea = New CartesianArea()
        Public Property ShowLegend As Boolean
        ''' <summary>
        ''' ShowPanZoom, ShowToolTip and ShowTrackBall are stored and never read in this stub; in
        ''' Telerik they turn on the pan-and-zoom, tooltip and trackball behaviours of the chart.
        ''' </summary>
        Public Property ShowPanZoom As Boolean
        Public Property ShowTitle As Boolean
        Public Property ShowToolTip As Boolean
        Public Property ShowTrackBall As Boolean
        Public Property Title As String
        Public ReadOnly Property Axes As AxisCollection
        Public ReadOnly Property Series As ChartSeriesCollection

        ' The table series read when they have no DataSource of their own.
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        Public Function GetArea(Of T As Class)() As T
            Return TryCast(AreaDesign, T)
        End Function

        Public Sub PrintPreview()
            RadGridView.ShowPrintPreview(Me, Sub(s, e)
                                                 Dim r = e.MarginBounds
                                                 Dim h = Math.Min(r.Height, CInt(r.Width * Math.Max(1, Height) / Math.Max(1, Width)))
                                                 Draw(e.Graphics, New Rectangle(r.Left, r.Top, r.Width, h))
                                             End Sub)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Private Shared Function AxisText(axis As Axis, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If axis IsNot Nothing AndAlso Not String.IsNullOrEmpty(axis.LabelFormat) Then
                Try
                    Return String.Format(axis.LabelFormat, value)
                Catch ex As FormatException
                End Try
            End If
            Return If(TypeOf value Is Date, CDate(value).ToShortDateString(), value.ToString())
        End Function

        ' A tick step of 1, 2 or 5 times a power of ten giving about six ticks.
        Private Shared Function NiceStep(range As Double) As Double
            If range <= 0 Then Return 1
            Dim raw = range / 6
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            For Each m In {1, 2, 5, 10}
                If raw <= m * p Then Return m * p
            Next
            Return 10 * p
        End Function

        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.FillRectangle(Brushes.White, bounds)
            Dim area = bounds
            area.Inflate(-10, -10)
            Using titleFont As New Font(Font.FontFamily, Font.Size + 3, FontStyle.Bold)
                If ShowTitle AndAlso Not String.IsNullOrEmpty(Title) Then
                    Dim sz = g.MeasureString(Title, titleFont)
                    g.DrawString(Title, titleFont, Brushes.Black, area.Left + (area.Width - sz.Width) / 2, area.Top)
                    area = Rectangle.FromLTRB(area.Left, area.Top + CInt(sz.Height) + 6, area.Right, area.Bottom)
                End If
            End Using

            ' Points of each series, and the categories in order of first appearance (sorted when dates).
            Dim data = Series.Select(Function(s) s.Points(_dataSource)).ToList()
            Dim cats As New List(Of Object)
            For Each pts In data
                For Each p In pts
                    If Not cats.Any(Function(c) Object.Equals(c, p.Category)) Then cats.Add(p.Category)
                Next
            Next
            If cats.Count > 0 AndAlso cats.All(Function(c) TypeOf c Is Date) Then cats = cats.OrderBy(Function(c) CDate(c)).ToList()
            ' One horizontal and one vertical axis, the first found, serve every series in this
            ' stub, whereas Telerik lets each series be plotted against its own horizontal and
            ' vertical axes.
            Dim hAxis = If(Series.Select(Function(s) s.HorizontalAxis).FirstOrDefault(Function(a) a IsNot Nothing), Axes.FirstOrDefault(Function(a) Not TypeOf a Is LinearAxis))
            Dim vAxis = If(Series.Select(Function(s) s.VerticalAxis).FirstOrDefault(Function(a) a IsNot Nothing), Axes.OfType(Of LinearAxis)().FirstOrDefault())

            ' Legend on the right.
            If ShowLegend AndAlso Series.Count > 0 Then
                Dim names = Series.Select(Function(s, i) If(s.LegendTitle, "Série " & (i + 1))).ToList()
                Dim w = CInt(names.Max(Function(n) g.MeasureString(n, Font).Width)) + 24
                For i = 0 To names.Count - 1
                    Dim y = area.Top + i * (Font.Height + 4)
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillRectangle(b, area.Right - w, y + 2, 12, Font.Height - 4)
                    End Using
                    g.DrawString(names(i), Font, Brushes.Black, area.Right - w + 16, y)
                Next
                area = Rectangle.FromLTRB(area.Left, area.Top, area.Right - w - 10, area.Bottom)
            End If

            ' Value range and ticks.
            Dim values = data.SelectMany(Function(d) d.Select(Function(p) p.Value)).ToList()
            Dim vMin = Math.Min(0, If(values.Count = 0, 0, values.Min()))
            Dim vMax = Math.Max(If(values.Count = 0, 1, values.Max()), vMin + 1)
            Dim stepV = If(TypeOf vAxis Is LinearAxis AndAlso CType(vAxis, LinearAxis).MajorStep > 0, CType(vAxis, LinearAxis).MajorStep, NiceStep(vMax - vMin))
            If (vMax - vMin) / stepV > 50 Then stepV = NiceStep(vMax - vMin)
            vMin = Math.Floor(vMin / stepV) * stepV
            vMax = Math.Ceiling(vMax / stepV) * stepV
            Dim ticks As New List(Of Double)
            Dim t = vMin
            While t <= vMax + stepV / 1000
                ticks.Add(t)
                t += stepV
            End While

            ' Margins for the value labels, the category labels and the axis titles.
            Dim vLabels = ticks.Select(Function(v) AxisText(vAxis, Math.Round(v, 6))).ToList()
            Dim left = CInt(vLabels.Max(Function(s) g.MeasureString(s, Font).Width)) + 8
            If vAxis IsNot Nothing AndAlso Not String.IsNullOrEmpty(vAxis.Title) Then left += Font.Height + 4
            Dim cLabels = cats.Select(Function(c) AxisText(hAxis, c)).ToList()
            Dim rotate = hAxis IsNot Nothing AndAlso hAxis.LabelFitMode = AxisLabelFitMode.Rotate
            Dim angle = If(hAxis Is Nothing, 0, hAxis.LabelRotationAngle)
            Dim maxLabel = If(cLabels.Count = 0, 0, cLabels.Max(Function(s) g.MeasureString(s, Font).Width))
            Dim bottom = Font.Height + 8
            If rotate Then bottom = CInt(Math.Min(area.Height * 0.4, Math.Abs(Math.Sin(angle * Math.PI / 180)) * maxLabel + Font.Height + 8))
            If hAxis IsNot Nothing AndAlso Not String.IsNullOrEmpty(hAxis.Title) Then bottom += Font.Height + 4
            Dim plot = Rectangle.FromLTRB(area.Left + left, area.Top + Font.Height, area.Right - 10, area.Bottom - bottom)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - vMin) / (vMax - vMin) * plot.Height)

            ' Grid lines and value labels.
            For i = 0 To ticks.Count - 1
                Dim y = yOf(ticks(i))
                If AreaDesign IsNot Nothing AndAlso AreaDesign.ShowGrid Then g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                Dim sz = g.MeasureString(vLabels(i), Font)
                g.DrawString(vLabels(i), Font, Brushes.DimGray, plot.Left - sz.Width - 4, y - sz.Height / 2)
            Next
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Gray, plot.Left, yOf(0), plot.Right, yOf(0))
            If vAxis IsNot Nothing AndAlso Not String.IsNullOrEmpty(vAxis.Title) Then
                Dim state = g.Save()
                g.TranslateTransform(area.Left, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                Dim sz = g.MeasureString(vAxis.Title, Font)
                g.DrawString(vAxis.Title, Font, Brushes.Black, -sz.Width / 2, 0)
                g.Restore(state)
            End If

            ' Category labels.
            Dim band = CSng(plot.Width / Math.Max(1, cats.Count))
            For i = 0 To cats.Count - 1
                Dim x = CSng(plot.Left + band * (i + 0.5F))
                Dim sz = g.MeasureString(cLabels(i), Font)
                If rotate Then
                    Dim state = g.Save()
                    g.TranslateTransform(x, plot.Bottom + 4)
                    g.RotateTransform(CSng(angle))
                    g.DrawString(cLabels(i), Font, Brushes.DimGray, -sz.Width, -sz.Height / 2)
                    g.Restore(state)
                Else
                    g.DrawString(cLabels(i), Font, Brushes.DimGray, New RectangleF(x - band / 2, plot.Bottom + 4, band, sz.Height * 2), New StringFormat() With {.Alignment = StringAlignment.Center})
                End If
                If AreaDesign IsNot Nothing AndAlso AreaDesign.ShowGrid AndAlso AreaDesign.GridDesign.DrawVerticalStripes Then g.DrawLine(Pens.Gainsboro, x, plot.Top, x, plot.Bottom)
            Next
            If hAxis IsNot Nothing AndAlso Not String.IsNullOrEmpty(hAxis.Title) Then
                Dim sz = g.MeasureString(hAxis.Title, Font)
                g.DrawString(hAxis.Title, Font, Brushes.Black, plot.Left + (plot.Width - sz.Width) / 2, area.Bottom - sz.Height)
            End If

            ' The series: bars side by side in each category, lines and step lines through the centres.
            Dim bars = Series.OfType(Of BarSeries)().ToList()
            For si = 0 To Series.Count - 1
                Dim s = Series(si)
                Dim col = Palette(si Mod Palette.Length)
                Dim pts = data(si).Select(Function(p) New With {.P = p, .X = CSng(plot.Left + band * (cats.FindIndex(Function(c) Object.Equals(c, p.Category)) + 0.5F)), .Y = yOf(p.Value)}).OrderBy(Function(q) q.X).ToList()
                Using brush As New SolidBrush(col), pen As New Pen(col, 2)
                    If TypeOf s Is BarSeries Then
                        Dim bw = band * 0.7F / bars.Count
                        Dim off = -band * 0.35F + bw * bars.IndexOf(CType(s, BarSeries))
                        For Each q In pts
                            Dim top = Math.Min(q.Y, yOf(0))
                            g.FillRectangle(brush, q.X + off, top, bw - 1, Math.Abs(yOf(0) - q.Y))
                        Next
                    ElseIf pts.Count > 1 Then
                        Dim line As New List(Of PointF)
                        For i = 0 To pts.Count - 1
                            If TypeOf s Is SteplineSeries AndAlso i > 0 Then line.Add(New PointF(pts(i).X, pts(i - 1).Y))
                            line.Add(New PointF(pts(i).X, pts(i).Y))
                        Next
                        g.DrawLines(pen, line.ToArray())
                    End If
                    For Each q In pts
                        If Not TypeOf s Is BarSeries Then g.FillEllipse(brush, q.X - 3, q.Y - 3, 6, 6)
                        If s.ShowLabels Then
                            Dim lbl = s.LabelText(q.P)
                            Dim sz = g.MeasureString(lbl, Font)
                            g.DrawString(lbl, Font, Brushes.Black, q.X - sz.Width / 2, q.Y - sz.Height - If(TypeOf s Is BarSeries, 2, CSng(Math.Max(4, s.LabelDistanceToPoint))))
                        End If
                    Next
                End Using
            Next
        End Sub
    End Class

    Public Class CartesianArea
        Public ReadOnly Property GridDesign As New CartesianGridDesign()
        Public Property ShowGrid As Boolean
    End Class

    Public Class CartesianGridDesign
        ''' <summary>
        ''' The fill flags are never read in this stub, so no fill bands are painted behind the plot
        ''' as Telerik's grid paints them; only DrawVerticalStripes is honoured.
        ''' </summary>
        Public Property DrawHorizontalFills As Boolean = True
        Public Property DrawVerticalFills As Boolean = True
        Public Property DrawVerticalStripes As Boolean = True
    End Class

    Public Class Axis
        Public Property IsPrimary As Boolean
        Public Property LabelFitMode As AxisLabelFitMode
        Public Property LabelFormat As String
        Public Property LabelRotationAngle As Double
        Public Property Title As String
    End Class

    Public Class LinearAxis
        Inherits Axis
        Public Property AxisType As AxisType
        Public Property MajorStep As Double
        ''' <summary>
        ''' TickOrigin is never read in this stub: ticks always start at a multiple of the step at
        ''' or below the smallest value or zero, whereas Telerik computes major ticks from this
        ''' origin.
        ''' </summary>
        Public Property TickOrigin As Double?
    End Class

    Public Class DateTimeCategoricalAxis
        Inherits Axis
        ''' <summary>
        ''' DateTimeComponent is never read in this stub, so date categories are grouped by their
        ''' exact value, whereas Telerik groups them by the chosen component, such as the year.
        ''' </summary>
        Public Property DateTimeComponent As DateTimeComponent
    End Class

    Public Class AxisCollection
        Inherits List(Of Axis)
    End Class

    ' A categorical series: its points are its DataPoints, or the rows of its (or the chart's)
    ' DataTable read through CategoryMember and ValueMember.
    Public Class ChartSeries
        Public ReadOnly Property DataPoints As New DataPointCollection()
        Public Property CategoryMember As String
        Public Property DataMember As String
        Public Property DataSource As Object
        Public Property HorizontalAxis As Axis
        Public Property LabelAngle As Double
        Public Property LabelDistanceToPoint As Double
        Public Property LabelFormat As String
        Public Property LegendTitle As String
        Public Property ShowLabels As Boolean
        Public Property ValueMember As String
        Public Property VerticalAxis As Axis

        Friend Function Points(chartSource As Object) As List(Of CategoricalDataPoint)
            ' Only a DataTable is read as a source in this stub and DataMember is ignored; any
            ' other source falls back to DataPoints, whereas Telerik also binds series to other
            ' lists such as a BindingList.
            Dim table = TryCast(If(DataSource, chartSource), DataTable)
            If table Is Nothing OrElse String.IsNullOrEmpty(ValueMember) OrElse Not table.Columns.Contains(ValueMember) Then
                Return DataPoints.OfType(Of CategoricalDataPoint)().ToList()
            End If
            Dim list As New List(Of CategoricalDataPoint)
            For Each r As DataRow In table.Rows
                If r.RowState = DataRowState.Deleted OrElse IsDBNull(r(ValueMember)) Then Continue For
                Dim cat = If(Not String.IsNullOrEmpty(CategoryMember) AndAlso table.Columns.Contains(CategoryMember), r(CategoryMember), CObj(list.Count + 1))
                list.Add(New CategoricalDataPoint() With {.Category = If(IsDBNull(cat), "", cat), .Value = CDbl(r(ValueMember))})
            Next
            Return list
        End Function

        Friend Function LabelText(p As CategoricalDataPoint) As String
            Dim v = If(p.Label, CObj(p.Value))
            If Not String.IsNullOrEmpty(LabelFormat) Then
                Try
                    Return String.Format(LabelFormat, v)
                Catch ex As FormatException
                End Try
            End If
            Return v.ToString()
        End Function
    End Class

    Public Class BarSeries
        Inherits ChartSeries
        ''' <summary>
        ''' LabelMode is never read in this stub; bar labels are always drawn just above the point's
        ''' value, while in Telerik this property chooses where the label sits.
        ''' </summary>
        Public Property LabelMode As BarLabelModes

        Public Sub New()
        End Sub

        Public Sub New(valueMember As String, categoryMember As String)
            Me.ValueMember = valueMember
            Me.CategoryMember = categoryMember
        End Sub
    End Class

    Public Class LineSeries
        Inherits ChartSeries
    End Class

    Public Class SteplineSeries
        Inherits ChartSeries
    End Class

    Public Class ChartSeriesCollection
        Inherits Collection(Of ChartSeries)
        Private ReadOnly _chart As RadChartView

        Friend Sub New(chart As RadChartView)
            _chart = chart
        End Sub

        Public Sub AddRange(series As ChartSeries())
            For Each s In series
                Add(s)
            Next
        End Sub

        ''' <summary>
        ''' Only inserting and clearing repaint in this stub; removing or replacing a series leaves
        ''' the chart unpainted until something else invalidates it, unlike Telerik, which refreshes
        ''' on any change to its series.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As ChartSeries)
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _chart.Invalidate()
        End Sub
    End Class

    Public Enum BarLabelModes
        OutsideEnd
    End Enum

End Namespace

Namespace Telerik.Charting

    Public Class DataPoint
        Public Property Label As Object
    End Class

    Public Class CategoricalDataPoint
        Inherits DataPoint
        Public Property Category As Object
        Public Property Value As Double
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)
    End Class

    Public Enum AxisLabelFitMode
        None
        MultiLine
        Rotate
    End Enum

    Public Enum AxisType
        First
        Second
    End Enum

    Public Enum DateTimeComponent
        None
        Year
        Day
    End Enum

End Namespace
