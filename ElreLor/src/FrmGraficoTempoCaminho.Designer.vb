<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGraficoTempoCaminho
    Inherits Telerik.WinControls.UI.RadForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CartesianArea1 As Telerik.WinControls.UI.CartesianArea = New Telerik.WinControls.UI.CartesianArea()
        Dim DateTimeCategoricalAxis1 As Telerik.WinControls.UI.DateTimeCategoricalAxis = New Telerik.WinControls.UI.DateTimeCategoricalAxis()
        Dim LinearAxis1 As Telerik.WinControls.UI.LinearAxis = New Telerik.WinControls.UI.LinearAxis()
        Dim LineSeries1 As Telerik.WinControls.UI.LineSeries = New Telerik.WinControls.UI.LineSeries()
        Dim CategoricalDataPoint1 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim CategoricalDataPoint2 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim CategoricalDataPoint3 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim CategoricalDataPoint4 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim SteplineSeries1 As Telerik.WinControls.UI.SteplineSeries = New Telerik.WinControls.UI.SteplineSeries()
        Dim CategoricalDataPoint5 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim CategoricalDataPoint6 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim CategoricalDataPoint7 As Telerik.Charting.CategoricalDataPoint = New Telerik.Charting.CategoricalDataPoint()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGraficoTempoCaminho))
        Me.RadChartView1 = New Telerik.WinControls.UI.RadChartView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.propertiesButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DonutShape1 = New Telerik.WinControls.Tests.DonutShape()
        Me.MediaShape1 = New Telerik.WinControls.Tests.MediaShape()
        Me.EllipseShape1 = New Telerik.WinControls.EllipseShape()
        Me.ChamferedRectShape1 = New Telerik.WinControls.ChamferedRectShape()
        CType(Me.RadChartView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadChartView1
        '
        CartesianArea1.GridDesign.DrawHorizontalFills = False
        CartesianArea1.GridDesign.DrawVerticalFills = False
        CartesianArea1.GridDesign.DrawVerticalStripes = False
        CartesianArea1.ShowGrid = True
        Me.RadChartView1.AreaDesign = CartesianArea1
        DateTimeCategoricalAxis1.DateTimeComponent = Telerik.Charting.DateTimeComponent.Day
        DateTimeCategoricalAxis1.IsPrimary = True
        DateTimeCategoricalAxis1.LabelFitMode = Telerik.Charting.AxisLabelFitMode.Multiline
        DateTimeCategoricalAxis1.LabelRotationAngle = 300.0R
        DateTimeCategoricalAxis1.Title = "Período"
        LinearAxis1.AxisType = Telerik.Charting.AxisType.Second
        LinearAxis1.IsPrimary = True
        LinearAxis1.LabelRotationAngle = 300.0R
        LinearAxis1.MajorStep = 0.5R
        LinearAxis1.Title = "Pavimento (Seção)"
        Me.RadChartView1.Axes.AddRange(New Telerik.WinControls.UI.Axis() {DateTimeCategoricalAxis1, LinearAxis1})
        Me.RadChartView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadChartView1.Location = New System.Drawing.Point(0, 0)
        Me.RadChartView1.Name = "RadChartView1"
        CategoricalDataPoint1.Category = "2014-01-01"
        CategoricalDataPoint1.Label = 0R
        CategoricalDataPoint1.Value = 0R
        CategoricalDataPoint2.Category = "2014-01-05"
        CategoricalDataPoint2.Label = 1R
        CategoricalDataPoint2.Value = 1R
        CategoricalDataPoint3.Category = "2014-01-15"
        CategoricalDataPoint3.Label = 2R
        CategoricalDataPoint3.Value = 2R
        CategoricalDataPoint4.Category = "2014-01-30"
        CategoricalDataPoint4.Label = 3R
        CategoricalDataPoint4.Value = 3R
        LineSeries1.DataPoints.AddRange(New Telerik.Charting.DataPoint() {CategoricalDataPoint1, CategoricalDataPoint2, CategoricalDataPoint3, CategoricalDataPoint4})
        LineSeries1.HorizontalAxis = DateTimeCategoricalAxis1
        LineSeries1.LabelAngle = 90.0R
        LineSeries1.LabelDistanceToPoint = 15.0R
        LineSeries1.LegendTitle = "Teste"
        LineSeries1.ShowLabels = True
        LineSeries1.VerticalAxis = LinearAxis1
        CategoricalDataPoint5.Category = "2014-01-01"
        CategoricalDataPoint5.Label = 0R
        CategoricalDataPoint5.Value = 0R
        CategoricalDataPoint6.Category = "2014-01-05"
        CategoricalDataPoint6.Label = 1R
        CategoricalDataPoint6.Value = 1R
        CategoricalDataPoint7.Category = "2014-01-15"
        CategoricalDataPoint7.Label = 2R
        CategoricalDataPoint7.Value = 2R
        SteplineSeries1.DataPoints.AddRange(New Telerik.Charting.DataPoint() {CategoricalDataPoint5, CategoricalDataPoint6, CategoricalDataPoint7})
        SteplineSeries1.HorizontalAxis = DateTimeCategoricalAxis1
        SteplineSeries1.LabelAngle = 90.0R
        SteplineSeries1.LabelDistanceToPoint = 15.0R
        SteplineSeries1.VerticalAxis = LinearAxis1
        Me.RadChartView1.Series.AddRange(New Telerik.WinControls.UI.ChartSeries() {LineSeries1, SteplineSeries1})
        Me.RadChartView1.ShowLegend = True
        Me.RadChartView1.ShowPanZoom = True
        Me.RadChartView1.ShowTitle = True
        Me.RadChartView1.ShowToolTip = True
        Me.RadChartView1.ShowTrackBall = True
        Me.RadChartView1.Size = New System.Drawing.Size(669, 313)
        Me.RadChartView1.TabIndex = 0
        Me.RadChartView1.Text = "RadChartView1"
        Me.RadChartView1.ThemeName = "Office2013Light"
        Me.RadChartView1.Title = "Gráfico Tempo x Caminho"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(669, 85)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.closeButton)
        Me.TabPage1.Controls.Add(Me.propertiesButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(661, 59)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Opções"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton7, Me.ToolStripButton2, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 6)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(503, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 10
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(50, 49)
        Me.ToolStripButton5.Text = "&Refresh"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(48, 49)
        Me.ToolStripButton7.Text = "  &Print  "
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(51, 49)
        Me.ToolStripButton2.Text = "    &Sair   "
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'closeButton
        '
        Me.closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeButton.Location = New System.Drawing.Point(36, -408)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(120, 23)
        Me.closeButton.TabIndex = 6
        Me.closeButton.Text = "Close"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'propertiesButton
        '
        Me.propertiesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propertiesButton.Location = New System.Drawing.Point(-90, -408)
        Me.propertiesButton.Name = "propertiesButton"
        Me.propertiesButton.Size = New System.Drawing.Size(120, 23)
        Me.propertiesButton.TabIndex = 5
        Me.propertiesButton.Text = "&Properties"
        Me.propertiesButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadChartView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(669, 313)
        Me.Panel1.TabIndex = 4
        '
        'FrmGraficoTempoCaminho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 398)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "FrmGraficoTempoCaminho"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Gráfico Tempo x Caminho"
        Me.ThemeName = "Office2013Light"
        CType(Me.RadChartView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadChartView1 As Telerik.WinControls.UI.RadChartView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents closeButton As System.Windows.Forms.Button
    Private WithEvents propertiesButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DonutShape1 As Telerik.WinControls.Tests.DonutShape
    Friend WithEvents MediaShape1 As Telerik.WinControls.Tests.MediaShape
    Friend WithEvents EllipseShape1 As Telerik.WinControls.EllipseShape
    Friend WithEvents ChamferedRectShape1 As Telerik.WinControls.ChamferedRectShape
End Class
