<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlterarOS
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
        Dim GridViewTextBoxColumn17 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn19 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn26 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn27 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn28 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn29 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn30 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn20 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn21 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem18 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem19 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem20 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition8 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn22 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn23 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn24 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn25 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn31 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewSummaryItem21 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem22 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition9 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAlterarOS))
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RadGridServicos = New Telerik.WinControls.UI.RadGridView()
        Me.grdFunionariosTurma = New Telerik.WinControls.UI.RadGridView()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.RadPanel2 = New Telerik.WinControls.UI.RadPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.Windows8Theme1 = New Telerik.WinControls.Themes.Windows8Theme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        Me.VisualStudio2012LightTheme1 = New Telerik.WinControls.Themes.VisualStudio2012LightTheme()
        Me.VisualStudio2012DarkTheme1 = New Telerik.WinControls.Themes.VisualStudio2012DarkTheme()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbTurma = New System.Windows.Forms.Label()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.RadGridServicos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFunionariosTurma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFunionariosTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView3.Location = New System.Drawing.Point(0, 87)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView3.Size = New System.Drawing.Size(1040, 502)
        Me.RadPageView3.TabIndex = 2
        Me.RadPageView3.Text = "RadPageView3"
        CType(Me.RadPageView3.GetChildAt(0), Telerik.WinControls.Primitives.StripViewElement).ItemFitMode = Telerik.WinControls.UI.StripViewItemFitMode.None
        CType(Me.RadPageView3.GetChildAt(0), Telerik.WinControls.Primitives.StripViewElement).StripAlignment = Telerik.WinControls.Enumerations.StripViewAlignment.Bottom
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.SplitContainer1)
        Me.RadPageViewPage3.Controls.Add(Me.RadPanel1)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(30.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(1030, 466)
        Me.RadPageViewPage3.Text = "OS"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadGridServicos)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdFunionariosTurma)
        Me.SplitContainer1.Size = New System.Drawing.Size(1030, 416)
        Me.SplitContainer1.SplitterDistance = 221
        Me.SplitContainer1.TabIndex = 14
        '
        'RadGridServicos
        '
        Me.RadGridServicos.AutoSizeRows = True
        Me.RadGridServicos.BackColor = System.Drawing.Color.White
        Me.RadGridServicos.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridServicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridServicos.EnableFastScrolling = True
        Me.RadGridServicos.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.RadGridServicos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RadGridServicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadGridServicos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridServicos.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.RadGridServicos.MasterTemplate.AllowAddNewRow = False
        Me.RadGridServicos.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridServicos.MasterTemplate.AllowDeleteRow = False
        Me.RadGridServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn17.EnableExpressionEditor = False
        GridViewTextBoxColumn17.FieldName = "SERVICO"
        GridViewTextBoxColumn17.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn17.MaxWidth = 100
        GridViewTextBoxColumn17.MinWidth = 100
        GridViewTextBoxColumn17.Name = "SERVICO"
        GridViewTextBoxColumn17.ReadOnly = True
        GridViewTextBoxColumn17.Width = 100
        GridViewTextBoxColumn18.EnableExpressionEditor = False
        GridViewTextBoxColumn18.FieldName = "DESCRICAO"
        GridViewTextBoxColumn18.HeaderText = "Serviço"
        GridViewTextBoxColumn18.IsAutoGenerated = True
        GridViewTextBoxColumn18.MinWidth = 50
        GridViewTextBoxColumn18.Name = "DESCRICAO"
        GridViewTextBoxColumn18.ReadOnly = True
        GridViewTextBoxColumn18.Width = 326
        GridViewTextBoxColumn19.EnableExpressionEditor = False
        GridViewTextBoxColumn19.FieldName = "DSR_UNIDADE"
        GridViewTextBoxColumn19.HeaderText = "Unidade"
        GridViewTextBoxColumn19.MaxWidth = 90
        GridViewTextBoxColumn19.MinWidth = 90
        GridViewTextBoxColumn19.Name = "UNIDADE"
        GridViewTextBoxColumn19.ReadOnly = True
        GridViewTextBoxColumn19.Width = 90
        GridViewDecimalColumn26.EnableExpressionEditor = False
        GridViewDecimalColumn26.FieldName = "QUANTIDADE"
        GridViewDecimalColumn26.HeaderText = "Qtd. Programada"
        GridViewDecimalColumn26.MaxWidth = 110
        GridViewDecimalColumn26.MinWidth = 110
        GridViewDecimalColumn26.Name = "QUANTIDADE"
        GridViewDecimalColumn26.ReadOnly = True
        GridViewDecimalColumn26.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn26.Width = 110
        GridViewDecimalColumn27.FieldName = "QTDE_MEDIDA"
        GridViewDecimalColumn27.HeaderText = "Qtd. Medida"
        GridViewDecimalColumn27.MaxWidth = 90
        GridViewDecimalColumn27.MinWidth = 90
        GridViewDecimalColumn27.Name = "QTDE_MEDIDA"
        GridViewDecimalColumn27.ReadOnly = True
        GridViewDecimalColumn27.Width = 90
        GridViewDecimalColumn28.EnableExpressionEditor = False
        GridViewDecimalColumn28.FieldName = "VALORORCADO_PROGRAMADO"
        GridViewDecimalColumn28.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn28.HeaderText = "Valor Orçado"
        GridViewDecimalColumn28.MaxWidth = 90
        GridViewDecimalColumn28.MinWidth = 90
        GridViewDecimalColumn28.Name = "VALORORCADO"
        GridViewDecimalColumn28.ReadOnly = True
        GridViewDecimalColumn28.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn28.ThousandsSeparator = True
        GridViewDecimalColumn28.Width = 90
        GridViewDecimalColumn29.FieldName = "VALORPROGRAMADO_TABELA"
        GridViewDecimalColumn29.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn29.HeaderText = "Valor Tabela"
        GridViewDecimalColumn29.MaxWidth = 90
        GridViewDecimalColumn29.MinWidth = 90
        GridViewDecimalColumn29.Name = "VALORTABELA"
        GridViewDecimalColumn29.ReadOnly = True
        GridViewDecimalColumn29.Width = 90
        GridViewDecimalColumn30.EnableExpressionEditor = False
        GridViewDecimalColumn30.Expression = ""
        GridViewDecimalColumn30.FieldName = "VALORPROGRAMADO_NEGOCIADO"
        GridViewDecimalColumn30.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn30.HeaderText = "Valor Negociado"
        GridViewDecimalColumn30.MaxWidth = 110
        GridViewDecimalColumn30.MinWidth = 110
        GridViewDecimalColumn30.Name = "VALORPROGRAMADO_NEGOCIADO"
        GridViewDecimalColumn30.ThousandsSeparator = True
        GridViewDecimalColumn30.Width = 110
        GridViewTextBoxColumn20.FieldName = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn20.HeaderText = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn20.IsVisible = False
        GridViewTextBoxColumn20.Name = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn20.Width = 43
        GridViewTextBoxColumn21.FieldName = "TURMA"
        GridViewTextBoxColumn21.HeaderText = "TURMA"
        GridViewTextBoxColumn21.IsVisible = False
        GridViewTextBoxColumn21.Name = "TURMA"
        GridViewTextBoxColumn21.Width = 43
        Me.RadGridServicos.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn17, GridViewTextBoxColumn18, GridViewTextBoxColumn19, GridViewDecimalColumn26, GridViewDecimalColumn27, GridViewDecimalColumn28, GridViewDecimalColumn29, GridViewDecimalColumn30, GridViewTextBoxColumn20, GridViewTextBoxColumn21})
        Me.RadGridServicos.MasterTemplate.EnableAlternatingRowColor = True
        Me.RadGridServicos.MasterTemplate.EnableFiltering = True
        Me.RadGridServicos.MasterTemplate.EnableGrouping = False
        GridViewSummaryItem18.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem18.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem18.Name = "VALORORCADO"
        GridViewSummaryItem19.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem19.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem19.Name = "VALORTABELA"
        GridViewSummaryItem20.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem20.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem20.Name = "VALORPROGRAMADO_NEGOCIADO"
        Me.RadGridServicos.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem18, GridViewSummaryItem19, GridViewSummaryItem20}))
        Me.RadGridServicos.MasterTemplate.ViewDefinition = TableViewDefinition8
        Me.RadGridServicos.Name = "RadGridServicos"
        Me.RadGridServicos.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.RadGridServicos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridServicos.ShowGroupPanel = False
        Me.RadGridServicos.Size = New System.Drawing.Size(1030, 221)
        Me.RadGridServicos.TabIndex = 9
        Me.RadGridServicos.Text = "RadGridServicosPacote"
        Me.RadGridServicos.ThemeName = "Windows7"
        '
        'grdFunionariosTurma
        '
        Me.grdFunionariosTurma.AutoSizeRows = True
        Me.grdFunionariosTurma.BackColor = System.Drawing.Color.White
        Me.grdFunionariosTurma.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdFunionariosTurma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdFunionariosTurma.EnableFastScrolling = True
        Me.grdFunionariosTurma.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdFunionariosTurma.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdFunionariosTurma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdFunionariosTurma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdFunionariosTurma.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.grdFunionariosTurma.MasterTemplate.AllowAddNewRow = False
        Me.grdFunionariosTurma.MasterTemplate.AllowCellContextMenu = False
        Me.grdFunionariosTurma.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn22.EnableExpressionEditor = False
        GridViewTextBoxColumn22.FieldName = "FUNCIONARIO"
        GridViewTextBoxColumn22.HeaderText = "Cod. Funcionário"
        GridViewTextBoxColumn22.MaxWidth = 110
        GridViewTextBoxColumn22.MinWidth = 110
        GridViewTextBoxColumn22.Name = "FUNCIONARIO"
        GridViewTextBoxColumn22.ReadOnly = True
        GridViewTextBoxColumn22.Width = 110
        GridViewTextBoxColumn23.EnableExpressionEditor = False
        GridViewTextBoxColumn23.FieldName = "NOME"
        GridViewTextBoxColumn23.HeaderText = "Nome"
        GridViewTextBoxColumn23.MinWidth = 50
        GridViewTextBoxColumn23.Name = "NOME"
        GridViewTextBoxColumn23.ReadOnly = True
        GridViewTextBoxColumn23.Width = 606
        GridViewTextBoxColumn24.EnableExpressionEditor = False
        GridViewTextBoxColumn24.FieldName = "FUNCAO"
        GridViewTextBoxColumn24.HeaderText = "Função"
        GridViewTextBoxColumn24.IsAutoGenerated = True
        GridViewTextBoxColumn24.MaxWidth = 110
        GridViewTextBoxColumn24.MinWidth = 110
        GridViewTextBoxColumn24.Name = "FUNCAO"
        GridViewTextBoxColumn24.ReadOnly = True
        GridViewTextBoxColumn24.Width = 110
        GridViewTextBoxColumn25.EnableExpressionEditor = False
        GridViewTextBoxColumn25.FieldName = "FATOR_FUNCIONARIO"
        GridViewTextBoxColumn25.HeaderText = "Fator"
        GridViewTextBoxColumn25.MaxWidth = 90
        GridViewTextBoxColumn25.MinWidth = 90
        GridViewTextBoxColumn25.Name = "FATOR_FUNCIONARIO"
        GridViewTextBoxColumn25.ReadOnly = True
        GridViewTextBoxColumn25.Width = 90
        GridViewDecimalColumn31.FieldName = "VALOR_POR_FUNCIONARIO"
        GridViewDecimalColumn31.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn31.HeaderText = "Valor"
        GridViewDecimalColumn31.MaxWidth = 90
        GridViewDecimalColumn31.MinWidth = 90
        GridViewDecimalColumn31.Name = "VALOR_POR_FUNCIONARIO"
        GridViewDecimalColumn31.ReadOnly = True
        GridViewDecimalColumn31.Width = 90
        Me.grdFunionariosTurma.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn22, GridViewTextBoxColumn23, GridViewTextBoxColumn24, GridViewTextBoxColumn25, GridViewDecimalColumn31})
        Me.grdFunionariosTurma.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdFunionariosTurma.MasterTemplate.EnableFiltering = True
        Me.grdFunionariosTurma.MasterTemplate.EnableGrouping = False
        GridViewSummaryItem21.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem21.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem21.Name = "VALOR_POR_FUNCIONARIO"
        GridViewSummaryItem22.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem22.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem22.Name = "VALORREALIZADO"
        Me.grdFunionariosTurma.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem21}))
        Me.grdFunionariosTurma.MasterTemplate.ViewDefinition = TableViewDefinition9
        Me.grdFunionariosTurma.Name = "grdFunionariosTurma"
        Me.grdFunionariosTurma.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.grdFunionariosTurma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdFunionariosTurma.Size = New System.Drawing.Size(1030, 191)
        Me.grdFunionariosTurma.TabIndex = 15
        Me.grdFunionariosTurma.Text = "RadGridServicosPacote"
        Me.grdFunionariosTurma.ThemeName = "Windows7"
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.lbTurma)
        Me.RadPanel1.Controls.Add(Me.RadPanel2)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1030, 50)
        Me.RadPanel1.TabIndex = 13
        '
        'RadPanel2
        '
        Me.RadPanel2.Controls.Add(Me.PictureBox1)
        Me.RadPanel2.Controls.Add(Me.RadLabel1)
        Me.RadPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.RadPanel2.Location = New System.Drawing.Point(597, 0)
        Me.RadPanel2.Name = "RadPanel2"
        Me.RadPanel2.Size = New System.Drawing.Size(433, 50)
        Me.RadPanel2.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(362, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 23)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(17, 14)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(330, 18)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Text = "Digite o Valor Negociado para valores abaixo do Valor de Tabela"
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.RadPageViewPage1)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.RadPageViewPage1
        Me.RadPageView1.Size = New System.Drawing.Size(1040, 87)
        Me.RadPageView1.TabIndex = 3
        Me.RadPageView1.Text = "Serviços"
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.Primitives.StripViewElement).ItemFitMode = Telerik.WinControls.UI.StripViewItemFitMode.None
        CType(Me.RadPageView1.GetChildAt(0), Telerik.WinControls.Primitives.StripViewElement).StripAlignment = Telerik.WinControls.Enumerations.StripViewAlignment.Bottom
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(70.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1030, 51)
        Me.RadPageViewPage1.Text = "Alterar OS"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton8, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(879, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(49, 49)
        Me.ToolStripButton2.Text = " &Turmas"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(75, 49)
        Me.ToolStripButton8.Text = "Trocar Turma"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(50, 49)
        Me.ToolStripButton1.Text = "    &Sair   "
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'lbTurma
        '
        Me.lbTurma.AutoSize = True
        Me.lbTurma.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbTurma.Location = New System.Drawing.Point(18, 19)
        Me.lbTurma.Name = "lbTurma"
        Me.lbTurma.Size = New System.Drawing.Size(52, 15)
        Me.lbTurma.TabIndex = 1
        Me.lbTurma.Text = "Turma : "
        '
        'FrmAlterarOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 589)
        Me.Controls.Add(Me.RadPageView3)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAlterarOS"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alterar OS"
        Me.ThemeName = "Office2013Light"
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView3.ResumeLayout(False)
        Me.RadPageViewPage3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.RadGridServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridServicos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFunionariosTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFunionariosTurma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.RadPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel2.ResumeLayout(False)
        Me.RadPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView3 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Windows8Theme1 As Telerik.WinControls.Themes.Windows8Theme
    Friend WithEvents Windows7Theme1 As Telerik.WinControls.Themes.Windows7Theme
    Friend WithEvents VisualStudio2012LightTheme1 As Telerik.WinControls.Themes.VisualStudio2012LightTheme
    Friend WithEvents VisualStudio2012DarkTheme1 As Telerik.WinControls.Themes.VisualStudio2012DarkTheme
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents RadGridServicos As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Private WithEvents grdFunionariosTurma As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadPanel2 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbTurma As System.Windows.Forms.Label
End Class
