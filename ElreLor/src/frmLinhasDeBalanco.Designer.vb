<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinhasDeBalanco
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.pgGeral = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgExibicao = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgFeriados = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnLocais = New Telerik.WinControls.UI.RadButton()
        Me.btnSalvar = New Telerik.WinControls.UI.RadButton()
        Me.btnCancelar = New Telerik.WinControls.UI.RadButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtVersao = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtAnotacoes = New System.Windows.Forms.TextBox()
        Me.chkLinhaDeBase = New Telerik.WinControls.UI.RadCheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpInicioGrafico = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxTabelaDePreco = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtNivelLB = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.edtQtdLinhasPorSecao = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edtAlturaLinha = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtAlturaBarra = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.edtEspessuraLinhaSecao = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbxPosicaoDescPacote = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlCorSabDomFer = New System.Windows.Forms.Panel()
        Me.btnCor = New Telerik.WinControls.UI.RadButton()
        Me.chkAutoPosicao = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkMarcarConcluidos = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkOcultarConcluidos = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkExibirPercentualRealizado = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkExibirDescPacote = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkExibirPercentDia = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkExibirPesoFF = New Telerik.WinControls.UI.RadCheckBox()
        Me.chkDuasColunasPorDia = New Telerik.WinControls.UI.RadCheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpFeriado = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.edtDescFeriado = New Telerik.WinControls.UI.RadTextBox()
        Me.btnAdicionarFeriado = New Telerik.WinControls.UI.RadButton()
        Me.btnRemoverFeriado = New Telerik.WinControls.UI.RadButton()
        Me.gridFeriados = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.pgGeral.SuspendLayout()
        Me.pgExibicao.SuspendLayout()
        Me.pgFeriados.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.edtNivelLB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtQtdLinhasPorSecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtAlturaLinha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtAlturaBarra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtEspessuraLinhaSecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridFeriados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridFeriados.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadPageView1
        '
        Me.RadPageView1.Controls.Add(Me.pgGeral)
        Me.RadPageView1.Controls.Add(Me.pgExibicao)
        Me.RadPageView1.Controls.Add(Me.pgFeriados)
        Me.RadPageView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.pgGeral
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'pgGeral
        '
        Me.pgGeral.Controls.Add(Me.Label1)
        Me.pgGeral.Controls.Add(Me.edtVersao)
        Me.pgGeral.Controls.Add(Me.Label2)
        Me.pgGeral.Controls.Add(Me.edtAnotacoes)
        Me.pgGeral.Controls.Add(Me.chkLinhaDeBase)
        Me.pgGeral.Controls.Add(Me.Label3)
        Me.pgGeral.Controls.Add(Me.dtpInicioGrafico)
        Me.pgGeral.Controls.Add(Me.Label4)
        Me.pgGeral.Controls.Add(Me.cbxTabelaDePreco)
        Me.pgGeral.Controls.Add(Me.Label5)
        Me.pgGeral.Controls.Add(Me.edtNivelLB)
        Me.pgGeral.Name = "pgGeral"
        Me.pgGeral.Text = "Geral"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Descrição da Versão :"
        '
        'edtVersao
        '
        Me.edtVersao.Location = New System.Drawing.Point(12, 30)
        Me.edtVersao.MaxLength = 255
        Me.edtVersao.Name = "edtVersao"
        Me.edtVersao.Size = New System.Drawing.Size(520, 22)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Anotações :"
        '
        'edtAnotacoes
        '
        Me.edtAnotacoes.Location = New System.Drawing.Point(12, 78)
        Me.edtAnotacoes.Multiline = True
        Me.edtAnotacoes.Name = "edtAnotacoes"
        Me.edtAnotacoes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edtAnotacoes.Size = New System.Drawing.Size(520, 90)
        '
        'chkLinhaDeBase
        '
        Me.chkLinhaDeBase.Location = New System.Drawing.Point(12, 178)
        Me.chkLinhaDeBase.Name = "chkLinhaDeBase"
        Me.chkLinhaDeBase.Size = New System.Drawing.Size(250, 22)
        Me.chkLinhaDeBase.Text = "Linha de Base"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 214)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Início do Gráfico :"
        '
        'dtpInicioGrafico
        '
        Me.dtpInicioGrafico.Location = New System.Drawing.Point(180, 210)
        Me.dtpInicioGrafico.Name = "dtpInicioGrafico"
        Me.dtpInicioGrafico.Size = New System.Drawing.Size(220, 22)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Tabela de Preço Padrão :"
        '
        'cbxTabelaDePreco
        '
        Me.cbxTabelaDePreco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTabelaDePreco.Location = New System.Drawing.Point(180, 242)
        Me.cbxTabelaDePreco.Name = "cbxTabelaDePreco"
        Me.cbxTabelaDePreco.Size = New System.Drawing.Size(220, 21)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 278)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Nível dos Grupos de Locais :"
        '
        'edtNivelLB
        '
        Me.edtNivelLB.Location = New System.Drawing.Point(180, 274)
        Me.edtNivelLB.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.edtNivelLB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.edtNivelLB.Name = "edtNivelLB"
        Me.edtNivelLB.Size = New System.Drawing.Size(80, 20)
        Me.edtNivelLB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'pgExibicao
        '
        Me.pgExibicao.Controls.Add(Me.Label6)
        Me.pgExibicao.Controls.Add(Me.edtQtdLinhasPorSecao)
        Me.pgExibicao.Controls.Add(Me.Label7)
        Me.pgExibicao.Controls.Add(Me.edtAlturaLinha)
        Me.pgExibicao.Controls.Add(Me.Label8)
        Me.pgExibicao.Controls.Add(Me.edtAlturaBarra)
        Me.pgExibicao.Controls.Add(Me.Label9)
        Me.pgExibicao.Controls.Add(Me.edtEspessuraLinhaSecao)
        Me.pgExibicao.Controls.Add(Me.Label10)
        Me.pgExibicao.Controls.Add(Me.cbxPosicaoDescPacote)
        Me.pgExibicao.Controls.Add(Me.Label11)
        Me.pgExibicao.Controls.Add(Me.pnlCorSabDomFer)
        Me.pgExibicao.Controls.Add(Me.btnCor)
        Me.pgExibicao.Controls.Add(Me.chkAutoPosicao)
        Me.pgExibicao.Controls.Add(Me.chkMarcarConcluidos)
        Me.pgExibicao.Controls.Add(Me.chkOcultarConcluidos)
        Me.pgExibicao.Controls.Add(Me.chkExibirPercentualRealizado)
        Me.pgExibicao.Controls.Add(Me.chkExibirDescPacote)
        Me.pgExibicao.Controls.Add(Me.chkExibirPercentDia)
        Me.pgExibicao.Controls.Add(Me.chkExibirPesoFF)
        Me.pgExibicao.Controls.Add(Me.chkDuasColunasPorDia)
        Me.pgExibicao.Name = "pgExibicao"
        Me.pgExibicao.Text = "Exibição"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Linhas por Seção :"
        '
        'edtQtdLinhasPorSecao
        '
        Me.edtQtdLinhasPorSecao.Location = New System.Drawing.Point(170, 12)
        Me.edtQtdLinhasPorSecao.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.edtQtdLinhasPorSecao.Name = "edtQtdLinhasPorSecao"
        Me.edtQtdLinhasPorSecao.Size = New System.Drawing.Size(80, 20)
        Me.edtQtdLinhasPorSecao.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Altura da Linha :"
        '
        'edtAlturaLinha
        '
        Me.edtAlturaLinha.Location = New System.Drawing.Point(170, 42)
        Me.edtAlturaLinha.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.edtAlturaLinha.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.edtAlturaLinha.Name = "edtAlturaLinha"
        Me.edtAlturaLinha.Size = New System.Drawing.Size(80, 20)
        Me.edtAlturaLinha.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Altura da Barra :"
        '
        'edtAlturaBarra
        '
        Me.edtAlturaBarra.Location = New System.Drawing.Point(170, 72)
        Me.edtAlturaBarra.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.edtAlturaBarra.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.edtAlturaBarra.Name = "edtAlturaBarra"
        Me.edtAlturaBarra.Size = New System.Drawing.Size(80, 20)
        Me.edtAlturaBarra.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Espessura da Linha de Seção :"
        '
        'edtEspessuraLinhaSecao
        '
        Me.edtEspessuraLinhaSecao.Location = New System.Drawing.Point(170, 102)
        Me.edtEspessuraLinhaSecao.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.edtEspessuraLinhaSecao.Name = "edtEspessuraLinhaSecao"
        Me.edtEspessuraLinhaSecao.Size = New System.Drawing.Size(80, 20)
        Me.edtEspessuraLinhaSecao.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Posição da Descrição :"
        '
        'cbxPosicaoDescPacote
        '
        Me.cbxPosicaoDescPacote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPosicaoDescPacote.Items.AddRange(New Object() {"1 - Na linha da barra", "2 - Acima da barra", "3 - Abaixo da barra"})
        Me.cbxPosicaoDescPacote.Location = New System.Drawing.Point(170, 132)
        Me.cbxPosicaoDescPacote.Name = "cbxPosicaoDescPacote"
        Me.cbxPosicaoDescPacote.Size = New System.Drawing.Size(140, 21)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Cor Sáb./Dom./Feriados :"
        '
        'pnlCorSabDomFer
        '
        Me.pnlCorSabDomFer.BackColor = System.Drawing.Color.LightGray
        Me.pnlCorSabDomFer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCorSabDomFer.Location = New System.Drawing.Point(170, 164)
        Me.pnlCorSabDomFer.Name = "pnlCorSabDomFer"
        Me.pnlCorSabDomFer.Size = New System.Drawing.Size(80, 22)
        '
        'btnCor
        '
        Me.btnCor.Location = New System.Drawing.Point(256, 164)
        Me.btnCor.Name = "btnCor"
        Me.btnCor.Size = New System.Drawing.Size(54, 22)
        Me.btnCor.Text = "Cor..."
        Me.btnCor.ThemeName = "Office2013Light"
        '
        'chkAutoPosicao
        '
        Me.chkAutoPosicao.Location = New System.Drawing.Point(340, 12)
        Me.chkAutoPosicao.Name = "chkAutoPosicao"
        Me.chkAutoPosicao.Size = New System.Drawing.Size(200, 22)
        Me.chkAutoPosicao.Text = "Posicionar automaticamente"
        '
        'chkMarcarConcluidos
        '
        Me.chkMarcarConcluidos.Location = New System.Drawing.Point(340, 38)
        Me.chkMarcarConcluidos.Name = "chkMarcarConcluidos"
        Me.chkMarcarConcluidos.Size = New System.Drawing.Size(200, 22)
        Me.chkMarcarConcluidos.Text = "Marcar pacotes concluídos"
        '
        'chkOcultarConcluidos
        '
        Me.chkOcultarConcluidos.Location = New System.Drawing.Point(340, 64)
        Me.chkOcultarConcluidos.Name = "chkOcultarConcluidos"
        Me.chkOcultarConcluidos.Size = New System.Drawing.Size(200, 22)
        Me.chkOcultarConcluidos.Text = "Ocultar pacotes concluídos"
        '
        'chkExibirPercentualRealizado
        '
        Me.chkExibirPercentualRealizado.Location = New System.Drawing.Point(340, 90)
        Me.chkExibirPercentualRealizado.Name = "chkExibirPercentualRealizado"
        Me.chkExibirPercentualRealizado.Size = New System.Drawing.Size(200, 22)
        Me.chkExibirPercentualRealizado.Text = "Exibir % realizado"
        '
        'chkExibirDescPacote
        '
        Me.chkExibirDescPacote.Location = New System.Drawing.Point(340, 116)
        Me.chkExibirDescPacote.Name = "chkExibirDescPacote"
        Me.chkExibirDescPacote.Size = New System.Drawing.Size(200, 22)
        Me.chkExibirDescPacote.Text = "Exibir descrição do pacote"
        Me.chkExibirDescPacote.ToggleState = Telerik.WinControls.Enumerations.ToggleState.[On]
        '
        'chkExibirPercentDia
        '
        Me.chkExibirPercentDia.Location = New System.Drawing.Point(340, 142)
        Me.chkExibirPercentDia.Name = "chkExibirPercentDia"
        Me.chkExibirPercentDia.Size = New System.Drawing.Size(200, 22)
        Me.chkExibirPercentDia.Text = "Exibir % por dia"
        '
        'chkExibirPesoFF
        '
        Me.chkExibirPesoFF.Location = New System.Drawing.Point(340, 168)
        Me.chkExibirPesoFF.Name = "chkExibirPesoFF"
        Me.chkExibirPesoFF.Size = New System.Drawing.Size(200, 22)
        Me.chkExibirPesoFF.Text = "Exibir peso físico-financeiro"
        '
        'chkDuasColunasPorDia
        '
        Me.chkDuasColunasPorDia.Location = New System.Drawing.Point(340, 194)
        Me.chkDuasColunasPorDia.Name = "chkDuasColunasPorDia"
        Me.chkDuasColunasPorDia.Size = New System.Drawing.Size(200, 22)
        Me.chkDuasColunasPorDia.Text = "Duas colunas por dia"
        '
        'pgFeriados
        '
        Me.pgFeriados.Controls.Add(Me.Label12)
        Me.pgFeriados.Controls.Add(Me.dtpFeriado)
        Me.pgFeriados.Controls.Add(Me.Label13)
        Me.pgFeriados.Controls.Add(Me.edtDescFeriado)
        Me.pgFeriados.Controls.Add(Me.btnAdicionarFeriado)
        Me.pgFeriados.Controls.Add(Me.btnRemoverFeriado)
        Me.pgFeriados.Controls.Add(Me.gridFeriados)
        Me.pgFeriados.Name = "pgFeriados"
        Me.pgFeriados.Text = "Feriados"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Data :"
        '
        'dtpFeriado
        '
        Me.dtpFeriado.Location = New System.Drawing.Point(60, 12)
        Me.dtpFeriado.Name = "dtpFeriado"
        Me.dtpFeriado.Size = New System.Drawing.Size(200, 22)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(272, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Descrição :"
        '
        'edtDescFeriado
        '
        Me.edtDescFeriado.Location = New System.Drawing.Point(340, 12)
        Me.edtDescFeriado.MaxLength = 255
        Me.edtDescFeriado.Name = "edtDescFeriado"
        Me.edtDescFeriado.Size = New System.Drawing.Size(192, 22)
        '
        'btnAdicionarFeriado
        '
        Me.btnAdicionarFeriado.Location = New System.Drawing.Point(12, 44)
        Me.btnAdicionarFeriado.Name = "btnAdicionarFeriado"
        Me.btnAdicionarFeriado.Size = New System.Drawing.Size(110, 26)
        Me.btnAdicionarFeriado.Text = "Adicionar"
        Me.btnAdicionarFeriado.ThemeName = "Office2013Light"
        '
        'btnRemoverFeriado
        '
        Me.btnRemoverFeriado.Location = New System.Drawing.Point(128, 44)
        Me.btnRemoverFeriado.Name = "btnRemoverFeriado"
        Me.btnRemoverFeriado.Size = New System.Drawing.Size(110, 26)
        Me.btnRemoverFeriado.Text = "Remover"
        Me.btnRemoverFeriado.ThemeName = "Office2013Light"
        '
        'gridFeriados
        '
        Me.gridFeriados.Location = New System.Drawing.Point(12, 78)
        Me.gridFeriados.MasterTemplate.AllowAddNewRow = False
        Me.gridFeriados.MasterTemplate.AutoGenerateColumns = False
        Me.gridFeriados.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "CODIGO"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "CODIGO"
        GridViewDateTimeColumn1.FieldName = "DATA"
        GridViewDateTimeColumn1.FormatString = "{0:dd/MM/yyyy}"
        GridViewDateTimeColumn1.HeaderText = "Data"
        GridViewDateTimeColumn1.Name = "DATA"
        GridViewDateTimeColumn1.Width = 120
        GridViewTextBoxColumn2.FieldName = "DESCRICAO"
        GridViewTextBoxColumn2.HeaderText = "Descrição"
        GridViewTextBoxColumn2.Name = "DESCRICAO"
        GridViewTextBoxColumn2.Width = 380
        Me.gridFeriados.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewDateTimeColumn1, GridViewTextBoxColumn2})
        Me.gridFeriados.Name = "gridFeriados"
        Me.gridFeriados.ReadOnly = True
        Me.gridFeriados.ShowGroupPanel = False
        Me.gridFeriados.Size = New System.Drawing.Size(536, 262)
        Me.gridFeriados.ThemeName = "Office2013Light"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnLocais)
        Me.Panel1.Controls.Add(Me.btnSalvar)
        Me.Panel1.Controls.Add(Me.btnCancelar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 46)
        '
        'btnLocais
        '
        Me.btnLocais.Location = New System.Drawing.Point(12, 8)
        Me.btnLocais.Name = "btnLocais"
        Me.btnLocais.Size = New System.Drawing.Size(130, 30)
        Me.btnLocais.Text = "Cadastro de Locais"
        Me.btnLocais.ThemeName = "Office2013Light"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(318, 8)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(110, 30)
        Me.btnSalvar.Text = "Criar"
        Me.btnSalvar.ThemeName = "Office2013Light"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(436, 8)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(110, 30)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.ThemeName = "Office2013Light"
        '
        'frmLinhasDeBalanco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.RadPageView1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinhasDeBalanco"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Criar - Linha de Balanço"
        Me.ThemeName = "Office2013Light"
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.pgGeral.ResumeLayout(False)
        Me.pgGeral.PerformLayout()
        Me.pgExibicao.ResumeLayout(False)
        Me.pgExibicao.PerformLayout()
        Me.pgFeriados.ResumeLayout(False)
        Me.pgFeriados.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.edtNivelLB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtQtdLinhasPorSecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtAlturaLinha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtAlturaBarra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtEspessuraLinhaSecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridFeriados.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridFeriados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents pgGeral As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents pgExibicao As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents pgFeriados As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnLocais As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnSalvar As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnCancelar As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtVersao As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtAnotacoes As System.Windows.Forms.TextBox
    Friend WithEvents chkLinhaDeBase As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpInicioGrafico As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxTabelaDePreco As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edtNivelLB As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edtQtdLinhasPorSecao As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtAlturaLinha As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edtAlturaBarra As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edtEspessuraLinhaSecao As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbxPosicaoDescPacote As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pnlCorSabDomFer As System.Windows.Forms.Panel
    Friend WithEvents btnCor As Telerik.WinControls.UI.RadButton
    Friend WithEvents chkAutoPosicao As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkMarcarConcluidos As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkOcultarConcluidos As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkExibirPercentualRealizado As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkExibirDescPacote As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkExibirPercentDia As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkExibirPesoFF As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents chkDuasColunasPorDia As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpFeriado As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edtDescFeriado As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents btnAdicionarFeriado As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnRemoverFeriado As Telerik.WinControls.UI.RadButton
    Friend WithEvents gridFeriados As Telerik.WinControls.UI.RadGridView
End Class
