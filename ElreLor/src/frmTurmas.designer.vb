<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurmas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTurmas))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn15 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn16 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewSummaryItem3 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem4 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadSplitContainer2 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel3 = New Telerik.WinControls.UI.SplitPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.trvTurmas = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.chkApenasAtivas = New Telerik.WinControls.UI.RadCheckBox()
        Me.cbxProgramacao = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitPanel4 = New Telerik.WinControls.UI.SplitPanel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdFunionariosTurma = New Telerik.WinControls.UI.RadGridView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdFuncionarios = New Telerik.WinControls.UI.RadGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer2.SuspendLayout()
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.chkApenasAtivas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdFunionariosTurma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFunionariosTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdFuncionarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFuncionarios.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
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
        Me.RadPageView1.Size = New System.Drawing.Size(1117, 91)
        Me.RadPageView1.TabIndex = 2
        Me.RadPageView1.Text = "OS"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(49.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1107, 55)
        Me.RadPageViewPage1.Text = "Turma"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.ToolStripButton4, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(4, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(699, 56)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 11
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(91, 53)
        Me.ToolStripButton8.Text = "Adionar Turma"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(84, 53)
        Me.ToolStripButton4.Text = "Alterar Turma"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(45, 53)
        Me.ToolStripButton6.Text = "&Excluir"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 56)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(51, 53)
        Me.ToolStripButton1.Text = "    &Sair   "
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 56)
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 91)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1117, 470)
        Me.RadSplitContainer1.TabIndex = 3
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.RadSplitContainer2)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(534, 470)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.02021563!, 0.0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(-22, 0)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'RadSplitContainer2
        '
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel3)
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel4)
        Me.RadSplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer2.Name = "RadSplitContainer2"
        Me.RadSplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.RadSplitContainer2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer2.Size = New System.Drawing.Size(534, 470)
        Me.RadSplitContainer2.TabIndex = 0
        Me.RadSplitContainer2.TabStop = False
        Me.RadSplitContainer2.Text = "RadSplitContainer2"
        '
        'SplitPanel3
        '
        Me.SplitPanel3.Controls.Add(Me.GroupBox2)
        Me.SplitPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel3.Name = "SplitPanel3"
        '
        '
        '
        Me.SplitPanel3.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel3.Size = New System.Drawing.Size(534, 233)
        Me.SplitPanel3.TabIndex = 0
        Me.SplitPanel3.TabStop = False
        Me.SplitPanel3.Text = "SplitPanel3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.trvTurmas)
        Me.GroupBox2.Controls.Add(Me.RadPanel1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(534, 233)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Turmas"
        '
        'trvTurmas
        '
        Me.trvTurmas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvTurmas.ImageIndex = 0
        Me.trvTurmas.ImageList = Me.ImageList1
        Me.trvTurmas.Location = New System.Drawing.Point(3, 56)
        Me.trvTurmas.Name = "trvTurmas"
        Me.trvTurmas.SelectedImageIndex = 0
        Me.trvTurmas.Size = New System.Drawing.Size(528, 174)
        Me.trvTurmas.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "user-group-icon - Cópia - Cópia (2) - Cópia.png")
        Me.ImageList1.Images.SetKeyName(1, "distribution-512 - Cópia.png")
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.chkApenasAtivas)
        Me.RadPanel1.Controls.Add(Me.cbxProgramacao)
        Me.RadPanel1.Controls.Add(Me.Label1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(3, 18)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(528, 38)
        Me.RadPanel1.TabIndex = 0
        '
        'chkApenasAtivas
        '
        Me.chkApenasAtivas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApenasAtivas.Location = New System.Drawing.Point(383, 11)
        Me.chkApenasAtivas.Name = "chkApenasAtivas"
        Me.chkApenasAtivas.Size = New System.Drawing.Size(132, 18)
        Me.chkApenasAtivas.TabIndex = 2
        Me.chkApenasAtivas.Text = "Mostrar Apenas Ativas"
        Me.chkApenasAtivas.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'cbxProgramacao
        '
        Me.cbxProgramacao.FormattingEnabled = True
        Me.cbxProgramacao.Location = New System.Drawing.Point(89, 9)
        Me.cbxProgramacao.Name = "cbxProgramacao"
        Me.cbxProgramacao.Size = New System.Drawing.Size(277, 21)
        Me.cbxProgramacao.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Programação"
        '
        'SplitPanel4
        '
        Me.SplitPanel4.Controls.Add(Me.GroupBox3)
        Me.SplitPanel4.Location = New System.Drawing.Point(0, 237)
        Me.SplitPanel4.Name = "SplitPanel4"
        '
        '
        '
        Me.SplitPanel4.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel4.Size = New System.Drawing.Size(534, 233)
        Me.SplitPanel4.TabIndex = 1
        Me.SplitPanel4.TabStop = False
        Me.SplitPanel4.Text = "SplitPanel4"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdFunionariosTurma)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(534, 233)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Funcionários da Turma"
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
        Me.grdFunionariosTurma.Location = New System.Drawing.Point(3, 18)
        '
        'grdFunionariosTurma.MasterTemplate
        '
        Me.grdFunionariosTurma.MasterTemplate.AllowAddNewRow = False
        Me.grdFunionariosTurma.MasterTemplate.AllowCellContextMenu = False
        Me.grdFunionariosTurma.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "FUNCIONARIO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Funcionário"
        GridViewTextBoxColumn1.MaxWidth = 120
        GridViewTextBoxColumn1.MinWidth = 120
        GridViewTextBoxColumn1.Name = "FUNCIONARIO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 120
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "DESCRICAO"
        GridViewTextBoxColumn2.HeaderText = "Nome"
        GridViewTextBoxColumn2.MaxWidth = 400
        GridViewTextBoxColumn2.MinWidth = 400
        GridViewTextBoxColumn2.Name = "DESCRICAO"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 400
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "TIPOSALARIO"
        GridViewTextBoxColumn3.HeaderText = "Cod. Tipo Salário"
        GridViewTextBoxColumn3.IsAutoGenerated = True
        GridViewTextBoxColumn3.IsVisible = False
        GridViewTextBoxColumn3.MaxWidth = 120
        GridViewTextBoxColumn3.MinWidth = 120
        GridViewTextBoxColumn3.Name = "TIPOSALARIO"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 120
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "SALARIO"
        GridViewTextBoxColumn4.HeaderText = "Salário"
        GridViewTextBoxColumn4.IsVisible = False
        GridViewTextBoxColumn4.MaxWidth = 120
        GridViewTextBoxColumn4.MinWidth = 120
        GridViewTextBoxColumn4.Name = "SALARIO"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 120
        GridViewTextBoxColumn5.FieldName = "INSUMO"
        GridViewTextBoxColumn5.HeaderText = "Cod. Insumo"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.MaxWidth = 120
        GridViewTextBoxColumn5.MinWidth = 120
        GridViewTextBoxColumn5.Name = "INSUMO"
        GridViewTextBoxColumn5.Width = 120
        GridViewTextBoxColumn6.FieldName = "DESCRICAO_INSUMO"
        GridViewTextBoxColumn6.HeaderText = "Insumo"
        GridViewTextBoxColumn6.IsVisible = False
        GridViewTextBoxColumn6.MaxWidth = 140
        GridViewTextBoxColumn6.MinWidth = 140
        GridViewTextBoxColumn6.Name = "DESCRICAO_INSUMO"
        GridViewTextBoxColumn6.Width = 140
        GridViewTextBoxColumn7.FieldName = "NOMETABELA"
        GridViewTextBoxColumn7.HeaderText = "Tab,Preço"
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.MaxWidth = 140
        GridViewTextBoxColumn7.MinWidth = 140
        GridViewTextBoxColumn7.Name = "NOMETABELA"
        GridViewTextBoxColumn7.Width = 140
        GridViewTextBoxColumn8.FieldName = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn8.HeaderText = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn8.Width = 81
        Me.grdFunionariosTurma.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8})
        Me.grdFunionariosTurma.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdFunionariosTurma.MasterTemplate.EnableFiltering = True
        Me.grdFunionariosTurma.MasterTemplate.EnableGrouping = False
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.grdFunionariosTurma.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.grdFunionariosTurma.Name = "grdFunionariosTurma"
        Me.grdFunionariosTurma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdFunionariosTurma.Size = New System.Drawing.Size(528, 212)
        Me.grdFunionariosTurma.TabIndex = 14
        Me.grdFunionariosTurma.Text = "RadGridServicosPacote"
        Me.grdFunionariosTurma.ThemeName = "Office2013Light"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.GroupBox1)
        Me.SplitPanel2.Location = New System.Drawing.Point(538, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(579, 470)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.02021563!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(22, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdFuncionarios)
        Me.GroupBox1.Controls.Add(Me.ToolStrip2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(579, 470)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Funcionários Sem Turma"
        '
        'grdFuncionarios
        '
        Me.grdFuncionarios.AutoSizeRows = True
        Me.grdFuncionarios.BackColor = System.Drawing.Color.White
        Me.grdFuncionarios.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdFuncionarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdFuncionarios.EnableFastScrolling = True
        Me.grdFuncionarios.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdFuncionarios.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdFuncionarios.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdFuncionarios.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdFuncionarios.Location = New System.Drawing.Point(3, 70)
        '
        'grdFuncionarios.MasterTemplate
        '
        Me.grdFuncionarios.MasterTemplate.AllowAddNewRow = False
        Me.grdFuncionarios.MasterTemplate.AllowCellContextMenu = False
        Me.grdFuncionarios.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "FUNCIONARIO"
        GridViewTextBoxColumn9.HeaderText = "Cod. Funcionário"
        GridViewTextBoxColumn9.MaxWidth = 120
        GridViewTextBoxColumn9.MinWidth = 120
        GridViewTextBoxColumn9.Name = "FUNCIONARIO"
        GridViewTextBoxColumn9.ReadOnly = True
        GridViewTextBoxColumn9.Width = 120
        GridViewTextBoxColumn10.EnableExpressionEditor = False
        GridViewTextBoxColumn10.FieldName = "DESCRICAO"
        GridViewTextBoxColumn10.HeaderText = "Nome"
        GridViewTextBoxColumn10.MaxWidth = 400
        GridViewTextBoxColumn10.MinWidth = 400
        GridViewTextBoxColumn10.Name = "DESCRICAO"
        GridViewTextBoxColumn10.ReadOnly = True
        GridViewTextBoxColumn10.Width = 400
        GridViewTextBoxColumn11.EnableExpressionEditor = False
        GridViewTextBoxColumn11.FieldName = "TIPOSALARIO"
        GridViewTextBoxColumn11.HeaderText = "Cod. Tipo Salário"
        GridViewTextBoxColumn11.IsAutoGenerated = True
        GridViewTextBoxColumn11.MaxWidth = 120
        GridViewTextBoxColumn11.MinWidth = 120
        GridViewTextBoxColumn11.Name = "TIPOSALARIO"
        GridViewTextBoxColumn11.ReadOnly = True
        GridViewTextBoxColumn11.Width = 120
        GridViewTextBoxColumn12.EnableExpressionEditor = False
        GridViewTextBoxColumn12.FieldName = "SALARIO"
        GridViewTextBoxColumn12.HeaderText = "Salário"
        GridViewTextBoxColumn12.MaxWidth = 120
        GridViewTextBoxColumn12.MinWidth = 120
        GridViewTextBoxColumn12.Name = "SALARIO"
        GridViewTextBoxColumn12.ReadOnly = True
        GridViewTextBoxColumn12.Width = 120
        GridViewTextBoxColumn13.FieldName = "INSUMO"
        GridViewTextBoxColumn13.HeaderText = "Cod. Insumo"
        GridViewTextBoxColumn13.MaxWidth = 120
        GridViewTextBoxColumn13.MinWidth = 120
        GridViewTextBoxColumn13.Name = "INSUMO"
        GridViewTextBoxColumn13.Width = 120
        GridViewTextBoxColumn14.FieldName = "DESCRICAO_INSUMO"
        GridViewTextBoxColumn14.HeaderText = "Insumo"
        GridViewTextBoxColumn14.MaxWidth = 140
        GridViewTextBoxColumn14.MinWidth = 140
        GridViewTextBoxColumn14.Name = "DESCRICAO_INSUMO"
        GridViewTextBoxColumn14.Width = 140
        GridViewTextBoxColumn15.FieldName = "NOMETABELA"
        GridViewTextBoxColumn15.HeaderText = "Tab,Preço"
        GridViewTextBoxColumn15.MaxWidth = 140
        GridViewTextBoxColumn15.MinWidth = 140
        GridViewTextBoxColumn15.Name = "NOMETABELA"
        GridViewTextBoxColumn15.Width = 140
        GridViewTextBoxColumn16.FieldName = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn16.HeaderText = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn16.IsVisible = False
        GridViewTextBoxColumn16.Name = "UNIQUEIDTABPRCSERV"
        GridViewTextBoxColumn16.Width = 81
        Me.grdFuncionarios.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewTextBoxColumn14, GridViewTextBoxColumn15, GridViewTextBoxColumn16})
        Me.grdFuncionarios.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdFuncionarios.MasterTemplate.EnableFiltering = True
        GridViewSummaryItem3.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem3.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem3.Name = "VLRLOCAL"
        GridViewSummaryItem4.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem4.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem4.Name = "VALORREALIZADO"
        Me.grdFuncionarios.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem3, GridViewSummaryItem4}))
        Me.grdFuncionarios.Name = "grdFuncionarios"
        Me.grdFuncionarios.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdFuncionarios.Size = New System.Drawing.Size(573, 397)
        Me.grdFuncionarios.TabIndex = 13
        Me.grdFuncionarios.Text = "RadGridServicosPacote"
        Me.grdFuncionarios.ThemeName = "Office2013Light"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ToolStripButton7, Me.ToolStripButton11, Me.ToolStripButton9, Me.ToolStripSeparator5, Me.ToolStripButton10, Me.ToolStripSeparator6})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 18)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(573, 52)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 12
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(44, 49)
        Me.ToolStripButton3.Text = "&Incluir"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(46, 49)
        Me.ToolStripButton2.Text = "Alterar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(45, 49)
        Me.ToolStripButton5.Text = "&Excluir"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(116, 49)
        Me.ToolStripButton7.Text = "Enviar para a Turma"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(112, 49)
        Me.ToolStripButton11.Text = "Remover da Turma"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(48, 49)
        Me.ToolStripButton9.Text = "  &Print  "
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Enabled = False
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripButton10.Text = "   &Importar"
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 52)
        '
        'frmTurmas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1117, 561)
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTurmas"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Turmas"
        Me.ThemeName = "Office2013Light"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer2.ResumeLayout(False)
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.chkApenasAtivas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdFunionariosTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFunionariosTurma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdFuncionarios.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFuncionarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadSplitContainer2 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel3 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel4 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents grdFuncionarios As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents cbxProgramacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvTurmas As System.Windows.Forms.TreeView
    Private WithEvents grdFunionariosTurma As Telerik.WinControls.UI.RadGridView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents chkApenasAtivas As Telerik.WinControls.UI.RadCheckBox
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
End Class
