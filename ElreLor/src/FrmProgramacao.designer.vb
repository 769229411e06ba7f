<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProgramacao
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProgramacao))
        Dim ResourceItemComparerByName1 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GanttDataGrid1 = New KS.Gantt.GanttDataGrid()
        Me.Gantt1 = New KS.Gantt.Gantt()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbValorMOMedido = New Telerik.WinControls.UI.RadLabel()
        Me.lbValorTotal = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel4 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel8 = New Telerik.WinControls.UI.RadLabel()
        Me.lbValorMO = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel5 = New Telerik.WinControls.UI.RadLabel()
        Me.lbPesoSobreDD = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.lbPeso = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxProgramacao = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxTabelaDePreco = New System.Windows.Forms.ComboBox()
        Me.MediçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.RadPageViewPage2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.GanttDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gantt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.lbValorMOMedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbValorTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbValorMO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbPesoSobreDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbPeso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage1)
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage1
        Me.RadPageView1.Size = New System.Drawing.Size(1249, 87)
        Me.RadPageView1.TabIndex = 2
        Me.RadPageView1.Text = "Programação"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(87.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1239, 51)
        Me.RadPageViewPage1.Text = "Programação"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripButton7, Me.ToolStripSeparator6, Me.ToolStripButton11, Me.ToolStripButton4, Me.ToolStripSeparator7, Me.ToolStripButton5, Me.ToolStripButton10, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1239, 51)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(72, 48)
        Me.ToolStripButton3.Text = "  &Imprimir OS"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(121, 48)
        Me.ToolStripButton7.Text = "  &Imprimir Programação"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(102, 48)
        Me.ToolStripButton11.Text = "Incluir Pogramação"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(116, 48)
        Me.ToolStripButton4.Text = "   &Salvar Programação"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(51, 48)
        Me.ToolStripButton5.Text = "Criar OS"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(65, 48)
        Me.ToolStripButton10.Text = " &Incluir OSs"
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(64, 48)
        Me.ToolStripButton8.Text = " &Alterar OS"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(62, 48)
        Me.ToolStripButton9.Text = " &Excluir OS"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(49, 48)
        Me.ToolStripButton2.Text = " &Turmas"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(50, 48)
        Me.ToolStripButton1.Text = "    &Sair   "
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 51)
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.ToolStrip2)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(46.0!, 27.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(1239, 51)
        Me.RadPageViewPage2.Text = "Extras"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.ToolStripButton18, Me.ToolStripSeparator10, Me.ToolStripButton25, Me.ToolStripSeparator13, Me.ToolStripButton26, Me.ToolStripSeparator14})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1239, 51)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 12
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Enabled = False
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(114, 48)
        Me.ToolStripButton18.Text = " &Análise Programação"
        Me.ToolStripButton18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.Image = CType(resources.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(88, 48)
        Me.ToolStripButton25.Text = " &Folha Produção"
        Me.ToolStripButton25.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 51)
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.Image = CType(resources.GetObject("ToolStripButton26.Image"), System.Drawing.Image)
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(49, 48)
        Me.ToolStripButton26.Text = " &Turmas"
        Me.ToolStripButton26.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 51)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 165)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GanttDataGrid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Gantt1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1249, 383)
        Me.SplitContainer1.SplitterDistance = 416
        Me.SplitContainer1.TabIndex = 3
        '
        'GanttDataGrid1
        '
        Me.GanttDataGrid1.BackColor = System.Drawing.SystemColors.Window
        Me.GanttDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GanttDataGrid1.GanttControl = Me.Gantt1
        Me.GanttDataGrid1.GroupRowColor = CType(resources.GetObject("GanttDataGrid1.GroupRowColor"), KS.Gantt.BackgroundStyle)
        Me.GanttDataGrid1.HeaderBackground = CType(resources.GetObject("GanttDataGrid1.HeaderBackground"), KS.Gantt.GlossyBackgroundStyle)
        Me.GanttDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.GanttDataGrid1.Name = "GanttDataGrid1"
        Me.GanttDataGrid1.RowColor = CType(resources.GetObject("GanttDataGrid1.RowColor"), KS.Gantt.BackgroundStyle)
        Me.GanttDataGrid1.Size = New System.Drawing.Size(416, 383)
        Me.GanttDataGrid1.TabIndex = 0
        Me.GanttDataGrid1.TaskColumns = CType(resources.GetObject("GanttDataGrid1.TaskColumns"), KS.Gantt.GanttDataColumnCollection)
        Me.GanttDataGrid1.Text = "GanttDataGrid1"
        '
        'Gantt1
        '
        Me.Gantt1.AllowItemAddNew = False
        Me.Gantt1.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Gantt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gantt1.Location = New System.Drawing.Point(0, 0)
        Me.Gantt1.Margin = New System.Windows.Forms.Padding(2)
        Me.Gantt1.Name = "Gantt1"
        Me.Gantt1.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt1.ResourceViewItemComparer = ResourceItemComparerByName1
        Me.Gantt1.ShowHappinessIcon = True
        Me.Gantt1.ShowIcons = True
        Me.Gantt1.Size = New System.Drawing.Size(829, 383)
        Me.Gantt1.TabIndex = 2
        Me.Gantt1.Text = "Gantt1"
        Me.Gantt1.WeekendFormatStyle = CType(resources.GetObject("Gantt1.WeekendFormatStyle"), KS.Gantt.HeaderFormatStyle)
        Me.Gantt1.WeekPrefix = "Semana "
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.ExcluirOSToolStripMenuItem, Me.MediçãoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(153, 114)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "Incluir OS"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem1.Text = "Alterar OS"
        '
        'ExcluirOSToolStripMenuItem
        '
        Me.ExcluirOSToolStripMenuItem.Image = CType(resources.GetObject("ExcluirOSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcluirOSToolStripMenuItem.Name = "ExcluirOSToolStripMenuItem"
        Me.ExcluirOSToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExcluirOSToolStripMenuItem.Text = "Excluir OS"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1249, 78)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Programação"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lbValorMOMedido)
        Me.Panel2.Controls.Add(Me.lbValorTotal)
        Me.Panel2.Controls.Add(Me.RadLabel4)
        Me.Panel2.Controls.Add(Me.RadLabel8)
        Me.Panel2.Controls.Add(Me.lbValorMO)
        Me.Panel2.Controls.Add(Me.RadLabel5)
        Me.Panel2.Controls.Add(Me.lbPesoSobreDD)
        Me.Panel2.Controls.Add(Me.RadLabel3)
        Me.Panel2.Controls.Add(Me.lbPeso)
        Me.Panel2.Controls.Add(Me.RadLabel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(440, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(806, 59)
        Me.Panel2.TabIndex = 6
        '
        'lbValorMOMedido
        '
        Me.lbValorMOMedido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbValorMOMedido.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbValorMOMedido.Location = New System.Drawing.Point(384, 28)
        Me.lbValorMOMedido.Name = "lbValorMOMedido"
        Me.lbValorMOMedido.Size = New System.Drawing.Size(50, 19)
        Me.lbValorMOMedido.TabIndex = 8
        Me.lbValorMOMedido.Text = "R$ 0,00"
        '
        'lbValorTotal
        '
        Me.lbValorTotal.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbValorTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lbValorTotal.Location = New System.Drawing.Point(594, 17)
        Me.lbValorTotal.Name = "lbValorTotal"
        Me.lbValorTotal.Size = New System.Drawing.Size(60, 23)
        Me.lbValorTotal.TabIndex = 8
        Me.lbValorTotal.Text = "R$ 0,00"
        '
        'RadLabel4
        '
        Me.RadLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.RadLabel4.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadLabel4.Location = New System.Drawing.Point(194, 28)
        Me.RadLabel4.Name = "RadLabel4"
        Me.RadLabel4.Size = New System.Drawing.Size(150, 19)
        Me.RadLabel4.TabIndex = 7
        Me.RadLabel4.Text = "Valor Total MO Medido :"
        '
        'RadLabel8
        '
        Me.RadLabel8.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.RadLabel8.ForeColor = System.Drawing.Color.Maroon
        Me.RadLabel8.Location = New System.Drawing.Point(494, 17)
        Me.RadLabel8.Name = "RadLabel8"
        Me.RadLabel8.Size = New System.Drawing.Size(94, 23)
        Me.RadLabel8.TabIndex = 7
        Me.RadLabel8.Text = "Valor Total :"
        '
        'lbValorMO
        '
        Me.lbValorMO.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbValorMO.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbValorMO.Location = New System.Drawing.Point(384, 6)
        Me.lbValorMO.Name = "lbValorMO"
        Me.lbValorMO.Size = New System.Drawing.Size(55, 21)
        Me.lbValorMO.TabIndex = 6
        Me.lbValorMO.Text = "R$ 0,00"
        '
        'RadLabel5
        '
        Me.RadLabel5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.RadLabel5.ForeColor = System.Drawing.Color.SteelBlue
        Me.RadLabel5.Location = New System.Drawing.Point(194, 6)
        Me.RadLabel5.Name = "RadLabel5"
        Me.RadLabel5.Size = New System.Drawing.Size(197, 21)
        Me.RadLabel5.TabIndex = 5
        Me.RadLabel5.Text = "Valor Total MO Programado :"
        '
        'lbPesoSobreDD
        '
        Me.lbPesoSobreDD.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbPesoSobreDD.Location = New System.Drawing.Point(142, 35)
        Me.lbPesoSobreDD.Name = "lbPesoSobreDD"
        Me.lbPesoSobreDD.Size = New System.Drawing.Size(25, 18)
        Me.lbPesoSobreDD.TabIndex = 4
        Me.lbPesoSobreDD.Text = "0 %"
        '
        'RadLabel3
        '
        Me.RadLabel3.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.RadLabel3.Location = New System.Drawing.Point(23, 35)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(113, 18)
        Me.RadLabel3.TabIndex = 3
        Me.RadLabel3.Text = "Peso %FF Sobre DD :"
        '
        'lbPeso
        '
        Me.lbPeso.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbPeso.Location = New System.Drawing.Point(108, 7)
        Me.lbPeso.Name = "lbPeso"
        Me.lbPeso.Size = New System.Drawing.Size(33, 23)
        Me.lbPeso.TabIndex = 1
        Me.lbPeso.Text = "0 %"
        '
        'RadLabel1
        '
        Me.RadLabel1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.RadLabel1.Location = New System.Drawing.Point(23, 6)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(82, 23)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Text = "Peso %FF :"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbxProgramacao)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cbxTabelaDePreco)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(437, 59)
        Me.Panel1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selecionar Programação"
        '
        'cbxProgramacao
        '
        Me.cbxProgramacao.FormattingEnabled = True
        Me.cbxProgramacao.Location = New System.Drawing.Point(18, 28)
        Me.cbxProgramacao.Name = "cbxProgramacao"
        Me.cbxProgramacao.Size = New System.Drawing.Size(209, 21)
        Me.cbxProgramacao.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(232, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tabela de Preço de Serviços Vigente"
        '
        'cbxTabelaDePreco
        '
        Me.cbxTabelaDePreco.FormattingEnabled = True
        Me.cbxTabelaDePreco.Location = New System.Drawing.Point(235, 28)
        Me.cbxTabelaDePreco.Name = "cbxTabelaDePreco"
        Me.cbxTabelaDePreco.Size = New System.Drawing.Size(184, 21)
        Me.cbxTabelaDePreco.TabIndex = 4
        '
        'MediçãoToolStripMenuItem
        '
        Me.MediçãoToolStripMenuItem.Name = "MediçãoToolStripMenuItem"
        Me.MediçãoToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.MediçãoToolStripMenuItem.Text = "Medição"
        '
        'FrmProgramacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1249, 548)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmProgramacao"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Programação"
        Me.ThemeName = "Office2013Light"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.RadPageViewPage2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.GanttDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gantt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.lbValorMOMedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbValorTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbValorMO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbPesoSobreDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbPeso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Gantt1 As KS.Gantt.Gantt
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Friend WithEvents GanttDataGrid1 As KS.Gantt.GanttDataGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxProgramacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbxTabelaDePreco As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcluirOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbPeso As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbValorTotal As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel8 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbValorMO As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbPesoSobreDD As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbValorMOMedido As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MediçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
