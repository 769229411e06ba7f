<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServicosOrcamento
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
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.GridServicos = New Telerik.WinControls.UI.RadGridView()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.GridServicos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "&Print"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "&Refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "&Sair"
        '
        'GridServicos
        '
        Me.GridServicos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridServicos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridServicos.MasterTemplate.AllowAddNewRow = False
        Me.GridServicos.MasterTemplate.AutoGenerateColumns = False
        Me.GridServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "SERVICO"
        GridViewTextBoxColumn1.HeaderText = "Cod. Serviço"
        GridViewTextBoxColumn1.Name = "SERVICO"
        GridViewTextBoxColumn1.Width = 110
        GridViewTextBoxColumn2.FieldName = "DSR_DESCR"
        GridViewTextBoxColumn2.HeaderText = "Serviço"
        GridViewTextBoxColumn2.Name = "DSR_DESCR"
        GridViewTextBoxColumn2.Width = 450
        GridViewTextBoxColumn3.FieldName = "DSR_UNIDADE"
        GridViewTextBoxColumn3.HeaderText = "Unidade"
        GridViewTextBoxColumn3.Name = "DSR_UNIDADE"
        GridViewTextBoxColumn3.Width = 90
        GridViewTextBoxColumn4.FieldName = "INSUMO"
        GridViewTextBoxColumn4.HeaderText = "Insumo"
        GridViewTextBoxColumn4.Name = "INSUMO"
        GridViewTextBoxColumn4.Width = 110
        Me.GridServicos.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4})
        Me.GridServicos.MasterTemplate.EnableAlternatingRowColor = True
        Me.GridServicos.MasterTemplate.EnableFiltering = True
        Me.GridServicos.Name = "GridServicos"
        Me.GridServicos.ReadOnly = True
        Me.GridServicos.ShowGroupPanel = False
        Me.GridServicos.ThemeName = "Office2013Light"
        '
        'frmServicosOrcamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GridServicos)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmServicosOrcamento"
        Me.RootElement.ApplyShapeToControl = True
        Me.Text = "Serviços do Orçamento"
        Me.ThemeName = "Office2013Light"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.GridServicos.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridServicos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Private WithEvents GridServicos As Telerik.WinControls.UI.RadGridView
End Class
