<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIncluirFuncionario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncluirFuncionario))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbxTipoSalario = New System.Windows.Forms.ComboBox()
        Me.edtSalario = New Telerik.WinControls.UI.RadMaskedEditBox()
        Me.RadButton2 = New Telerik.WinControls.UI.RadButton()
        Me.edtInsumo = New Telerik.WinControls.UI.RadTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.edtTabPreco = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edtNome = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtCodFuncionario = New Telerik.WinControls.UI.RadTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadButton4 = New Telerik.WinControls.UI.RadButton()
        Me.RadButton3 = New Telerik.WinControls.UI.RadButton()
        Me.Panel1.SuspendLayout()
        CType(Me.edtSalario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtInsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtTabPreco, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtNome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edtCodFuncionario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbxTipoSalario)
        Me.Panel1.Controls.Add(Me.edtSalario)
        Me.Panel1.Controls.Add(Me.RadButton2)
        Me.Panel1.Controls.Add(Me.edtInsumo)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.RadButton1)
        Me.Panel1.Controls.Add(Me.edtTabPreco)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.edtNome)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.edtCodFuncionario)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(589, 159)
        Me.Panel1.TabIndex = 0
        '
        'cbxTipoSalario
        '
        Me.cbxTipoSalario.FormattingEnabled = True
        Me.cbxTipoSalario.Location = New System.Drawing.Point(13, 77)
        Me.cbxTipoSalario.Name = "cbxTipoSalario"
        Me.cbxTipoSalario.Size = New System.Drawing.Size(126, 21)
        Me.cbxTipoSalario.TabIndex = 15
        '
        'edtSalario
        '
        Me.edtSalario.Location = New System.Drawing.Point(155, 77)
        Me.edtSalario.Mask = "C2"
        Me.edtSalario.MaskType = Telerik.WinControls.UI.MaskType.Numeric
        Me.edtSalario.Name = "edtSalario"
        Me.edtSalario.Size = New System.Drawing.Size(125, 21)
        Me.edtSalario.TabIndex = 14
        Me.edtSalario.TabStop = False
        Me.edtSalario.Text = "R$ 0,00"
        Me.edtSalario.ThemeName = "Office2013Light"
        '
        'RadButton2
        '
        Me.RadButton2.Location = New System.Drawing.Point(505, 126)
        Me.RadButton2.Name = "RadButton2"
        Me.RadButton2.Size = New System.Drawing.Size(73, 19)
        Me.RadButton2.TabIndex = 13
        Me.RadButton2.Text = "Selecionar"
        Me.RadButton2.ThemeName = "Office2013Light"
        '
        'edtInsumo
        '
        Me.edtInsumo.Location = New System.Drawing.Point(14, 126)
        Me.edtInsumo.Name = "edtInsumo"
        Me.edtInsumo.Size = New System.Drawing.Size(485, 21)
        Me.edtInsumo.TabIndex = 12
        Me.edtInsumo.ThemeName = "Office2013Light"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Insumo"
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(505, 76)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(73, 20)
        Me.RadButton1.TabIndex = 10
        Me.RadButton1.Text = "Selecionar"
        Me.RadButton1.ThemeName = "Office2013Light"
        '
        'edtTabPreco
        '
        Me.edtTabPreco.Location = New System.Drawing.Point(294, 77)
        Me.edtTabPreco.Name = "edtTabPreco"
        Me.edtTabPreco.Size = New System.Drawing.Size(205, 21)
        Me.edtTabPreco.TabIndex = 9
        Me.edtTabPreco.ThemeName = "Office2013Light"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(291, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Tabela de Preço"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Salário"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tipo Salário"
        '
        'edtNome
        '
        Me.edtNome.Location = New System.Drawing.Point(154, 28)
        Me.edtNome.Name = "edtNome"
        Me.edtNome.Size = New System.Drawing.Size(424, 21)
        Me.edtNome.TabIndex = 3
        Me.edtNome.ThemeName = "Office2013Light"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(151, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nome"
        '
        'edtCodFuncionario
        '
        Me.edtCodFuncionario.Location = New System.Drawing.Point(13, 28)
        Me.edtCodFuncionario.Name = "edtCodFuncionario"
        Me.edtCodFuncionario.Size = New System.Drawing.Size(126, 21)
        Me.edtCodFuncionario.TabIndex = 1
        Me.edtCodFuncionario.ThemeName = "Office2013Light"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cod. Funcionário"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadButton4)
        Me.Panel2.Controls.Add(Me.RadButton3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 159)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(589, 52)
        Me.Panel2.TabIndex = 1
        '
        'RadButton4
        '
        Me.RadButton4.Image = CType(resources.GetObject("RadButton4.Image"), System.Drawing.Image)
        Me.RadButton4.Location = New System.Drawing.Point(225, 9)
        Me.RadButton4.Name = "RadButton4"
        Me.RadButton4.Size = New System.Drawing.Size(168, 34)
        Me.RadButton4.TabIndex = 15
        Me.RadButton4.Text = "Salvar"
        Me.RadButton4.ThemeName = "Office2013Light"
        '
        'RadButton3
        '
        Me.RadButton3.Image = CType(resources.GetObject("RadButton3.Image"), System.Drawing.Image)
        Me.RadButton3.Location = New System.Drawing.Point(409, 9)
        Me.RadButton3.Name = "RadButton3"
        Me.RadButton3.Size = New System.Drawing.Size(168, 34)
        Me.RadButton3.TabIndex = 14
        Me.RadButton3.Text = "Fechar"
        Me.RadButton3.ThemeName = "Office2013Light"
        '
        'FrmIncluirFuncionario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 211)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmIncluirFuncionario"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Funcionário"
        Me.ThemeName = "Office2013Light"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.edtSalario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtInsumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtTabPreco, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtNome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edtCodFuncionario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.RadButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents edtCodFuncionario As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtNome As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadButton2 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtInsumo As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtTabPreco As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadButton4 As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton3 As Telerik.WinControls.UI.RadButton
    Friend WithEvents edtSalario As Telerik.WinControls.UI.RadMaskedEditBox
    Friend WithEvents cbxTipoSalario As System.Windows.Forms.ComboBox
End Class
