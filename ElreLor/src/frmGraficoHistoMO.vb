' Displays a histogram for one company, work code, version and group. It shows a bar chart fed by
' LinhaDeBalanco.GetDataHistogramaMOSintetico and a grid fed by GetDataHistogramaMOAnalitico. The
' four code properties must be set before the form loads, because Load and RefreshData pass them
' to both queries. LinhaDeBalanco holds the open form in ofrmGraficoHistoMO, and the form sets
' that reference to Nothing when it closes.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Font
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Telerik.WinControls.UI

Public Class frmGraficoHistoMO

#Region " Inicio: Declaração de Propriedades "

    Private _lnCodEmpresa As Int32
    Private _lnCodObra As String
    Private _lnCodVersao As Int32
    Private _lnCodGrupoLB As Int32
    Private _DataInicial As Date
    Private _DataFinal As Date
    Private _loGantt As KS.Gantt.Gantt

    Public Property CodEmpresa() As Int32
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Int32)
            _lnCodEmpresa = value
        End Set
    End Property
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property
    Public Property CodVersao() As Int32
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Int32)
            _lnCodVersao = value
        End Set
    End Property
    Public Property CodGrupoLB() As Int32
        Get
            Return _lnCodGrupoLB
        End Get
        Set(ByVal value As Int32)
            _lnCodGrupoLB = value
        End Set
    End Property
    Public Property DataInicial() As Date
        Get
            Return _DataInicial
        End Get
        Set(ByVal value As Date)
            _DataInicial = value
        End Set
    End Property
    Public Property DataFinal() As Date
        Get
            Return _DataFinal
        End Get
        Set(ByVal value As Date)
            _DataFinal = value
        End Set
    End Property

    Public Property loGantt() As KS.Gantt.Gantt
        Get
            Return _loGantt
        End Get
        Set(ByVal value As KS.Gantt.Gantt)
            _loGantt = value
        End Set
    End Property

#End Region
#Region "Declarações Locais"
    ''' <summary>
    ''' Holds the summary table. SetSeries binds the bar series to it, so it must be assigned before
    ''' SetSeries runs.
    ''' </summary>
    Public loQuery As DataTable


#End Region
    ''' <summary>
    ''' The summary query runs before SetSeries because the series reads loQuery. The grid gets its
    ''' own detailed table, which is not kept in a field.
    ''' </summary>
    Private Sub frmGraficoFF_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' populate chart
        loQuery = LinhaDeBalanco.GetDataHistogramaMOSintetico(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB)
        RadChartView1.DataSource = loQuery
        grdMO.DataSource = LinhaDeBalanco.GetDataHistogramaMOAnalitico(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB)

        Dim area As CartesianArea = Me.RadChartView1.GetArea(Of CartesianArea)()
        area.ShowGrid = True
        SetSeries()

    End Sub
    Private Sub ToolStripButton7_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Me.RadChartView1.PrintPreview()
    End Sub
    ''' <summary>
    ''' FormClosed also clears this reference. Either way of closing leaves it Nothing.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        LinhaDeBalanco.ofrmGraficoHistoMO = Nothing
        Me.Close()
    End Sub
    ''' <summary>
    ''' Re-runs both queries with the current property values, so changing the codes and calling
    ''' this updates the form without reopening it. The series is rebuilt because the old one was
    ''' bound to the previous table.
    ''' </summary>
    Public Sub RefreshData()
        loQuery = LinhaDeBalanco.GetDataHistogramaMOSintetico(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB)
        RadChartView1.DataSource = loQuery
        SetSeries()
        RadChartView1.Update()
        RadChartView1.Refresh()
        grdMO.DataSource = LinhaDeBalanco.GetDataHistogramaMOAnalitico(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB)
        grdMO.Update()
        grdMO.Refresh()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        RefreshData()
    End Sub
    ''' <summary>
    ''' Clearing first means repeated calls, on load and on each refresh, leave exactly one bar
    ''' series. The chart must already have at least two axes for Axes(0) and Axes(1).
    ''' </summary>
    Private Sub SetSeries()
        RadChartView1.Series.Clear()
        Dim series As BarSeries = New BarSeries("FF_PREVISTO_MES", "PERIODO")
        series.HorizontalAxis = RadChartView1.Axes(0)
        series.VerticalAxis = RadChartView1.Axes(1)
        series.DataMember = "FFMES"
        series.ValueMember = "QUANTIDADE"
        series.CategoryMember = "PERIODO"
        series.DataSource = loQuery
        ' Category labels print as month-year, so PERIODO is read as a date. Bar labels use two
        ' decimals, for example 12.5 shows as 12.50.
        series.HorizontalAxis.LabelFormat = "{0:MMMM-yyyy}"
        series.LabelFormat = "{0:0.00}"
        series.ShowLabels = True
        RadChartView1.Series.Add(series)

    End Sub

    ''' <summary>
    ''' Covers closing through the window itself, which does not pass through ToolStripButton2.
    ''' </summary>
    Private Sub frmGraficoFF_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        LinhaDeBalanco.ofrmGraficoHistoMO = Nothing
    End Sub

    Private Sub RadChartView1_Click(sender As Object, e As EventArgs) Handles RadChartView1.Click

    End Sub
End Class
