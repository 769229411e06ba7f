<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOSIF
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
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOSIF))
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn22 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn21 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn12 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GroupDescriptor2 As Telerik.WinControls.Data.GroupDescriptor = New Telerik.WinControls.Data.GroupDescriptor()
        Dim SortDescriptor4 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewSummaryItem21 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition22 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewCheckBoxColumn12 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn23 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn27 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn28 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn29 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn30 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn31 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewCalculatorColumn1 As Telerik.WinControls.UI.GridViewCalculatorColumn = New Telerik.WinControls.UI.GridViewCalculatorColumn()
        Dim GroupDescriptor1 As Telerik.WinControls.Data.GroupDescriptor = New Telerik.WinControls.Data.GroupDescriptor()
        Dim SortDescriptor3 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim SortDescriptor2 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewSummaryItem20 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition21 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn44 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem19 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadPageView2 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadSplitContainer2 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel3 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.grdServicos = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.cbxGrupos = New System.Windows.Forms.ComboBox()
        Me.chkTrocaGrupo = New System.Windows.Forms.CheckBox()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.grdOSF = New Telerik.WinControls.UI.RadGridView()
        Me.RadPanel2 = New Telerik.WinControls.UI.RadPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage4 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.grdOS = New Telerik.WinControls.UI.RadGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadPageView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView2.SuspendLayout()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer2.SuspendLayout()
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel3.SuspendLayout()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.grdServicos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.grdOSF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOSF.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel2.SuspendLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage4.SuspendLayout()
        CType(Me.grdOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOS.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage1)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage1
        Me.RadPageView1.Size = New System.Drawing.Size(1358, 102)
        Me.RadPageView1.TabIndex = 1
        Me.RadPageView1.Text = "OS"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(30.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1348, 66)
        Me.RadPageViewPage1.Text = "OS"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1348, 66)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(72, 63)
        Me.ToolStripButton8.Text = "Adicionar OS"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(42, 63)
        Me.ToolStripButton6.Text = "&Excluir"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 66)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(45, 63)
        Me.ToolStripButton7.Text = "  &Print  "
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 66)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(50, 63)
        Me.ToolStripButton1.Text = "    &Sair   "
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 66)
        '
        'RadPageView2
        '
        Me.RadPageView2.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView2.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView2.Location = New System.Drawing.Point(166, 102)
        Me.RadPageView2.Name = "RadPageView2"
        Me.RadPageView2.SelectedPage = Me.RadPageViewPage2
        Me.RadPageView2.Size = New System.Drawing.Size(1192, 468)
        Me.RadPageView2.TabIndex = 2
        Me.RadPageView2.Text = "OSI - (Intensão)"
        Me.RadPageView2.ThemeName = "Office2013Light"
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.RadSplitContainer2)
        Me.RadPageViewPage2.Controls.Add(Me.RadPanel1)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(92.0!, 27.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(1182, 432)
        Me.RadPageViewPage2.Text = "OSI - Intensão"
        '
        'RadSplitContainer2
        '
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel3)
        Me.RadSplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer2.Location = New System.Drawing.Point(0, 52)
        Me.RadSplitContainer2.Name = "RadSplitContainer2"
        '
        '
        '
        Me.RadSplitContainer2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer2.Size = New System.Drawing.Size(1182, 380)
        Me.RadSplitContainer2.TabIndex = 2
        Me.RadSplitContainer2.TabStop = False
        Me.RadSplitContainer2.Text = "RadSplitContainer2"
        '
        'SplitPanel3
        '
        Me.SplitPanel3.Controls.Add(Me.RadSplitContainer1)
        Me.SplitPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel3.Name = "SplitPanel3"
        '
        '
        '
        Me.SplitPanel3.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel3.Size = New System.Drawing.Size(1182, 380)
        Me.SplitPanel3.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.3395604!, 0.0!)
        Me.SplitPanel3.SizeInfo.SplitterCorrection = New System.Drawing.Size(309, 0)
        Me.SplitPanel3.TabIndex = 0
        Me.SplitPanel3.TabStop = False
        Me.SplitPanel3.Text = "SplitPanel3"
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1182, 380)
        Me.RadSplitContainer1.TabIndex = 2
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        Me.RadSplitContainer1.ThemeName = "ControlDefault"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.grdServicos)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(1182, 380)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, -0.009708738!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -3)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.ThemeName = "ControlDefault"
        '
        'grdServicos
        '
        Me.grdServicos.AutoSizeRows = True
        Me.grdServicos.BackColor = System.Drawing.Color.White
        Me.grdServicos.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdServicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdServicos.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdServicos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdServicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdServicos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdServicos.Location = New System.Drawing.Point(0, 0)
        '
        'grdServicos
        '
        Me.grdServicos.MasterTemplate.AllowAddNewRow = False
        Me.grdServicos.MasterTemplate.AllowCellContextMenu = False
        Me.grdServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.FieldName = "ORCADO"
        GridViewCheckBoxColumn1.HeaderText = "Orçado"
        GridViewCheckBoxColumn1.MinWidth = 60
        GridViewCheckBoxColumn1.Name = "ORCADO"
        GridViewCheckBoxColumn1.ReadOnly = True
        GridViewCheckBoxColumn1.Width = 100
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "SERVICO"
        GridViewTextBoxColumn4.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn4.MinWidth = 90
        GridViewTextBoxColumn4.Name = "SERVICO"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 150
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "DESCRICAO"
        GridViewTextBoxColumn5.HeaderText = "Serviço"
        GridViewTextBoxColumn5.IsAutoGenerated = True
        GridViewTextBoxColumn5.MinWidth = 350
        GridViewTextBoxColumn5.Name = "DESCRICAO"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.SortOrder = Telerik.WinControls.UI.RadSortOrder.Ascending
        GridViewTextBoxColumn5.Width = 585
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "UNIDADE"
        GridViewTextBoxColumn6.HeaderText = "Unidade"
        GridViewTextBoxColumn6.MinWidth = 90
        GridViewTextBoxColumn6.Name = "UNIDADE"
        GridViewTextBoxColumn6.ReadOnly = True
        GridViewTextBoxColumn6.Width = 150
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "QUANTIDADE"
        GridViewDecimalColumn1.HeaderText = "Quantidade"
        GridViewDecimalColumn1.MinWidth = 90
        GridViewDecimalColumn1.Name = "QUANTIDADE"
        GridViewDecimalColumn1.ReadOnly = True
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn1.Width = 152
        Me.grdServicos.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewDecimalColumn1})
        Me.grdServicos.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdServicos.MasterTemplate.EnableFiltering = True
        Me.grdServicos.MasterTemplate.MultiSelect = True
        SortDescriptor1.PropertyName = "DESCRICAO"
        Me.grdServicos.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Max
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Max
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.grdServicos.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.grdServicos.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.grdServicos.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.grdServicos.Name = "grdServicos"
        Me.grdServicos.ReadOnly = True
        Me.grdServicos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdServicos.Size = New System.Drawing.Size(1182, 380)
        Me.grdServicos.TabIndex = 9
        Me.grdServicos.Text = "RadGridServicos"
        Me.grdServicos.ThemeName = "Office2013Light"
        '
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AllowAddNewRow = False
        GridViewCheckBoxColumn2.EnableExpressionEditor = False
        GridViewCheckBoxColumn2.FieldName = "ORCADO"
        GridViewCheckBoxColumn2.HeaderText = "Orçado"
        GridViewCheckBoxColumn2.IsVisible = False
        GridViewCheckBoxColumn2.MinWidth = 20
        GridViewCheckBoxColumn2.Name = "ORCADO"
        GridViewCheckBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "GRUPO"
        GridViewTextBoxColumn1.HeaderText = "Grupo"
        GridViewTextBoxColumn1.Name = "GRUPO"
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "INSUMO"
        GridViewTextBoxColumn2.HeaderText = "Insumo"
        GridViewTextBoxColumn2.Name = "INSUMO"
        GridViewTextBoxColumn22.EnableExpressionEditor = False
        GridViewTextBoxColumn22.FieldName = "DESCRICAO"
        GridViewTextBoxColumn22.HeaderText = "Descrição"
        GridViewTextBoxColumn22.Name = "DESCRICAO"
        GridViewTextBoxColumn21.EnableExpressionEditor = False
        GridViewTextBoxColumn21.FieldName = "SERVICONOME"
        GridViewTextBoxColumn21.HeaderText = "Serviço"
        GridViewTextBoxColumn21.IsVisible = False
        GridViewTextBoxColumn21.Name = "SERVICONOME"
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "UNIDADE"
        GridViewTextBoxColumn3.HeaderText = "Unidade"
        GridViewTextBoxColumn3.Name = "UNIDADE"
        GridViewDecimalColumn7.EnableExpressionEditor = False
        GridViewDecimalColumn7.FieldName = "VLRUNITARIO"
        GridViewDecimalColumn7.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn7.HeaderText = "Valor Unitário"
        GridViewDecimalColumn7.Name = "VLRUNITARIO"
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "QTDLOCAL"
        GridViewTextBoxColumn7.HeaderText = "Quantidade"
        GridViewTextBoxColumn7.Name = "QTDLOCAL"
        GridViewDecimalColumn12.EnableExpressionEditor = False
        GridViewDecimalColumn12.FieldName = "VLRTOTAL"
        GridViewDecimalColumn12.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn12.HeaderText = "Valor Total"
        GridViewDecimalColumn12.Name = "VLRTOTAL"
        GridViewDecimalColumn12.ReadOnly = True
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn2, GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn22, GridViewTextBoxColumn21, GridViewTextBoxColumn3, GridViewDecimalColumn7, GridViewTextBoxColumn7, GridViewDecimalColumn12})
        Me.GridViewTemplate1.EnableAlternatingRowColor = True
        SortDescriptor4.PropertyName = "GRUPO"
        GroupDescriptor2.GroupNames.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor4})
        Me.GridViewTemplate1.GroupDescriptors.AddRange(New Telerik.WinControls.Data.GroupDescriptor() {GroupDescriptor2})
        Me.GridViewTemplate1.ShowGroupedColumns = True
        GridViewSummaryItem21.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Max
        GridViewSummaryItem21.FormatString = "R${0:0.00}"
        GridViewSummaryItem21.Name = "VLRTOTAL"
        Me.GridViewTemplate1.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem21}))
        Me.GridViewTemplate1.ViewDefinition = TableViewDefinition22
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.Panel1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1182, 52)
        Me.RadPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadButton1)
        Me.Panel1.Controls.Add(Me.cbxGrupos)
        Me.Panel1.Controls.Add(Me.chkTrocaGrupo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(607, 52)
        Me.Panel1.TabIndex = 3
        '
        'RadButton1
        '
        Me.RadButton1.Enabled = False
        Me.RadButton1.Location = New System.Drawing.Point(324, 14)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(127, 20)
        Me.RadButton1.TabIndex = 39
        Me.RadButton1.Text = "Trocar Grupo Insumo"
        '
        'cbxGrupos
        '
        Me.cbxGrupos.Enabled = False
        Me.cbxGrupos.FormattingEnabled = True
        Me.cbxGrupos.Location = New System.Drawing.Point(115, 14)
        Me.cbxGrupos.Name = "cbxGrupos"
        Me.cbxGrupos.Size = New System.Drawing.Size(203, 21)
        Me.cbxGrupos.TabIndex = 38
        '
        'chkTrocaGrupo
        '
        Me.chkTrocaGrupo.AutoSize = True
        Me.chkTrocaGrupo.Location = New System.Drawing.Point(16, 16)
        Me.chkTrocaGrupo.Name = "chkTrocaGrupo"
        Me.chkTrocaGrupo.Size = New System.Drawing.Size(93, 17)
        Me.chkTrocaGrupo.TabIndex = 3
        Me.chkTrocaGrupo.Text = "Trocar Grupo"
        Me.chkTrocaGrupo.UseVisualStyleBackColor = True
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.grdOSF)
        Me.RadPageViewPage3.Controls.Add(Me.RadPanel2)
        Me.RadPageViewPage3.Enabled = False
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(93.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(969, 432)
        Me.RadPageViewPage3.Text = "OSF - Fechada "
        '
        'grdOSF
        '
        Me.grdOSF.AutoSizeRows = True
        Me.grdOSF.BackColor = System.Drawing.Color.White
        Me.grdOSF.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdOSF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOSF.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdOSF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdOSF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOSF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdOSF.Location = New System.Drawing.Point(0, 52)
        '
        'grdOSF
        '
        Me.grdOSF.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn12.FieldName = "ORCADO"
        GridViewCheckBoxColumn12.HeaderText = "Orçado"
        GridViewCheckBoxColumn12.Name = "ORCADO"
        GridViewCheckBoxColumn12.Width = 20
        GridViewTextBoxColumn23.EnableExpressionEditor = False
        GridViewTextBoxColumn23.FieldName = "GRUPO"
        GridViewTextBoxColumn23.HeaderText = "Grupo"
        GridViewTextBoxColumn23.MinWidth = 100
        GridViewTextBoxColumn23.Name = "GRUPO"
        GridViewTextBoxColumn23.ReadOnly = True
        GridViewTextBoxColumn23.Width = 100
        GridViewTextBoxColumn27.EnableExpressionEditor = False
        GridViewTextBoxColumn27.FieldName = "INSUMO"
        GridViewTextBoxColumn27.HeaderText = "Insumo"
        GridViewTextBoxColumn27.MinWidth = 90
        GridViewTextBoxColumn27.Name = "INSUMO"
        GridViewTextBoxColumn27.ReadOnly = True
        GridViewTextBoxColumn27.Width = 90
        GridViewTextBoxColumn28.EnableExpressionEditor = False
        GridViewTextBoxColumn28.FieldName = "SERVICONOME"
        GridViewTextBoxColumn28.HeaderText = "Serviço"
        GridViewTextBoxColumn28.MinWidth = 315
        GridViewTextBoxColumn28.Name = "SERVICONOME"
        GridViewTextBoxColumn28.ReadOnly = True
        GridViewTextBoxColumn28.SortOrder = Telerik.WinControls.UI.RadSortOrder.Ascending
        GridViewTextBoxColumn28.Width = 315
        GridViewTextBoxColumn29.EnableExpressionEditor = False
        GridViewTextBoxColumn29.FieldName = "DESCRICAO"
        GridViewTextBoxColumn29.HeaderText = "M.O\MAT\Equip.\Outros"
        GridViewTextBoxColumn29.IsAutoGenerated = True
        GridViewTextBoxColumn29.MinWidth = 350
        GridViewTextBoxColumn29.Name = "DESCRICAO"
        GridViewTextBoxColumn29.Width = 350
        GridViewTextBoxColumn30.EnableExpressionEditor = False
        GridViewTextBoxColumn30.FieldName = "QUANTIDADE"
        GridViewTextBoxColumn30.HeaderText = "Quantidade"
        GridViewTextBoxColumn30.MinWidth = 90
        GridViewTextBoxColumn30.Name = "QUANTIDADE"
        GridViewTextBoxColumn30.Width = 90
        GridViewTextBoxColumn31.EnableExpressionEditor = False
        GridViewTextBoxColumn31.FieldName = "UNIDADE"
        GridViewTextBoxColumn31.HeaderText = "Unidade"
        GridViewTextBoxColumn31.MinWidth = 90
        GridViewTextBoxColumn31.Name = "UNIDADE"
        GridViewTextBoxColumn31.Width = 90
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "VLRUNITARIO"
        GridViewDecimalColumn2.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn2.HeaderText = "Valor Unitario"
        GridViewDecimalColumn2.MinWidth = 90
        GridViewDecimalColumn2.Name = "VLRUNITARIO"
        GridViewDecimalColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn2.ThousandsSeparator = True
        GridViewDecimalColumn2.Width = 90
        GridViewCalculatorColumn1.Expression = "QUANTIDADE * VLRUNITARIO "
        GridViewCalculatorColumn1.FormatString = "R$ {0:0.00}"
        GridViewCalculatorColumn1.HeaderText = "Total"
        GridViewCalculatorColumn1.Name = "VLRTOTAL"
        GridViewCalculatorColumn1.Width = 31
        Me.grdOSF.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn12, GridViewTextBoxColumn23, GridViewTextBoxColumn27, GridViewTextBoxColumn28, GridViewTextBoxColumn29, GridViewTextBoxColumn30, GridViewTextBoxColumn31, GridViewDecimalColumn2, GridViewCalculatorColumn1})
        Me.grdOSF.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdOSF.MasterTemplate.EnableFiltering = True
        SortDescriptor3.PropertyName = "GRUPO"
        GroupDescriptor1.GroupNames.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor3})
        Me.grdOSF.MasterTemplate.GroupDescriptors.AddRange(New Telerik.WinControls.Data.GroupDescriptor() {GroupDescriptor1})
        Me.grdOSF.MasterTemplate.ShowHeaderCellButtons = True
        SortDescriptor2.PropertyName = "SERVICONOME"
        Me.grdOSF.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor2})
        GridViewSummaryItem20.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem20.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem20.Name = "VLRTOTAL"
        Me.grdOSF.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem20}))
        Me.grdOSF.MasterTemplate.ViewDefinition = TableViewDefinition21
        Me.grdOSF.Name = "grdOSF"
        Me.grdOSF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdOSF.ShowHeaderCellButtons = True
        Me.grdOSF.Size = New System.Drawing.Size(969, 380)
        Me.grdOSF.TabIndex = 10
        Me.grdOSF.Text = "RadGridServicosPacote"
        Me.grdOSF.ThemeName = "Office2013Light"
        '
        'RadPanel2
        '
        Me.RadPanel2.Controls.Add(Me.Button1)
        Me.RadPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel2.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel2.Name = "RadPanel2"
        Me.RadPanel2.Size = New System.Drawing.Size(969, 52)
        Me.RadPanel2.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 28)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Gerar OSF"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage4)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadPageView3.Location = New System.Drawing.Point(0, 102)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage4
        Me.RadPageView3.Size = New System.Drawing.Size(166, 468)
        Me.RadPageView3.TabIndex = 3
        Me.RadPageView3.Text = "OS"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage4
        '
        Me.RadPageViewPage4.Controls.Add(Me.grdOS)
        Me.RadPageViewPage4.ItemSize = New System.Drawing.SizeF(30.0!, 27.0!)
        Me.RadPageViewPage4.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage4.Name = "RadPageViewPage4"
        Me.RadPageViewPage4.Size = New System.Drawing.Size(156, 432)
        Me.RadPageViewPage4.Text = "OS"
        '
        'grdOS
        '
        Me.grdOS.AutoSizeRows = True
        Me.grdOS.BackColor = System.Drawing.Color.White
        Me.grdOS.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOS.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdOS.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdOS.Location = New System.Drawing.Point(0, 0)
        '
        'grdOS
        '
        Me.grdOS.MasterTemplate.AllowAddNewRow = False
        Me.grdOS.MasterTemplate.AllowCellContextMenu = False
        Me.grdOS.MasterTemplate.AutoGenerateColumns = False
        Me.grdOS.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn44.EnableExpressionEditor = False
        GridViewTextBoxColumn44.FieldName = "CODIGO"
        GridViewTextBoxColumn44.HeaderText = "Código"
        GridViewTextBoxColumn44.MinWidth = 100
        GridViewTextBoxColumn44.Name = "Codigo"
        GridViewTextBoxColumn44.Width = 131
        Me.grdOS.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn44})
        Me.grdOS.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdOS.MasterTemplate.EnableFiltering = True
        Me.grdOS.MasterTemplate.EnableGrouping = False
        Me.grdOS.MasterTemplate.ShowHeaderCellButtons = True
        GridViewSummaryItem19.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Max
        GridViewSummaryItem19.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem19.Name = "VLRTOTAL"
        Me.grdOS.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem19}))
        Me.grdOS.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.grdOS.Name = "grdOS"
        Me.grdOS.ReadOnly = True
        Me.grdOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdOS.ShowGroupPanel = False
        Me.grdOS.ShowHeaderCellButtons = True
        Me.grdOS.Size = New System.Drawing.Size(156, 432)
        Me.grdOS.TabIndex = 10
        Me.grdOS.Text = "RadGridServicosPacote"
        Me.grdOS.ThemeName = "Office2013Light"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcluirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(106, 26)
        '
        'ExcluirToolStripMenuItem
        '
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        Me.ExcluirToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.ExcluirToolStripMenuItem.Text = "Excluir"
        '
        'FrmOSIF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1358, 570)
        Me.Controls.Add(Me.RadPageView2)
        Me.Controls.Add(Me.RadPageView3)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmOSIF"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "OSI / OSF"
        Me.ThemeName = "Office2013Light"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.RadPageView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView2.ResumeLayout(False)
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer2.ResumeLayout(False)
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel3.ResumeLayout(False)
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.grdServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdServicos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage3.ResumeLayout(False)
        CType(Me.grdOSF.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOSF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel2.ResumeLayout(False)
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView3.ResumeLayout(False)
        Me.RadPageViewPage4.ResumeLayout(False)
        CType(Me.grdOS.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As ToolStrip
    Private WithEvents ToolStripButton6 As ToolStripButton
    Private WithEvents ToolStripSeparator2 As ToolStripSeparator
    Private WithEvents ToolStripButton7 As ToolStripButton
    Private WithEvents ToolStripSeparator3 As ToolStripSeparator
    Private WithEvents ToolStripButton1 As ToolStripButton
    Private WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents RadPageView2 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadSplitContainer2 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel3 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Private WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkTrocaGrupo As CheckBox
    Friend WithEvents cbxGrupos As ComboBox
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPanel2 As Telerik.WinControls.UI.RadPanel
    Private WithEvents grdOSF As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents RadPageView3 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage4 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents grdOS As Telerik.WinControls.UI.RadGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ExcluirToolStripMenuItem As ToolStripMenuItem
    Private WithEvents grdServicos As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
