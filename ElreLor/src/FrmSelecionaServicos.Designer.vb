<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelecionaServicos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelecionaServicos))
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn2 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewDecimalColumn3 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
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
        Me.RadGridServicosPacote = New Telerik.WinControls.UI.RadGridView()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.RadPageViewPage1.SuspendLayout()
        CType(Me.RadPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.RadPageView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView3.SuspendLayout()
        Me.RadPageViewPage3.SuspendLayout()
        CType(Me.RadGridServicosPacote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridServicosPacote.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RadPageView1.Size = New System.Drawing.Size(833, 87)
        Me.RadPageView1.TabIndex = 1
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
        Me.RadPageViewPage1.Size = New System.Drawing.Size(823, 51)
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
        Me.RadPageView3.Size = New System.Drawing.Size(833, 369)
        Me.RadPageView3.TabIndex = 2
        Me.RadPageView3.Text = "RadPageView3"
        Me.RadPageView3.ThemeName = "Office2013Light"
        '
        'RadPageViewPage3
        '
        Me.RadPageViewPage3.Controls.Add(Me.RadGridServicosPacote)
        Me.RadPageViewPage3.ItemSize = New System.Drawing.SizeF(59.0!, 27.0!)
        Me.RadPageViewPage3.Location = New System.Drawing.Point(5, 31)
        Me.RadPageViewPage3.Name = "RadPageViewPage3"
        Me.RadPageViewPage3.Size = New System.Drawing.Size(823, 333)
        Me.RadPageViewPage3.Text = "Serviços"
        '
        'RadGridServicosPacote
        '
        Me.RadGridServicosPacote.AutoSizeRows = True
        Me.RadGridServicosPacote.BackColor = System.Drawing.Color.White
        Me.RadGridServicosPacote.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadGridServicosPacote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadGridServicosPacote.EnableFastScrolling = True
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
        GridViewCheckBoxColumn1.HeaderText = "Seleciona"
        GridViewCheckBoxColumn1.MinWidth = 60
        GridViewCheckBoxColumn1.Name = "Seleciona"
        GridViewCheckBoxColumn1.Width = 60
        GridViewCheckBoxColumn2.EnableExpressionEditor = False
        GridViewCheckBoxColumn2.FieldName = "ORCADO"
        GridViewCheckBoxColumn2.HeaderText = "Orçado"
        GridViewCheckBoxColumn2.MinWidth = 60
        GridViewCheckBoxColumn2.Name = "ORCADO"
        GridViewCheckBoxColumn2.ReadOnly = True
        GridViewCheckBoxColumn2.Width = 60
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "SERVICO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn1.MinWidth = 90
        GridViewTextBoxColumn1.Name = "SERVICO"
        GridViewTextBoxColumn1.ReadOnly = True
        GridViewTextBoxColumn1.Width = 90
        GridViewTextBoxColumn2.EnableExpressionEditor = False
        GridViewTextBoxColumn2.FieldName = "CONTA"
        GridViewTextBoxColumn2.HeaderText = "Conta"
        GridViewTextBoxColumn2.MinWidth = 90
        GridViewTextBoxColumn2.Name = "CONTA"
        GridViewTextBoxColumn2.ReadOnly = True
        GridViewTextBoxColumn2.Width = 90
        GridViewTextBoxColumn3.EnableExpressionEditor = False
        GridViewTextBoxColumn3.FieldName = "DESCRICAO"
        GridViewTextBoxColumn3.HeaderText = "Serviço"
        GridViewTextBoxColumn3.IsAutoGenerated = True
        GridViewTextBoxColumn3.MinWidth = 350
        GridViewTextBoxColumn3.Name = "DESCRICAO"
        GridViewTextBoxColumn3.ReadOnly = True
        GridViewTextBoxColumn3.Width = 350
        GridViewTextBoxColumn4.EnableExpressionEditor = False
        GridViewTextBoxColumn4.FieldName = "UNIDADE"
        GridViewTextBoxColumn4.HeaderText = "Unidade"
        GridViewTextBoxColumn4.MinWidth = 90
        GridViewTextBoxColumn4.Name = "UNIDADE"
        GridViewTextBoxColumn4.ReadOnly = True
        GridViewTextBoxColumn4.Width = 90
        GridViewDecimalColumn1.EnableExpressionEditor = False
        GridViewDecimalColumn1.FieldName = "QTDLOCAL"
        GridViewDecimalColumn1.HeaderText = "Quantidade"
        GridViewDecimalColumn1.MinWidth = 90
        GridViewDecimalColumn1.Name = "QTDLOCAL"
        GridViewDecimalColumn1.ReadOnly = True
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn1.Width = 90
        GridViewDecimalColumn2.EnableExpressionEditor = False
        GridViewDecimalColumn2.FieldName = "VLRLOCAL"
        GridViewDecimalColumn2.FormatString = "R$ {0:0.00}"
        GridViewDecimalColumn2.HeaderText = "Valor Previsto"
        GridViewDecimalColumn2.MinWidth = 90
        GridViewDecimalColumn2.Name = "VLRLOCAL"
        GridViewDecimalColumn2.ReadOnly = True
        GridViewDecimalColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleLeft
        GridViewDecimalColumn2.ThousandsSeparator = True
        GridViewDecimalColumn2.Width = 90
        GridViewDecimalColumn3.EnableExpressionEditor = False
        GridViewDecimalColumn3.FieldName = "VALORREALIZADO"
        GridViewDecimalColumn3.HeaderText = "Valor Realizado"
        GridViewDecimalColumn3.MinWidth = 90
        GridViewDecimalColumn3.Name = "VALORREALIZADO"
        GridViewDecimalColumn3.ThousandsSeparator = True
        GridViewDecimalColumn3.Width = 90
        GridViewTextBoxColumn5.EnableExpressionEditor = False
        GridViewTextBoxColumn5.FieldName = "CONTAID"
        GridViewTextBoxColumn5.HeaderText = "UNIQUEID"
        GridViewTextBoxColumn5.IsVisible = False
        GridViewTextBoxColumn5.Name = "CONTAID"
        GridViewTextBoxColumn5.ReadOnly = True
        GridViewTextBoxColumn5.Width = 46
        Me.RadGridServicosPacote.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewCheckBoxColumn1, GridViewCheckBoxColumn2, GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewDecimalColumn1, GridViewDecimalColumn2, GridViewDecimalColumn3, GridViewTextBoxColumn5})
        Me.RadGridServicosPacote.MasterTemplate.EnableAlternatingRowColor = True
        Me.RadGridServicosPacote.MasterTemplate.EnableFiltering = True
        GridViewSummaryItem1.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem1.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem1.Name = "VLRLOCAL"
        GridViewSummaryItem2.Aggregate = Telerik.WinControls.UI.GridAggregateFunction.Sum
        GridViewSummaryItem2.FormatString = "R$ {0:0.00}"
        GridViewSummaryItem2.Name = "VALORREALIZADO"
        Me.RadGridServicosPacote.MasterTemplate.SummaryRowsBottom.Add(New Telerik.WinControls.UI.GridViewSummaryRowItem(New Telerik.WinControls.UI.GridViewSummaryItem() {GridViewSummaryItem1, GridViewSummaryItem2}))
        Me.RadGridServicosPacote.Name = "RadGridServicosPacote"
        Me.RadGridServicosPacote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadGridServicosPacote.Size = New System.Drawing.Size(823, 333)
        Me.RadGridServicosPacote.TabIndex = 8
        Me.RadGridServicosPacote.Text = "RadGridServicosPacote"
        Me.RadGridServicosPacote.ThemeName = "Office2013Light"
        '
        'FrmSelecionaServicos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 456)
        Me.Controls.Add(Me.RadPageView3)
        Me.Controls.Add(Me.RadPageView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmSelecionaServicos"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Seleciona Serviços"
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
        CType(Me.RadGridServicosPacote.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridServicosPacote, System.ComponentModel.ISupportInitialize).EndInit()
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
    Private WithEvents RadGridServicosPacote As Telerik.WinControls.UI.RadGridView
End Class
