<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmServicos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmServicos))
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn4 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn5 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn6 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem3 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn16 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadPanel4 = New Telerik.WinControls.UI.RadPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.trvLocais = New Telerik.WinControls.UI.RadTreeView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadGridServicosPacote = New Telerik.WinControls.UI.RadGridView()
        Me.RadPageView2 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.radGridView_Orcamento = New Telerik.WinControls.UI.RadGridView()
        Me.gridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlServicos = New Telerik.WinControls.UI.RadPanel()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        CType(Me.RadPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.trvLocais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.RadGridServicosPacote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridServicosPacote.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPageView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView2.SuspendLayout()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.radGridView_Orcamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radGridView_Orcamento.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlServicos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlServicos.SuspendLayout()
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
        Me.RadPageView1.Size = New System.Drawing.Size(1352, 87)
        Me.RadPageView1.TabIndex = 0
        Me.RadPageView1.Text = "Serviços"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.RadPanel4)
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(59.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1342, 51)
        Me.RadPageViewPage1.Text = "Serviços"
        '
        'RadPanel4
        '
        Me.RadPanel4.Controls.Add(Me.Label1)
        Me.RadPanel4.Location = New System.Drawing.Point(886, -1)
        Me.RadPanel4.Name = "RadPanel4"
        Me.RadPanel4.Size = New System.Drawing.Size(303, 52)
        Me.RadPanel4.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Valor Previsto Total : "
        Me.Label1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.ToolStripButton3, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(879, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(95, 49)
        Me.ToolStripButton8.Text = "Adic. Não Orçado"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(55, 49)
        Me.ToolStripButton3.Text = "&Adicionar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(42, 49)
        Me.ToolStripButton6.Text = "&Excluir"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(45, 49)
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
        Me.ToolStripButton2.Size = New System.Drawing.Size(121, 49)
        Me.ToolStripButton2.Text = "&OS (Ordem de Serviço)"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(93, 49)
        Me.ToolStripButton5.Text = "&Exibir Orçamento"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.RadSplitContainer1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanel1.Location = New System.Drawing.Point(0, 87)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(1352, 178)
        Me.RadPanel1.TabIndex = 1
        Me.RadPanel1.ThemeName = "Office2013Light"
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1352, 178)
        Me.RadSplitContainer1.SplitterWidth = 5
        Me.RadSplitContainer1.TabIndex = 0
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        Me.RadSplitContainer1.ThemeName = "Office2013Light"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.trvLocais)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(228, 178)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.3308322!, 0.0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(-372, 0)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.ThemeName = "Office2013Light"
        '
        'trvLocais
        '
        Me.trvLocais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvLocais.Location = New System.Drawing.Point(0, 0)
        Me.trvLocais.Name = "trvLocais"
        Me.trvLocais.Size = New System.Drawing.Size(228, 178)
        Me.trvLocais.SpacingBetweenNodes = -1
        Me.trvLocais.TabIndex = 0
        Me.trvLocais.Text = "RadTreeView1"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.RadPageView3)
        Me.SplitPanel2.Location = New System.Drawing.Point(233, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(1119, 178)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.3308322!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(372, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.ThemeName = "Office2013Light"
        '
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView3.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView3.Size = New System.Drawing.Size(1119, 178)
        Me.RadPageView3.TabIndex = 0
        Me.RadPageView3.Text = "RadPageView3"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.RadGridServicosPacote)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(59.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(1109, 142)
        Me.RadPageViewPage3.Text = "Serviços"
        '
        'RadGridServicosPacote
        '
        Me.RadGridServicosPacote.AutoSizeRows = True
        Me.RadGridServicosPacote.BackColor = System.Drawing.Color.White
        Me.RadGridServicosPacote.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridServicosPacote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridServicosPacote.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.RadGridServicosPacote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RadGridServicosPacote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadGridServicosPacote.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadGridServicosPacote.Location = New System.Drawing.Point(0, 0)
        '
        'RadGridServicosPacote
        '
        Me.RadGridServicosPacote.MasterTemplate.AllowAddNewRow = False
        Me.RadGridServicosPacote.MasterTemplate.AllowCellContextMenu = False
        Me.RadGridServicosPacote.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.FieldName = "ORCADO"
        GridViewCheckBoxColumn1.HeaderText = "Orçado"
        GridViewCheckBoxColumn1.MinWidth = 60
        GridViewCheckBoxColumn1.Name = "ORCADO"
        GridViewCheckBoxColumn1.ReadOnly = True
        GridViewCheckBoxColumn1.Width = 72
        GridViewTextBoxColumn10.EnableExpressionEditor = False
        GridViewTextBoxColumn10.FieldName = "SERVICO"
        GridViewTextBoxColumn10.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn10.MinWidth = 90
        GridViewTextBoxColumn10.Name = "SERVICO"
        GridViewTextBoxColumn10.ReadOnly = True
        GridViewTextBoxColumn10.Width = 109
        GridViewTextBoxColumn11.EnableExpressionEditor = False
        GridViewTextBoxColumn11.FieldName = "CONTA"
        GridViewTextBoxColumn11.HeaderText = "Conta"
        GridViewTextBoxColumn11.MinWidth = 90
        GridViewTextBoxColumn11.Name = "CONTA"
        GridViewTextBoxColumn11.ReadOnly = True
        GridViewTextBoxColumn11.Width = 109
        GridViewTextBoxColumn12.EnableExpressionEditor = False
        GridViewTextBoxColumn12.FieldName = "DESCRICAO"
        GridViewTextBoxColumn12.HeaderText = "Serviço"
        GridViewTextBoxColumn12.IsAutoGenerated = True
        GridViewTextBoxColumn12.MinWidth = 350
        GridViewTextBoxColumn12.Name = "DESCRICAO"
        GridViewTextBoxColumn12.ReadOnly = True
        GridViewTextBoxColumn12.Width = 397
        GridViewTextBoxColumn13.EnableExpressionEditor = False
        GridViewTextBoxColumn13.FieldName = "UNIDADE"
        GridViewTextBoxColumn13.HeaderText = "Unidade"
        GridViewTextBoxColumn13.MaxWidth = 90
        GridViewTextBoxColumn13.MinWidth = 90
        GridViewTextBoxColumn13.Name = "UNIDADE"
        GridViewTextBoxColumn13.ReadOnly = True
        GridViewTextBoxColumn13.Width = 90
        GridViewDecimalColumn4.EnableExpressionEditor = False
        GridViewDecimalColumn4.FieldName = "QTDLOCAL"
        GridViewDecimalColumn4.HeaderText = "Quantidade"
        GridViewDecimalColumn4.MaxWidth = 90
        GridViewDecimalColumn4.MinWidth = 90
        GridViewDecimalColumn4.Name = "QTDLOCAL"
        GridViewDecimalColumn4.ReadOnly = True
        GridViewDecimalColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn4.Width = 90
        GridViewDecimalColumn5.EnableExpressionEditor = False
        GridViewDecimalColumn5.FieldName = "VLRLOCAL"
        GridViewDecimalColumn5.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn5.HeaderText = "Valor Total Orçado"
        GridViewDecimalColumn5.MinWidth = 110
        GridViewDecimalColumn5.Name = "VLRLOCAL"
        GridViewDecimalColumn5.ReadOnly = True
        GridViewDecimalColumn5.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn5.ThousandsSeparator = True
        GridViewDecimalColumn5.Width = 114
        GridViewDecimalColumn6.FieldName = "VALOR_MAODEOBRA"
        GridViewDecimalColumn6.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn6.HeaderText = "Valor Total M.0"
        GridViewDecimalColumn6.MinWidth = 110
        GridViewDecimalColumn6.Name = "VALOR_MAODEOBRA"
        GridViewDecimalColumn6.ReadOnly = True
        GridViewDecimalColumn6.Width = 110
        GridViewTextBoxColumn14.EnableExpressionEditor = False
        GridViewTextBoxColumn14.FieldName = "CONTAID"
        GridViewTextBoxColumn14.HeaderText = "UNIQUEID"
        GridViewTextBoxColumn14.IsVisible = False
        GridViewTextBoxColumn14.Name = "CONTAID"
        GridViewTextBoxColumn14.ReadOnly = True
        GridViewTextBoxColumn14.Width = 46
        Me.RadGridServicosPacote.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewDecimalColumn4, GridViewDecimalColumn5, GridViewDecimalColumn6, GridViewTextBoxColumn14})
        Me.RadGridServicosPacote.MasterTemplate.EnableAlternatingRowColor = True
        Me.RadGridServicosPacote.MasterTemplate.EnableFiltering = True
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VLRLOCAL"
        GridViewSummaryItem3.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem3.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem3.Name = "VALOR_MAODEOBRA"
        Me.RadGridServicosPacote.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem2, GridViewSummaryItem3}))
        Me.RadGridServicosPacote.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.RadGridServicosPacote.Name = "RadGridServicosPacote"
        Me.RadGridServicosPacote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridServicosPacote.Size = New System.Drawing.Size(1109, 142)
        Me.RadGridServicosPacote.TabIndex = 8
        Me.RadGridServicosPacote.Text = "RadGridServicosPacote"
        Me.RadGridServicosPacote.ThemeName = "Office2013Light"
        '
        'RadPageView2
        '
        Me.RadPageView2.Controls.Add(Me.RadPageViewPage2)
        Me.RadPageView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView2.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView2.Name = "RadPageView2"
        Me.RadPageView2.SelectedPage = Me.RadPageViewPage2
        Me.RadPageView2.Size = New System.Drawing.Size(1352, 323)
        Me.RadPageView2.TabIndex = 0
        Me.RadPageView2.Text = "RadPageView2"
        Me.RadPageView2.ThemeName = "Office2013Light"
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.AutoSize = True
        Me.RadPageViewPage2.Controls.Add(Me.radGridView_Orcamento)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(268.0!, 27.0!)
        Me.RadPageViewPage2.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        Me.RadPageViewPage2.Size = New System.Drawing.Size(1342, 287)
        Me.RadPageViewPage2.Text = "Orçamento - Serviços por Local Não Utilizados"
        '
        'radGridView_Orcamento
        '
        Me.radGridView_Orcamento.AutoSizeRows = True
        Me.radGridView_Orcamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.radGridView_Orcamento.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.radGridView_Orcamento.Location = New System.Drawing.Point(0, 0)
        '
        'radGridView_Orcamento
        '
        Me.radGridView_Orcamento.MasterTemplate.AllowAddNewRow = False
        Me.radGridView_Orcamento.MasterTemplate.AllowCellContextMenu = False
        Me.radGridView_Orcamento.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "SERVICO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn1.MinWidth = 90
        GridViewTextBoxColumn1.Name = "SERVICO"
        GridViewTextBoxColumn1.Width = 125
        GridViewTextBoxColumn2.FieldName = "CONTA"
        GridViewTextBoxColumn2.HeaderText = "Conta"
        GridViewTextBoxColumn2.MinWidth = 90
        GridViewTextBoxColumn2.Name = "CONTA"
        GridViewTextBoxColumn2.Width = 125
        GridViewTextBoxColumn3.FieldName = "DESCRICAO"
        GridViewTextBoxColumn3.HeaderText = "Serviço"
        GridViewTextBoxColumn3.IsAutoGenerated = True
        GridViewTextBoxColumn3.MinWidth = 500
        GridViewTextBoxColumn3.Name = "DESCRICAO"
        GridViewTextBoxColumn3.Width = 696
        GridViewTextBoxColumn4.FieldName = "UNIDADE"
        GridViewTextBoxColumn4.HeaderText = "Unidade"
        GridViewTextBoxColumn4.Name = "UNIDADE"
        GridViewTextBoxColumn4.Width = 111
        GridViewDecimalColumn1.FieldName = "QTDLOCAL"
        GridViewDecimalColumn1.HeaderText = "Quantidade"
        GridViewDecimalColumn1.MinWidth = 90
        GridViewDecimalColumn1.Name = "QTDLOCAL"
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn1.Width = 125
        GridViewDecimalColumn2.FieldName = "VLRLOCAL"
        GridViewDecimalColumn2.HeaderText = "Valor"
        GridViewDecimalColumn2.Name = "VLRLOCAL"
        GridViewDecimalColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn2.ThousandsSeparator = True
        GridViewDecimalColumn2.Width = 116
        GridViewTextBoxColumn5.FieldName = "CONTAID"
        GridViewTextBoxColumn5.HeaderText = "UNIQUEID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "CONTAID"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 40
        GridViewTextBoxColumn6.FieldName = "LOCAL"
        GridViewTextBoxColumn6.HeaderText = "UNIQUEIDLOCAL"
        GridViewTextBoxColumn6.IsVisible = False
        GridViewTextBoxColumn6.Name = "LOCAL"
        GridViewTextBoxColumn6.Width = 42
        Me.radGridView_Orcamento.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.radGridView_Orcamento.MasterTemplate.EnableAlternatingRowColor = True
        Me.radGridView_Orcamento.MasterTemplate.EnableFiltering = True
        Me.radGridView_Orcamento.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.gridViewTemplate1})
        Me.radGridView_Orcamento.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.radGridView_Orcamento.Name = "radGridView_Orcamento"
        Me.radGridView_Orcamento.ReadOnly = True
        Me.radGridView_Orcamento.Size = New System.Drawing.Size(1342, 287)
        Me.radGridView_Orcamento.TabIndex = 7
        Me.radGridView_Orcamento.Text = "radGridView1"
        Me.radGridView_Orcamento.ThemeName = "Office2013Light"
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
        GridViewDecimalColumn3.FieldName = "ListPrice"
        GridViewDecimalColumn3.HeaderText = "ListPrice"
        GridViewDecimalColumn3.IsAutoGenerated = True
        GridViewDecimalColumn3.Name = "ListPrice"
        GridViewTextBoxColumn16.FieldName = "Size"
        GridViewTextBoxColumn16.HeaderText = "Size"
        GridViewTextBoxColumn16.IsAutoGenerated = True
        GridViewTextBoxColumn16.Name = "Size"
        GridViewDecimalColumn7.FieldName = "Weight"
        GridViewDecimalColumn7.HeaderText = "Weight"
        GridViewDecimalColumn7.IsAutoGenerated = True
        GridViewDecimalColumn7.Name = "Weight"
        GridViewDateTimeColumn1.FieldName = "DiscontinuedDate"
        GridViewDateTimeColumn1.HeaderText = "DiscontinuedDate"
        GridViewDateTimeColumn1.IsAutoGenerated = True
        GridViewDateTimeColumn1.Name = "DiscontinuedDate"
        Me.gridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewDecimalColumn3, GridViewTextBoxColumn16, GridViewDecimalColumn7, GridViewDateTimeColumn1})
        Me.gridViewTemplate1.EnableAlternatingRowColor = True
        Me.gridViewTemplate1.ShowHeaderCellButtons = True
        Me.gridViewTemplate1.ViewDefinition = TableViewDefinition3
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Gainsboro
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 259)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1352, 6)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'pnlServicos
        '
        Me.pnlServicos.Controls.Add(Me.RadPageView2)
        Me.pnlServicos.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlServicos.Location = New System.Drawing.Point(0, 265)
        Me.pnlServicos.Name = "pnlServicos"
        Me.pnlServicos.Size = New System.Drawing.Size(1352, 323)
        Me.pnlServicos.TabIndex = 4
        Me.pnlServicos.Text = "RadPanel2"
        Me.pnlServicos.ThemeName = "Office2013Light"
        Me.pnlServicos.Visible = False
        '
        'FrmServicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1352, 588)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.RadPageView1)
        Me.Controls.Add(Me.pnlServicos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmServicos"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serviços"
        Me.ThemeName = "Office2013Light"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        CType(Me.RadPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel4.ResumeLayout(False)
        Me.RadPanel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.trvLocais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView3.ResumeLayout(False)
        Me.RadPageViewPage3.ResumeLayout(False)
        CType(Me.RadGridServicosPacote.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridServicosPacote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPageView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView2.ResumeLayout(False)
        Me.RadPageView2.PerformLayout()
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.radGridView_Orcamento.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radGridView_Orcamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlServicos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlServicos.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadPageView2 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage2 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPanel4 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvLocais As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents RadPageView3 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents radGridView_Orcamento As Telerik.WinControls.UI.RadGridView
    Private WithEvents gridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Private WithEvents RadGridServicosPacote As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Private WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlServicos As Telerik.WinControls.UI.RadPanel
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme

End Class
