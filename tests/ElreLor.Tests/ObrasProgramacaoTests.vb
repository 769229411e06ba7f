Imports System.Reflection
Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco
Imports Telerik.WinControls.UI

' Jobs J30, J32-J42: work sites, weekly scheduling and its OSs, measurement, pay sheet, crews,
' employees, price tables and the OS wizard, each run from the main window.
Public Class ObrasProgramacaoTests

    ' Acts on the modal form of that type once it shows. The action runs after the dialog helper's
    ' tick, since Mono does not tick a timer again inside its own handler (nested windows).
    Friend Shared Sub Em(d As Dialogs, lcTipo As String, loAcao As Action(Of Form))
        d.OnForm(lcTipo, Sub(f) f.BeginInvoke(Sub() loAcao(f)))
    End Sub

    ' frmObras from the ribbon, with lcAcao run on it, then closed by its "Sair".
    Private Shared Sub Obras(d As Dialogs, f As IxdaZo.frmPrincipal, lcAcao As Action(Of frmObras))
        Em(d, "frmObras", Sub(o)
                                 lcAcao(DirectCast(o, frmObras))
                                 Botao(o, "ToolStripButton1")
                             End Sub)
        f.RadButtonElement42.PerformClick()
    End Sub

    ' frmObra filled with the name and confirmed.
    Private Shared Sub NomeObra(d As Dialogs, lcNome As String)
        Em(d, "frmObra", Sub(o)
                                DirectCast(o, frmObra).edtDescricao.Text = lcNome
                                Dialogs.Clica(DirectCast(o, frmObra).btnForm)
                            End Sub)
    End Sub

    ' The program started, a new site added in frmObras and chosen, and a new version created
    ' ("Criar LB") and chosen, so its first location-group tab is open.
    Friend Shared Function ObraComVersao(d As Dialogs, Optional ByRef lcObra As String = Nothing) As IxdaZo.frmPrincipal
        Dim f = Inicia(d)
        NovaVersao(d, f, lcObra)
        Application.DoEvents()
        Return f
    End Function

    ' Mono's InputBox is a plain Form with a text box: the user types the text and presses OK.
    Friend Shared Sub Digita(d As Dialogs, lcTexto As String)
        Em(d, "Form", Sub(i)
                          i.Controls.OfType(Of TextBox)().First().Text = lcTexto
                          i.DialogResult = DialogResult.OK
                      End Sub)
    End Sub

    Friend Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Todos(x)))
    End Function

    Friend Shared Function Aberto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Friend Shared Function Indice(loCombo As ComboBox, lcTexto As String) As Integer
        For i = 0 To loCombo.Items.Count - 1
            If loCombo.Items(i).ToString.Trim = lcTexto Then Return i
        Next
        Return -1
    End Function

    ' FrmProgramacao from the ribbon ("Programação Semanal") with a new programação, chosen.
    Friend Shared Function Programacao(d As Dialogs, f As IxdaZo.frmPrincipal, lcNome As String) As FrmProgramacao
        f.RadButtonElement27.PerformClick()
        Dim p = Aberto(Of FrmProgramacao)()
        Digita(d, lcNome)
        Botao(p, "ToolStripButton11")
        p.cbxProgramacao.SelectedIndex = Indice(p.cbxProgramacao, lcNome)
        Application.DoEvents()
        Return p
    End Function

    Private Shared Function ObrasDaEmpresa(lcNome As String) As DataRow()
        Return GetDataObras2(CInt(gcEmpresa)).Select().Where(Function(r) r("DESCRICAO").ToString.Trim = lcNome).ToArray()
    End Function

    ' J30: a site added in frmObras gets the company's users and, once chosen, its budget-side rows;
    ' it is renamed and deleted; an empty name adds nothing and keeps the dialog open until it is left.
    <Fact>
    Public Sub J30_CadastroDeObras()
        Using d As New Dialogs(DialogResult.OK, DialogResult.Yes)
            Dim f = Inicia(d)
            Dim lcNome = Unico("Obra"), lcNovo = Unico("Obra")
            Dim lbAchou, lbAberta As Boolean
            Dim lnAntes = GetDataObras2(CInt(gcEmpresa)).Rows.Count
            Obras(d, f, Sub(o)
                            Em(d, "frmObra", Sub(n)
                                                 Dialogs.Clica(DirectCast(n, frmObra).btnForm)
                                                 lbAberta = n.Visible
                                                 Dialogs.Clica(DirectCast(n, frmObra).Button1)
                                             End Sub)
                            Botao(o, "ToolStripButton3")
                        End Sub)
            Assert.Equal({"Favor Informar Nome Obra"}, d.Messages)
            Assert.True(lbAberta)
            Assert.Equal(lnAntes, GetDataObras2(CInt(gcEmpresa)).Rows.Count)

            Obras(d, f, Sub(o)
                            NomeObra(d, lcNome)
                            Botao(o, "ToolStripButton3")
                        End Sub)
            Assert.Single(GetDataOBRAS(gcUsuario, gcEmpresa, lcNome).Rows)
            EscolheObra(f, lcNome)
            Application.DoEvents()
            Assert.True(gbConnSoldeLixConnected)
            Assert.Equal(6, GetDataLOCAIS(CInt(gcEmpresa), gcCodObraSoldeLix, -1, -1, -1, False, False).Rows.Count)

            Obras(d, f, Sub(o)
                            lbAchou = Escolhe(Ctl(Of RadGridView)(o, "grdObras"), "DESCRICAO", lcNome)
                            NomeObra(d, lcNovo)
                            Botao(o, "ToolStripButton2")
                        End Sub)
            Assert.Empty(ObrasDaEmpresa(lcNome))
            Assert.Single(GetDataOBRAS(gcUsuario, gcEmpresa, lcNovo).Rows)

            Obras(d, f, Sub(o)
                            lbAchou = lbAchou And Escolhe(Ctl(Of RadGridView)(o, "grdObras"), "DESCRICAO", lcNovo)
                            Botao(o, "ToolStripButton4")
                        End Sub)
            Assert.True(lbAchou)
            Assert.Empty(ObrasDaEmpresa(lcNovo))
            Assert.Equal({"Favor Informar Nome Obra", "Deseja remover a Obra selecionada ?"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J32: programações are created and listed, one is chosen and its chart built from the site's
    ' locations, a price table is chosen, the chart printed; the checks come first.
    <Fact>
    Public Sub J32_ProgramacaoSemanal()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            InsertTabelaDePreco(gcCodObraSoldeLix, "Tabela J32", "")
            f.RadButtonElement27.PerformClick()
            Dim p = Aberto(Of FrmProgramacao)()
            Botao(p, "ToolStripButton5")
            Digita(d, "Semana 1")
            Botao(p, "ToolStripButton11")
            Assert.Contains("Semana 1", GetDataProgramacoesVersoes(gcEmpresa, gcCodObraSoldeLix).Select().Select(Function(r) r("DESCRICAO").ToString.Trim))
            p.cbxProgramacao.SelectedIndex = Indice(p.cbxProgramacao, "Semana 1")
            Application.DoEvents()
            Assert.True(p.Gantt1.Groups.Count > 0)
            Botao(p, "ToolStripButton5")
            Assert.Equal({"Selecione uma Programação", "Selecione uma Tabela de Preço"}, d.Messages)
            p.cbxTabelaDePreco.SelectedIndex = Indice(p.cbxTabelaDePreco, "Tabela J32")
            Environment.SetEnvironmentVariable("PCP_AUTO_ANSWER", "OK")
            Try
                Botao(p, "ToolStripButton7")
            Finally
                Environment.SetEnvironmentVariable("PCP_AUTO_ANSWER", Nothing)
            End Try
            Assert.Equal(2, d.Messages.Count)
            p.Close()
            f.Close()
        End Using
    End Sub

    ' J39: from the programação's "Turmas", a crew with its sub-crews is added (the factors must
    ' make 100%), renamed and deleted; an empty description is refused.
    <Fact>
    Public Sub J39_Turmas()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            Dim p = Programacao(d, f, "Semana T")
            Botao(p, "ToolStripButton2")
            Dim t = Aberto(Of frmTurmas)()
            Dim lcTurma = "T" & Guid.NewGuid.ToString("N").Substring(0, 5)
            Em(d, "FrmIncluirTurma", Sub(o)
                                         Dim i = DirectCast(o, FrmIncluirTurma)
                                         i.edtTurma.Text = lcTurma
                                         Dialogs.Clica(i.RadButton4)
                                         i.edtDescricao.Text = "Pedreiros"
                                         i.grdSubTurma.Rows(1).Cells("FATOR_PERCENTUAL").Value = 10
                                         Dialogs.Clica(i.RadButton4)
                                         i.grdSubTurma.Rows(0).Cells("FATOR_PERCENTUAL").Value = 80
                                         Dialogs.Clica(i.RadButton4)
                                         i.grdSubTurma.Rows(1).Cells("FATOR_PERCENTUAL").Value = 20
                                         Dialogs.Clica(i.RadButton4)
                                     End Sub)
            Botao(t, "ToolStripButton8")
            Assert.Equal({"Informe uma Descrição", "A soma dos fatores não podem ultrapassar 100%.",
                          "A soma dos fatores deve resultar em 100%.", "Turma Incluida"}, d.Messages)
            Dim loTurma = GetDataTURMAS(gcCodObraSoldeLix, "-1", -1, -1).Select().Single(Function(r) r("TURMA").ToString.Trim = lcTurma)
            Assert.Equal(2, GetDataSUBTURMAS(gcCodObraSoldeLix, lcTurma, "-1", "-1", loTurma("UNIQUEIDTURMA").ToString).Rows.Count)
            ' Another site's crew with the same code adds no rows to this site's sub-crews.
            api.api_soldelix_executequery("INSERT INTO ATURMA (OBRA, TURMA, DESCRICAO, UNIQUEIDTURMA) VALUES ('O" & lcTurma & "', '" & loTurma("TURMA").ToString & "', 'Pedreiros', 1)")
            Assert.Equal(2, GetDataSUBTURMAS(gcCodObraSoldeLix, -1, "-1", "-1", "-1").Select().Count(Function(r) r("TURMA").ToString.Trim = lcTurma))

            Dim trv = Ctl(Of TreeView)(t, "trvTurmas")
            trv.SelectedNode = GetNodeByTag(trv, loTurma("UNIQUEIDTURMA"))
            Em(d, "FrmIncluirTurma", Sub(o)
                                         DirectCast(o, FrmIncluirTurma).edtDescricao.Text = "Serventes"
                                         Dialogs.Clica(DirectCast(o, FrmIncluirTurma).RadButton4)
                                     End Sub)
            Botao(t, "ToolStripButton4")
            Assert.Equal("Serventes", GetDataTURMAS(gcCodObraSoldeLix, "-1", -1, loTurma("UNIQUEIDTURMA")).Rows(0)("DESCRICAO").ToString.Trim)

            trv.SelectedNode = GetNodeByTag(trv, loTurma("UNIQUEIDTURMA"))
            Botao(t, "ToolStripButton6")
            Assert.Empty(GetDataTURMAS(gcCodObraSoldeLix, "-1", -1, loTurma("UNIQUEIDTURMA")).Rows)
            t.Close()
            p.Close()
            f.Close()
        End Using
    End Sub

    ' J41: a table is created and listed once beside the site's earlier table.
    <Fact>
    Public Sub J41_TabelasDePrecos()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            InsertTabelaDePreco(gcCodObraSoldeLix, "Tabela Maio", "")
            f.RadButtonElement37.PerformClick()
            Dim t = Aberto(Of frmTabelaDePrecos)()
            t.cbxTabelaDePreco.SelectedIndex = 0
            Digita(d, "Tabela J41")
            Botao(t, "ToolStripButton2")
            Assert.Contains("Tabela J41", GetDataTabelasDePrecoServico(gcCodObraSoldeLix).Select().Select(Function(r) r("NOMETABELA").ToString.Trim))
            Assert.True(Indice(t.cbxTabelaDePreco, "Tabela J41") >= 0)
            Assert.Equal(2, t.cbxTabelaDePreco.Items.Count)
            Assert.Empty(d.Messages)
            t.Close()
            f.Close()
        End Using
    End Sub

    ' J38: a site's measured schedule rows (ProgramacaoIns, then UpdateProgramacao as the measurement
    ' saves them) are closed into a sheet, which is then listed with its crew's worker and exported under
    ' the site's name; another site's rows stay open.
    <Fact>
    Public Sub J38_FolhaDeProducao()
        Using d As New Dialogs(DialogResult.Yes, DialogResult.OK, DialogResult.No)
            Dim lcOutra = Unico("Obra"), lcObraA As String = ""
            Dim f = ObraComVersao(d, lcObraA)
            Obras(d, f, Sub(o)
                            NomeObra(d, lcOutra)
                            Botao(o, "ToolStripButton3")
                        End Sub)
            Dim lcObraB = ObrasDaEmpresa(lcOutra)(0)("CODOBRA_SOLDELIX").ToString.Trim
            EscolheObra(f, lcObraA)
            Application.DoEvents()
            f.cbxLinhasDeBalanco2.SelectedIndex = 0
            For Each lcObra In {gcCodObraSoldeLix, lcObraB}
                Assert.True(ProgramacaoIns(lcObra, "Semana F", "T1", "S1", "1", #1/5/2026#, #1/9/2026#, 5, "1"))
                Assert.True(UpdateProgramacao(lcObra, "Semana F", "T1", "S1", 3, #1/5/2026#, #1/8/2026#, "Ana", "Bia"))
            Next
            InsertTurma(gcCodObraSoldeLix, "T1", "Pedreiros", 0, "", "S")
            InsertFuncionario(gcEmpresa, gcCodObraSoldeLix, "I1", "1", "Mensal", 1000, "F1", "Ana")
            InsertFuncionarioSubTurma(gcCodObraSoldeLix, "Semana F", "T1", "PROFISSIONAIS", "F1", 1)

            f.RadButtonElement38.PerformClick()
            Dim fp = Aberto(Of frmFolhaProducao)()
            Assert.Equal(0, fp.cbxFolha.Items.Count)
            Dialogs.Clica(fp.RadButton2)
            Assert.Single(GetDataFolhasDeProducao(gcCodObraSoldeLix).Rows)
            Assert.Empty(GetDataFolhasDeProducao(lcObraB).Rows)
            fp.Close()

            f.RadButtonElement38.PerformClick()
            fp = Aberto(Of frmFolhaProducao)()
            Assert.Equal(1, fp.cbxFolha.Items.Count)
            fp.cbxFolha.SelectedIndex = 0
            Assert.Equal({"Ana"}, Coluna(Ctl(Of RadGridView)(fp, "grdFolha"), "NOME"))
            Dim lcPasta = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))
            IO.Directory.CreateDirectory(lcPasta)
            ' The save dialog: the offered name, kept, in a folder of the test's own.
            Em(d, "DialogForm", Sub(s)
                                    Dim loNome = Todos(s).OfType(Of ComboBox)().First(Function(c) c.Text.StartsWith("Exportacao_Folha_"))
                                    loNome.Text = IO.Path.Combine(lcPasta, loNome.Text)
                                    Todos(s).OfType(Of Button)().First(Function(c) c.Text = "Save").PerformClick()
                                End Sub)
            Botao(fp, "ToolStripButton4")
            Assert.Single(IO.Directory.GetFiles(lcPasta, "Exportacao_Folha_" & lcObraA & "_*.xls"))
            Assert.Equal({"Deseja realizar o fechamento da folha de produçao?",
                          "Fechamento da folha realizado com sucesso.", "Exportação Realizada com sucesso. Deseja abrir o arquivo?"}, d.Messages)
            fp.Close()
            f.Close()
        End Using
    End Sub

    ' J42: the wizard from the ribbon lists the version's production lines with their packages;
    ' leaving the list with no package ticked asks for one and stays on it; with one ticked, Finish goes on to that
    ' package's services (its OS is made from them).
    <Fact>
    Public Sub J42_WizardAdicionarOS()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            Dim laLocais = GetDataLOCAIS(gcEmpresa, gcCodObraSoldeLix, -1, CInt(f.Gantt1.CodigoGrupoLB), -1, False, False).
                Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).Take(1).ToArray()
            InsertLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, f.Gantt1.CodigoGrupoLB, gcLBCODVersao, "-1", 1000, 0, #1/5/2026#, 1, 10, 0, 1, 1, 1,
                                  laLocais, 0, "Alvenaria", 0, 0, 0, 0, "", Nothing, Nothing, Nothing, 0, 0, "")
            f.RadButtonElement41.PerformClick()
            Dim w = Aberto(Of FrmWizardAdicionarOS)()
            w.WizardPage2.Select()
            w.WizardPage1.Select()
            Assert.Equal({"Para continuar, você precisa selecionar um pacote."}, d.Messages)
            Assert.True(w.WizardPage2.ContentArea.Visible)

            w.WizardPage2.Select()
            Dim loPacotes = Ctl(Of RadGridView)(w, "grdLinhasDeProducao").Rows(0).ChildRows
            Assert.Equal(1, loPacotes.Count)
            loPacotes(0).Cells("Selecionar").Value = True
            w.WizardPage1.Select()
            Assert.Single(d.Messages)
            Dim lnPacote As Integer = -1
            Em(d, "FrmSelecionaServicos", Sub(s)
                                              lnPacote = DirectCast(s, FrmSelecionaServicos).CodPacote
                                              s.Close()
                                          End Sub)
            w.WizardCompletionPage1.Select()
            Todos(w.RadWizard1).OfType(Of Button)().First(Function(b) b.Text = "Finish").PerformClick()
            Application.DoEvents()
            Assert.Equal(CInt(loPacotes(0).Cells("CODIGO").Value), lnPacote)
            f.Close()
        End Using
    End Sub

    ' J37: in the measurement from the ribbon each part of a typed OS code is checked
    ' (company, site, version, crew, the programação's price table); a code with no services to
    ' measure is refused, and nothing is sent without the dates.
    <Fact>
    Public Sub J37_MedicaoOSVerificacoes()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            Dim lcObra = gcCodObraSoldeLix, lcVersao = gcLBCODVersao
            Assert.True(InsertTurma(lcObra, "TM", "Medição", 0, "", "S"))
            Dim lcTurma = GetDataTURMAS(lcObra, "-1", -1, -1).Rows(0)("UNIQUEIDTURMA").ToString
            ProgramacaoIns(lcObra, "SemTabela", "TM", "S1", "1", #1/5/2026#, #1/9/2026#, 5, "")
            ProgramacaoIns(lcObra, "ComTabela", "TM", "S1", "1", #1/5/2026#, #1/9/2026#, 5, "1")
            Dim laCodigos = {"abc", "1.2." & lcObra & ".1." & lcVersao & ".1." & lcTurma & ".ComTabela",
                             "1.1.X" & lcObra & ".1." & lcVersao & ".1." & lcTurma & ".ComTabela",
                             "1.1." & lcObra & ".1.999.1." & lcTurma & ".ComTabela",
                             "1.1." & lcObra & ".1." & lcVersao & ".1.999.ComTabela",
                             "1.1." & lcObra & ".1." & lcVersao & ".1." & lcTurma & ".SemTabela",
                             "1.1." & lcObra & ".1." & lcVersao & ".1." & lcTurma & ".ComTabela"}
            Em(d, "FrmMedicaoOS", Sub(o)
                                      Dim m = DirectCast(o, FrmMedicaoOS)
                                      For Each lcCodigo In laCodigos
                                          m.edtCodOS.Text = lcCodigo
                                          Dialogs.Clica(m.Button1)
                                      Next
                                      Dialogs.Clica(m.Button2)
                                      Dialogs.Clica(m.Button3)
                                  End Sub)
            f.RadButtonElement36.PerformClick()
            Assert.Equal(8, d.Messages.Count)
            Assert.StartsWith("Erro : ", d.Messages(0))
            Assert.Equal({"A OS não pertence a Empresa selecionada.", "A OS não pertence a Obra selecionada.",
                          "A OS não pertence a Versão da Linha de Balanço selecionada.", "Turma código : 999 não foi encontrada.",
                          "Tabela de preço da programação : SemTabela não foi encontrada."}, d.Messages.Skip(1).Take(5))
            Assert.StartsWith("Sem registros para a OS selecionada.", d.Messages(6))
            Assert.Equal("Informe a Data de Inicio Relizada", d.Messages(7))
            Assert.All(GetDataProgramacao(lcObra, "ComTabela").Rows.Cast(Of DataRow), Sub(r) Assert.Equal(0.0, CDbl(r("QTDE_MEDIDA"))))
            f.Close()
        End Using
    End Sub

    ' J33: "Incluir OSs" needs the programação's price table, then a programação; with both it opens
    ' the selection of the site's OSs not yet scheduled.
    <Fact>
    Public Sub J33_IncluirOSsVerificacoes()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            InsertTabelaDePreco(gcCodObraSoldeLix, "Tabela J33", "")
            f.RadButtonElement27.PerformClick()
            Dim p = Aberto(Of FrmProgramacao)()
            Botao(p, "ToolStripButton10")
            p.cbxTabelaDePreco.SelectedIndex = Indice(p.cbxTabelaDePreco, "Tabela J33")
            Botao(p, "ToolStripButton10")
            Digita(d, "Semana OS")
            Botao(p, "ToolStripButton11")
            p.cbxProgramacao.SelectedIndex = Indice(p.cbxProgramacao, "Semana OS")
            Dim lcObra As String = Nothing
            Em(d, "FrmSelecionaOS", Sub(o)
                                        lcObra = DirectCast(o, FrmSelecionaOS).CodObra
                                        o.Close()
                                    End Sub)
            Botao(p, "ToolStripButton10")
            Application.DoEvents()
            Assert.Equal({"Selecione uma tabela de preço de serviço na configuração da Linha de Balanço", "Selecione uma Programação"}, d.Messages)
            Assert.Equal(gcCodObraSoldeLix, lcObra)
            p.Close()
            f.Close()
        End Using
    End Sub

    ' J40: in the employee dialog (from "Funcionários") the price table is picked from the site's
    ' tables; without an input the save does nothing, silently.
    <Fact>
    Public Sub J40_FuncionarioSemInsumoNaoSalva()
        Using d As New Dialogs()
            Dim f = ObraComVersao(d)
            InsertTabelaDePreco(gcCodObraSoldeLix, "Tabela J40", "")
            Dim lcTabela As String = Nothing
            Dim lbAberto As Boolean
            Em(d, "frmFuncionarios", Sub(o)
                                         Botao(o, "ToolStripButton3")
                                         o.Close()
                                     End Sub)
            Em(d, "FrmIncluirFuncionario", Sub(o)
                                               Dim i = DirectCast(o, FrmIncluirFuncionario)
                                               i.edtNome.Text = "Ana"
                                               i.cbxTipoSalario.SelectedIndex = 1
                                               Dialogs.Clica(i.RadButton1)
                                               lcTabela = i.edtTabPreco.Text
                                               Dialogs.Clica(i.RadButton4)
                                               lbAberto = i.Visible
                                               i.Close()
                                           End Sub)
            Em(d, "FrmSelecionaTabelaDePreco", Sub(o)
                                                   Escolhe(Ctl(Of RadGridView)(o, "GridSelect"), "NOMETABELA", "Tabela J40")
                                                   Botao(o, "ToolStripButton4")
                                               End Sub)
            f.RadButtonElement33.PerformClick()
            Assert.Equal("Tabela J40", lcTabela)
            Assert.True(lbAberto)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

End Class
