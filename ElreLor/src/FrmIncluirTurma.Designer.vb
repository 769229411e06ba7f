<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIncluirTurma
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCalculatorColumn1 As Telerik.WinControls.UI.GridViewCalculatorColumn = New Telerik.WinControls.UI.GridViewCalculatorColumn()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncluirTurma))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grdSubTurma = New Telerik.WinControls.UI.RadGridView()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.edtServico = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.edtDescricaoTurmaMae = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtDescricao = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtTurma = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadButton4 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSubTurma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSubTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtServico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtDescricaoTurmaMae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtDescricao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtTurma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.chkStatus)
        Me.Panel1.Controls.Add(Me.RadButton2)
        Me.Panel1.Controls.Add(Me.edtServico)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.RadButton1)
        Me.Panel1.Controls.Add(Me.edtDescricaoTurmaMae)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.edtDescricao)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.edtTurma)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(770, 223)
        Me.Panel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(414, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(333, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Configuração de distribuição do pagamento da Produção."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grdSubTurma)
        Me.GroupBox1.Location = New System.Drawing.Point(417, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 167)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sub Divsões"
        '
        'grdSubTurma
        '
        Me.grdSubTurma.BackColor = System.Drawing.Color.White
        Me.grdSubTurma.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdSubTurma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSubTurma.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.grdSubTurma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grdSubTurma.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdSubTurma.Location = New System.Drawing.Point(3, 16)
        '
        '
        '
        GridViewTextBoxColumn1.EnableExpressionEditor = False
        GridViewTextBoxColumn1.FieldName = "SUBTURMA"
        GridViewTextBoxColumn1.HeaderText = "SubDivisão"
        GridViewTextBoxColumn1.IsUnique = True
        GridViewTextBoxColumn1.MinWidth = 220
        GridViewTextBoxColumn1.Name = "SUBTURMA"
        GridViewTextBoxColumn1.Width = 220
        GridViewCalculatorColumn1.EnableExpressionEditor = False
        GridViewCalculatorColumn1.Expression = ""
        GridViewCalculatorColumn1.FieldName = "FATOR_PERCENTUAL"
        GridViewCalculatorColumn1.FormatString = "{0:0.00}%"
        GridViewCalculatorColumn1.HeaderText = "Fator %"
        GridViewCalculatorColumn1.MinWidth = 90
        GridViewCalculatorColumn1.Name = "FATOR_PERCENTUAL"
        GridViewCalculatorColumn1.Width = 90
        Me.grdSubTurma.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewCalculatorColumn1})
        Me.grdSubTurma.Name = "grdSubTurma"
        Me.grdSubTurma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grdSubTurma.ShowGroupPanel = False
        Me.grdSubTurma.Size = New System.Drawing.Size(335, 148)
        Me.grdSubTurma.TabIndex = 0
        Me.grdSubTurma.Text = "RadGridView1"
        Me.grdSubTurma.ThemeName = "Office2013Light"
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Checked = True
        Me.chkStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatus.Location = New System.Drawing.Point(243, 28)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(55, 17)
        Me.chkStatus.TabIndex = 14
        Me.chkStatus.Text = "Ativa"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'RadButton2
        '
        Me.RadButton2.Location = New System.Drawing.Point(320, 180)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.Size = New System.Drawing.Size(73, 19)
        Me.RadButton2.TabIndex = 13
        Me.RadButton2.Text = "Selecionar"
        Me.RadButton2.ThemeName = "Office2013Light"
        '
        'edtServico
        '
        Me.edtServico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edtServico.Location = New System.Drawing.Point(13, 180)
        Me.edtServico.Name = "edtServico"
        Me.edtServico.ReadOnly = True
        Me.edtServico.Size = New System.Drawing.Size(297, 21)
        Me.edtServico.TabIndex = 12
        Me.edtServico.ThemeName = "Office2013Light"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Serviço (Opcional)"
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(320, 130)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(73, 20)
        Me.RadButton1.TabIndex = 10
        Me.RadButton1.Text = "Selecionar"
        Me.RadButton1.ThemeName = "Office2013Light"
        '
        'edtDescricaoTurmaMae
        '
        Me.edtDescricaoTurmaMae.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edtDescricaoTurmaMae.Location = New System.Drawing.Point(13, 129)
        Me.edtDescricaoTurmaMae.Name = "edtDescricaoTurmaMae"
        Me.edtDescricaoTurmaMae.ReadOnly = True
        Me.edtDescricaoTurmaMae.Size = New System.Drawing.Size(297, 21)
        Me.edtDescricaoTurmaMae.TabIndex = 9
        Me.edtDescricaoTurmaMae.ThemeName = "Office2013Light"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Turma Mãe (Opcional)"
        '
        'edtDescricao
        '
        Me.edtDescricao.Location = New System.Drawing.Point(13, 78)
        Me.edtDescricao.Name = "edtDescricao"
        Me.edtDescricao.Size = New System.Drawing.Size(380, 21)
        Me.edtDescricao.TabIndex = 3
        Me.edtDescricao.ThemeName = "Office2013Light"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrição"
        '
        'edtTurma
        '
        Me.edtTurma.Location = New System.Drawing.Point(13, 28)
        Me.edtTurma.MaxLength = 20
        Me.edtTurma.Name = "edtTurma"
        Me.edtTurma.Size = New System.Drawing.Size(199, 21)
        Me.edtTurma.TabIndex = 1
        Me.edtTurma.ThemeName = "Office2013Light"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cod. Turma"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadButton4)
        Me.Panel2.Controls.Add(Me.RadButton3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 255)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 52)
        Me.Panel2.TabIndex = 1
        '
        'RadButton4
        '
        Me.RadButton4.Image = CType(resources.GetObject("RadButton4.Image"), System.Drawing.Image)
        Me.RadButton4.Location = New System.Drawing.Point(327, 9)
        Me.RadButton4.Name = "RadButton4"
        Me.RadButton4.Size = New System.Drawing.Size(241, 34)
        Me.RadButton4.TabIndex = 15
        Me.RadButton4.Text = "Salvar"
        Me.RadButton4.ThemeName = "Office2013Light"
        '
        'RadButton3
        '
        Me.RadButton3.Image = CType(resources.GetObject("RadButton3.Image"), System.Drawing.Image)
        Me.RadButton3.Location = New System.Drawing.Point(592, 9)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.Size = New System.Drawing.Size(168, 34)
        Me.RadButton3.TabIndex = 14
        Me.RadButton3.Text = "Fechar"
        Me.RadButton3.ThemeName = "Office2013Light"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 255)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 229)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Turma"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(776, 229)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Planejamento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FrmIncluirTurma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 307)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmIncluirTurma"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Turma"
        Me.ThemeName = "Office2013Light"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdSubTurma.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSubTurma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtServico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtDescricaoTurmaMae, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtDescricao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtTurma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents edtTurma As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtDescricao As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtServico As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtDescricaoTurmaMae As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadButton4 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdSubTurma As Telerik.WinControls.UI.RadGridView
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
End Class
