<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPacote
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtDescricao = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edtDurcaoPacotes = New System.Windows.Forms.NumericUpDown()
        Me.chkNaoAlterarDuracaoPacotes = New System.Windows.Forms.CheckBox()
        Me.lbPosicao = New System.Windows.Forms.Label()
        Me.edtPosicao = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtQtdEquipes = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.edtAtrasoEntreSsequencia = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.edtAtrasoEntreEquipes = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.edtPontoDePedido = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edtFatorDificuldade = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.edtDuracaoPacoteEst = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbboxClr = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbboxClr2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkLPLink = New System.Windows.Forms.CheckBox()
        Me.chkCriarLinks = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbboxLPs = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.edtBuffer = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxTipoRelacionamento = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lochkLocais = New Telerik.WinControls.UI.RadTreeView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.edtPeso = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.edtPercentualRealizado = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.edtValorRealizado = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.edtValorPrevisto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtObservacoes = New System.Windows.Forms.RichTextBox()
        Me.tpEstimativaMO = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.RadGridEquipe = New Telerik.WinControls.UI.RadGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.btnAplicarParaTodos = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.edtDurcaoPacotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtPosicao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtQtdEquipes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtAtrasoEntreSsequencia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtAtrasoEntreEquipes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtPontoDePedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtFatorDificuldade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtDuracaoPacoteEst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.edtBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.lochkLocais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.edtPeso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtPercentualRealizado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtValorRealizado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpEstimativaMO.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.RadGridEquipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridEquipe.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tpEstimativaMO)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Linha de Produção"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Size = New System.Drawing.Size(768, 466)
        Me.SplitContainer1.SplitterDistance = 440
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.edtDescricao)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.DateTimePicker1)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.edtDurcaoPacotes)
        Me.Panel5.Controls.Add(Me.chkNaoAlterarDuracaoPacotes)
        Me.Panel5.Controls.Add(Me.lbPosicao)
        Me.Panel5.Controls.Add(Me.edtPosicao)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.edtQtdEquipes)
        Me.Panel5.Controls.Add(Me.Label14)
        Me.Panel5.Controls.Add(Me.edtAtrasoEntreSsequencia)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.edtAtrasoEntreEquipes)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.edtPontoDePedido)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.edtFatorDificuldade)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.edtDuracaoPacoteEst)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.cmbboxClr)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.cmbboxClr2)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Descrição :"
        '
        'edtDescricao
        '
        Me.edtDescricao.Location = New System.Drawing.Point(160, 10)
        Me.edtDescricao.Name = "edtDescricao"
        Me.edtDescricao.Size = New System.Drawing.Size(270, 20)
        Me.edtDescricao.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Data de Início :"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(160, 37)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Duração do Pacote (dias) :"
        '
        'edtDurcaoPacotes
        '
        Me.edtDurcaoPacotes.DecimalPlaces = 2
        Me.edtDurcaoPacotes.Location = New System.Drawing.Point(160, 64)
        Me.edtDurcaoPacotes.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.edtDurcaoPacotes.Name = "edtDurcaoPacotes"
        Me.edtDurcaoPacotes.Size = New System.Drawing.Size(80, 20)
        Me.edtDurcaoPacotes.TabIndex = 2
        Me.edtDurcaoPacotes.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkNaoAlterarDuracaoPacotes
        '
        Me.chkNaoAlterarDuracaoPacotes.AutoSize = True
        Me.chkNaoAlterarDuracaoPacotes.Location = New System.Drawing.Point(250, 65)
        Me.chkNaoAlterarDuracaoPacotes.Name = "chkNaoAlterarDuracaoPacotes"
        Me.chkNaoAlterarDuracaoPacotes.TabIndex = 3
        Me.chkNaoAlterarDuracaoPacotes.Text = "Não alterar duração dos pacotes"
        '
        'lbPosicao
        '
        Me.lbPosicao.AutoSize = True
        Me.lbPosicao.Location = New System.Drawing.Point(10, 94)
        Me.lbPosicao.Name = "lbPosicao"
        Me.lbPosicao.Text = "Posição na Seção :"
        '
        'edtPosicao
        '
        Me.edtPosicao.Location = New System.Drawing.Point(160, 91)
        Me.edtPosicao.Name = "edtPosicao"
        Me.edtPosicao.Size = New System.Drawing.Size(80, 20)
        Me.edtPosicao.TabIndex = 4
        Me.edtPosicao.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Qtd. de Equipes :"
        '
        'edtQtdEquipes
        '
        Me.edtQtdEquipes.Location = New System.Drawing.Point(160, 118)
        Me.edtQtdEquipes.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.edtQtdEquipes.Name = "edtQtdEquipes"
        Me.edtQtdEquipes.Size = New System.Drawing.Size(80, 20)
        Me.edtQtdEquipes.TabIndex = 5
        Me.edtQtdEquipes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 148)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Atraso entre Sequências :"
        '
        'edtAtrasoEntreSsequencia
        '
        Me.edtAtrasoEntreSsequencia.Location = New System.Drawing.Point(160, 145)
        Me.edtAtrasoEntreSsequencia.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.edtAtrasoEntreSsequencia.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.edtAtrasoEntreSsequencia.Name = "edtAtrasoEntreSsequencia"
        Me.edtAtrasoEntreSsequencia.Size = New System.Drawing.Size(80, 20)
        Me.edtAtrasoEntreSsequencia.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 175)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Atraso entre Equipes :"
        '
        'edtAtrasoEntreEquipes
        '
        Me.edtAtrasoEntreEquipes.Location = New System.Drawing.Point(160, 172)
        Me.edtAtrasoEntreEquipes.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.edtAtrasoEntreEquipes.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.edtAtrasoEntreEquipes.Name = "edtAtrasoEntreEquipes"
        Me.edtAtrasoEntreEquipes.Size = New System.Drawing.Size(80, 20)
        Me.edtAtrasoEntreEquipes.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Ponto de Pedido :"
        '
        'edtPontoDePedido
        '
        Me.edtPontoDePedido.Location = New System.Drawing.Point(160, 199)
        Me.edtPontoDePedido.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.edtPontoDePedido.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.edtPontoDePedido.Name = "edtPontoDePedido"
        Me.edtPontoDePedido.Size = New System.Drawing.Size(80, 20)
        Me.edtPontoDePedido.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 229)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Fator de Dificuldade :"
        '
        'edtFatorDificuldade
        '
        Me.edtFatorDificuldade.Location = New System.Drawing.Point(160, 226)
        Me.edtFatorDificuldade.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.edtFatorDificuldade.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.edtFatorDificuldade.Name = "edtFatorDificuldade"
        Me.edtFatorDificuldade.Size = New System.Drawing.Size(80, 20)
        Me.edtFatorDificuldade.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 256)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Duração Padrão (dias) :"
        '
        'edtDuracaoPacoteEst
        '
        Me.edtDuracaoPacoteEst.DecimalPlaces = 2
        Me.edtDuracaoPacoteEst.Location = New System.Drawing.Point(160, 253)
        Me.edtDuracaoPacoteEst.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.edtDuracaoPacoteEst.Name = "edtDuracaoPacoteEst"
        Me.edtDuracaoPacoteEst.Size = New System.Drawing.Size(80, 20)
        Me.edtDuracaoPacoteEst.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Cor :"
        '
        'cmbboxClr
        '
        Me.cmbboxClr.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbboxClr.Location = New System.Drawing.Point(160, 280)
        Me.cmbboxClr.MaxDropDownItems = 20
        Me.cmbboxClr.Name = "cmbboxClr"
        Me.cmbboxClr.Size = New System.Drawing.Size(200, 21)
        Me.cmbboxClr.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(366, 280)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(64, 21)
        '
        'cmbboxClr2
        '
        Me.cmbboxClr2.Location = New System.Drawing.Point(160, 280)
        Me.cmbboxClr2.Name = "cmbboxClr2"
        Me.cmbboxClr2.Size = New System.Drawing.Size(200, 21)
        Me.cmbboxClr2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkLPLink)
        Me.GroupBox2.Controls.Add(Me.chkCriarLinks)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cmbboxLPs)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.edtBuffer)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cbxTipoRelacionamento)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 134)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Predecessora"
        '
        'chkLPLink
        '
        Me.chkLPLink.AutoSize = True
        Me.chkLPLink.Location = New System.Drawing.Point(10, 20)
        Me.chkLPLink.Name = "chkLPLink"
        Me.chkLPLink.TabIndex = 0
        Me.chkLPLink.Text = "Ligar a outra Linha de Produção"
        '
        'chkCriarLinks
        '
        Me.chkCriarLinks.AutoSize = True
        Me.chkCriarLinks.Location = New System.Drawing.Point(230, 20)
        Me.chkCriarLinks.Name = "chkCriarLinks"
        Me.chkCriarLinks.TabIndex = 1
        Me.chkCriarLinks.Text = "Criar links entre pacotes"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Linha de Produção :"
        '
        'cmbboxLPs
        '
        Me.cmbboxLPs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbboxLPs.Enabled = False
        Me.cmbboxLPs.Location = New System.Drawing.Point(150, 45)
        Me.cmbboxLPs.Name = "cmbboxLPs"
        Me.cmbboxLPs.Size = New System.Drawing.Size(260, 21)
        Me.cmbboxLPs.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Buffer (dias) :"
        '
        'edtBuffer
        '
        Me.edtBuffer.Enabled = False
        Me.edtBuffer.Location = New System.Drawing.Point(150, 73)
        Me.edtBuffer.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.edtBuffer.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.edtBuffer.Name = "edtBuffer"
        Me.edtBuffer.Size = New System.Drawing.Size(80, 20)
        Me.edtBuffer.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Relacionamento :"
        '
        'cbxTipoRelacionamento
        '
        Me.cbxTipoRelacionamento.Items.AddRange(New Object() {"Fim-Início", "Início-Fim"})
        Me.cbxTipoRelacionamento.Location = New System.Drawing.Point(150, 101)
        Me.cbxTipoRelacionamento.Name = "cbxTipoRelacionamento"
        Me.cbxTipoRelacionamento.Size = New System.Drawing.Size(120, 21)
        Me.cbxTipoRelacionamento.TabIndex = 4
        Me.cbxTipoRelacionamento.Text = "Fim-Início"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lochkLocais)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'lochkLocais
        '
        Me.lochkLocais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lochkLocais.Name = "lochkLocais"
        Me.lochkLocais.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(324, 56)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Locais :"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(4, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 24)
        Me.Button5.Text = "Todos"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(66, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 24)
        Me.Button6.Text = "Nenhum"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(128, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 24)
        Me.Button7.Text = "Inverter"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(190, 26)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 24)
        Me.Button8.Text = "Subir"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(252, 26)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(60, 24)
        Me.Button9.Text = "Descer"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.edtObservacoes)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(768, 466)
        Me.TabPage2.Text = "Orçamento / Observações"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.edtPeso)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.edtPercentualRealizado)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.edtValorRealizado)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.edtValorPrevisto)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(748, 80)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Orçamento"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Peso no Orçamento :"
        '
        'edtPeso
        '
        Me.edtPeso.DecimalPlaces = 4
        Me.edtPeso.Location = New System.Drawing.Point(130, 21)
        Me.edtPeso.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.edtPeso.Name = "edtPeso"
        Me.edtPeso.Size = New System.Drawing.Size(100, 20)
        Me.edtPeso.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(250, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "% Realizado :"
        '
        'edtPercentualRealizado
        '
        Me.edtPercentualRealizado.DecimalPlaces = 2
        Me.edtPercentualRealizado.Location = New System.Drawing.Point(340, 21)
        Me.edtPercentualRealizado.Name = "edtPercentualRealizado"
        Me.edtPercentualRealizado.Size = New System.Drawing.Size(80, 20)
        Me.edtPercentualRealizado.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Valor Realizado :"
        '
        'edtValorRealizado
        '
        Me.edtValorRealizado.DecimalPlaces = 2
        Me.edtValorRealizado.Location = New System.Drawing.Point(130, 49)
        Me.edtValorRealizado.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.edtValorRealizado.Name = "edtValorRealizado"
        Me.edtValorRealizado.Size = New System.Drawing.Size(100, 20)
        Me.edtValorRealizado.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(250, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Valor Previsto :"
        '
        'edtValorPrevisto
        '
        Me.edtValorPrevisto.Location = New System.Drawing.Point(340, 49)
        Me.edtValorPrevisto.Name = "edtValorPrevisto"
        Me.edtValorPrevisto.ReadOnly = True
        Me.edtValorPrevisto.Size = New System.Drawing.Size(100, 20)
        Me.edtValorPrevisto.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Observações :"
        '
        'edtObservacoes
        '
        Me.edtObservacoes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edtObservacoes.Location = New System.Drawing.Point(10, 118)
        Me.edtObservacoes.Name = "edtObservacoes"
        Me.edtObservacoes.Size = New System.Drawing.Size(748, 338)
        Me.edtObservacoes.TabIndex = 3
        Me.edtObservacoes.Text = ""
        '
        'tpEstimativaMO
        '
        Me.tpEstimativaMO.Controls.Add(Me.Panel7)
        Me.tpEstimativaMO.Controls.Add(Me.Panel6)
        Me.tpEstimativaMO.Name = "tpEstimativaMO"
        Me.tpEstimativaMO.Text = "Estimativa de Mão de Obra"
        Me.tpEstimativaMO.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RadGridEquipe)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Name = "Panel7"
        '
        'RadGridEquipe
        '
        Me.RadGridEquipe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridEquipe.MasterTemplate.AllowAddNewRow = False
        Me.RadGridEquipe.MasterTemplate.AllowDeleteRow = False
        Me.RadGridEquipe.MasterTemplate.AutoGenerateColumns = False
        Me.RadGridEquipe.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "CODIGO"
        GridViewTextBoxColumn1.HeaderText = "Função"
        GridViewTextBoxColumn1.Name = "CODIGO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 100
        GridViewTextBoxColumn2.FieldName = "DESCRICAO"
        GridViewTextBoxColumn2.HeaderText = "Descrição"
        GridViewTextBoxColumn2.Name = "DESCRICAO"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 400
        GridViewDecimalColumn1.FieldName = "QUANTIDADE"
        GridViewDecimalColumn1.HeaderText = "Quantidade"
        GridViewDecimalColumn1.Name = "QUANTIDADE"
        GridViewDecimalColumn1.Width = 120
        Me.RadGridEquipe.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewDecimalColumn1})
        Me.RadGridEquipe.Name = "RadGridEquipe"
        Me.RadGridEquipe.ShowGroupPanel = False
        Me.RadGridEquipe.ThemeName = "Office2013Light"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.RadButton1)
        Me.Panel6.Controls.Add(Me.RadButton2)
        Me.Panel6.Controls.Add(Me.btnAplicarParaTodos)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(760, 40)
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(6, 6)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(110, 28)
        Me.RadButton1.Text = "RadButton1"
        Me.RadButton1.Visible = False
        '
        'RadButton2
        '
        Me.RadButton2.Location = New System.Drawing.Point(6, 6)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.Size = New System.Drawing.Size(110, 28)
        Me.RadButton2.Text = "Excluir Função"
        Me.RadButton2.ThemeName = "Office2013Light"
        '
        'btnAplicarParaTodos
        '
        Me.btnAplicarParaTodos.Location = New System.Drawing.Point(122, 6)
        Me.btnAplicarParaTodos.Name = "btnAplicarParaTodos"
        Me.btnAplicarParaTodos.Size = New System.Drawing.Size(220, 28)
        Me.btnAplicarParaTodos.Text = "Aplicar para todos os pacotes da linha"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(776, 44)
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 28)
        Me.Button3.Text = "Button3"
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(560, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Incluir"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(666, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Cancelar"
        '
        'frmPacote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 536)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel3)
        Me.MinimizeBox = False
        Me.Name = "frmPacote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Linha de Produção / Pacote"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.edtDurcaoPacotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtPosicao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtQtdEquipes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtAtrasoEntreSsequencia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtAtrasoEntreEquipes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtPontoDePedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtFatorDificuldade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtDuracaoPacoteEst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.edtBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.lochkLocais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.edtPeso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtPercentualRealizado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtValorRealizado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpEstimativaMO.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.RadGridEquipe.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridEquipe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtQtdEquipes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edtDurcaoPacotes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents cmbboxClr As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbPosicao As System.Windows.Forms.Label
    Friend WithEvents edtPosicao As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edtObservacoes As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents edtValorRealizado As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents edtPeso As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edtPercentualRealizado As System.Windows.Forms.NumericUpDown
    Friend WithEvents edtValorPrevisto As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents edtAtrasoEntreSsequencia As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents edtPontoDePedido As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents edtAtrasoEntreEquipes As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbboxClr2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbboxLPs As System.Windows.Forms.ComboBox
    Friend WithEvents chkLPLink As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents edtBuffer As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCriarLinks As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lochkLocais As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chkNaoAlterarDuracaoPacotes As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxTipoRelacionamento As System.Windows.Forms.ComboBox
    Friend WithEvents tpEstimativaMO As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edtFatorDificuldade As System.Windows.Forms.NumericUpDown
    Friend WithEvents edtDuracaoPacoteEst As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Private WithEvents RadGridEquipe As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnAplicarParaTodos As System.Windows.Forms.Button
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
End Class
