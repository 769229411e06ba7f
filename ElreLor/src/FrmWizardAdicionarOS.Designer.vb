<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWizardAdicionarOS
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWizardAdicionarOS))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Me.RadWizard1 = New Telerik.WinControls.UI.RadWizard()
        Me.WizardCompletionPage1 = New Telerik.WinControls.UI.WizardCompletionPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadRadioButton3 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButton2 = New Telerik.WinControls.UI.RadRadioButton()
        Me.RadRadioButton1 = New Telerik.WinControls.UI.RadRadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.trvLocais = New Telerik.WinControls.UI.RadTreeView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.grdLinhasDeProducao = New Telerik.WinControls.UI.RadGridView()
        Me.gridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.WizardWelcomePage1 = New Telerik.WinControls.UI.WizardWelcomePage()
        Me.WizardPage2 = New Telerik.WinControls.UI.WizardPage()
        Me.WizardPage1 = New Telerik.WinControls.UI.WizardPage()
        Me.Windows8Theme1 = New Telerik.WinControls.Themes.Windows8Theme()
        Me.WizardPage3 = New Telerik.WinControls.UI.WizardPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        CType(Me.RadWizard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadWizard1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RadRadioButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadRadioButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trvLocais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.grdLinhasDeProducao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdLinhasDeProducao.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadWizard1
        '
        Me.RadWizard1.CompletionPage = Me.WizardCompletionPage1
        Me.RadWizard1.Controls.Add(Me.Panel1)
        Me.RadWizard1.Controls.Add(Me.Panel2)
        Me.RadWizard1.Controls.Add(Me.Panel3)
        Me.RadWizard1.Controls.Add(Me.Panel7)
        Me.RadWizard1.Controls.Add(Me.Panel8)
        Me.RadWizard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadWizard1.Location = New System.Drawing.Point(0, 0)
        Me.RadWizard1.Name = "RadWizard1"
        Me.RadWizard1.PageHeaderIcon = Nothing
        Me.RadWizard1.Pages.Add(Me.WizardWelcomePage1)
        Me.RadWizard1.Pages.Add(Me.WizardPage2)
        Me.RadWizard1.Pages.Add(Me.WizardPage1)
        Me.RadWizard1.Pages.Add(Me.WizardPage3)
        Me.RadWizard1.Pages.Add(Me.WizardCompletionPage1)
        Me.RadWizard1.Size = New System.Drawing.Size(1104, 494)
        Me.RadWizard1.TabIndex = 0
        Me.RadWizard1.Text = "RadWizard1"
        Me.RadWizard1.ThemeName = "Windows8"
        Me.RadWizard1.WelcomePage = Me.WizardWelcomePage1
        '
        'WizardCompletionPage1
        '
        Me.WizardCompletionPage1.ContentArea = Me.Panel3
        Me.WizardCompletionPage1.Header = "Page header"
        Me.WizardCompletionPage1.Name = "WizardCompletionPage1"
        Me.WizardCompletionPage1.Title = "Page title"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(150, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(451, 390)
        Me.Panel3.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(150, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(954, 405)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(258, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Selecione um tipo de OS (Orden de Serviço)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.RadRadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadRadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadRadioButton1)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(929, 347)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de OS"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Red
        Me.Panel6.Location = New System.Drawing.Point(883, 223)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(21, 18)
        Me.Panel6.TabIndex = 10
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Yellow
        Me.Panel5.Location = New System.Drawing.Point(883, 116)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(21, 18)
        Me.Panel5.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(883, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(21, 18)
        Me.Panel4.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(815, 91)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(40, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(815, 78)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(40, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(815, 52)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "   Ordens de Serviço de Intenção ou Ordens de Serviço Inicial são utilizadas no m" & _
    "omento do planejamento  dos pacotes ou para emissão de ordens de serviços que a" & _
    "inda não foram iniciados."
        '
        'RadRadioButton3
        '
        Me.RadRadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadRadioButton3.Location = New System.Drawing.Point(27, 220)
        Me.RadRadioButton3.Name = "RadRadioButton3"
        Me.RadRadioButton3.Size = New System.Drawing.Size(159, 22)
        Me.RadRadioButton3.TabIndex = 2
        Me.RadRadioButton3.TabStop = False
        Me.RadRadioButton3.Text = "OS de Retrabalho"
        '
        'RadRadioButton2
        '
        Me.RadRadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadRadioButton2.Location = New System.Drawing.Point(27, 111)
        Me.RadRadioButton2.Name = "RadRadioButton2"
        Me.RadRadioButton2.Size = New System.Drawing.Size(219, 22)
        Me.RadRadioButton2.TabIndex = 1
        Me.RadRadioButton2.TabStop = False
        Me.RadRadioButton2.Text = "OS Serviços não Orçados"
        '
        'RadRadioButton1
        '
        Me.RadRadioButton1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadRadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadRadioButton1.Location = New System.Drawing.Point(27, 28)
        Me.RadRadioButton1.Name = "RadRadioButton1"
        Me.RadRadioButton1.Size = New System.Drawing.Size(51, 22)
        Me.RadRadioButton1.TabIndex = 0
        Me.RadRadioButton1.Text = "OSI"
        Me.RadRadioButton1.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1104, 405)
        Me.Panel2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Selecione os Locais"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.trvLocais)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 321)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Locais"
        '
        'trvLocais
        '
        Me.trvLocais.AllowDragDrop = True
        Me.trvLocais.AllowDrop = True
        Me.trvLocais.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvLocais.Location = New System.Drawing.Point(3, 18)
        Me.trvLocais.Name = "trvLocais"
        Me.trvLocais.Size = New System.Drawing.Size(552, 300)
        Me.trvLocais.SpacingBetweenNodes = -1
        Me.trvLocais.TabIndex = 1
        Me.trvLocais.Text = "RadTreeView1"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.grdLinhasDeProducao)
        Me.Panel7.Location = New System.Drawing.Point(0, 49)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1104, 405)
        Me.Panel7.TabIndex = 3
        '
        'grdLinhasDeProducao
        '
        Me.grdLinhasDeProducao.AutoSizeRows = True
        Me.grdLinhasDeProducao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLinhasDeProducao.EnableCustomFiltering = True
        Me.grdLinhasDeProducao.EnableCustomGrouping = True
        Me.grdLinhasDeProducao.EnableCustomSorting = True
        Me.grdLinhasDeProducao.EnableFastScrolling = True
        Me.grdLinhasDeProducao.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdLinhasDeProducao.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.grdLinhasDeProducao.MasterTemplate.AllowAddNewRow = False
        Me.grdLinhasDeProducao.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.grdLinhasDeProducao.MasterTemplate.AllowDeleteRow = False
        Me.grdLinhasDeProducao.MasterTemplate.AllowEditRow = False
        Me.grdLinhasDeProducao.MasterTemplate.AllowRowReorder = True
        Me.grdLinhasDeProducao.MasterTemplate.AllowSearchRow = True
        Me.grdLinhasDeProducao.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.grdLinhasDeProducao.MasterTemplate.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.Disabled
        Me.grdLinhasDeProducao.MasterTemplate.ClipboardPasteMode = Telerik.WinControls.UI.GridViewClipboardPasteMode.Disabled
        GridViewTextBoxColumn1.FieldName = "LinhaDeProducao"
        GridViewTextBoxColumn1.HeaderText = "Linha De Produção"
        GridViewTextBoxColumn1.IsAutoGenerated = True
        GridViewTextBoxColumn1.Name = "LinhaDeProducao"
        GridViewTextBoxColumn1.Width = 552
        GridViewDecimalColumn1.FieldName = "PERCENT_FISICO_PREVISTO_LP"
        GridViewDecimalColumn1.HeaderText = "% Previsto"
        GridViewDecimalColumn1.MinWidth = 90
        GridViewDecimalColumn1.Name = "PERCENT_FISICO_PREVISTO_LP"
        GridViewDecimalColumn1.Width = 169
        GridViewDecimalColumn2.FieldName = "PERCENT_FISICO_REALIZADO_LP"
        GridViewDecimalColumn2.HeaderText = "% Realizado"
        GridViewDecimalColumn2.MinWidth = 90
        GridViewDecimalColumn2.Name = "PERCENT_FISICO_REALIZADO_LP"
        GridViewDecimalColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn2.Width = 169
        GridViewDecimalColumn3.FieldName = "PESO_FINANCEIRO_LINHADEPRODUCAO"
        GridViewDecimalColumn3.HeaderText = "% Orçamento"
        GridViewDecimalColumn3.MinWidth = 90
        GridViewDecimalColumn3.Name = "PESO_FINANCEIRO_LINHADEPRODUCAO"
        GridViewDecimalColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn3.Width = 170
        GridViewTextBoxColumn2.FieldName = "CODIGO"
        GridViewTextBoxColumn2.HeaderText = "CODIGO"
        GridViewTextBoxColumn2.IsVisible = False
        GridViewTextBoxColumn2.Name = "CODIGO"
        GridViewTextBoxColumn2.Width = 35
        Me.grdLinhasDeProducao.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewDecimalColumn3, GridViewTextBoxColumn2})
        Me.grdLinhasDeProducao.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdLinhasDeProducao.MasterTemplate.EnableCustomFiltering = True
        Me.grdLinhasDeProducao.MasterTemplate.EnableCustomGrouping = True
        Me.grdLinhasDeProducao.MasterTemplate.EnableCustomSorting = True
        Me.grdLinhasDeProducao.MasterTemplate.EnableFiltering = True
        Me.grdLinhasDeProducao.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.gridViewTemplate1})
        Me.grdLinhasDeProducao.Name = "grdLinhasDeProducao"
        Me.grdLinhasDeProducao.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.grdLinhasDeProducao.ShowItemToolTips = False
        Me.grdLinhasDeProducao.Size = New System.Drawing.Size(1104, 405)
        Me.grdLinhasDeProducao.TabIndex = 7
        Me.grdLinhasDeProducao.Text = "radGridView1"
        Me.grdLinhasDeProducao.ThemeName = "Windows7"
        '
        'gridViewTemplate1
        '
        Me.gridViewTemplate1.AllowAddNewRow = False
        Me.gridViewTemplate1.AllowCellContextMenu = False
        Me.gridViewTemplate1.AllowColumnHeaderContextMenu = False
        Me.gridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn1.HeaderText = "Selecionar"
        GridViewCheckBoxColumn1.Name = "Selecionar"
        Me.gridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1})
        Me.gridViewTemplate1.EnableAlternatingRowColor = True
        Me.gridViewTemplate1.ShowHeaderCellButtons = True
        '
        'WizardWelcomePage1
        '
        Me.WizardWelcomePage1.ContentArea = Me.Panel1
        Me.WizardWelcomePage1.CustomizePageHeader = False
        Me.WizardWelcomePage1.Header = "Page header"
        Me.WizardWelcomePage1.HeaderVisibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.WizardWelcomePage1.Icon = CType(resources.GetObject("WizardWelcomePage1.Icon"), System.Drawing.Image)
        Me.WizardWelcomePage1.Name = "WizardWelcomePage1"
        Me.WizardWelcomePage1.Title = "Criar Ordem de Serviço"
        Me.WizardWelcomePage1.TitleVisibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'WizardPage2
        '
        Me.WizardPage2.ContentArea = Me.Panel7
        Me.WizardPage2.Header = "Criar Odem de Serviço"
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Title = "Selecionar Linha de Produção\Pacotes"
        '
        'WizardPage1
        '
        Me.WizardPage1.ContentArea = Me.Panel2
        Me.WizardPage1.CustomizePageHeader = False
        Me.WizardPage1.Header = "Criar Odem de Serviço"
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Title = "Selecionar Locais"
        '
        'WizardPage3
        '
        Me.WizardPage3.ContentArea = Me.Panel8
        Me.WizardPage3.Header = "Criar Odem de Serviço"
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Title = "Selecionar Pacote"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Location = New System.Drawing.Point(0, 81)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(601, 365)
        Me.Panel8.TabIndex = 4
        '
        'FrmWizardAdicionarOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 494)
        Me.Controls.Add(Me.RadWizard1)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWizardAdicionarOS"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wizard - Adicionar OS"
        Me.ThemeName = "Office2013Light"
        Me.TopMost = True
        CType(Me.RadWizard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadWizard1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.RadRadioButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadRadioButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.trvLocais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.grdLinhasDeProducao.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdLinhasDeProducao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadWizard1 As Telerik.WinControls.UI.RadWizard
    Friend WithEvents WizardCompletionPage1 As Telerik.WinControls.UI.WizardCompletionPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents WizardWelcomePage1 As Telerik.WinControls.UI.WizardWelcomePage
    Friend WithEvents WizardPage1 As Telerik.WinControls.UI.WizardPage
    Friend WithEvents Windows8Theme1 As Telerik.WinControls.Themes.Windows8Theme
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadRadioButton3 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButton2 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents RadRadioButton1 As Telerik.WinControls.UI.RadRadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents trvLocais As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents WizardPage2 As Telerik.WinControls.UI.WizardPage
    Private WithEvents grdLinhasDeProducao As Telerik.WinControls.UI.RadGridView
    Private WithEvents gridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents WizardPage3 As Telerik.WinControls.UI.WizardPage
End Class
