<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTabelaDePrecos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTabelaDePrecos))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim NewCondition1 As Telerik.WinControls.UI.ExpressionFormattingObject = New Telerik.WinControls.UI.ExpressionFormattingObject()
        Dim NewCondition2 As Telerik.WinControls.UI.ExpressionFormattingObject = New Telerik.WinControls.UI.ExpressionFormattingObject()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim NewCondition3 As Telerik.WinControls.UI.ExpressionFormattingObject = New Telerik.WinControls.UI.ExpressionFormattingObject()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim NewCondition4 As Telerik.WinControls.UI.ExpressionFormattingObject = New Telerik.WinControls.UI.ExpressionFormattingObject()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.grdServicos = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewTemplate2 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbxTabelaDePreco = New System.Windows.Forms.ComboBox()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.cbxGrupos = New System.Windows.Forms.ComboBox()
        Me.chkTrocaGrupo = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.edtPercOrcado = New Telerik.WinControls.UI.RadSpinEditor()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadRadioButton4 = New Telerik.WinControls.UI.RadRadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadMaskedEditBox1 = New Telerik.WinControls.UI.RadMaskedEditBox()
        Me.RadRadioButton3 = New Telerik.WinControls.UI.RadRadioButton()
        Me.rbt2 = New Telerik.WinControls.UI.RadRadioButton()
        Me.rbt1 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.gridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        Me.Windows8Theme1 = New Telerik.WinControls.Themes.Windows8Theme()
        Me.TelerikMetroTouchTheme1 = New Telerik.WinControls.Themes.TelerikMetroTouchTheme()
        Me.TelerikMetroBlueTheme1 = New Telerik.WinControls.Themes.TelerikMetroBlueTheme()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.grdServicos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadGroupBox1.SuspendLayout()
        CType(Me.edtPercOrcado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadMaskedEditBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RadPageView1.Size = New System.Drawing.Size(1112, 87)
        Me.RadPageView1.TabIndex = 0
        Me.RadPageView1.Text = "Serviços"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(112.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1102, 51)
        Me.RadPageViewPage1.Text = "Tabelas de Preços"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(879, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(132, 49)
        Me.ToolStripButton2.Text = "   &Criar Tabela de Preço"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(63, 49)
        Me.ToolStripButton4.Text = "   &Exportar"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(51, 49)
        Me.ToolStripButton1.Text = "    &Sair   "
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.RadSplitContainer1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanel1.Location = New System.Drawing.Point(0, 87)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1112, 610)
        Me.RadPanel1.TabIndex = 1
        Me.RadPanel1.ThemeName = "Office2013Light"
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1112, 610)
        Me.RadSplitContainer1.SplitterWidth = 5
        Me.RadSplitContainer1.TabIndex = 0
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        Me.RadSplitContainer1.ThemeName = "Office2013Light"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.RadPageView3)
        Me.SplitPanel2.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(1112, 610)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.3308322!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(372, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.ThemeName = "Office2013Light"
        '
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView3.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView3.Size = New System.Drawing.Size(1112, 610)
        Me.RadPageView3.TabIndex = 0
        Me.RadPageView3.Text = "RadPageView3"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.grdServicos)
        Me.RadPageViewPage3.Controls.Add(Me.Panel1)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(112.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(1102, 574)
        Me.RadPageViewPage3.Text = "Tabelas de Preços"
        '
        'grdServicos
        '
        Me.grdServicos.AutoSizeRows = True
        Me.grdServicos.BackColor = System.Drawing.Color.White
        Me.grdServicos.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdServicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdServicos.EnableFastScrolling = True
        Me.grdServicos.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdServicos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdServicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdServicos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdServicos.Location = New System.Drawing.Point(0, 58)
        '
        'grdServicos.MasterTemplate
        '
        Me.grdServicos.MasterTemplate.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.grdServicos.MasterTemplate.AllowAddNewRow = False
        Me.grdServicos.MasterTemplate.AllowCellContextMenu = False
        Me.grdServicos.MasterTemplate.AllowDeleteRow = False
        Me.grdServicos.MasterTemplate.AutoGenerateColumns = False
        Me.grdServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "SERVICO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn1.MinWidth = 90
        GridViewTextBoxColumn1.Name = "SERVICO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 137
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "DESC_SERVICO"
        GridViewTextBoxColumn2.HeaderText = "Serviço"
        GridViewTextBoxColumn2.IsAutoGenerated = True
        GridViewTextBoxColumn2.MinWidth = 350
        GridViewTextBoxColumn2.Name = "DESC_SERVICO"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 531
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "UNIDADE"
        GridViewTextBoxColumn3.HeaderText = "Unidade"
        GridViewTextBoxColumn3.MaxWidth = 90
        GridViewTextBoxColumn3.MinWidth = 90
        GridViewTextBoxColumn3.Name = "UNIDADE"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 90
        NewCondition1.CellBackColor = System.Drawing.Color.Empty
        NewCondition1.CellFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition1.CellForeColor = System.Drawing.Color.Red
        NewCondition1.Expression = "VLRUNIT_MO_TABELA>VLRUNIT_MO_ORCADO"
        NewCondition1.Name = "NewCondition"
        NewCondition1.RowBackColor = System.Drawing.Color.Empty
        NewCondition1.RowFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition1.RowForeColor = System.Drawing.Color.Empty
        NewCondition2.CellBackColor = System.Drawing.Color.Empty
        NewCondition2.CellFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition2.CellForeColor = System.Drawing.Color.DarkRed
        NewCondition2.Expression = "VLRUNIT_MO_TABELA=0"
        NewCondition2.Name = "NewCondition"
        NewCondition2.RowBackColor = System.Drawing.Color.Empty
        NewCondition2.RowFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition2.RowForeColor = System.Drawing.Color.Empty
        GridViewDecimalColumn1.ConditionalFormattingObjectList.Add(NewCondition1)
        GridViewDecimalColumn1.ConditionalFormattingObjectList.Add(NewCondition2)
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "VLRUNIT_MO_TABELA"
        GridViewDecimalColumn1.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn1.HeaderText = "Valor Unit. MO Tabela"
        GridViewDecimalColumn1.MaxWidth = 150
        GridViewDecimalColumn1.MinWidth = 150
        GridViewDecimalColumn1.Name = "VLRUNIT_MO_TABELA"
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDecimalColumn1.Width = 150
        NewCondition3.CellBackColor = System.Drawing.Color.Empty
        NewCondition3.CellFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition3.CellForeColor = System.Drawing.Color.Red
        NewCondition3.Expression = "VLRUNIT_MO_ORCADO=0"
        NewCondition3.Name = "NewCondition"
        NewCondition3.RowBackColor = System.Drawing.Color.Empty
        NewCondition3.RowFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition3.RowForeColor = System.Drawing.Color.Empty
        GridViewDecimalColumn2.ConditionalFormattingObjectList.Add(NewCondition3)
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "VLRUNIT_MO_ORCADO"
        GridViewDecimalColumn2.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn2.HeaderText = "Valor Unit. MO Orçado"
        GridViewDecimalColumn2.MaxWidth = 150
        GridViewDecimalColumn2.MinWidth = 150
        GridViewDecimalColumn2.Name = "VLRUNIT_MO_ORCADO"
        GridViewDecimalColumn2.ReadOnly = True
        GridViewDecimalColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDecimalColumn2.Width = 150
        NewCondition4.CellBackColor = System.Drawing.Color.Empty
        NewCondition4.CellFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NewCondition4.CellForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        NewCondition4.Expression = "PERCTTABORCADO > 100"
        NewCondition4.Name = "NewCondition"
        NewCondition4.RowBackColor = System.Drawing.Color.Empty
        NewCondition4.RowFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        NewCondition4.RowForeColor = System.Drawing.Color.Empty
        GridViewDecimalColumn3.ConditionalFormattingObjectList.Add(NewCondition4)
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FormatString = "{0:0.00} %"
        GridViewDecimalColumn3.HeaderText = "% Tab. x Orçado"
        GridViewDecimalColumn3.IsVisible = False
        GridViewDecimalColumn3.MaxWidth = 120
        GridViewDecimalColumn3.MinWidth = 120
        GridViewDecimalColumn3.Name = "PERCTTABORCADO"
        GridViewDecimalColumn3.ReadOnly = True
        GridViewDecimalColumn3.Width = 120
        Me.grdServicos.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewDecimalColumn3})
        Me.grdServicos.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdServicos.MasterTemplate.EnableFiltering = True
        Me.grdServicos.MasterTemplate.EnableGrouping = False
        Me.grdServicos.MasterTemplate.MultiSelect = True
        SortDescriptor1.PropertyName = "DESCRICAO"
        Me.grdServicos.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.grdServicos.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.grdServicos.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate2})
        Me.grdServicos.Name = "grdServicos"
        Me.grdServicos.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.grdServicos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdServicos.Size = New System.Drawing.Size(1102, 516)
        Me.grdServicos.TabIndex = 11
        Me.grdServicos.Text = "RadGridView1"
        Me.grdServicos.ThemeName = "Windows7"
        '
        'GridViewTemplate2
        '
        Me.GridViewTemplate2.AddNewRowPosition = Telerik.WinControls.UI.SystemRowPosition.Bottom
        Me.GridViewTemplate2.AllowAddNewRow = False
        Me.GridViewTemplate2.AllowDeleteRow = False
        Me.GridViewTemplate2.AllowEditRow = False
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "GRUPO"
        GridViewTextBoxColumn4.HeaderText = "Grupo"
        GridViewTextBoxColumn4.Name = "GRUPO"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "INSUMO"
        GridViewTextBoxColumn5.HeaderText = " Insumo"
        GridViewTextBoxColumn5.Name = "INSUMO"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "DESCRICAO"
        GridViewTextBoxColumn6.HeaderText = "Descrição"
        GridViewTextBoxColumn6.Name = "DESCRICAO"
        GridViewTextBoxColumn6.ReadOnly = True
        Me.GridViewTemplate2.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.GridViewTemplate2.EnableAlternatingRowColor = True
        Me.GridViewTemplate2.EnableFiltering = True
        Me.GridViewTemplate2.ShowFilteringRow = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbxTabelaDePreco)
        Me.Panel1.Controls.Add(Me.RadButton1)
        Me.Panel1.Controls.Add(Me.cbxGrupos)
        Me.Panel1.Controls.Add(Me.chkTrocaGrupo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1102, 58)
        Me.Panel1.TabIndex = 0
        '
        'cbxTabelaDePreco
        '
        Me.cbxTabelaDePreco.FormattingEnabled = True
        Me.cbxTabelaDePreco.Location = New System.Drawing.Point(19, 23)
        Me.cbxTabelaDePreco.Name = "cbxTabelaDePreco"
        Me.cbxTabelaDePreco.Size = New System.Drawing.Size(184, 21)
        Me.cbxTabelaDePreco.TabIndex = 43
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(567, 23)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(127, 20)
        Me.RadButton1.TabIndex = 42
        Me.RadButton1.Text = "Trocar Grupo Insumo"
        '
        'cbxGrupos
        '
        Me.cbxGrupos.Enabled = False
        Me.cbxGrupos.FormattingEnabled = True
        Me.cbxGrupos.Location = New System.Drawing.Point(358, 23)
        Me.cbxGrupos.Name = "cbxGrupos"
        Me.cbxGrupos.Size = New System.Drawing.Size(203, 21)
        Me.cbxGrupos.TabIndex = 41
        '
        'chkTrocaGrupo
        '
        Me.chkTrocaGrupo.AutoSize = True
        Me.chkTrocaGrupo.Location = New System.Drawing.Point(219, 25)
        Me.chkTrocaGrupo.Name = "chkTrocaGrupo"
        Me.chkTrocaGrupo.Size = New System.Drawing.Size(139, 19)
        Me.chkTrocaGrupo.TabIndex = 40
        Me.chkTrocaGrupo.Text = "Trocar Grupo Insumo"
        Me.chkTrocaGrupo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tabela de Preço"
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.RadGroupBox1)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(93.0!, 27.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(1102, 574)
        Me.RadPageViewPage2.Text = "Configurações"
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.RadGroupBox1.Controls.Add(Me.edtPercOrcado)
        Me.RadGroupBox1.Controls.Add(Me.Label5)
        Me.RadGroupBox1.Controls.Add(Me.Label4)
        Me.RadGroupBox1.Controls.Add(Me.ComboBox2)
        Me.RadGroupBox1.Controls.Add(Me.Label2)
        Me.RadGroupBox1.Controls.Add(Me.RadRadioButton4)
        Me.RadGroupBox1.Controls.Add(Me.ComboBox1)
        Me.RadGroupBox1.Controls.Add(Me.Label1)
        Me.RadGroupBox1.Controls.Add(Me.RadMaskedEditBox1)
        Me.RadGroupBox1.Controls.Add(Me.RadRadioButton3)
        Me.RadGroupBox1.Controls.Add(Me.rbt2)
        Me.RadGroupBox1.Controls.Add(Me.rbt1)
        Me.RadGroupBox1.Controls.Add(Me.RadButton2)
        Me.RadGroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadGroupBox1.HeaderText = "Edição Automática Tabela de Preço"
        Me.RadGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(1102, 285)
        Me.RadGroupBox1.TabIndex = 0
        Me.RadGroupBox1.Text = "Edição Automática Tabela de Preço"
        '
        'edtPercOrcado
        '
        Me.edtPercOrcado.Location = New System.Drawing.Point(286, 90)
        Me.edtPercOrcado.Maximum = New Decimal(New Integer() {1215752191, 23, 0, 0})
        Me.edtPercOrcado.Name = "edtPercOrcado"
        Me.edtPercOrcado.Size = New System.Drawing.Size(100, 20)
        Me.edtPercOrcado.TabIndex = 15
        Me.edtPercOrcado.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(280, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 15)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "% Percentual"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(486, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "% Percentual"
        '
        'ComboBox2
        '
        Me.ComboBox2.Enabled = False
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(283, 191)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Tabela de Preço"
        '
        'RadRadioButton4
        '
        Me.RadRadioButton4.Enabled = False
        Me.RadRadioButton4.Location = New System.Drawing.Point(21, 194)
        Me.RadRadioButton4.Name = "RadRadioButton4"
        Me.RadRadioButton4.Size = New System.Drawing.Size(244, 18)
        Me.RadRadioButton4.TabIndex = 9
        Me.RadRadioButton4.Text = "Tabela de Preço A =  % da Tabela de Preço B"
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(280, 139)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(184, 21)
        Me.ComboBox1.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(280, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Tabela de Preço"
        '
        'RadMaskedEditBox1
        '
        Me.RadMaskedEditBox1.Enabled = False
        Me.RadMaskedEditBox1.Location = New System.Drawing.Point(489, 191)
        Me.RadMaskedEditBox1.Mask = "{0:0,00} %"
        Me.RadMaskedEditBox1.MaskType = Telerik.WinControls.UI.MaskType.Numeric
        Me.RadMaskedEditBox1.Name = "RadMaskedEditBox1"
        Me.RadMaskedEditBox1.Size = New System.Drawing.Size(125, 20)
        Me.RadMaskedEditBox1.TabIndex = 4
        Me.RadMaskedEditBox1.TabStop = False
        '
        'RadRadioButton3
        '
        Me.RadRadioButton3.Enabled = False
        Me.RadRadioButton3.Location = New System.Drawing.Point(21, 139)
        Me.RadRadioButton3.Name = "RadRadioButton3"
        Me.RadRadioButton3.Size = New System.Drawing.Size(213, 18)
        Me.RadRadioButton3.TabIndex = 3
        Me.RadRadioButton3.Text = "Tabela de Preço A = Tabela de Preço B"
        '
        'rbt2
        '
        Me.rbt2.Location = New System.Drawing.Point(21, 84)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(182, 18)
        Me.rbt2.TabIndex = 2
        Me.rbt2.Text = "Tabela de Preço = % Orçamento"
        '
        'rbt1
        '
        Me.rbt1.Location = New System.Drawing.Point(21, 32)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(170, 18)
        Me.rbt1.TabIndex = 1
        Me.rbt1.Text = "Tabela de Preço = Orçamento"
        '
        'RadButton2
        '
        Me.RadButton2.Location = New System.Drawing.Point(21, 242)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.Size = New System.Drawing.Size(593, 24)
        Me.RadButton2.TabIndex = 0
        Me.RadButton2.Text = "Executar Edição Automática"
        '
        'gridViewTemplate1
        '
        Me.gridViewTemplate1.AllowAddNewRow = False
        Me.gridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn7.FieldName = "Name"
        GridViewTextBoxColumn7.HeaderText = "Name"
        GridViewTextBoxColumn7.IsAutoGenerated = True
        GridViewTextBoxColumn7.Name = "Name"
        GridViewTextBoxColumn8.FieldName = "ProductNumber"
        GridViewTextBoxColumn8.HeaderText = "ProductNumber"
        GridViewTextBoxColumn8.IsAutoGenerated = True
        GridViewTextBoxColumn8.Name = "ProductNumber"
        GridViewTextBoxColumn9.FieldName = "Color"
        GridViewTextBoxColumn9.HeaderText = "Color"
        GridViewTextBoxColumn9.IsAutoGenerated = True
        GridViewTextBoxColumn9.Name = "Color"
        GridViewDecimalColumn4.FieldName = "ListPrice"
        GridViewDecimalColumn4.HeaderText = "ListPrice"
        GridViewDecimalColumn4.IsAutoGenerated = True
        GridViewDecimalColumn4.Name = "ListPrice"
        GridViewTextBoxColumn10.FieldName = "Size"
        GridViewTextBoxColumn10.HeaderText = "Size"
        GridViewTextBoxColumn10.IsAutoGenerated = True
        GridViewTextBoxColumn10.Name = "Size"
        GridViewDecimalColumn5.FieldName = "Weight"
        GridViewDecimalColumn5.HeaderText = "Weight"
        GridViewDecimalColumn5.IsAutoGenerated = True
        GridViewDecimalColumn5.Name = "Weight"
        GridViewDateTimeColumn1.FieldName = "DiscontinuedDate"
        GridViewDateTimeColumn1.HeaderText = "DiscontinuedDate"
        GridViewDateTimeColumn1.IsAutoGenerated = True
        GridViewDateTimeColumn1.Name = "DiscontinuedDate"
        Me.gridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewDecimalColumn4, GridViewTextBoxColumn10, GridViewDecimalColumn5, GridViewDateTimeColumn1})
        Me.gridViewTemplate1.EnableAlternatingRowColor = True
        Me.gridViewTemplate1.ShowHeaderCellButtons = True
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Gainsboro
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 691)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1112, 6)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'frmTabelaDePrecos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1112, 697)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTabelaDePrecos"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tabelas de Preços"
        Me.ThemeName = "Office2013Light"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView3.ResumeLayout(False)
        Me.RadPageViewPage3.ResumeLayout(False)
        CType(Me.grdServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdServicos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.RadGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox1.PerformLayout()
        CType(Me.edtPercOrcado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadMaskedEditBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadPageView3 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents gridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Private WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents cbxGrupos As System.Windows.Forms.ComboBox
    Friend WithEvents chkTrocaGrupo As System.Windows.Forms.CheckBox
    Friend WithEvents Windows7Theme1 As Telerik.WinControls.Themes.Windows7Theme
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadGroupBox1 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadRadioButton4 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadMaskedEditBox1 As Telerik.WinControls.UI.RadMaskedEditBox
    Friend WithEvents RadRadioButton3 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents rbt2 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents rbt1 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtPercOrcado As Telerik.WinControls.UI.RadSpinEditor
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Windows8Theme1 As Telerik.WinControls.Themes.Windows8Theme
    Friend WithEvents TelerikMetroTouchTheme1 As Telerik.WinControls.Themes.TelerikMetroTouchTheme
    Friend WithEvents TelerikMetroBlueTheme1 As Telerik.WinControls.Themes.TelerikMetroBlueTheme
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents cbxTabelaDePreco As System.Windows.Forms.ComboBox
    Friend WithEvents grdServicos As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewTemplate2 As Telerik.WinControls.UI.GridViewTemplate
End Class
