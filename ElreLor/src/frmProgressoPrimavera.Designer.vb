<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressoPrimavera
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbNumLinha = New System.Windows.Forms.Label()
        Me.lbDescLinha = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.lblProcesso = New System.Windows.Forms.Label()
        Me.lbNumServico = New System.Windows.Forms.Label()
        Me.LbLocal = New System.Windows.Forms.Label()
        Me.lbDescServico = New System.Windows.Forms.Label()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.lbProgressoServicos = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lbTotalDeRegistros = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(317, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Processando. Aguarde..."
        '
        'lbNumLinha
        '
        Me.lbNumLinha.AutoSize = True
        Me.lbNumLinha.Location = New System.Drawing.Point(31, 37)
        Me.lbNumLinha.Name = "lbNumLinha"
        Me.lbNumLinha.Size = New System.Drawing.Size(130, 13)
        Me.lbNumLinha.TabIndex = 1
        Me.lbNumLinha.Text = "Linha de Produção 0 de 0"
        '
        'lbDescLinha
        '
        Me.lbDescLinha.AutoSize = True
        Me.lbDescLinha.Location = New System.Drawing.Point(31, 64)
        Me.lbDescLinha.Name = "lbDescLinha"
        Me.lbDescLinha.Size = New System.Drawing.Size(42, 13)
        Me.lbDescLinha.TabIndex = 2
        Me.lbDescLinha.Text = "Linha : "
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(800, 512)
        Me.ShapeContainer1.TabIndex = 3
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(34, 89)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(717, 28)
        '
        'lblProcesso
        '
        Me.lblProcesso.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblProcesso.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblProcesso.Location = New System.Drawing.Point(43, 97)
        Me.lblProcesso.MaximumSize = New System.Drawing.Size(700, 0)
        Me.lblProcesso.Name = "lblProcesso"
        Me.lblProcesso.Size = New System.Drawing.Size(700, 13)
        Me.lblProcesso.TabIndex = 4
        Me.lblProcesso.Text = "Label2"
        '
        'lbNumServico
        '
        Me.lbNumServico.AutoSize = True
        Me.lbNumServico.Location = New System.Drawing.Point(34, 131)
        Me.lbNumServico.Name = "lbNumServico"
        Me.lbNumServico.Size = New System.Drawing.Size(76, 13)
        Me.lbNumServico.TabIndex = 5
        Me.lbNumServico.Text = "Serviço 0 de 0"
        '
        'LbLocal
        '
        Me.LbLocal.AutoSize = True
        Me.LbLocal.Location = New System.Drawing.Point(34, 158)
        Me.LbLocal.Name = "LbLocal"
        Me.LbLocal.Size = New System.Drawing.Size(39, 13)
        Me.LbLocal.TabIndex = 6
        Me.LbLocal.Text = "Local :"
        '
        'lbDescServico
        '
        Me.lbDescServico.AutoSize = True
        Me.lbDescServico.Location = New System.Drawing.Point(34, 183)
        Me.lbDescServico.Name = "lbDescServico"
        Me.lbDescServico.Size = New System.Drawing.Size(49, 13)
        Me.lbDescServico.TabIndex = 7
        Me.lbDescServico.Text = "Serviço :"
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(37, 207)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(713, 28)
        '
        'lbProgressoServicos
        '
        Me.lbProgressoServicos.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbProgressoServicos.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbProgressoServicos.Location = New System.Drawing.Point(43, 215)
        Me.lbProgressoServicos.MaximumSize = New System.Drawing.Size(700, 0)
        Me.lbProgressoServicos.Name = "lbProgressoServicos"
        Me.lbProgressoServicos.Size = New System.Drawing.Size(700, 13)
        Me.lbProgressoServicos.TabIndex = 8
        Me.lbProgressoServicos.Text = "Label2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Avisos :"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(41, 276)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(711, 134)
        Me.ListBox1.TabIndex = 10
        '
        'lbTotalDeRegistros
        '
        Me.lbTotalDeRegistros.AutoSize = True
        Me.lbTotalDeRegistros.Location = New System.Drawing.Point(44, 439)
        Me.lbTotalDeRegistros.Name = "lbTotalDeRegistros"
        Me.lbTotalDeRegistros.Size = New System.Drawing.Size(108, 13)
        Me.lbTotalDeRegistros.TabIndex = 11
        Me.lbTotalDeRegistros.Text = "Total de Registros : 0"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(207, 443)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(264, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(510, 443)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(241, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(709, 488)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Exemplo Sistemas"
        '
        'frmProgressoPrimavera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 512)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbTotalDeRegistros)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbProgressoServicos)
        Me.Controls.Add(Me.lbDescServico)
        Me.Controls.Add(Me.LbLocal)
        Me.Controls.Add(Me.lbNumServico)
        Me.Controls.Add(Me.lblProcesso)
        Me.Controls.Add(Me.lbDescLinha)
        Me.Controls.Add(Me.lbNumLinha)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "frmProgressoPrimavera"
        Me.Text = "Exportação Primavera"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbNumLinha As System.Windows.Forms.Label
    Friend WithEvents lbDescLinha As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lblProcesso As System.Windows.Forms.Label
    Friend WithEvents lbNumServico As System.Windows.Forms.Label
    Friend WithEvents LbLocal As System.Windows.Forms.Label
    Friend WithEvents lbDescServico As System.Windows.Forms.Label
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lbProgressoServicos As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents lbTotalDeRegistros As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
