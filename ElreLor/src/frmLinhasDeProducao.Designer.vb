<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLinhasDeProducao
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLinhasDeProducao))
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn7 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn8 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn9 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn19 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition5 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn10 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn11 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim TableViewDefinition6 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.iconsList = New System.Windows.Forms.ImageList(Me.components)
        Me.markersList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.propertiesButton = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.toolStripStatusLabelTaskName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelStartDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelEndDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelDuration = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.radGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.gridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.radGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iconsList
        '
        Me.iconsList.ImageStream = CType(resources.GetObject("iconsList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iconsList.TransparentColor = System.Drawing.Color.Transparent
        Me.iconsList.Images.SetKeyName(0, "Task")
        Me.iconsList.Images.SetKeyName(1, "Folder")
        Me.iconsList.Images.SetKeyName(2, "Note")
        '
        'markersList
        '
        Me.markersList.ImageStream = CType(resources.GetObject("markersList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.markersList.TransparentColor = System.Drawing.Color.Transparent
        Me.markersList.Images.SetKeyName(0, "")
        Me.markersList.Images.SetKeyName(1, "")
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.closeButton)
        Me.TabPage1.Controls.Add(Me.propertiesButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1050, 59)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Linhas de Produções"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton8, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton5, Me.ToolStripButton1, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 6)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(529, 52)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 10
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
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(44, 49)
        Me.ToolStripButton2.Text = "&Alterar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(42, 49)
        Me.ToolStripButton4.Text = "&Excluir"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(51, 49)
        Me.ToolStripButton8.Text = "&Serviços"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(77, 49)
        Me.ToolStripButton6.Text = "  &Gráfico %FF"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(49, 49)
        Me.ToolStripButton5.Text = "&Refresh"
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
        'closeButton
        '
        Me.closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeButton.Location = New System.Drawing.Point(425, -408)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(120, 23)
        Me.closeButton.TabIndex = 6
        Me.closeButton.Text = "Close"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'propertiesButton
        '
        Me.propertiesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propertiesButton.Location = New System.Drawing.Point(299, -408)
        Me.propertiesButton.Name = "propertiesButton"
        Me.propertiesButton.Size = New System.Drawing.Size(120, 23)
        Me.propertiesButton.TabIndex = 5
        Me.propertiesButton.Text = "&Properties"
        Me.propertiesButton.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1058, 85)
        Me.TabControl1.TabIndex = 0
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripStatusLabelTaskName, Me.toolStripStatusLabelStartDate, Me.toolStripStatusLabelEndDate, Me.toolStripStatusLabelDuration})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 597)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(1058, 22)
        Me.statusStrip1.TabIndex = 5
        Me.statusStrip1.Text = "statusStrip1"
        '
        'toolStripStatusLabelTaskName
        '
        Me.toolStripStatusLabelTaskName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelTaskName.Name = "toolStripStatusLabelTaskName"
        Me.toolStripStatusLabelTaskName.Size = New System.Drawing.Size(743, 17)
        Me.toolStripStatusLabelTaskName.Spring = True
        Me.toolStripStatusLabelTaskName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'toolStripStatusLabelStartDate
        '
        Me.toolStripStatusLabelStartDate.AutoSize = False
        Me.toolStripStatusLabelStartDate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelStartDate.Name = "toolStripStatusLabelStartDate"
        Me.toolStripStatusLabelStartDate.Size = New System.Drawing.Size(110, 17)
        '
        'toolStripStatusLabelEndDate
        '
        Me.toolStripStatusLabelEndDate.AutoSize = False
        Me.toolStripStatusLabelEndDate.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelEndDate.Name = "toolStripStatusLabelEndDate"
        Me.toolStripStatusLabelEndDate.Size = New System.Drawing.Size(110, 17)
        '
        'toolStripStatusLabelDuration
        '
        Me.toolStripStatusLabelDuration.AutoSize = False
        Me.toolStripStatusLabelDuration.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.toolStripStatusLabelDuration.Name = "toolStripStatusLabelDuration"
        Me.toolStripStatusLabelDuration.Size = New System.Drawing.Size(80, 17)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(115, 32)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem1.Text = "Serviços"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(111, 6)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "cancel_2.jpg")
        '
        'radGridView1
        '
        Me.radGridView1.AutoSizeRows = True
        Me.radGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.radGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.radGridView1.EnableCustomFiltering = True
        Me.radGridView1.EnableCustomGrouping = True
        Me.radGridView1.EnableCustomSorting = True
        Me.radGridView1.EnableFastScrolling = True
        Me.radGridView1.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.radGridView1.Location = New System.Drawing.Point(0, 85)
        Me.radGridView1.MasterTemplate.AllowAddNewRow = False
        Me.radGridView1.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.radGridView1.MasterTemplate.AllowDeleteRow = False
        Me.radGridView1.MasterTemplate.AllowEditRow = False
        Me.radGridView1.MasterTemplate.AllowRowReorder = True
        Me.radGridView1.MasterTemplate.AllowSearchRow = True
        Me.radGridView1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.radGridView1.MasterTemplate.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.Disable
        Me.radGridView1.MasterTemplate.ClipboardPasteMode = Telerik.WinControls.UI.GridViewClipboardPasteMode.Disable
        GridViewTextBoxColumn18.FieldName = "LinhaDeProducao"
        GridViewTextBoxColumn18.HeaderText = "Linha De Produção"
        GridViewTextBoxColumn18.IsAutoGenerated = True
        GridViewTextBoxColumn18.Name = "LinhaDeProducao"
        GridViewTextBoxColumn18.Width = 733
        GridViewDecimalColumn7.FieldName = "PERCENT_FISICO_PREVISTO_LP"
        GridViewDecimalColumn7.HeaderText = "% Previsto"
        GridViewDecimalColumn7.MinWidth = 90
        GridViewDecimalColumn7.Name = "PERCENT_FISICO_PREVISTO_LP"
        GridViewDecimalColumn7.Width = 93
        GridViewDecimalColumn8.FieldName = "PERCENT_FISICO_REALIZADO_LP"
        GridViewDecimalColumn8.HeaderText = "% Realizado"
        GridViewDecimalColumn8.MinWidth = 90
        GridViewDecimalColumn8.Name = "PERCENT_FISICO_REALIZADO_LP"
        GridViewDecimalColumn8.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn8.Width = 93
        GridViewDecimalColumn9.FieldName = "PESO_FINANCEIRO_LINHADEPRODUCAO"
        GridViewDecimalColumn9.HeaderText = "% Orçamento"
        GridViewDecimalColumn9.MinWidth = 90
        GridViewDecimalColumn9.Name = "PESO_FINANCEIRO_LINHADEPRODUCAO"
        GridViewDecimalColumn9.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn9.Width = 93
        GridViewTextBoxColumn19.FieldName = "CODIGO"
        GridViewTextBoxColumn19.HeaderText = "CODIGO"
        GridViewTextBoxColumn19.IsVisible = False
        GridViewTextBoxColumn19.Name = "CODIGO"
        GridViewTextBoxColumn19.Width = 35
        Me.radGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn18, GridViewDecimalColumn7, GridViewDecimalColumn8, GridViewDecimalColumn9, GridViewTextBoxColumn19})
        Me.radGridView1.MasterTemplate.EnableAlternatingRowColor = True
        Me.radGridView1.MasterTemplate.EnableCustomFiltering = True
        Me.radGridView1.MasterTemplate.EnableCustomGrouping = True
        Me.radGridView1.MasterTemplate.EnableCustomSorting = True
        Me.radGridView1.MasterTemplate.EnableFiltering = True
        Me.radGridView1.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.gridViewTemplate1})
        Me.radGridView1.MasterTemplate.ViewDefinition = TableViewDefinition5
        Me.radGridView1.Name = "radGridView1"
        Me.radGridView1.ShowItemToolTips = False
        Me.radGridView1.Size = New System.Drawing.Size(1058, 512)
        Me.radGridView1.TabIndex = 6
        Me.radGridView1.Text = "radGridView1"
        Me.radGridView1.ThemeName = "Office2013Light"
        '
        'gridViewTemplate1
        '
        Me.gridViewTemplate1.AllowAddNewRow = False
        Me.gridViewTemplate1.AllowCellContextMenu = False
        Me.gridViewTemplate1.AllowColumnHeaderContextMenu = False
        Me.gridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn11.FieldName = "Name"
        GridViewTextBoxColumn11.HeaderText = "Name"
        GridViewTextBoxColumn11.IsAutoGenerated = True
        GridViewTextBoxColumn11.Name = "Name"
        GridViewTextBoxColumn12.FieldName = "ProductNumber"
        GridViewTextBoxColumn12.HeaderText = "ProductNumber"
        GridViewTextBoxColumn12.IsAutoGenerated = True
        GridViewTextBoxColumn12.Name = "ProductNumber"
        GridViewTextBoxColumn13.FieldName = "Color"
        GridViewTextBoxColumn13.HeaderText = "Color"
        GridViewTextBoxColumn13.IsAutoGenerated = True
        GridViewTextBoxColumn13.Name = "Color"
        GridViewDecimalColumn10.FieldName = "ListPrice"
        GridViewDecimalColumn10.HeaderText = "ListPrice"
        GridViewDecimalColumn10.IsAutoGenerated = True
        GridViewDecimalColumn10.Name = "ListPrice"
        GridViewTextBoxColumn14.FieldName = "Size"
        GridViewTextBoxColumn14.HeaderText = "Size"
        GridViewTextBoxColumn14.IsAutoGenerated = True
        GridViewTextBoxColumn14.Name = "Size"
        GridViewDecimalColumn11.FieldName = "Weight"
        GridViewDecimalColumn11.HeaderText = "Weight"
        GridViewDecimalColumn11.IsAutoGenerated = True
        GridViewDecimalColumn11.Name = "Weight"
        GridViewDateTimeColumn1.FieldName = "DiscontinuedDate"
        GridViewDateTimeColumn1.HeaderText = "DiscontinuedDate"
        GridViewDateTimeColumn1.IsAutoGenerated = True
        GridViewDateTimeColumn1.Name = "DiscontinuedDate"
        Me.gridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewDecimalColumn10, GridViewTextBoxColumn14, GridViewDecimalColumn11, GridViewDateTimeColumn1})
        Me.gridViewTemplate1.EnableAlternatingRowColor = True
        Me.gridViewTemplate1.ShowHeaderCellButtons = True
        Me.gridViewTemplate1.ViewDefinition = TableViewDefinition6
        '
        'frmLinhasDeProducao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 619)
        Me.Controls.Add(Me.radGridView1)
        Me.Controls.Add(Me.statusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.IsMdiContainer = True
        Me.Name = "frmLinhasDeProducao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Linhas De Produção"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.radGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents markersList As System.Windows.Forms.ImageList
    Private WithEvents iconsList As System.Windows.Forms.ImageList
    Private WithEvents nameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents workDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents completedWorkDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents percentCompletedDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents isMilestoneDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Private WithEvents predecessorsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents resourcesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents indentLevelDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents iconIndexDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents closeButton As System.Windows.Forms.Button
    Private WithEvents propertiesButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Resources As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents toolStripStatusLabelTaskName As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelStartDate As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelEndDate As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelDuration As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Private WithEvents radGridView1 As Telerik.WinControls.UI.RadGridView
    Private WithEvents gridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Private WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
End Class
