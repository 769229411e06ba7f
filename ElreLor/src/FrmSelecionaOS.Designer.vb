<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelecionaOS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelecionaOS))
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewDateTimeColumn2 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GroupDescriptor1 As Telerik.WinControls.Data.GroupDescriptor = New Telerik.WinControls.Data.GroupDescriptor()
        Dim SortDescriptor1 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GroupDescriptor2 As Telerik.WinControls.Data.GroupDescriptor = New Telerik.WinControls.Data.GroupDescriptor()
        Dim SortDescriptor2 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim SortDescriptor3 As Telerik.WinControls.Data.SortDescriptor = New Telerik.WinControls.Data.SortDescriptor()
        Dim GridViewSummaryItem1 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Dim GridViewSummaryItem2 As Telerik.WinControls.UI.GridViewSummaryItem = New Telerik.WinControls.UI.GridViewSummaryItem()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadPanel4 = New Telerik.WinControls.UI.RadPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RadPageView3 = New Telerik.WinControls.UI.RadPageView()
        Me.RadPageViewPage3 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.grdOSs = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        CType(Me.RadPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.grdOSs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOSs.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RadPageView1.Size = New System.Drawing.Size(1097, 87)
        Me.RadPageView1.TabIndex = 1
        Me.RadPageView1.Text = "Serviços"
        Me.RadPageView1.ThemeName = "Office2013Light"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Controls.Add(Me.RadPanel4)
        Me.RadPageViewPage1.Controls.Add(Me.ToolStrip1)
        Me.RadPageViewPage1.ItemSize = New System.Drawing.SizeF(89.0!, 27.0!)
        Me.RadPageViewPage1.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(1087, 51)
        Me.RadPageViewPage1.Text = "Seleciona OSI"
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripSeparator4})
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
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 49)
        Me.ToolStripButton4.Text = "   &Enviar"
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
        'RadPageView3
        '
        Me.RadPageView3.Controls.Add(Me.RadPageViewPage3)
        Me.RadPageView3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPageView3.Location = New System.Drawing.Point(0, 87)
        Me.RadPageView3.Name = "RadPageView3"
        Me.RadPageView3.SelectedPage = Me.RadPageViewPage3
        Me.RadPageView3.Size = New System.Drawing.Size(1097, 369)
        Me.RadPageView3.TabIndex = 2
        Me.RadPageView3.Text = "RadPageView3"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.grdOSs)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(89.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(1087, 333)
        Me.RadPageViewPage3.Text = "Seleciona OSI"
        '
        'grdOSs
        '
        Me.grdOSs.AutoSizeRows = True
        Me.grdOSs.BackColor = System.Drawing.Color.White
        Me.grdOSs.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdOSs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOSs.EnableFastScrolling = True
        Me.grdOSs.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextCellAndEdit
        Me.grdOSs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.grdOSs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdOSs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdOSs.Location = New System.Drawing.Point(0, 0)
        '
        '
        '
        Me.grdOSs.MasterTemplate.AllowAddNewRow = False
        Me.grdOSs.MasterTemplate.AllowCellContextMenu = False
        Me.grdOSs.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewCheckBoxColumn1.EnableExpressionEditor = False
        GridViewCheckBoxColumn1.HeaderText = "Seleciona"
        GridViewCheckBoxColumn1.MinWidth = 60
        GridViewCheckBoxColumn1.Name = "Seleciona"
        GridViewCheckBoxColumn1.Width = 109
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "LINHADEPRODUCAO"
        GridViewTextBoxColumn1.HeaderText = "Pacote"
        GridViewTextBoxColumn1.MinWidth = 150
        GridViewTextBoxColumn1.Name = "LINHADEPRODUCAO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 150
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "DESCLOCAL_MAE"
        GridViewTextBoxColumn2.HeaderText = "Pavimento (Seção)"
        GridViewTextBoxColumn2.MinWidth = 90
        GridViewTextBoxColumn2.Name = "DESCLOCAL_MAE"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 107
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "CODOS"
        GridViewTextBoxColumn3.HeaderText = "Cod. OSI"
        GridViewTextBoxColumn3.MinWidth = 90
        GridViewTextBoxColumn3.Name = "CODOS"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 162
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "DESCLOCAL"
        GridViewTextBoxColumn4.HeaderText = "Local"
        GridViewTextBoxColumn4.IsAutoGenerated = True
        GridViewTextBoxColumn4.MaxWidth = 180
        GridViewTextBoxColumn4.MinWidth = 110
        GridViewTextBoxColumn4.Name = "DESCLOCAL"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.SortOrder = Telerik.WinControls.UI.RadSortOrder.None
        GridViewTextBoxColumn4.Width = 180
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "TURMA"
        GridViewTextBoxColumn5.HeaderText = "Cod. Turma"
        GridViewTextBoxColumn5.MinWidth = 90
        GridViewTextBoxColumn5.Name = "TURMA"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 121
        GridViewTextBoxColumn6.EnableExpressionEditor = False
        GridViewTextBoxColumn6.FieldName = "DESC_TURMA"
        GridViewTextBoxColumn6.HeaderText = "Desc. Turma"
        GridViewTextBoxColumn6.MinWidth = 110
        GridViewTextBoxColumn6.Name = "DESC_TURMA"
        GridViewTextBoxColumn6.ReadOnly = True
        GridViewTextBoxColumn6.Width = 162
        GridViewDateTimeColumn1.EnableExpressionEditor = False
        GridViewDateTimeColumn1.FieldName = "Data_Inicial"
        GridViewDateTimeColumn1.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        GridViewDateTimeColumn1.HeaderText = "Data Inicial"
        GridViewDateTimeColumn1.MinWidth = 90
        GridViewDateTimeColumn1.Name = "Data_Inicial"
        GridViewDateTimeColumn1.ReadOnly = True
        GridViewDateTimeColumn1.Width = 121
        GridViewDateTimeColumn2.EnableExpressionEditor = False
        GridViewDateTimeColumn2.FieldName = "Data_Final"
        GridViewDateTimeColumn2.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        GridViewDateTimeColumn2.HeaderText = "Data Final"
        GridViewDateTimeColumn2.MinWidth = 90
        GridViewDateTimeColumn2.Name = "Data_Final"
        GridViewDateTimeColumn2.ReadOnly = True
        GridViewDateTimeColumn2.Width = 165
        GridViewTextBoxColumn7.EnableExpressionEditor = False
        GridViewTextBoxColumn7.FieldName = "CODIGO"
        GridViewTextBoxColumn7.HeaderText = "CODIGO"
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.Name = "CODIGO"
        GridViewTextBoxColumn7.ReadOnly = True
        GridViewTextBoxColumn7.Width = 9
        GridViewTextBoxColumn8.EnableExpressionEditor = False
        GridViewTextBoxColumn8.FieldName = "OBRA"
        GridViewTextBoxColumn8.HeaderText = "OBRA"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "OBRA"
        GridViewTextBoxColumn8.ReadOnly = True
        GridViewTextBoxColumn8.Width = 17
        GridViewTextBoxColumn9.EnableExpressionEditor = False
        GridViewTextBoxColumn9.FieldName = "EMPRESA"
        GridViewTextBoxColumn9.HeaderText = "EMPRESA"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "EMPRESA"
        GridViewTextBoxColumn9.ReadOnly = True
        GridViewTextBoxColumn9.Width = 21
        GridViewTextBoxColumn10.EnableExpressionEditor = False
        GridViewTextBoxColumn10.FieldName = "CODVERSAO"
        GridViewTextBoxColumn10.HeaderText = "CODVERSAO"
        GridViewTextBoxColumn10.IsVisible = False
        GridViewTextBoxColumn10.Name = "CODVERSAO"
        GridViewTextBoxColumn10.Width = 24
        GridViewTextBoxColumn11.EnableExpressionEditor = False
        GridViewTextBoxColumn11.FieldName = "CODPACOTE"
        GridViewTextBoxColumn11.HeaderText = "CODPACOTE"
        GridViewTextBoxColumn11.IsVisible = False
        GridViewTextBoxColumn11.Name = "CODPACOTE"
        GridViewTextBoxColumn11.ReadOnly = True
        GridViewTextBoxColumn11.Width = 27
        GridViewTextBoxColumn12.EnableExpressionEditor = False
        GridViewTextBoxColumn12.FieldName = "LOCAL"
        GridViewTextBoxColumn12.HeaderText = "LOCAL"
        GridViewTextBoxColumn12.IsVisible = False
        GridViewTextBoxColumn12.Name = "LOCAL"
        GridViewTextBoxColumn12.ReadOnly = True
        GridViewTextBoxColumn12.Width = 29
        Me.grdOSs.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewDateTimeColumn1, GridViewDateTimeColumn2, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12})
        Me.grdOSs.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdOSs.MasterTemplate.EnableFiltering = True
        SortDescriptor1.PropertyName = "LINHADEPRODUCAO"
        GroupDescriptor1.GroupNames.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor1})
        SortDescriptor2.PropertyName = "DESCLOCAL_MAE"
        GroupDescriptor2.GroupNames.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor2})
        Me.grdOSs.MasterTemplate.GroupDescriptors.AddRange(New Telerik.WinControls.Data.GroupDescriptor() {GroupDescriptor1, GroupDescriptor2})
        SortDescriptor3.PropertyName = "DESCLOCAL"
        Me.grdOSs.MasterTemplate.SortDescriptors.AddRange(New Telerik.WinControls.Data.SortDescriptor() {SortDescriptor3})
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.grdOSs.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.grdOSs.Name = "grdOSs"
        Me.grdOSs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdOSs.Size = New System.Drawing.Size(1087, 333)
        Me.grdOSs.TabIndex = 8
        Me.grdOSs.Text = "RadGridServicosPacote"
        Me.grdOSs.ThemeName = "Office2013Light"
        '
        'FrmSelecionaOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1097, 456)
        Me.Controls.Add(Me.RadPageView3)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSelecionaOS"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Seleciona OSI"
        Me.ThemeName = "Office2013Light"
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.RadPageViewPage1.ResumeLayout(False)
        CType(Me.RadPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel4.ResumeLayout(False)
        Me.RadPanel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView3.ResumeLayout(False)
        Me.RadPageViewPage3.ResumeLayout(False)
        CType(Me.grdOSs.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOSs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadPageView1 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage1 As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadPanel4 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RadPageView3 As Telerik.WinControls.UI.RadPageView
    Friend WithEvents RadPageViewPage3 As Telerik.WinControls.UI.RadPageViewPage
    Private WithEvents grdOSs As Telerik.WinControls.UI.RadGridView
End Class
