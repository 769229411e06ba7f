' Charts the FF_PREVISTO_MES column of a DataTable as bars, one per PERIODO, for the company,
' work, version and group codes and the date range held in the properties. Those values must be
' set before the form loads, because Load and RefreshData pass them straight to
' LinhaDeBalanco.GetDataPercentualFFMes and keep the returned table in loQuery. SetSeries then
' rebuilds the single bar series from that table each time, so a reload replaces the chart rather
' than adding to it. Closing the form clears LinhaDeBalanco.ofrmGraficoFF, so LinhaDeBalanco no
' longer holds the closed form.
Imports Telerik.WinControls.UI
Imports KS.Gantt

Public Class frmGraficoFF
    '-------------------------------------------------------------------------------------------'
    #Region "Propriedades"
    '-------------------------------------------------------------------------------------------'
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodGrupoLB As Integer
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        end get
        set
            _lnCodEmpresa = value
        end set
    End Property
    Public Property CodObra() As String
        Get
             Return _lnCodObra
        end get
        set
             _lnCodObra = value
        end set
    End Property
    Public Property CodVersao() As Integer
        Get
             Return _lnCodVersao
        end get
        set
             _lnCodVersao = value
        end set
    End Property
    Public Property CodGrupoLB() As Integer
        Get
            Return _lnCodGrupoLB
        end get
        set
            _lnCodGrupoLB = value
        end set
    End Property
    Public Property DataInicial As DateTime
    Public Property DataFinal As DateTime
    Public Property loGantt As Gantt
    Public loQuery As DataTable
    #End Region
    '-------------------------------------------------------------------------------------------'
    #Region "Load"
    '-------------------------------------------------------------------------------------------'
    Private Sub frmGraficoFF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs once when the form loads, using whatever filter values were set beforehand; a date
        ' that was never set is passed as DateTime's default value.
        loQuery = LinhaDeBalanco.GetDataPercentualFFMes(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB, DataInicial, DataFinal)
        RadChartView1.DataSource = loQuery
        Dim CartesianArea As CartesianArea = RadChartView1.GetArea(Of CartesianArea)()
        CartesianArea.ShowGrid = True
        Call SetSeries()
    End Sub
#End Region
    '-------------------------------------------------------------------------------------------'
    #Region "Funcoes"
    '-------------------------------------------------------------------------------------------'
    Private Sub ToolStripButton7_Click_2(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        RadChartView1.PrintPreview()
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        LinhaDeBalanco.ofrmGraficoFF = Nothing

        Me.Close()
    End Sub
    ''' <summary>
    ''' Public so callers can rerun the query after changing the filter properties; Update and
    ''' Refresh make the chart repaint with the rebuilt series.
    ''' </summary>
    Public Sub RefreshData()
        loQuery = LinhaDeBalanco.GetDataPercentualFFMes(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB, DataInicial, DataFinal)
        RadChartView1.DataSource = loQuery
        Call SetSeries()
        RadChartView1.Update()
        RadChartView1.Refresh()
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        RefreshData()
    End Sub
    Private Sub SetSeries()
        ' Clearing first keeps exactly one series, because without it each refresh would stack
        ' another copy of the bars.
        RadChartView1.Series.Clear()
        Dim currentSeries As New BarSeries("FF_PREVISTO_MES", "PERIODO")
        currentSeries.HorizontalAxis = RadChartView1.Axes(0)
        currentSeries.VerticalAxis = RadChartView1.Axes(1)
        currentSeries.DataMember = "FFMES"
        currentSeries.ValueMember = "FF_PREVISTO_MES"
        currentSeries.CategoryMember = "PERIODO"
        currentSeries.DataSource = loQuery
        ' The axis shows the full month name and year, which needs PERIODO to hold dates; bar
        ' labels show two decimals plus a percent sign, so 12.5 appears as 12.50%.
        currentSeries.HorizontalAxis.LabelFormat = "{0:MMMM-yyyy}"
        currentSeries.LabelFormat = "{0:0.00}%"
        currentSeries.ShowLabels = True
        RadChartView1.Series.Add(currentSeries)
    End Sub
    ''' <summary>
    ''' Also runs when the window is closed some other way than ToolStripButton2, so the shared
    ''' reference is cleared on every close.
    ''' </summary>
    Private Sub frmGraficoFF_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        LinhaDeBalanco.ofrmGraficoFF = Nothing
    End Sub
#End Region
End Class
