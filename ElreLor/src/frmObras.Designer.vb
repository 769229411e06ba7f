<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObras))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.toolStripStatusLabelDuration = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelEndDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelStartDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStripStatusLabelTaskName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.propertiesButton = New System.Windows.Forms.Button()
        Me.markersList = New System.Windows.Forms.ImageList(Me.components)
        Me.iconsList = New System.Windows.Forms.ImageList(Me.components)
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.grdObras = New Telerik.WinControls.UI.RadGridView()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.grdObras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdObras.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "cancel_2.jpg")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(111, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem1.Text = "Serviços"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(115, 32)
        '
        'toolStripStatusLabelDuration
        '
        Me.toolStripStatusLabelDuration.AutoSize = False
        Me.toolStripStatusLabelDuration.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.toolStripStatusLabelDuration.Name = "toolStripStatusLabelDuration"
        Me.toolStripStatusLabelDuration.Size = New System.Drawing.Size(80, 17)
        '
        'toolStripStatusLabelEndDate
        '
        Me.toolStripStatusLabelEndDate.AutoSize = False
        Me.toolStripStatusLabelEndDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.toolStripStatusLabelEndDate.Name = "toolStripStatusLabelEndDate"
        Me.toolStripStatusLabelEndDate.Size = New System.Drawing.Size(110, 17)
        '
        'toolStripStatusLabelStartDate
        '
        Me.toolStripStatusLabelStartDate.AutoSize = False
        Me.toolStripStatusLabelStartDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.toolStripStatusLabelStartDate.Name = "toolStripStatusLabelStartDate"
        Me.toolStripStatusLabelStartDate.Size = New System.Drawing.Size(110, 17)
        '
        'toolStripStatusLabelTaskName
        '
        Me.toolStripStatusLabelTaskName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.toolStripStatusLabelTaskName.Name = "toolStripStatusLabelTaskName"
        Me.toolStripStatusLabelTaskName.Size = New System.Drawing.Size(477, 17)
        Me.toolStripStatusLabelTaskName.Spring = True
        Me.toolStripStatusLabelTaskName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripStatusLabelTaskName, Me.toolStripStatusLabelStartDate, Me.toolStripStatusLabelEndDate, Me.toolStripStatusLabelDuration})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 366)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.statusStrip1.TabIndex = 8
        Me.statusStrip1.Text = "statusStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 85)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Controls.Add(Me.closeButton)
        Me.TabPage1.Controls.Add(Me.propertiesButton)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(784, 59)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Obras"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripButton1, Me.ToolStripSeparator4})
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
        Me.closeButton.Location = New System.Drawing.Point(159, -408)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(120, 23)
        Me.closeButton.TabIndex = 6
        Me.closeButton.Text = "Close"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'propertiesButton
        '
        Me.propertiesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propertiesButton.Location = New System.Drawing.Point(33, -408)
        Me.propertiesButton.Name = "propertiesButton"
        Me.propertiesButton.Size = New System.Drawing.Size(120, 23)
        Me.propertiesButton.TabIndex = 5
        Me.propertiesButton.Text = "&Properties"
        Me.propertiesButton.UseVisualStyleBackColor = True
        '
        'markersList
        '
        Me.markersList.ImageStream = CType(resources.GetObject("markersList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.markersList.TransparentColor = System.Drawing.Color.Transparent
        Me.markersList.Images.SetKeyName(0, "")
        Me.markersList.Images.SetKeyName(1, "")
        '
        'iconsList
        '
        Me.iconsList.ImageStream = CType(resources.GetObject("iconsList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iconsList.TransparentColor = System.Drawing.Color.Transparent
        Me.iconsList.Images.SetKeyName(0, "Task")
        Me.iconsList.Images.SetKeyName(1, "Folder")
        Me.iconsList.Images.SetKeyName(2, "Note")
        '
        'grdObras
        '
        Me.grdObras.AutoSizeRows = True
        Me.grdObras.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdObras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdObras.EnableCustomFiltering = True
        Me.grdObras.EnableCustomGrouping = True
        Me.grdObras.EnableCustomSorting = True
        Me.grdObras.EnterKeyMode = Telerik.WinControls.UI.RadGridViewEnterKeyMode.EnterMovesToNextRow
        Me.grdObras.Location = New System.Drawing.Point(0, 85)
        '
        '
        '
        Me.grdObras.MasterTemplate.AllowAddNewRow = False
        Me.grdObras.MasterTemplate.AllowCellContextMenu = False
        Me.grdObras.MasterTemplate.AllowDeleteRow = False
        Me.grdObras.MasterTemplate.AllowDragToGroup = False
        Me.grdObras.MasterTemplate.AllowEditRow = False
        Me.grdObras.MasterTemplate.AllowRowReorder = True
        Me.grdObras.MasterTemplate.AllowSearchRow = True
        Me.grdObras.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.grdObras.MasterTemplate.ClipboardCopyMode = Telerik.WinControls.UI.GridViewClipboardCopyMode.Disable
        Me.grdObras.MasterTemplate.ClipboardPasteMode = Telerik.WinControls.UI.GridViewClipboardPasteMode.Disable
        GridViewTextBoxColumn1.FieldName = "OBRA"
        GridViewTextBoxColumn1.HeaderText = "Código"
        GridViewTextBoxColumn1.Name = "OBRA"
        GridViewTextBoxColumn1.Width = 58
        GridViewTextBoxColumn2.FieldName = "DESCRICAO"
        GridViewTextBoxColumn2.HeaderText = "Obra"
        GridViewTextBoxColumn2.IsAutoGenerated = True
        GridViewTextBoxColumn2.Name = "DESCRICAO"
        GridViewTextBoxColumn2.Width = 710
        Me.grdObras.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2})
        Me.grdObras.MasterTemplate.EnableAlternatingRowColor = True
        Me.grdObras.MasterTemplate.EnableCustomFiltering = True
        Me.grdObras.MasterTemplate.EnableCustomGrouping = True
        Me.grdObras.MasterTemplate.EnableCustomSorting = True
        Me.grdObras.MasterTemplate.EnableFiltering = True
        Me.grdObras.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.grdObras.Name = "grdObras"
        Me.grdObras.ShowItemToolTips = False
        Me.grdObras.Size = New System.Drawing.Size(792, 281)
        Me.grdObras.TabIndex = 9
        Me.grdObras.Text = "Obras"
        Me.grdObras.ThemeName = "Office2013Light"
        '
        'frmObras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 388)
        Me.Controls.Add(Me.grdObras)
        Me.Controls.Add(Me.statusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmObras"
        Me.Text = "Obras"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.grdObras.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdObras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageList1 As Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As Windows.Forms.ContextMenuStrip
    Private WithEvents toolStripStatusLabelDuration As Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelEndDate As Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelStartDate As Windows.Forms.ToolStripStatusLabel
    Private WithEvents toolStripStatusLabelTaskName As Windows.Forms.ToolStripStatusLabel
    Private WithEvents statusStrip1 As Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As Windows.Forms.TabControl
    Friend WithEvents TabPage1 As Windows.Forms.TabPage
    Private WithEvents ToolStrip1 As Windows.Forms.ToolStrip
    Private WithEvents ToolStripButton3 As Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton2 As Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton4 As Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripButton5 As Windows.Forms.ToolStripButton
    Private WithEvents ToolStripButton1 As Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As Windows.Forms.ToolStripSeparator
    Private WithEvents closeButton As Windows.Forms.Button
    Private WithEvents propertiesButton As Windows.Forms.Button
    Private WithEvents markersList As Windows.Forms.ImageList
    Private WithEvents iconsList As Windows.Forms.ImageList
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Private WithEvents grdObras As Telerik.WinControls.UI.RadGridView
End Class
