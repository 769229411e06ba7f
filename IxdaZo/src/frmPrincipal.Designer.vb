Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Dim ListViewDataItem1 As Telerik.WinControls.UI.ListViewDataItem = New Telerik.WinControls.UI.ListViewDataItem("ListViewItem 1")
        Dim ListViewDataItem2 As Telerik.WinControls.UI.ListViewDataItem = New Telerik.WinControls.UI.ListViewDataItem("ListViewItem 2")
        Dim ResourceItemComparerByName1 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName2 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName3 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName4 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName5 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName6 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName7 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName8 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName9 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName10 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName11 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName12 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName13 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName14 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName15 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName16 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName17 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName18 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName19 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Dim ResourceItemComparerByName20 As KS.Gantt.ResourceItemComparerByName = New KS.Gantt.ResourceItemComparerByName
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RibbonTab4 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup1 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement1 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup1 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadLabelElement1 = New Telerik.WinControls.UI.RadLabelElement()
        Me.cbxEmpresas = New Telerik.WinControls.UI.RadDropDownListElement()
        Me.RadLabelElement2 = New Telerik.WinControls.UI.RadLabelElement()
        Me.cbxObras = New Telerik.WinControls.UI.RadDropDownListElement()
        Me.RadRibbonBarGroup2 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup3 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.lbLinhasDeBalanco = New Telerik.WinControls.UI.RadLabelElement()
        Me.cbxLinhasDeBalanco2 = New Telerik.WinControls.UI.RadDropDownListElement()
        Me.RadRibbonBarGroup7 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup5 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement11 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement17 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement18 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement34 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup6 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup4 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement13 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement14 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement15 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement16 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup8 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup6 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement42 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement12 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement20 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement24 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadDropDownRelatorios = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem5 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem7 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem8 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem9 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadButtonElement25 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement36 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RibbonTab1 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup5 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement3 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement4 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement5 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarGroup4 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup8 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement19 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement41 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement26 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement27 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement28 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement33 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement29 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement40 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RibbonTab2 = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarGroup9 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup9 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement37 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement38 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement35 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement39 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement8 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement9 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement10 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadMenuItem1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem6 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem1 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItem3 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem2 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItem4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.RadRibbonBarGroup3 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadButtonElement2 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup2 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadLabelElement3 = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadDropDownListElement1 = New Telerik.WinControls.UI.RadDropDownListElement()
        Me.RadLabelElement4 = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadDropDownListElement2 = New Telerik.WinControls.UI.RadDropDownListElement()
        Me.RadLabelElement5 = New Telerik.WinControls.UI.RadLabelElement()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.lstviewSecoes = New Telerik.WinControls.UI.RadListView()
        Me.pnlSecaoTop = New Telerik.WinControls.UI.RadPanel()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.pageviewLBs = New Telerik.WinControls.UI.RadPageView()
        Me.pgLB1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt1 = New KS.Gantt.Gantt()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelecionarEquipeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.EquipeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiçosOrçamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KANBANMateriaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AdicionarLinhaDeProduçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarLinhaDeProduçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcluirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenuItemSelecao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASAPFalseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pgLB2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt2 = New KS.Gantt.Gantt()
        Me.RadPageViewPage2 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt3 = New KS.Gantt.Gantt()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt4 = New KS.Gantt.Gantt()
        Me.RadPageViewPage4 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt5 = New KS.Gantt.Gantt()
        Me.RadPageViewPage5 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt6 = New KS.Gantt.Gantt()
        Me.RadPageViewPage6 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt7 = New KS.Gantt.Gantt()
        Me.RadPageViewPage7 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt8 = New KS.Gantt.Gantt()
        Me.RadPageViewPage8 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt9 = New KS.Gantt.Gantt()
        Me.RadPageViewPage9 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt10 = New KS.Gantt.Gantt()
        Me.RadPageViewPage10 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt11 = New KS.Gantt.Gantt()
        Me.RadPageViewPage11 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt12 = New KS.Gantt.Gantt()
        Me.RadPageViewPage12 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt13 = New KS.Gantt.Gantt()
        Me.RadPageViewPage13 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt14 = New KS.Gantt.Gantt()
        Me.RadPageViewPage14 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt15 = New KS.Gantt.Gantt()
        Me.RadPageViewPage15 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt16 = New KS.Gantt.Gantt()
        Me.RadPageViewPage16 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt17 = New KS.Gantt.Gantt()
        Me.RadPageViewPage17 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt18 = New KS.Gantt.Gantt()
        Me.RadPageViewPage18 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt19 = New KS.Gantt.Gantt()
        Me.RadPageViewPage19 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Gantt20 = New KS.Gantt.Gantt()
        Me.RadButtonElement6 = New Telerik.WinControls.UI.RadButtonElement()
        Me.CustomShape1 = New Telerik.WinControls.OldShapeEditor.CustomShape()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.toolStripStatusLabelTaskName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelStartDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelEndDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelDuration = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusValorOrcado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlInicadores = New System.Windows.Forms.Panel()
        Me.RadRibbonBarButtonGroup7 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RadButtonElement7 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement21 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement22 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement23 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadOffice2007ScreenTipElement1 = New Telerik.WinControls.UI.RadOffice2007ScreenTipElement()
        Me.RelPacotesLB = New FastReport.Report()
        Me.RadButtonElement30 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement31 = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadButtonElement32 = New Telerik.WinControls.UI.RadButtonElement()
        Me.VisualStudio2012LightTheme1 = New Telerik.WinControls.Themes.VisualStudio2012LightTheme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxEmpresas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxObras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbxLinhasDeBalanco2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListElement1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDropDownListElement2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.lstviewSecoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSecaoTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.pageviewLBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pageviewLBs.SuspendLayout()
        Me.pgLB1.SuspendLayout()
        CType(Me.Gantt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pgLB2.SuspendLayout()
        CType(Me.Gantt2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage2.SuspendLayout()
        CType(Me.Gantt3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.Gantt4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage4.SuspendLayout()
        CType(Me.Gantt5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage5.SuspendLayout()
        CType(Me.Gantt6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage6.SuspendLayout()
        CType(Me.Gantt7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage7.SuspendLayout()
        CType(Me.Gantt8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage8.SuspendLayout()
        CType(Me.Gantt9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage9.SuspendLayout()
        CType(Me.Gantt10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage10.SuspendLayout()
        CType(Me.Gantt11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage11.SuspendLayout()
        CType(Me.Gantt12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage12.SuspendLayout()
        CType(Me.Gantt13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage13.SuspendLayout()
        CType(Me.Gantt14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage14.SuspendLayout()
        CType(Me.Gantt15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage15.SuspendLayout()
        CType(Me.Gantt16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage16.SuspendLayout()
        CType(Me.Gantt17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage17.SuspendLayout()
        CType(Me.Gantt18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage18.SuspendLayout()
        CType(Me.Gantt19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageViewPage19.SuspendLayout()
        CType(Me.Gantt20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        CType(Me.RelPacotesLB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "connect-icon.gif")
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.BackColor = System.Drawing.SystemColors.Control
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.RadItem() {Me.RibbonTab4, Me.RibbonTab1, Me.RibbonTab2})
        Me.RadRibbonBar1.EnableTabScrollingOnMouseWheel = True
        Me.RadRibbonBar1.ExitButton.Text = resources.GetString("RadRibbonBar1.ExitButton.Text")
        resources.ApplyResources(Me.RadRibbonBar1, "RadRibbonBar1")
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.OptionsButton.Text = resources.GetString("RadRibbonBar1.OptionsButton.Text")
        Me.RadRibbonBar1.QuickAccessToolBarItems.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement8, Me.RadButtonElement9, Me.RadButtonElement10})
        Me.RadRibbonBar1.RootElement.Alignment = CType(resources.GetObject("RadRibbonBar1.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.RadRibbonBar1.RootElement.AngleTransform = CType(resources.GetObject("RadRibbonBar1.RootElement.AngleTransform"), Single)
        Me.RadRibbonBar1.RootElement.FlipText = CType(resources.GetObject("RadRibbonBar1.RootElement.FlipText"), Boolean)
        Me.RadRibbonBar1.RootElement.Margin = CType(resources.GetObject("RadRibbonBar1.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.RadRibbonBar1.RootElement.TextOrientation = CType(resources.GetObject("RadRibbonBar1.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.RadRibbonBar1.StartMenuItems.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem1, Me.RadMenuItem6, Me.RadMenuItem2, Me.RadMenuSeparatorItem1, Me.RadMenuItem3, Me.RadMenuSeparatorItem2, Me.RadMenuItem4})
        Me.RadRibbonBar1.ThemeName = "Office2013Light"
        '
        'RibbonTab4
        '
        Me.RibbonTab4.AccessibleDescription = "PÁGINA INICIAL"
        Me.RibbonTab4.AccessibleName = "PÁGINA INICIAL"
        resources.ApplyResources(Me.RibbonTab4, "RibbonTab4")
        Me.RibbonTab4.AutoEllipsis = False
        Me.RibbonTab4.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.RibbonTab4.IsSelected = True
        Me.RibbonTab4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup1, Me.RadRibbonBarGroup2, Me.RadRibbonBarGroup7, Me.RadRibbonBarGroup6, Me.RadRibbonBarGroup8})
        Me.RibbonTab4.Name = "RibbonTab4"
        Me.RibbonTab4.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        '
        'RadRibbonBarGroup1
        '
        resources.ApplyResources(Me.RadRibbonBarGroup1, "RadRibbonBarGroup1")
        Me.RadRibbonBarGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement1, Me.RadRibbonBarButtonGroup1})
        Me.RadRibbonBarGroup1.Name = "RadRibbonBarGroup1"
        '
        'RadButtonElement1
        '
        resources.ApplyResources(Me.RadButtonElement1, "RadButtonElement1")
        Me.RadButtonElement1.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement1.Name = "RadButtonElement1"
        Me.RadButtonElement1.ScaleTransform = New System.Drawing.SizeF(1.0!, 1.0!)
        Me.RadButtonElement1.ShouldPaint = False
        Me.RadButtonElement1.SmallImage = Nothing
        Me.RadButtonElement1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarButtonGroup1
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup1, "RadRibbonBarButtonGroup1")
        Me.RadRibbonBarButtonGroup1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElement1, Me.cbxEmpresas, Me.RadLabelElement2, Me.cbxObras})
        Me.RadRibbonBarButtonGroup1.Name = "RadRibbonBarButtonGroup1"
        Me.RadRibbonBarButtonGroup1.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadLabelElement1
        '
        resources.ApplyResources(Me.RadLabelElement1, "RadLabelElement1")
        Me.RadLabelElement1.Name = "RadLabelElement1"
        Me.RadLabelElement1.TextWrap = True
        '
        'cbxEmpresas
        '
        resources.ApplyResources(Me.cbxEmpresas, "cbxEmpresas")
        Me.cbxEmpresas.ArrowButtonMinWidth = 17
        Me.cbxEmpresas.AutoCompleteAppend = Nothing
        Me.cbxEmpresas.AutoCompleteDataSource = Nothing
        Me.cbxEmpresas.AutoCompleteDisplayMember = Nothing
        Me.cbxEmpresas.AutoCompleteSuggest = Nothing
        Me.cbxEmpresas.AutoCompleteValueMember = Nothing
        Me.cbxEmpresas.DataMember = ""
        Me.cbxEmpresas.DataSource = Nothing
        Me.cbxEmpresas.DefaultValue = Nothing
        Me.cbxEmpresas.DisplayMember = ""
        Me.cbxEmpresas.DropDownAnimationEasing = Telerik.WinControls.RadEasingType.InQuad
        Me.cbxEmpresas.DropDownAnimationEnabled = True
        Me.cbxEmpresas.EditableElementText = ""
        Me.cbxEmpresas.EditorElement = Me.cbxEmpresas
        Me.cbxEmpresas.EditorManager = Nothing
        Me.cbxEmpresas.Filter = Nothing
        Me.cbxEmpresas.FilterExpression = ""
        Me.cbxEmpresas.Focusable = True
        Me.cbxEmpresas.FormatString = ""
        Me.cbxEmpresas.FormattingEnabled = True
        Me.cbxEmpresas.ItemHeight = 18
        Me.cbxEmpresas.MaxDropDownItems = 0
        Me.cbxEmpresas.MaxLength = 32767
        Me.cbxEmpresas.MaxValue = Nothing
        Me.cbxEmpresas.MinSize = New System.Drawing.Size(240, 0)
        Me.cbxEmpresas.MinValue = Nothing
        Me.cbxEmpresas.Name = "cbxEmpresas"
        Me.cbxEmpresas.NullValue = Nothing
        Me.cbxEmpresas.OwnerOffset = 0
        Me.cbxEmpresas.ShowImageInEditorArea = True
        Me.cbxEmpresas.SortStyle = Telerik.WinControls.Enumerations.SortStyle.Descending
        Me.cbxEmpresas.Value = Nothing
        Me.cbxEmpresas.ValueMember = ""
        '
        'RadLabelElement2
        '
        resources.ApplyResources(Me.RadLabelElement2, "RadLabelElement2")
        Me.RadLabelElement2.Name = "RadLabelElement2"
        Me.RadLabelElement2.TextWrap = True
        '
        'cbxObras
        '
        resources.ApplyResources(Me.cbxObras, "cbxObras")
        Me.cbxObras.ArrowButtonMinWidth = 17
        Me.cbxObras.AutoCompleteDataSource = Nothing
        Me.cbxObras.AutoCompleteDisplayMember = Nothing
        Me.cbxObras.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbxObras.AutoCompleteSuggest = Nothing
        Me.cbxObras.AutoCompleteValueMember = Nothing
        Me.cbxObras.DataMember = ""
        Me.cbxObras.DataSource = Nothing
        Me.cbxObras.DefaultValue = Nothing
        Me.cbxObras.DisplayMember = ""
        Me.cbxObras.DropDownAnimationEasing = Telerik.WinControls.RadEasingType.InQuad
        Me.cbxObras.DropDownAnimationEnabled = True
        Me.cbxObras.EditableElementText = ""
        Me.cbxObras.EditorElement = Me.cbxObras
        Me.cbxObras.EditorManager = Nothing
        Me.cbxObras.Filter = Nothing
        Me.cbxObras.FilterExpression = ""
        Me.cbxObras.Focusable = True
        Me.cbxObras.FormatString = ""
        Me.cbxObras.FormattingEnabled = True
        Me.cbxObras.ItemHeight = 18
        Me.cbxObras.MaxDropDownItems = 0
        Me.cbxObras.MaxLength = 32767
        Me.cbxObras.MaxValue = Nothing
        Me.cbxObras.MinSize = New System.Drawing.Size(240, 0)
        Me.cbxObras.MinValue = Nothing
        Me.cbxObras.Name = "cbxObras"
        Me.cbxObras.NullValue = Nothing
        Me.cbxObras.OwnerOffset = 0
        Me.cbxObras.ShowImageInEditorArea = True
        Me.cbxObras.SortStyle = Telerik.WinControls.Enumerations.SortStyle.Descending
        Me.cbxObras.Value = Nothing
        Me.cbxObras.ValueMember = ""
        '
        'RadRibbonBarGroup2
        '
        resources.ApplyResources(Me.RadRibbonBarGroup2, "RadRibbonBarGroup2")
        Me.RadRibbonBarGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup3})
        Me.RadRibbonBarGroup2.Name = "RadRibbonBarGroup2"
        Me.RadRibbonBarGroup2.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadRibbonBarButtonGroup3
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup3, "RadRibbonBarButtonGroup3")
        Me.RadRibbonBarButtonGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.lbLinhasDeBalanco, Me.cbxLinhasDeBalanco2})
        Me.RadRibbonBarButtonGroup3.Name = "RadRibbonBarButtonGroup3"
        Me.RadRibbonBarButtonGroup3.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'lbLinhasDeBalanco
        '
        resources.ApplyResources(Me.lbLinhasDeBalanco, "lbLinhasDeBalanco")
        Me.lbLinhasDeBalanco.Name = "lbLinhasDeBalanco"
        Me.lbLinhasDeBalanco.TextWrap = True
        '
        'cbxLinhasDeBalanco2
        '
        resources.ApplyResources(Me.cbxLinhasDeBalanco2, "cbxLinhasDeBalanco2")
        Me.cbxLinhasDeBalanco2.ArrowButtonMinWidth = 17
        Me.cbxLinhasDeBalanco2.AutoCompleteAppend = Nothing
        Me.cbxLinhasDeBalanco2.AutoCompleteDataSource = Nothing
        Me.cbxLinhasDeBalanco2.AutoCompleteDisplayMember = Nothing
        Me.cbxLinhasDeBalanco2.AutoCompleteSuggest = Nothing
        Me.cbxLinhasDeBalanco2.AutoCompleteValueMember = Nothing
        Me.cbxLinhasDeBalanco2.DataMember = ""
        Me.cbxLinhasDeBalanco2.DataSource = Nothing
        Me.cbxLinhasDeBalanco2.DefaultValue = Nothing
        Me.cbxLinhasDeBalanco2.DisplayMember = ""
        Me.cbxLinhasDeBalanco2.DropDownAnimationEasing = Telerik.WinControls.RadEasingType.InQuad
        Me.cbxLinhasDeBalanco2.DropDownAnimationEnabled = True
        Me.cbxLinhasDeBalanco2.EditableElementText = ""
        Me.cbxLinhasDeBalanco2.EditorElement = Me.cbxLinhasDeBalanco2
        Me.cbxLinhasDeBalanco2.EditorManager = Nothing
        Me.cbxLinhasDeBalanco2.Filter = Nothing
        Me.cbxLinhasDeBalanco2.FilterExpression = ""
        Me.cbxLinhasDeBalanco2.Focusable = True
        Me.cbxLinhasDeBalanco2.FormatString = ""
        Me.cbxLinhasDeBalanco2.FormattingEnabled = True
        Me.cbxLinhasDeBalanco2.ItemHeight = 18
        Me.cbxLinhasDeBalanco2.MaxDropDownItems = 0
        Me.cbxLinhasDeBalanco2.MaxLength = 32767
        Me.cbxLinhasDeBalanco2.MaxValue = Nothing
        Me.cbxLinhasDeBalanco2.MinValue = Nothing
        Me.cbxLinhasDeBalanco2.Name = "cbxLinhasDeBalanco2"
        Me.cbxLinhasDeBalanco2.NullValue = Nothing
        Me.cbxLinhasDeBalanco2.OwnerOffset = 0
        Me.cbxLinhasDeBalanco2.ShowImageInEditorArea = True
        Me.cbxLinhasDeBalanco2.SortStyle = Telerik.WinControls.Enumerations.SortStyle.Descending
        Me.cbxLinhasDeBalanco2.Value = Nothing
        Me.cbxLinhasDeBalanco2.ValueMember = ""
        '
        'RadRibbonBarGroup7
        '
        Me.RadRibbonBarGroup7.AccessibleDescription = "Linha de Balanço"
        Me.RadRibbonBarGroup7.AccessibleName = "Linha de Balanço"
        resources.ApplyResources(Me.RadRibbonBarGroup7, "RadRibbonBarGroup7")
        Me.RadRibbonBarGroup7.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup5})
        Me.RadRibbonBarGroup7.Name = "RadRibbonBarGroup7"
        '
        'RadRibbonBarButtonGroup5
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup5, "RadRibbonBarButtonGroup5")
        Me.RadRibbonBarButtonGroup5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement11, Me.RadButtonElement17, Me.RadButtonElement18, Me.RadButtonElement34})
        Me.RadRibbonBarButtonGroup5.Name = "RadRibbonBarButtonGroup5"
        Me.RadRibbonBarButtonGroup5.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadButtonElement11
        '
        resources.ApplyResources(Me.RadButtonElement11, "RadButtonElement11")
        Me.RadButtonElement11.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RadButtonElement11.ImageAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadButtonElement11.Name = "RadButtonElement11"
        Me.RadButtonElement11.ShowBorder = False
        Me.RadButtonElement11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement17
        '
        Me.RadButtonElement17.AccessibleDescription = "Excluir Linha de Balanço"
        Me.RadButtonElement17.AccessibleName = "Excluir Linha de Balanço"
        resources.ApplyResources(Me.RadButtonElement17, "RadButtonElement17")
        Me.RadButtonElement17.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RadButtonElement17.Name = "RadButtonElement17"
        Me.RadButtonElement17.ShowBorder = False
        Me.RadButtonElement17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement18
        '
        Me.RadButtonElement18.AccessibleDescription = "Configurações"
        Me.RadButtonElement18.AccessibleName = "Configurações"
        resources.ApplyResources(Me.RadButtonElement18, "RadButtonElement18")
        Me.RadButtonElement18.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RadButtonElement18.Name = "RadButtonElement18"
        Me.RadButtonElement18.ShowBorder = False
        Me.RadButtonElement18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement34
        '
        resources.ApplyResources(Me.RadButtonElement34, "RadButtonElement34")
        Me.RadButtonElement34.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RadButtonElement34.Name = "RadButtonElement34"
        Me.RadButtonElement34.ShowBorder = False
        Me.RadButtonElement34.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadRibbonBarGroup6
        '
        resources.ApplyResources(Me.RadRibbonBarGroup6, "RadRibbonBarGroup6")
        Me.RadRibbonBarGroup6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup4})
        Me.RadRibbonBarGroup6.Name = "RadRibbonBarGroup6"
        '
        'RadRibbonBarButtonGroup4
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup4, "RadRibbonBarButtonGroup4")
        Me.RadRibbonBarButtonGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement13, Me.RadButtonElement14, Me.RadButtonElement15, Me.RadButtonElement16})
        Me.RadRibbonBarButtonGroup4.Name = "RadRibbonBarButtonGroup4"
        Me.RadRibbonBarButtonGroup4.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadButtonElement13
        '
        Me.RadButtonElement13.AccessibleDescription = "Zom In"
        Me.RadButtonElement13.AccessibleName = "Zom In"
        resources.ApplyResources(Me.RadButtonElement13, "RadButtonElement13")
        Me.RadButtonElement13.Name = "RadButtonElement13"
        Me.RadButtonElement13.ShowBorder = False
        Me.RadButtonElement13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement14
        '
        Me.RadButtonElement14.AccessibleDescription = "Zoom Out"
        Me.RadButtonElement14.AccessibleName = "Zoom Out"
        resources.ApplyResources(Me.RadButtonElement14, "RadButtonElement14")
        Me.RadButtonElement14.Name = "RadButtonElement14"
        Me.RadButtonElement14.ShowBorder = False
        Me.RadButtonElement14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement15
        '
        Me.RadButtonElement15.AccessibleDescription = "Center Now"
        Me.RadButtonElement15.AccessibleName = "Center Now"
        resources.ApplyResources(Me.RadButtonElement15, "RadButtonElement15")
        Me.RadButtonElement15.Name = "RadButtonElement15"
        Me.RadButtonElement15.ShowBorder = False
        Me.RadButtonElement15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadButtonElement16
        '
        Me.RadButtonElement16.AccessibleDescription = "Zoom to Fit"
        Me.RadButtonElement16.AccessibleName = "Zoom to Fit"
        resources.ApplyResources(Me.RadButtonElement16, "RadButtonElement16")
        Me.RadButtonElement16.Name = "RadButtonElement16"
        Me.RadButtonElement16.ShowBorder = False
        Me.RadButtonElement16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'RadRibbonBarGroup8
        '
        resources.ApplyResources(Me.RadRibbonBarGroup8, "RadRibbonBarGroup8")
        Me.RadRibbonBarGroup8.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup6})
        Me.RadRibbonBarGroup8.Name = "RadRibbonBarGroup8"
        '
        'RadRibbonBarButtonGroup6
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup6, "RadRibbonBarButtonGroup6")
        Me.RadRibbonBarButtonGroup6.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.RadRibbonBarButtonGroup6.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement42, Me.RadButtonElement12, Me.RadButtonElement7, Me.RadButtonElement22, Me.RadButtonElement21, Me.RadButtonElement23, Me.RadButtonElement30, Me.RadButtonElement31, Me.RadButtonElement32, Me.RadButtonElement2, Me.RadButtonElement20, Me.RadButtonElement24, Me.RadDropDownRelatorios, Me.RadButtonElement25, Me.RadButtonElement36})
        Me.RadRibbonBarButtonGroup6.Name = "RadRibbonBarButtonGroup6"
        Me.RadRibbonBarButtonGroup6.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadRibbonBarButtonGroup6.StretchVertically = True
        '
        'RadButtonElement42
        '
        resources.ApplyResources(Me.RadButtonElement42, "RadButtonElement42")
        Me.RadButtonElement42.ClipDrawing = False
        Me.RadButtonElement42.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement42.Name = "RadButtonElement42"
        Me.RadButtonElement42.ScaleTransform = New System.Drawing.SizeF(1.0!, 1.0!)
        Me.RadButtonElement42.ShowBorder = False
        Me.RadButtonElement42.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement12
        '
        resources.ApplyResources(Me.RadButtonElement12, "RadButtonElement12")
        Me.RadButtonElement12.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement12.Name = "RadButtonElement12"
        Me.RadButtonElement12.ShowBorder = False
        Me.RadButtonElement12.StretchVertically = True
        Me.RadButtonElement12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement20
        '
        resources.ApplyResources(Me.RadButtonElement20, "RadButtonElement20")
        Me.RadButtonElement20.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement20.Name = "RadButtonElement20"
        Me.RadButtonElement20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement24
        '
        resources.ApplyResources(Me.RadButtonElement24, "RadButtonElement24")
        Me.RadButtonElement24.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement24.Name = "RadButtonElement24"
        Me.RadButtonElement24.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadDropDownRelatorios
        '
        resources.ApplyResources(Me.RadDropDownRelatorios, "RadDropDownRelatorios")
        Me.RadDropDownRelatorios.ArrowButtonMinSize = New System.Drawing.Size(12, 12)
        Me.RadDropDownRelatorios.ClickMode = Telerik.WinControls.ClickMode.Hover
        Me.RadDropDownRelatorios.DropDownDirection = Telerik.WinControls.UI.RadDirection.Down
        Me.RadDropDownRelatorios.ExpandArrowButton = False
        Me.RadDropDownRelatorios.Image = CType(resources.GetObject("RadDropDownRelatorios.Image"), System.Drawing.Image)
        Me.RadDropDownRelatorios.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadDropDownRelatorios.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadMenuItem5, Me.RadMenuItem7, Me.RadMenuItem8, Me.RadMenuItem9})
        Me.RadDropDownRelatorios.Name = "RadDropDownRelatorios"
        Me.RadDropDownRelatorios.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadDropDownRelatorios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadMenuItem5
        '
        resources.ApplyResources(Me.RadMenuItem5, "RadMenuItem5")
        Me.RadMenuItem5.Name = "RadMenuItem5"
        '
        'RadMenuItem7
        '
        resources.ApplyResources(Me.RadMenuItem7, "RadMenuItem7")
        Me.RadMenuItem7.Name = "RadMenuItem7"
        '
        'RadMenuItem8
        '
        resources.ApplyResources(Me.RadMenuItem8, "RadMenuItem8")
        Me.RadMenuItem8.Name = "RadMenuItem8"
        '
        'RadMenuItem9
        '
        resources.ApplyResources(Me.RadMenuItem9, "RadMenuItem9")
        Me.RadMenuItem9.Name = "RadMenuItem9"
        '
        'RadButtonElement25
        '
        resources.ApplyResources(Me.RadButtonElement25, "RadButtonElement25")
        Me.RadButtonElement25.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement25.Name = "RadButtonElement25"
        Me.RadButtonElement25.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement36
        '
        resources.ApplyResources(Me.RadButtonElement36, "RadButtonElement36")
        Me.RadButtonElement36.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement36.Name = "RadButtonElement36"
        Me.RadButtonElement36.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RibbonTab1
        '
        resources.ApplyResources(Me.RibbonTab1, "RibbonTab1")
        Me.RibbonTab1.IsSelected = False
        Me.RibbonTab1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup5, Me.RadRibbonBarGroup4})
        Me.RibbonTab1.Name = "RibbonTab1"
        '
        'RadRibbonBarGroup5
        '
        resources.ApplyResources(Me.RadRibbonBarGroup5, "RadRibbonBarGroup5")
        Me.RadRibbonBarGroup5.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement3, Me.RadButtonElement4, Me.RadButtonElement5})
        Me.RadRibbonBarGroup5.Name = "RadRibbonBarGroup5"
        '
        'RadButtonElement3
        '
        resources.ApplyResources(Me.RadButtonElement3, "RadButtonElement3")
        Me.RadButtonElement3.AutoSize = True
        Me.RadButtonElement3.ClipDrawing = False
        Me.RadButtonElement3.DefaultSize = New System.Drawing.Size(0, 0)
        Me.RadButtonElement3.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement3.Name = "RadButtonElement3"
        Me.RadButtonElement3.ShouldPaint = False
        Me.RadButtonElement3.SmallImage = Nothing
        Me.RadButtonElement3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.RadButtonElement3.StretchHorizontally = True
        Me.RadButtonElement3.StretchVertically = True
        Me.RadButtonElement3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement4
        '
        resources.ApplyResources(Me.RadButtonElement4, "RadButtonElement4")
        Me.RadButtonElement4.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement4.Name = "RadButtonElement4"
        Me.RadButtonElement4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement5
        '
        Me.RadButtonElement5.AccessibleDescription = "RadButtonElement5"
        Me.RadButtonElement5.AccessibleName = "RadButtonElement5"
        resources.ApplyResources(Me.RadButtonElement5, "RadButtonElement5")
        Me.RadButtonElement5.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement5.Name = "RadButtonElement5"
        Me.RadButtonElement5.SmallImage = Nothing
        Me.RadButtonElement5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarGroup4
        '
        resources.ApplyResources(Me.RadRibbonBarGroup4, "RadRibbonBarGroup4")
        Me.RadRibbonBarGroup4.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup8})
        Me.RadRibbonBarGroup4.Name = "RadRibbonBarGroup4"
        '
        'RadRibbonBarButtonGroup8
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup8, "RadRibbonBarButtonGroup8")
        Me.RadRibbonBarButtonGroup8.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement19, Me.RadButtonElement41, Me.RadButtonElement26, Me.RadButtonElement27, Me.RadButtonElement28, Me.RadButtonElement33, Me.RadButtonElement29, Me.RadButtonElement40})
        Me.RadRibbonBarButtonGroup8.Name = "RadRibbonBarButtonGroup8"
        '
        'RadButtonElement19
        '
        resources.ApplyResources(Me.RadButtonElement19, "RadButtonElement19")
        Me.RadButtonElement19.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement19.Name = "RadButtonElement19"
        Me.RadButtonElement19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement41
        '
        resources.ApplyResources(Me.RadButtonElement41, "RadButtonElement41")
        Me.RadButtonElement41.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement41.Name = "RadButtonElement41"
        Me.RadButtonElement41.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement26
        '
        resources.ApplyResources(Me.RadButtonElement26, "RadButtonElement26")
        Me.RadButtonElement26.Enabled = False
        Me.RadButtonElement26.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement26.Name = "RadButtonElement26"
        Me.RadButtonElement26.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement27
        '
        Me.RadButtonElement27.AccessibleDescription = "Programação Semanal"
        Me.RadButtonElement27.AccessibleName = "Programação Semanal"
        resources.ApplyResources(Me.RadButtonElement27, "RadButtonElement27")
        Me.RadButtonElement27.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement27.Name = "RadButtonElement27"
        Me.RadButtonElement27.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement28
        '
        resources.ApplyResources(Me.RadButtonElement28, "RadButtonElement28")
        Me.RadButtonElement28.Enabled = False
        Me.RadButtonElement28.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement28.Name = "RadButtonElement28"
        Me.RadButtonElement28.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement33
        '
        resources.ApplyResources(Me.RadButtonElement33, "RadButtonElement33")
        Me.RadButtonElement33.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement33.Name = "RadButtonElement33"
        Me.RadButtonElement33.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement29
        '
        Me.RadButtonElement29.AccessibleDescription = "Equipes"
        Me.RadButtonElement29.AccessibleName = "Equipes"
        resources.ApplyResources(Me.RadButtonElement29, "RadButtonElement29")
        Me.RadButtonElement29.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement29.Name = "RadButtonElement29"
        Me.RadButtonElement29.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement40
        '
        resources.ApplyResources(Me.RadButtonElement40, "RadButtonElement40")
        Me.RadButtonElement40.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement40.Name = "RadButtonElement40"
        Me.RadButtonElement40.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RibbonTab2
        '
        Me.RibbonTab2.AccessibleDescription = "Orçamento"
        Me.RibbonTab2.AccessibleName = "Orçamento"
        resources.ApplyResources(Me.RibbonTab2, "RibbonTab2")
        Me.RibbonTab2.IsSelected = False
        Me.RibbonTab2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarGroup9})
        Me.RibbonTab2.Name = "RibbonTab2"
        '
        'RadRibbonBarGroup9
        '
        Me.RadRibbonBarGroup9.AccessibleDescription = "Orçamento"
        Me.RadRibbonBarGroup9.AccessibleName = "Orçamento"
        resources.ApplyResources(Me.RadRibbonBarGroup9, "RadRibbonBarGroup9")
        Me.RadRibbonBarGroup9.AutoSize = True
        Me.RadRibbonBarGroup9.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadRibbonBarButtonGroup9})
        Me.RadRibbonBarGroup9.Name = "RadRibbonBarGroup9"
        '
        'RadRibbonBarButtonGroup9
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup9, "RadRibbonBarButtonGroup9")
        Me.RadRibbonBarButtonGroup9.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement37, Me.RadButtonElement38, Me.RadButtonElement35, Me.RadButtonElement39})
        Me.RadRibbonBarButtonGroup9.Name = "RadRibbonBarButtonGroup9"
        Me.RadRibbonBarButtonGroup9.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'RadButtonElement37
        '
        resources.ApplyResources(Me.RadButtonElement37, "RadButtonElement37")
        Me.RadButtonElement37.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement37.Name = "RadButtonElement37"
        Me.RadButtonElement37.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement38
        '
        resources.ApplyResources(Me.RadButtonElement38, "RadButtonElement38")
        Me.RadButtonElement38.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement38.Name = "RadButtonElement38"
        Me.RadButtonElement38.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement35
        '
        resources.ApplyResources(Me.RadButtonElement35, "RadButtonElement35")
        Me.RadButtonElement35.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement35.Name = "RadButtonElement35"
        Me.RadButtonElement35.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement39
        '
        resources.ApplyResources(Me.RadButtonElement39, "RadButtonElement39")
        Me.RadButtonElement39.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement39.Name = "RadButtonElement39"
        Me.RadButtonElement39.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement8
        '
        resources.ApplyResources(Me.RadButtonElement8, "RadButtonElement8")
        Me.RadButtonElement8.Name = "RadButtonElement8"
        Me.RadButtonElement8.StretchHorizontally = False
        Me.RadButtonElement8.StretchVertically = False
        '
        'RadButtonElement9
        '
        resources.ApplyResources(Me.RadButtonElement9, "RadButtonElement9")
        Me.RadButtonElement9.Name = "RadButtonElement9"
        Me.RadButtonElement9.StretchHorizontally = False
        Me.RadButtonElement9.StretchVertically = False
        '
        'RadButtonElement10
        '
        resources.ApplyResources(Me.RadButtonElement10, "RadButtonElement10")
        Me.RadButtonElement10.Name = "RadButtonElement10"
        Me.RadButtonElement10.StretchHorizontally = False
        Me.RadButtonElement10.StretchVertically = False
        '
        'RadMenuItem1
        '
        resources.ApplyResources(Me.RadMenuItem1, "RadMenuItem1")
        Me.RadMenuItem1.Name = "RadMenuItem1"
        '
        'RadMenuItem6
        '
        resources.ApplyResources(Me.RadMenuItem6, "RadMenuItem6")
        Me.RadMenuItem6.Name = "RadMenuItem6"
        '
        'RadMenuItem2
        '
        resources.ApplyResources(Me.RadMenuItem2, "RadMenuItem2")
        Me.RadMenuItem2.Name = "RadMenuItem2"
        '
        'RadMenuSeparatorItem1
        '
        resources.ApplyResources(Me.RadMenuSeparatorItem1, "RadMenuSeparatorItem1")
        Me.RadMenuSeparatorItem1.Name = "RadMenuSeparatorItem1"
        '
        'RadMenuItem3
        '
        resources.ApplyResources(Me.RadMenuItem3, "RadMenuItem3")
        Me.RadMenuItem3.Name = "RadMenuItem3"
        '
        'RadMenuSeparatorItem2
        '
        resources.ApplyResources(Me.RadMenuSeparatorItem2, "RadMenuSeparatorItem2")
        Me.RadMenuSeparatorItem2.Name = "RadMenuSeparatorItem2"
        '
        'RadMenuItem4
        '
        resources.ApplyResources(Me.RadMenuItem4, "RadMenuItem4")
        Me.RadMenuItem4.Name = "RadMenuItem4"
        '
        'RadRibbonBarGroup3
        '
        resources.ApplyResources(Me.RadRibbonBarGroup3, "RadRibbonBarGroup3")
        Me.RadRibbonBarGroup3.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadButtonElement2, Me.RadRibbonBarButtonGroup2})
        Me.RadRibbonBarGroup3.MaxSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup3.MinSize = New System.Drawing.Size(0, 0)
        Me.RadRibbonBarGroup3.Name = "RadRibbonBarGroup3"
        '
        'RadButtonElement2
        '
        resources.ApplyResources(Me.RadButtonElement2, "RadButtonElement2")
        Me.RadButtonElement2.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement2.Name = "RadButtonElement2"
        Me.RadButtonElement2.ScaleTransform = New System.Drawing.SizeF(1.0!, 1.0!)
        Me.RadButtonElement2.ShouldPaint = False
        Me.RadButtonElement2.SmallImage = Nothing
        Me.RadButtonElement2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadRibbonBarButtonGroup2
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup2, "RadRibbonBarButtonGroup2")
        Me.RadRibbonBarButtonGroup2.Items.AddRange(New Telerik.WinControls.RadItem() {Me.RadLabelElement3, Me.RadDropDownListElement1, Me.RadLabelElement4, Me.RadDropDownListElement2})
        Me.RadRibbonBarButtonGroup2.Name = "RadRibbonBarButtonGroup2"
        Me.RadRibbonBarButtonGroup2.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadLabelElement3
        '
        resources.ApplyResources(Me.RadLabelElement3, "RadLabelElement3")
        Me.RadLabelElement3.Name = "RadLabelElement3"
        Me.RadLabelElement3.TextWrap = True
        '
        'RadDropDownListElement1
        '
        resources.ApplyResources(Me.RadDropDownListElement1, "RadDropDownListElement1")
        Me.RadDropDownListElement1.AutoCompleteAppend = Nothing
        Me.RadDropDownListElement1.AutoCompleteDataSource = Nothing
        Me.RadDropDownListElement1.AutoCompleteDisplayMember = Nothing
        Me.RadDropDownListElement1.AutoCompleteSuggest = Nothing
        Me.RadDropDownListElement1.AutoCompleteValueMember = Nothing
        Me.RadDropDownListElement1.DataMember = ""
        Me.RadDropDownListElement1.DataSource = Nothing
        Me.RadDropDownListElement1.DefaultValue = Nothing
        Me.RadDropDownListElement1.DisplayMember = ""
        Me.RadDropDownListElement1.DropDownAnimationEasing = Telerik.WinControls.RadEasingType.InQuad
        Me.RadDropDownListElement1.DropDownAnimationEnabled = True
        Me.RadDropDownListElement1.EditableElementText = ""
        Me.RadDropDownListElement1.EditorElement = Me.RadDropDownListElement1
        Me.RadDropDownListElement1.EditorManager = Nothing
        Me.RadDropDownListElement1.Filter = Nothing
        Me.RadDropDownListElement1.FilterExpression = ""
        Me.RadDropDownListElement1.Focusable = True
        Me.RadDropDownListElement1.FormatString = ""
        Me.RadDropDownListElement1.FormattingEnabled = True
        Me.RadDropDownListElement1.ItemHeight = 18
        Me.RadDropDownListElement1.MaxDropDownItems = 0
        Me.RadDropDownListElement1.MaxLength = 32767
        Me.RadDropDownListElement1.MaxValue = Nothing
        Me.RadDropDownListElement1.MinValue = Nothing
        Me.RadDropDownListElement1.Name = "RadDropDownListElement1"
        Me.RadDropDownListElement1.NullValue = Nothing
        Me.RadDropDownListElement1.OwnerOffset = 0
        Me.RadDropDownListElement1.ShowImageInEditorArea = True
        Me.RadDropDownListElement1.SortStyle = Telerik.WinControls.Enumerations.SortStyle.Descending
        Me.RadDropDownListElement1.Value = Nothing
        Me.RadDropDownListElement1.ValueMember = ""
        '
        'RadLabelElement4
        '
        resources.ApplyResources(Me.RadLabelElement4, "RadLabelElement4")
        Me.RadLabelElement4.Name = "RadLabelElement4"
        Me.RadLabelElement4.TextWrap = True
        '
        'RadDropDownListElement2
        '
        resources.ApplyResources(Me.RadDropDownListElement2, "RadDropDownListElement2")
        Me.RadDropDownListElement2.AutoCompleteAppend = Nothing
        Me.RadDropDownListElement2.AutoCompleteDataSource = Nothing
        Me.RadDropDownListElement2.AutoCompleteDisplayMember = Nothing
        Me.RadDropDownListElement2.AutoCompleteSuggest = Nothing
        Me.RadDropDownListElement2.AutoCompleteValueMember = Nothing
        Me.RadDropDownListElement2.DataMember = ""
        Me.RadDropDownListElement2.DataSource = Nothing
        Me.RadDropDownListElement2.DefaultValue = Nothing
        Me.RadDropDownListElement2.DisplayMember = ""
        Me.RadDropDownListElement2.DropDownAnimationEasing = Telerik.WinControls.RadEasingType.InQuad
        Me.RadDropDownListElement2.DropDownAnimationEnabled = True
        Me.RadDropDownListElement2.EditableElementText = ""
        Me.RadDropDownListElement2.EditorElement = Me.RadDropDownListElement2
        Me.RadDropDownListElement2.EditorManager = Nothing
        Me.RadDropDownListElement2.Filter = Nothing
        Me.RadDropDownListElement2.FilterExpression = ""
        Me.RadDropDownListElement2.Focusable = True
        Me.RadDropDownListElement2.FormatString = ""
        Me.RadDropDownListElement2.FormattingEnabled = True
        Me.RadDropDownListElement2.ItemHeight = 18
        Me.RadDropDownListElement2.MaxDropDownItems = 0
        Me.RadDropDownListElement2.MaxLength = 32767
        Me.RadDropDownListElement2.MaxValue = Nothing
        Me.RadDropDownListElement2.MinValue = Nothing
        Me.RadDropDownListElement2.Name = "RadDropDownListElement2"
        Me.RadDropDownListElement2.NullValue = Nothing
        Me.RadDropDownListElement2.OwnerOffset = 0
        Me.RadDropDownListElement2.ShowImageInEditorArea = True
        Me.RadDropDownListElement2.SortStyle = Telerik.WinControls.Enumerations.SortStyle.Descending
        Me.RadDropDownListElement2.Value = Nothing
        Me.RadDropDownListElement2.ValueMember = ""
        '
        'RadLabelElement5
        '
        resources.ApplyResources(Me.RadLabelElement5, "RadLabelElement5")
        Me.RadLabelElement5.Name = "RadLabelElement5"
        Me.RadLabelElement5.TextWrap = True
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        resources.ApplyResources(Me.RadSplitContainer1, "RadSplitContainer1")
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.RootElement.Alignment = CType(resources.GetObject("RadSplitContainer1.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.RadSplitContainer1.RootElement.AngleTransform = CType(resources.GetObject("RadSplitContainer1.RootElement.AngleTransform"), Single)
        Me.RadSplitContainer1.RootElement.FlipText = CType(resources.GetObject("RadSplitContainer1.RootElement.FlipText"), Boolean)
        Me.RadSplitContainer1.RootElement.Margin = CType(resources.GetObject("RadSplitContainer1.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.RootElement.TextOrientation = CType(resources.GetObject("RadSplitContainer1.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.RadSplitContainer1.SplitterWidth = 3
        Me.RadSplitContainer1.TabStop = False
        Me.RadSplitContainer1.ThemeName = "Office2013Light"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.RadPanel1)
        Me.SplitPanel1.Controls.Add(Me.pnlSecaoTop)
        resources.ApplyResources(Me.SplitPanel1, "SplitPanel1")
        Me.SplitPanel1.Name = "SplitPanel1"
        Me.SplitPanel1.RootElement.Alignment = CType(resources.GetObject("SplitPanel1.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.SplitPanel1.RootElement.AngleTransform = CType(resources.GetObject("SplitPanel1.RootElement.AngleTransform"), Single)
        Me.SplitPanel1.RootElement.FlipText = CType(resources.GetObject("SplitPanel1.RootElement.FlipText"), Boolean)
        Me.SplitPanel1.RootElement.Margin = CType(resources.GetObject("SplitPanel1.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.RootElement.TextOrientation = CType(resources.GetObject("SplitPanel1.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.4274005!, 0.0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(-425, 0)
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.ThemeName = "Office2013Light"
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.lstviewSecoes)
        resources.ApplyResources(Me.RadPanel1, "RadPanel1")
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.RootElement.Alignment = CType(resources.GetObject("RadPanel1.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.RadPanel1.RootElement.AngleTransform = CType(resources.GetObject("RadPanel1.RootElement.AngleTransform"), Single)
        Me.RadPanel1.RootElement.FlipText = CType(resources.GetObject("RadPanel1.RootElement.FlipText"), Boolean)
        Me.RadPanel1.RootElement.Margin = CType(resources.GetObject("RadPanel1.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.RadPanel1.RootElement.TextOrientation = CType(resources.GetObject("RadPanel1.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'lstviewSecoes
        '
        Me.lstviewSecoes.AllowColumnReorder = False
        Me.lstviewSecoes.AllowColumnResize = False
        Me.lstviewSecoes.AllowEdit = False
        Me.lstviewSecoes.AllowRemove = False
        resources.ApplyResources(Me.lstviewSecoes, "lstviewSecoes")
        Me.lstviewSecoes.BackColor = System.Drawing.SystemColors.Control
        Me.lstviewSecoes.ForeColor = System.Drawing.Color.White
        Me.lstviewSecoes.HorizontalScrollState = Telerik.WinControls.UI.ScrollState.AlwaysHide
        ListViewDataItem1.BackColor = System.Drawing.Color.AliceBlue
        ListViewDataItem1.Text = "ListViewItem 1"
        ListViewDataItem1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        ListViewDataItem2.BackColor = System.Drawing.Color.AliceBlue
        ListViewDataItem2.Text = "ListViewItem 2"
        ListViewDataItem2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lstviewSecoes.Items.AddRange(New Telerik.WinControls.UI.ListViewDataItem() {ListViewDataItem1, ListViewDataItem2})
        Me.lstviewSecoes.ItemSize = New System.Drawing.Size(50, 140)
        Me.lstviewSecoes.ItemSpacing = 1
        Me.lstviewSecoes.Name = "lstviewSecoes"
        Me.lstviewSecoes.RootElement.Alignment = CType(resources.GetObject("lstviewSecoes.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.lstviewSecoes.RootElement.AngleTransform = CType(resources.GetObject("lstviewSecoes.RootElement.AngleTransform"), Single)
        Me.lstviewSecoes.RootElement.FlipText = CType(resources.GetObject("lstviewSecoes.RootElement.FlipText"), Boolean)
        Me.lstviewSecoes.RootElement.Margin = CType(resources.GetObject("lstviewSecoes.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.lstviewSecoes.RootElement.TextOrientation = CType(resources.GetObject("lstviewSecoes.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.lstviewSecoes.ShowGridLines = True
        Me.lstviewSecoes.ThemeName = "Office2013Light"
        Me.lstviewSecoes.VerticalScrollState = Telerik.WinControls.UI.ScrollState.AlwaysHide
        CType(Me.lstviewSecoes.GetChildAt(0), Telerik.WinControls.UI.RadListViewElement).TextOrientation = CType(resources.GetObject("resource.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'pnlSecaoTop
        '
        Me.pnlSecaoTop.BackColor = System.Drawing.SystemColors.ButtonHighlight
        resources.ApplyResources(Me.pnlSecaoTop, "pnlSecaoTop")
        Me.pnlSecaoTop.Name = "pnlSecaoTop"
        Me.pnlSecaoTop.RootElement.Alignment = CType(resources.GetObject("pnlSecaoTop.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.pnlSecaoTop.RootElement.AngleTransform = CType(resources.GetObject("pnlSecaoTop.RootElement.AngleTransform"), Single)
        Me.pnlSecaoTop.RootElement.FlipText = CType(resources.GetObject("pnlSecaoTop.RootElement.FlipText"), Boolean)
        Me.pnlSecaoTop.RootElement.Margin = CType(resources.GetObject("pnlSecaoTop.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.pnlSecaoTop.RootElement.TextOrientation = CType(resources.GetObject("pnlSecaoTop.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.pnlSecaoTop.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlSecaoTop.ThemeName = "Office2013Light"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.pageviewLBs)
        resources.ApplyResources(Me.SplitPanel2, "SplitPanel2")
        Me.SplitPanel2.Name = "SplitPanel2"
        Me.SplitPanel2.RootElement.Alignment = CType(resources.GetObject("SplitPanel2.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.SplitPanel2.RootElement.AngleTransform = CType(resources.GetObject("SplitPanel2.RootElement.AngleTransform"), Single)
        Me.SplitPanel2.RootElement.FlipText = CType(resources.GetObject("SplitPanel2.RootElement.FlipText"), Boolean)
        Me.SplitPanel2.RootElement.Margin = CType(resources.GetObject("SplitPanel2.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.RootElement.TextOrientation = CType(resources.GetObject("SplitPanel2.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.4274005!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(425, 0)
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.ThemeName = "Office2013Light"
        '
        'pageviewLBs
        '
        Me.pageviewLBs.Controls.Add(Me.pgLB1)
        Me.pageviewLBs.Controls.Add(Me.pgLB2)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage2)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage3)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage4)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage5)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage6)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage7)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage8)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage9)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage10)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage11)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage12)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage13)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage14)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage15)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage16)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage17)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage18)
        Me.pageviewLBs.Controls.Add(Me.RadPageViewPage19)
        resources.ApplyResources(Me.pageviewLBs, "pageviewLBs")
        Me.pageviewLBs.Name = "pageviewLBs"
        Me.pageviewLBs.RootElement.Alignment = CType(resources.GetObject("pageviewLBs.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.pageviewLBs.RootElement.AngleTransform = CType(resources.GetObject("pageviewLBs.RootElement.AngleTransform"), Single)
        Me.pageviewLBs.RootElement.FlipText = CType(resources.GetObject("pageviewLBs.RootElement.FlipText"), Boolean)
        Me.pageviewLBs.RootElement.Margin = CType(resources.GetObject("pageviewLBs.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.pageviewLBs.RootElement.TextOrientation = CType(resources.GetObject("pageviewLBs.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.pageviewLBs.SelectedPage = Me.pgLB1
        Me.pageviewLBs.ThemeName = "VisualStudio2012Light"
        '
        'pgLB1
        '
        Me.pgLB1.Controls.Add(Me.Gantt1)
        Me.pgLB1.Description = Nothing
        Me.pgLB1.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.pgLB1, "pgLB1")
        Me.pgLB1.Name = "pgLB1"
        Me.pgLB1.Title = "LB1"
        '
        'Gantt1
        '
        Me.Gantt1.AllowItemAddNew = False
        Me.Gantt1.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Gantt1.CriticalPathLineStyle = CType(resources.GetObject("Gantt1.CriticalPathLineStyle"), KS.Gantt.LineStyle)
        resources.ApplyResources(Me.Gantt1, "Gantt1")
        Me.Gantt1.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt1.GridLineStyle = CType(resources.GetObject("Gantt1.GridLineStyle"), KS.Gantt.LineStyle)
        Me.Gantt1.Name = "Gantt1"
        Me.Gantt1.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt1.ResourceViewItemComparer = ResourceItemComparerByName1
        Me.Gantt1.ShowHappinessIcon = True
        Me.Gantt1.ShowIcons = True
        Me.Gantt1.TodayLineStyle = CType(resources.GetObject("Gantt1.TodayLineStyle"), KS.Gantt.LineStyle)
        Me.Gantt1.WeekendFormatStyle = CType(resources.GetObject("Gantt1.WeekendFormatStyle"), KS.Gantt.HeaderFormatStyle)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripMenuItem3, Me.SelecionarEquipeToolStripMenuItem, Me.ToolStripSeparator3, Me.EquipeToolStripMenuItem, Me.ServiçosOrçamentoToolStripMenuItem, Me.KANBANMateriaisToolStripMenuItem, Me.ToolStripSeparator2, Me.AdicionarLinhaDeProduçãoToolStripMenuItem, Me.AlterarLinhaDeProduçãoToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ExcluirToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripSeparator5, Me.AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem, Me.TSMenuItemSelecao})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'SelecionarEquipeToolStripMenuItem
        '
        Me.SelecionarEquipeToolStripMenuItem.Name = "SelecionarEquipeToolStripMenuItem"
        resources.ApplyResources(Me.SelecionarEquipeToolStripMenuItem, "SelecionarEquipeToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'EquipeToolStripMenuItem
        '
        Me.EquipeToolStripMenuItem.Name = "EquipeToolStripMenuItem"
        resources.ApplyResources(Me.EquipeToolStripMenuItem, "EquipeToolStripMenuItem")
        '
        'ServiçosOrçamentoToolStripMenuItem
        '
        Me.ServiçosOrçamentoToolStripMenuItem.Name = "ServiçosOrçamentoToolStripMenuItem"
        resources.ApplyResources(Me.ServiçosOrçamentoToolStripMenuItem, "ServiçosOrçamentoToolStripMenuItem")
        '
        'KANBANMateriaisToolStripMenuItem
        '
        Me.KANBANMateriaisToolStripMenuItem.Name = "KANBANMateriaisToolStripMenuItem"
        resources.ApplyResources(Me.KANBANMateriaisToolStripMenuItem, "KANBANMateriaisToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'AdicionarLinhaDeProduçãoToolStripMenuItem
        '
        resources.ApplyResources(Me.AdicionarLinhaDeProduçãoToolStripMenuItem, "AdicionarLinhaDeProduçãoToolStripMenuItem")
        Me.AdicionarLinhaDeProduçãoToolStripMenuItem.Name = "AdicionarLinhaDeProduçãoToolStripMenuItem"
        '
        'AlterarLinhaDeProduçãoToolStripMenuItem
        '
        resources.ApplyResources(Me.AlterarLinhaDeProduçãoToolStripMenuItem, "AlterarLinhaDeProduçãoToolStripMenuItem")
        Me.AlterarLinhaDeProduçãoToolStripMenuItem.Name = "AlterarLinhaDeProduçãoToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ExcluirToolStripMenuItem
        '
        resources.ApplyResources(Me.ExcluirToolStripMenuItem, "ExcluirToolStripMenuItem")
        Me.ExcluirToolStripMenuItem.Name = "ExcluirToolStripMenuItem"
        '
        'ToolStripMenuItem2
        '
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem
        '
        Me.AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem.Name = "AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem"
        resources.ApplyResources(Me.AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem, "AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem")
        '
        'TSMenuItemSelecao
        '
        Me.TSMenuItemSelecao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ASAPToolStripMenuItem, Me.ASAPFalseToolStripMenuItem})
        Me.TSMenuItemSelecao.Name = "TSMenuItemSelecao"
        resources.ApplyResources(Me.TSMenuItemSelecao, "TSMenuItemSelecao")
        '
        'ASAPToolStripMenuItem
        '
        Me.ASAPToolStripMenuItem.Name = "ASAPToolStripMenuItem"
        resources.ApplyResources(Me.ASAPToolStripMenuItem, "ASAPToolStripMenuItem")
        '
        'ASAPFalseToolStripMenuItem
        '
        Me.ASAPFalseToolStripMenuItem.Name = "ASAPFalseToolStripMenuItem"
        resources.ApplyResources(Me.ASAPFalseToolStripMenuItem, "ASAPFalseToolStripMenuItem")
        '
        'pgLB2
        '
        Me.pgLB2.Controls.Add(Me.Gantt2)
        Me.pgLB2.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.pgLB2, "pgLB2")
        Me.pgLB2.Name = "pgLB2"
        '
        'Gantt2
        '
        Me.Gantt2.AllowItemAddNew = False
        Me.Gantt2.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt2.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt2, "Gantt2")
        Me.Gantt2.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt2.Name = "Gantt2"
        Me.Gantt2.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt2.ResourceViewItemComparer = ResourceItemComparerByName2
        Me.Gantt2.ShowHappinessIcon = True
        Me.Gantt2.ShowIcons = True
        '
        'RadPageViewPage2
        '
        Me.RadPageViewPage2.Controls.Add(Me.Gantt3)
        Me.RadPageViewPage2.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage2, "RadPageViewPage2")
        Me.RadPageViewPage2.Name = "RadPageViewPage2"
        '
        'Gantt3
        '
        Me.Gantt3.AllowItemAddNew = False
        Me.Gantt3.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt3.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt3, "Gantt3")
        Me.Gantt3.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt3.Name = "Gantt3"
        Me.Gantt3.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt3.ResourceViewItemComparer = ResourceItemComparerByName3
        Me.Gantt3.ShowHappinessIcon = True
        Me.Gantt3.ShowIcons = True
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.Gantt4)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage3, "RadPageViewPage3")
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        '
        'Gantt4
        '
        Me.Gantt4.AllowItemAddNew = False
        Me.Gantt4.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt4.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt4, "Gantt4")
        Me.Gantt4.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt4.Name = "Gantt4"
        Me.Gantt4.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt4.ResourceViewItemComparer = ResourceItemComparerByName4
        Me.Gantt4.ShowHappinessIcon = True
        Me.Gantt4.ShowIcons = True
        '
        'RadPageViewPage4
        '
        Me.RadPageViewPage4.Controls.Add(Me.Gantt5)
        Me.RadPageViewPage4.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage4, "RadPageViewPage4")
        Me.RadPageViewPage4.Name = "RadPageViewPage4"
        '
        'Gantt5
        '
        Me.Gantt5.AllowItemAddNew = False
        Me.Gantt5.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt5.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt5, "Gantt5")
        Me.Gantt5.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt5.Name = "Gantt5"
        Me.Gantt5.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt5.ResourceViewItemComparer = ResourceItemComparerByName5
        Me.Gantt5.ShowHappinessIcon = True
        Me.Gantt5.ShowIcons = True
        '
        'RadPageViewPage5
        '
        Me.RadPageViewPage5.Controls.Add(Me.Gantt6)
        Me.RadPageViewPage5.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage5, "RadPageViewPage5")
        Me.RadPageViewPage5.Name = "RadPageViewPage5"
        '
        'Gantt6
        '
        Me.Gantt6.AllowItemAddNew = False
        Me.Gantt6.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt6.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt6, "Gantt6")
        Me.Gantt6.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt6.Name = "Gantt6"
        Me.Gantt6.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt6.ResourceViewItemComparer = ResourceItemComparerByName6
        Me.Gantt6.ShowHappinessIcon = True
        Me.Gantt6.ShowIcons = True
        '
        'RadPageViewPage6
        '
        Me.RadPageViewPage6.Controls.Add(Me.Gantt7)
        Me.RadPageViewPage6.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage6, "RadPageViewPage6")
        Me.RadPageViewPage6.Name = "RadPageViewPage6"
        '
        'Gantt7
        '
        Me.Gantt7.AllowItemAddNew = False
        Me.Gantt7.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt7.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt7, "Gantt7")
        Me.Gantt7.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt7.Name = "Gantt7"
        Me.Gantt7.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt7.ResourceViewItemComparer = ResourceItemComparerByName7
        Me.Gantt7.ShowHappinessIcon = True
        Me.Gantt7.ShowIcons = True
        '
        'RadPageViewPage7
        '
        Me.RadPageViewPage7.Controls.Add(Me.Gantt8)
        Me.RadPageViewPage7.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage7, "RadPageViewPage7")
        Me.RadPageViewPage7.Name = "RadPageViewPage7"
        '
        'Gantt8
        '
        Me.Gantt8.AllowItemAddNew = False
        Me.Gantt8.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt8.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt8, "Gantt8")
        Me.Gantt8.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt8.Name = "Gantt8"
        Me.Gantt8.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt8.ResourceViewItemComparer = ResourceItemComparerByName8
        Me.Gantt8.ShowHappinessIcon = True
        Me.Gantt8.ShowIcons = True
        '
        'RadPageViewPage8
        '
        Me.RadPageViewPage8.Controls.Add(Me.Gantt9)
        Me.RadPageViewPage8.ItemSize = New System.Drawing.SizeF(30.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage8, "RadPageViewPage8")
        Me.RadPageViewPage8.Name = "RadPageViewPage8"
        '
        'Gantt9
        '
        Me.Gantt9.AllowItemAddNew = False
        Me.Gantt9.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt9.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt9, "Gantt9")
        Me.Gantt9.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt9.Name = "Gantt9"
        Me.Gantt9.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt9.ResourceViewItemComparer = ResourceItemComparerByName9
        Me.Gantt9.ShowHappinessIcon = True
        Me.Gantt9.ShowIcons = True
        '
        'RadPageViewPage9
        '
        Me.RadPageViewPage9.Controls.Add(Me.Gantt10)
        Me.RadPageViewPage9.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage9, "RadPageViewPage9")
        Me.RadPageViewPage9.Name = "RadPageViewPage9"
        '
        'Gantt10
        '
        Me.Gantt10.AllowItemAddNew = False
        Me.Gantt10.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt10.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt10, "Gantt10")
        Me.Gantt10.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt10.Name = "Gantt10"
        Me.Gantt10.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt10.ResourceViewItemComparer = ResourceItemComparerByName10
        Me.Gantt10.ShowHappinessIcon = True
        Me.Gantt10.ShowIcons = True
        '
        'RadPageViewPage10
        '
        Me.RadPageViewPage10.Controls.Add(Me.Gantt11)
        Me.RadPageViewPage10.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage10, "RadPageViewPage10")
        Me.RadPageViewPage10.Name = "RadPageViewPage10"
        '
        'Gantt11
        '
        Me.Gantt11.AllowItemAddNew = False
        Me.Gantt11.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt11.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt11, "Gantt11")
        Me.Gantt11.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt11.Name = "Gantt11"
        Me.Gantt11.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt11.ResourceViewItemComparer = ResourceItemComparerByName11
        Me.Gantt11.ShowHappinessIcon = True
        Me.Gantt11.ShowIcons = True
        '
        'RadPageViewPage11
        '
        Me.RadPageViewPage11.Controls.Add(Me.Gantt12)
        Me.RadPageViewPage11.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage11, "RadPageViewPage11")
        Me.RadPageViewPage11.Name = "RadPageViewPage11"
        '
        'Gantt12
        '
        Me.Gantt12.AllowItemAddNew = False
        Me.Gantt12.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt12.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt12, "Gantt12")
        Me.Gantt12.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt12.Name = "Gantt12"
        Me.Gantt12.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt12.ResourceViewItemComparer = ResourceItemComparerByName12
        Me.Gantt12.ShowHappinessIcon = True
        Me.Gantt12.ShowIcons = True
        '
        'RadPageViewPage12
        '
        Me.RadPageViewPage12.Controls.Add(Me.Gantt13)
        Me.RadPageViewPage12.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage12, "RadPageViewPage12")
        Me.RadPageViewPage12.Name = "RadPageViewPage12"
        '
        'Gantt13
        '
        Me.Gantt13.AllowItemAddNew = False
        Me.Gantt13.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt13.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt13, "Gantt13")
        Me.Gantt13.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt13.Name = "Gantt13"
        Me.Gantt13.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt13.ResourceViewItemComparer = ResourceItemComparerByName13
        Me.Gantt13.ShowHappinessIcon = True
        Me.Gantt13.ShowIcons = True
        '
        'RadPageViewPage13
        '
        Me.RadPageViewPage13.Controls.Add(Me.Gantt14)
        Me.RadPageViewPage13.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage13, "RadPageViewPage13")
        Me.RadPageViewPage13.Name = "RadPageViewPage13"
        '
        'Gantt14
        '
        Me.Gantt14.AllowItemAddNew = False
        Me.Gantt14.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt14.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt14, "Gantt14")
        Me.Gantt14.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt14.Name = "Gantt14"
        Me.Gantt14.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt14.ResourceViewItemComparer = ResourceItemComparerByName14
        Me.Gantt14.ShowHappinessIcon = True
        Me.Gantt14.ShowIcons = True
        '
        'RadPageViewPage14
        '
        Me.RadPageViewPage14.Controls.Add(Me.Gantt15)
        Me.RadPageViewPage14.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage14, "RadPageViewPage14")
        Me.RadPageViewPage14.Name = "RadPageViewPage14"
        '
        'Gantt15
        '
        Me.Gantt15.AllowItemAddNew = False
        Me.Gantt15.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt15.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt15, "Gantt15")
        Me.Gantt15.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt15.Name = "Gantt15"
        Me.Gantt15.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt15.ResourceViewItemComparer = ResourceItemComparerByName15
        Me.Gantt15.ShowHappinessIcon = True
        Me.Gantt15.ShowIcons = True
        '
        'RadPageViewPage15
        '
        Me.RadPageViewPage15.Controls.Add(Me.Gantt16)
        Me.RadPageViewPage15.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage15, "RadPageViewPage15")
        Me.RadPageViewPage15.Name = "RadPageViewPage15"
        '
        'Gantt16
        '
        Me.Gantt16.AllowItemAddNew = False
        Me.Gantt16.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt16.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt16, "Gantt16")
        Me.Gantt16.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt16.Name = "Gantt16"
        Me.Gantt16.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt16.ResourceViewItemComparer = ResourceItemComparerByName16
        Me.Gantt16.ShowHappinessIcon = True
        Me.Gantt16.ShowIcons = True
        '
        'RadPageViewPage16
        '
        Me.RadPageViewPage16.Controls.Add(Me.Gantt17)
        Me.RadPageViewPage16.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage16, "RadPageViewPage16")
        Me.RadPageViewPage16.Name = "RadPageViewPage16"
        '
        'Gantt17
        '
        Me.Gantt17.AllowItemAddNew = False
        Me.Gantt17.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt17.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt17, "Gantt17")
        Me.Gantt17.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt17.Name = "Gantt17"
        Me.Gantt17.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt17.ResourceViewItemComparer = ResourceItemComparerByName17
        Me.Gantt17.ShowHappinessIcon = True
        Me.Gantt17.ShowIcons = True
        '
        'RadPageViewPage17
        '
        Me.RadPageViewPage17.Controls.Add(Me.Gantt18)
        Me.RadPageViewPage17.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage17, "RadPageViewPage17")
        Me.RadPageViewPage17.Name = "RadPageViewPage17"
        '
        'Gantt18
        '
        Me.Gantt18.AllowItemAddNew = False
        Me.Gantt18.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt18.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt18, "Gantt18")
        Me.Gantt18.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt18.Name = "Gantt18"
        Me.Gantt18.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt18.ResourceViewItemComparer = ResourceItemComparerByName18
        Me.Gantt18.ShowHappinessIcon = True
        Me.Gantt18.ShowIcons = True
        '
        'RadPageViewPage18
        '
        Me.RadPageViewPage18.Controls.Add(Me.Gantt19)
        Me.RadPageViewPage18.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage18, "RadPageViewPage18")
        Me.RadPageViewPage18.Name = "RadPageViewPage18"
        '
        'Gantt19
        '
        Me.Gantt19.AllowItemAddNew = False
        Me.Gantt19.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt19.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt19, "Gantt19")
        Me.Gantt19.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt19.Name = "Gantt19"
        Me.Gantt19.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt19.ResourceViewItemComparer = ResourceItemComparerByName19
        Me.Gantt19.ShowHappinessIcon = True
        Me.Gantt19.ShowIcons = True
        '
        'RadPageViewPage19
        '
        Me.RadPageViewPage19.Controls.Add(Me.Gantt20)
        Me.RadPageViewPage19.ItemSize = New System.Drawing.SizeF(36.0!, 24.0!)
        resources.ApplyResources(Me.RadPageViewPage19, "RadPageViewPage19")
        Me.RadPageViewPage19.Name = "RadPageViewPage19"
        '
        'Gantt20
        '
        Me.Gantt20.AllowItemAddNew = False
        Me.Gantt20.BackColor = System.Drawing.SystemColors.Window
        Me.Gantt20.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.Gantt20, "Gantt20")
        Me.Gantt20.Granularity = KS.Gantt.Granularities.Days
        Me.Gantt20.Name = "Gantt20"
        Me.Gantt20.PercentBarDeflate = New System.Drawing.Size(0, 4)
        Me.Gantt20.ResourceViewItemComparer = ResourceItemComparerByName20
        Me.Gantt20.ShowHappinessIcon = True
        Me.Gantt20.ShowIcons = True
        '
        'RadButtonElement6
        '
        resources.ApplyResources(Me.RadButtonElement6, "RadButtonElement6")
        Me.RadButtonElement6.ClipDrawing = False
        Me.RadButtonElement6.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement6.Name = "RadButtonElement6"
        Me.RadButtonElement6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CustomShape1
        '
        Me.CustomShape1.Dimension = New System.Drawing.Rectangle(0, 0, 0, 0)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.statusStrip1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripStatusLabelTaskName, Me.toolStripStatusLabelStartDate, Me.toolStripStatusLabelEndDate, Me.toolStripStatusLabelDuration, Me.ToolStripStatusValorOrcado})
        resources.ApplyResources(Me.statusStrip1, "statusStrip1")
        Me.statusStrip1.Name = "statusStrip1"
        '
        'toolStripStatusLabelTaskName
        '
        Me.toolStripStatusLabelTaskName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelTaskName.Name = "toolStripStatusLabelTaskName"
        resources.ApplyResources(Me.toolStripStatusLabelTaskName, "toolStripStatusLabelTaskName")
        Me.toolStripStatusLabelTaskName.Spring = True
        '
        'toolStripStatusLabelStartDate
        '
        resources.ApplyResources(Me.toolStripStatusLabelStartDate, "toolStripStatusLabelStartDate")
        Me.toolStripStatusLabelStartDate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelStartDate.Name = "toolStripStatusLabelStartDate"
        '
        'toolStripStatusLabelEndDate
        '
        resources.ApplyResources(Me.toolStripStatusLabelEndDate, "toolStripStatusLabelEndDate")
        Me.toolStripStatusLabelEndDate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelEndDate.Name = "toolStripStatusLabelEndDate"
        '
        'toolStripStatusLabelDuration
        '
        resources.ApplyResources(Me.toolStripStatusLabelDuration, "toolStripStatusLabelDuration")
        Me.toolStripStatusLabelDuration.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelDuration.Name = "toolStripStatusLabelDuration"
        '
        'ToolStripStatusValorOrcado
        '
        resources.ApplyResources(Me.ToolStripStatusValorOrcado, "ToolStripStatusValorOrcado")
        Me.ToolStripStatusValorOrcado.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusValorOrcado.Name = "ToolStripStatusValorOrcado"
        '
        'pnlInicadores
        '
        resources.ApplyResources(Me.pnlInicadores, "pnlInicadores")
        Me.pnlInicadores.Name = "pnlInicadores"
        '
        'RadRibbonBarButtonGroup7
        '
        resources.ApplyResources(Me.RadRibbonBarButtonGroup7, "RadRibbonBarButtonGroup7")
        Me.RadRibbonBarButtonGroup7.Name = "RadRibbonBarButtonGroup7"
        Me.RadRibbonBarButtonGroup7.Orientation = System.Windows.Forms.Orientation.Vertical
        '
        'RadButtonElement7
        '
        resources.ApplyResources(Me.RadButtonElement7, "RadButtonElement7")
        Me.RadButtonElement7.ImageAlignment = System.Drawing.ContentAlignment.TopCenter
        Me.RadButtonElement7.Name = "RadButtonElement7"
        Me.RadButtonElement7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement21
        '
        resources.ApplyResources(Me.RadButtonElement21, "RadButtonElement21")
        Me.RadButtonElement21.Name = "RadButtonElement21"
        Me.RadButtonElement21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement22
        '
        resources.ApplyResources(Me.RadButtonElement22, "RadButtonElement22")
        Me.RadButtonElement22.Name = "RadButtonElement22"
        Me.RadButtonElement22.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement23
        '
        resources.ApplyResources(Me.RadButtonElement23, "RadButtonElement23")
        Me.RadButtonElement23.Name = "RadButtonElement23"
        Me.RadButtonElement23.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadOffice2007ScreenTipElement1
        '
        resources.ApplyResources(Me.RadOffice2007ScreenTipElement1, "RadOffice2007ScreenTipElement1")
        Me.RadOffice2007ScreenTipElement1.Description = "Override this property and provide custom screentip template description in Desig" & _
    "nTime."
        Me.RadOffice2007ScreenTipElement1.Name = "RadOffice2007ScreenTipElement1"
        Me.RadOffice2007ScreenTipElement1.TemplateType = Nothing
        Me.RadOffice2007ScreenTipElement1.TipSize = New System.Drawing.Size(0, 0)
        '
        'RelPacotesLB
        '
        resources.ApplyResources(Me.RelPacotesLB, "RelPacotesLB")
        '
        'RadButtonElement30
        '
        resources.ApplyResources(Me.RadButtonElement30, "RadButtonElement30")
        Me.RadButtonElement30.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement30.Name = "RadButtonElement30"
        Me.RadButtonElement30.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement31
        '
        resources.ApplyResources(Me.RadButtonElement31, "RadButtonElement31")
        Me.RadButtonElement31.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement31.Name = "RadButtonElement31"
        Me.RadButtonElement31.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RadButtonElement32
        '
        resources.ApplyResources(Me.RadButtonElement32, "RadButtonElement32")
        Me.RadButtonElement32.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadButtonElement32.Name = "RadButtonElement32"
        Me.RadButtonElement32.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmPrincipal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.Controls.Add(Me.pnlInicadores)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrincipal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RadRibbonBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxEmpresas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxObras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbxLinhasDeBalanco2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListElement1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDropDownListElement2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        CType(Me.lstviewSecoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSecaoTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.pageviewLBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pageviewLBs.ResumeLayout(False)
        Me.pgLB1.ResumeLayout(False)
        CType(Me.Gantt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pgLB2.ResumeLayout(False)
        CType(Me.Gantt2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage2.ResumeLayout(False)
        CType(Me.Gantt3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage3.ResumeLayout(False)
        CType(Me.Gantt4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage4.ResumeLayout(False)
        CType(Me.Gantt5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage5.ResumeLayout(False)
        CType(Me.Gantt6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage6.ResumeLayout(False)
        CType(Me.Gantt7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage7.ResumeLayout(False)
        CType(Me.Gantt8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage8.ResumeLayout(False)
        CType(Me.Gantt9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage9.ResumeLayout(False)
        CType(Me.Gantt10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage10.ResumeLayout(False)
        CType(Me.Gantt11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage11.ResumeLayout(False)
        CType(Me.Gantt12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage12.ResumeLayout(False)
        CType(Me.Gantt13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage13.ResumeLayout(False)
        CType(Me.Gantt14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage14.ResumeLayout(False)
        CType(Me.Gantt15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage15.ResumeLayout(False)
        CType(Me.Gantt16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage16.ResumeLayout(False)
        CType(Me.Gantt17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage17.ResumeLayout(False)
        CType(Me.Gantt18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage18.ResumeLayout(False)
        CType(Me.Gantt19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageViewPage19.ResumeLayout(False)
        CType(Me.Gantt20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        CType(Me.RelPacotesLB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
