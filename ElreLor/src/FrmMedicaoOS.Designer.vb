<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMedicaoOS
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewSummaryItem3 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem4 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMedicaoOS))
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.RadGridServicos = New Telerik.WinControls.UI.RadGridView()
        Me.grdFunionariosTurma = New Telerik.WinControls.UI.RadGridView()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.RadPanel2 = New Telerik.WinControls.UI.RadPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lbCodigoOS = New System.Windows.Forms.Label()
        Me.cbxInsperionadoPor = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbxLiberadoPor = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edtDataFimRealizada = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtDataInicioRealizada = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.edtCodOS = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Windows8Theme1 = New Telerik.WinControls.Themes.Windows8Theme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        Me.VisualStudio2012LightTheme1 = New Telerik.WinControls.Themes.VisualStudio2012LightTheme()
        Me.VisualStudio2012DarkTheme1 = New Telerik.WinControls.Themes.VisualStudio2012DarkTheme()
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
        CType(Me.edtDataFimRealizada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtDataInicioRealizada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtCodOS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView3.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView3.Size = New System.Drawing.Size(1040, 653)
        Me.RadPageView3.TabIndex = 2
        Me.RadPageView3.Text = "RadPageView3"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.SplitContainer1)
        Me.RadPageViewPage3.Controls.Add(Me.RadPanel1)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(81.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(1030, 617)
        Me.RadPageViewPage3.Text = "Mediçao OS"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 165)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(1030, 452)
        Me.SplitContainer1.SplitterDistance = 240
        Me.SplitContainer1.TabIndex = 14
        '
        'RadGridServicos
        '
        Me.RadGridServicos.AutoSizeRows = True
        Me.RadGridServicos.BackColor = System.Drawing.Color.White
        Me.RadGridServicos.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridServicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridServicos.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextCell
        Me.RadGridServicos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RadGridServicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadGridServicos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridServicos.Location = New System.Drawing.Point(0, 0)
        '
        'RadGridServicos.MasterTemplate
        '
        Me.RadGridServicos.MasterTemplate.AllowAddNewRow = False
        Me.RadGridServicos.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridServicos.MasterTemplate.AllowDeleteRow = False
        Me.RadGridServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "SERVICO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn1.MaxWidth = 100
        GridViewTextBoxColumn1.MinWidth = 100
        GridViewTextBoxColumn1.Name = "SERVICO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 100
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "DESCRICAO"
        GridViewTextBoxColumn2.HeaderText = "Serviço"
        GridViewTextBoxColumn2.IsAutoGenerated = True
        GridViewTextBoxColumn2.MaxWidth = 500
        GridViewTextBoxColumn2.MinWidth = 500
        GridViewTextBoxColumn2.Name = "DESCRICAO"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 500
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "DSR_UNIDADE"
        GridViewTextBoxColumn3.HeaderText = "Unidade"
        GridViewTextBoxColumn3.MaxWidth = 90
        GridViewTextBoxColumn3.MinWidth = 90
        GridViewTextBoxColumn3.Name = "UNIDADE"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 90
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "QUANTIDADE"
        GridViewDecimalColumn1.HeaderText = "Qtd. Programada"
        GridViewDecimalColumn1.MaxWidth = 110
        GridViewDecimalColumn1.MinWidth = 110
        GridViewDecimalColumn1.Name = "QUANTIDADE"
        GridViewDecimalColumn1.ReadOnly = True
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn1.Width = 110
        GridViewDecimalColumn2.FieldName = "QTDE_MEDIDA"
        GridViewDecimalColumn2.HeaderText = "Quantidade Medida"
        GridViewDecimalColumn2.MaxWidth = 115
        GridViewDecimalColumn2.MinWidth = 115
        GridViewDecimalColumn2.Name = "QUANTIDADE_MEDIDA"
        GridViewDecimalColumn2.Width = 115
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FieldName = "VALORPROGRAMADO_NEGOCIADO"
        GridViewDecimalColumn3.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn3.HeaderText = "Valor Produção"
        GridViewDecimalColumn3.MaxWidth = 90
        GridViewDecimalColumn3.MinWidth = 90
        GridViewDecimalColumn3.Name = "VALORPROGRAMADO_NEGOCIADO"
        GridViewDecimalColumn3.ReadOnly = True
        GridViewDecimalColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn3.ThousandsSeparator = True
        GridViewDecimalColumn3.Width = 90
        Me.RadGridServicos.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewDecimalColumn3})
        Me.RadGridServicos.MasterTemplate.EnableAlternatingRowColor = True
        Me.RadGridServicos.MasterTemplate.EnableFiltering = True
        Me.RadGridServicos.MasterTemplate.EnableGrouping = False
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.RadGridServicos.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.RadGridServicos.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridServicos.Name = "RadGridServicos"
        Me.RadGridServicos.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.RadGridServicos.ReadOnly = True
        Me.RadGridServicos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridServicos.ShowGroupPanel = False
        Me.RadGridServicos.Size = New System.Drawing.Size(1030, 240)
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
        Me.grdFunionariosTurma.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextCell
        Me.grdFunionariosTurma.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdFunionariosTurma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdFunionariosTurma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdFunionariosTurma.Location = New System.Drawing.Point(0, 0)
        '
        'grdFunionariosTurma.MasterTemplate
        '
        Me.grdFunionariosTurma.MasterTemplate.AllowAddNewRow = False
        Me.grdFunionariosTurma.MasterTemplate.AllowCellContextMenu = False
        Me.grdFunionariosTurma.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "FUNCIONARIO"
        GridViewTextBoxColumn4.HeaderText = "Cod. Funcionário"
        GridViewTextBoxColumn4.MaxWidth = 110
        GridViewTextBoxColumn4.MinWidth = 110
        GridViewTextBoxColumn4.Name = "FUNCIONARIO"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 110
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "NOME"
        GridViewTextBoxColumn5.HeaderText = "Nome"
        GridViewTextBoxColumn5.MinWidth = 50
        GridViewTextBoxColumn5.Name = "NOME"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 606
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "FUNCAO"
        GridViewTextBoxColumn6.HeaderText = "Função"
        GridViewTextBoxColumn6.IsAutoGenerated = True
        GridViewTextBoxColumn6.MaxWidth = 110
        GridViewTextBoxColumn6.MinWidth = 110
        GridViewTextBoxColumn6.Name = "FUNCAO"
        GridViewTextBoxColumn6.ReadOnly = True
        GridViewTextBoxColumn6.Width = 110
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "FATOR_FUNCIONARIO"
        GridViewTextBoxColumn7.HeaderText = "Fator"
        GridViewTextBoxColumn7.MaxWidth = 90
        GridViewTextBoxColumn7.MinWidth = 90
        GridViewTextBoxColumn7.Name = "FATOR_FUNCIONARIO"
        GridViewTextBoxColumn7.ReadOnly = True
        GridViewTextBoxColumn7.Width = 90
        GridViewDecimalColumn4.FieldName = "VALOR_POR_FUNCIONARIO"
        GridViewDecimalColumn4.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn4.HeaderText = "Valor"
        GridViewDecimalColumn4.MaxWidth = 90
        GridViewDecimalColumn4.MinWidth = 90
        GridViewDecimalColumn4.Name = "VALOR_POR_FUNCIONARIO"
        GridViewDecimalColumn4.Width = 90
        Me.grdFunionariosTurma.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewDecimalColumn4})
        Me.grdFunionariosTurma.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdFunionariosTurma.MasterTemplate.EnableFiltering = True
        Me.grdFunionariosTurma.MasterTemplate.EnableGrouping = False
        GridViewSummaryItem3.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem3.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem3.Name = "VALOR_POR_FUNCIONARIO"
        GridViewSummaryItem4.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem4.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem4.Name = "VALORREALIZADO"
        Me.grdFunionariosTurma.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem3}))
        Me.grdFunionariosTurma.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.grdFunionariosTurma.Name = "grdFunionariosTurma"
        Me.grdFunionariosTurma.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.grdFunionariosTurma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdFunionariosTurma.Size = New System.Drawing.Size(1030, 208)
        Me.grdFunionariosTurma.TabIndex = 15
        Me.grdFunionariosTurma.Text = "RadGridServicosPacote"
        Me.grdFunionariosTurma.ThemeName = "Windows7"
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.RadPanel2)
        Me.RadPanel1.Controls.Add(Me.Button3)
        Me.RadPanel1.Controls.Add(Me.Button2)
        Me.RadPanel1.Controls.Add(Me.lbCodigoOS)
        Me.RadPanel1.Controls.Add(Me.cbxInsperionadoPor)
        Me.RadPanel1.Controls.Add(Me.Label10)
        Me.RadPanel1.Controls.Add(Me.cbxLiberadoPor)
        Me.RadPanel1.Controls.Add(Me.Label9)
        Me.RadPanel1.Controls.Add(Me.Label7)
        Me.RadPanel1.Controls.Add(Me.edtDataFimRealizada)
        Me.RadPanel1.Controls.Add(Me.Label8)
        Me.RadPanel1.Controls.Add(Me.edtDataInicioRealizada)
        Me.RadPanel1.Controls.Add(Me.Button1)
        Me.RadPanel1.Controls.Add(Me.Panel1)
        Me.RadPanel1.Controls.Add(Me.edtCodOS)
        Me.RadPanel1.Controls.Add(Me.Label2)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 0)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1030, 165)
        Me.RadPanel1.TabIndex = 13
        '
        'RadPanel2
        '
        Me.RadPanel2.Controls.Add(Me.PictureBox1)
        Me.RadPanel2.Controls.Add(Me.RadLabel1)
        Me.RadPanel2.Location = New System.Drawing.Point(668, 125)
        Me.RadPanel2.Name = "RadPanel2"
        Me.RadPanel2.Size = New System.Drawing.Size(355, 30)
        Me.RadPanel2.TabIndex = 36
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(321, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(27, 18)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(3, 7)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(312, 18)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Text = "Altere a Quantidade Medida se ela for inferiror a Programada"
        '
        'Button3
        '
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(944, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 53)
        Me.Button3.TabIndex = 35
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(765, 61)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(161, 53)
        Me.Button2.TabIndex = 34
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lbCodigoOS
        '
        Me.lbCodigoOS.AutoSize = True
        Me.lbCodigoOS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbCodigoOS.Location = New System.Drawing.Point(391, 30)
        Me.lbCodigoOS.Name = "lbCodigoOS"
        Me.lbCodigoOS.Size = New System.Drawing.Size(73, 21)
        Me.lbCodigoOS.TabIndex = 33
        Me.lbCodigoOS.Text = "Código :"
        '
        'cbxInsperionadoPor
        '
        Me.cbxInsperionadoPor.FormattingEnabled = True
        Me.cbxInsperionadoPor.Location = New System.Drawing.Point(142, 125)
        Me.cbxInsperionadoPor.Name = "cbxInsperionadoPor"
        Me.cbxInsperionadoPor.Size = New System.Drawing.Size(510, 21)
        Me.cbxInsperionadoPor.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(17, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Inspecionado Por :"
        '
        'cbxLiberadoPor
        '
        Me.cbxLiberadoPor.FormattingEnabled = True
        Me.cbxLiberadoPor.Location = New System.Drawing.Point(142, 93)
        Me.cbxLiberadoPor.Name = "cbxLiberadoPor"
        Me.cbxLiberadoPor.Size = New System.Drawing.Size(607, 21)
        Me.cbxLiberadoPor.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(17, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Liberado Por :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(389, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Data Fim Realizada :"
        '
        'edtDataFimRealizada
        '
        Me.edtDataFimRealizada.Location = New System.Drawing.Point(508, 67)
        Me.edtDataFimRealizada.Name = "edtDataFimRealizada"
        Me.edtDataFimRealizada.Size = New System.Drawing.Size(241, 20)
        Me.edtDataFimRealizada.TabIndex = 27
        Me.edtDataFimRealizada.TabStop = False
        Me.edtDataFimRealizada.ThemeName = "ControlDefault"
        Me.edtDataFimRealizada.Value = New Date(0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(16, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Data Inicio Realizada :"
        '
        'edtDataInicioRealizada
        '
        Me.edtDataInicioRealizada.Location = New System.Drawing.Point(142, 67)
        Me.edtDataInicioRealizada.Name = "edtDataInicioRealizada"
        Me.edtDataInicioRealizada.Size = New System.Drawing.Size(241, 20)
        Me.edtDataInicioRealizada.TabIndex = 25
        Me.edtDataInicioRealizada.TabStop = False
        Me.edtDataInicioRealizada.ThemeName = "ControlDefault"
        Me.edtDataInicioRealizada.Value = New Date(0)
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(347, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(35, 32)
        Me.Button1.TabIndex = 16
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Location = New System.Drawing.Point(16, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(53, 43)
        Me.Panel1.TabIndex = 15
        '
        'edtCodOS
        '
        Me.edtCodOS.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.edtCodOS.Location = New System.Drawing.Point(73, 25)
        Me.edtCodOS.Name = "edtCodOS"
        Me.edtCodOS.Size = New System.Drawing.Size(268, 30)
        Me.edtCodOS.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(70, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Código OS"
        '
        'FrmMedicaoOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 653)
        Me.Controls.Add(Me.RadPageView3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMedicaoOS"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Medição OS"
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
        CType(Me.edtDataFimRealizada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtDataInicioRealizada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtCodOS, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cbxInsperionadoPor As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbxLiberadoPor As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtDataFimRealizada As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edtDataInicioRealizada As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents edtCodOS As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCodigoOS As System.Windows.Forms.Label
    Private WithEvents grdFunionariosTurma As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RadPanel2 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
End Class
