Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco
Imports Telerik.WinControls.UI
Imports O = ElreLor.Tests.ObrasProgramacaoTests

' Jobs J33-J37, J39-J41 on service orders (OSs) of a weekly programação, their measurement, the pay sheet, employees
' and prices, on a site whose budget rows come from the separate budget system.
Public Class OrdensDeServicoTests

    ''' <summary>
    ''' Holds what Cenario builds and every test reads back: the site, the package and location ids,
    ''' the crew's name and unique id, the input code, the price table's id and the programação's
    ''' name, along with the two open forms.
    ''' </summary>
    Private Class Cena
        Public f As IxdaZo.frmPrincipal, p As FrmProgramacao
        Public Obra, Programacao, Tabela, Turma, UniqueTurma, Insumo As String
        Public Pacote, Local As Integer
        Public ReadOnly Property CodOS As String
            Get
                ' The leading "1" is the OS number that Cenario passes to InsertOSI. After it come
                ' the company, site, package, version, location, the crew's unique id and the
                ' programação name, all joined by dots. For example, with package 7, location 3
                ' and crew id 12, the middle of the code reads ".7.<version>.3.12.".
                Return "1." & gcEmpresa & "." & Obra & "." & Pacote & "." & gcLBCODVersao & "." & Local & "." & UniqueTurma & "." & Programacao
            End Get
        End Property
    End Class

    ' A site with a version and a production line whose package sits at the tab's first location; the budget's
    ' services S1 (10 units) and S2 (4 units) there; crew T1 with its sub-crew; the package's OS 1 for both services made
    ' with T1 (as FrmOSIF's InsertOSI makes it); price table "Tabela" (S1 at 60, S2 at 30); FrmProgramacao with a new
    ' programação and the table chosen. With lbIncluir the OS is added to it in FrmSelecionaOS (J33's path).
    Private Shared Function Cenario(d As Dialogs, Optional lbIncluir As Boolean = True) As Cena
        Dim c As New Cena
        ' O.ObraComVersao opens the main form on a site that has a version. The site code is then
        ' read from gcCodObraSoldeLix, so both refer to the same site.
        c.f = O.ObraComVersao(d)
        c.Obra = gcCodObraSoldeLix
        Dim lnGrupo = CInt(c.f.Gantt1.CodigoGrupoLB)
        ' The first location row of the chart's group becomes the location for the production
        ' line, the budget rows and the OS.
        c.Local = CInt(GetDataLOCAIS(gcEmpresa, c.Obra, -1, lnGrupo, -1, False, False).Rows(0)("UNIQUEIDLOCAL"))
        InsertLinhaDeProducao(gcEmpresa, c.Obra, lnGrupo, gcLBCODVersao, "-1", 1000, 0, #1/5/2026#, 1, 10, 0, 1, 1, 1,
                              {c.Local}, 0, "Alvenaria", 0, 0, 0, 0, "", Nothing, Nothing, Nothing, 0, 0, "")
        ' The first production line row of this site, version and group is taken as the package,
        ' and its Codigo goes into every OS built below.
        c.Pacote = GetDataLinhasDeProducao(gcEmpresa, c.Obra, gcLBCODVersao, -1, -1, 0, lnGrupo, "").Rows(0)("Codigo")
        ' Unico gives a unique input code, with spaces removed so it can be compared as typed.
        ' S2's input adds "B" so each service has its own composition input.
        c.Insumo = Unico("I").Replace(" ", "")
        ' S1 gets 10 units with value 500 at this location, and S2 gets 4 units with value 80. J33
        ' expects these quantities as the scheduled balance.
        Orcamento(c.Obra, 1, "S1", c.Insumo, c.Local, 10, 500)
        Orcamento(c.Obra, 2, "S2", c.Insumo & "B", c.Local, 4, 80)
        c.Turma = "T1"
        InsertTurma(c.Obra, c.Turma, "Pedreiros", 0, "", "S")
        InsertSubTurma(c.Obra, c.Turma, "PROFISSIONAIS", 1)
        ' The crew's unique id is read from its first row. CodOS uses it, and J39 uses it to find
        ' the crew's node in the tree.
        c.UniqueTurma = GetDataTURMAS(c.Obra, "-1", -1, -1).Rows(0)("UNIQUEIDTURMA").ToString
        For Each lcServico In {"S1", "S2"}
            ' Both services are created under the same OS number 1 and crew. That makes them one
            ' OS, so the selection grid in J33 shows a single row for the two services.
            InsertOSI(1, c.Turma, gcEmpresa, c.Obra, gcLBCODVersao, c.Pacote, c.Local, lcServico, True, 5, 1, 1)
        Next
        InsertTabelaDePreco(c.Obra, "Tabela", "")
        ' The table just inserted is read back as the site's first price table to get its unique
        ' id. UpdateTabelaPrecoServico needs that id.
        c.Tabela = GetDataTabelasDePrecoServico(c.Obra).Rows(0)("UNIQUEIDTABPRCSERV").ToString
        UpdateTabelaPrecoServico(c.Obra, c.Tabela, "Tabela", "S1", 60, 50)
        UpdateTabelaPrecoServico(c.Obra, c.Tabela, "Tabela", "S2", 30, 20)
        c.Programacao = "Semana " & c.Obra
        c.p = O.Programacao(d, c.f, c.Programacao)
        ' O.Indice finds the combo entry named "Tabela", so the new programação prices its
        ' services from this table.
        c.p.cbxTabelaDePreco.SelectedIndex = O.Indice(c.p.cbxTabelaDePreco, "Tabela")
        If lbIncluir Then
            ' This handler is set before ToolStripButton10 is clicked, so the selection form is
            ' driven inside it. It ticks the first OS row and confirms with ToolStripButton4.
            O.Em(d, "FrmSelecionaOS", Sub(s)
                                          Ctl(Of RadGridView)(s, "grdOSs").Rows(0).Cells("Seleciona").Value = True
                                          Botao(s, "ToolStripButton4")
                                      End Sub)
            Botao(c.p, "ToolStripButton10")
            ' DoEvents lets pending UI work run before callers read the programação or the chart.
            Application.DoEvents()
        End If
        Return c
    End Function

    Private Shared Function Linhas(c As Cena) As DataRow()
        ' Rows are sorted by SERVICO, so index 0 is S1 and index 1 is S2. Every test that indexes
        ' Linhas depends on this order.
        Return GetDataProgramacao(c.Obra, c.Programacao).Select("", "SERVICO")
    End Function

    ' J33: the site's OS not yet scheduled is listed by its code, ticked and sent; each of its services enters the
    ' programação with its crew, the budget balance at its location and the price table, and the chart shows it.
    <Fact>
    Public Sub J33_IncluirOSsNaProgramacao()
        Using d As New Dialogs()
            ' False skips the scenario's own inclusion, so this test drives FrmSelecionaOS itself
            ' and can read the grid first.
            Dim c = Cenario(d, False)
            Dim lcCodigo As String = Nothing
            O.Em(d, "FrmSelecionaOS", Sub(s)
                                          Dim g = Ctl(Of RadGridView)(s, "grdOSs")
                                          ' The code and the row count are captured while the form
                                          ' is still open, before the row is ticked. The "/" count
                                          ' must be 1, because both services share a single OS.
                                          lcCodigo = g.Rows(0).Cells("CODOS").Value.ToString & "/" & g.Rows.Count
                                          g.Rows(0).Cells("Seleciona").Value = True
                                          Botao(s, "ToolStripButton4")
                                      End Sub)
            Botao(c.p, "ToolStripButton10")
            Application.DoEvents()
            ' Before scheduling, the listed code ends in the crew name "T1" rather than in the
            ' crew id and programação name that CodOS uses.
            Assert.Equal("1." & gcEmpresa & "." & c.Obra & "." & c.Pacote & "." & gcLBCODVersao & "." & c.Local & ".T1/1", lcCodigo)
            Dim r = Linhas(c)
            Assert.Equal({"S1", "S2"}, r.Select(Function(x) x("SERVICO").ToString))
            ' The scheduled quantities equal the budget's 10 and 4, which shows that the full
            ' balance at the location was taken.
            Assert.Equal({10.0, 4.0}, r.Select(Function(x) CDbl(x("QUANTIDADE"))))
            Assert.All(r, Sub(x)
                              Assert.Equal("T1", x("TURMA").ToString)
                              Assert.Equal(c.Tabela, x("UNIQUEIDTABPRCSERV").ToString)
                          End Sub)
            ' The chart gets one task per scheduled service, so two OS services give two tasks.
            Assert.Equal(2, c.p.Gantt1.Tasks.Count)
            ' After inclusion, the OS no longer appears among the site's OSs without a
            ' programação.
            Assert.Empty(GetDataOSsSemProgramacao(gcEmpresa, c.Obra, gcLBCODVersao).Rows)
            Assert.Empty(d.Messages)
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J37 and the pay sheet: the OS code typed in "Medição OS" (ribbon) shows its services and the crew's worker; a
    ' quantity above the programmed one is refused; the measured quantity is saved with the dates and the names of who
    ' released and inspected it, and the pay sheet then pays the worker that quantity at the negotiated price.
    <Fact>
    Public Sub J37_MedicaoOSAteAFolhaDeProducao()
        Using d As New Dialogs()
            Dim c = Cenario(d)
            ' Two employees give the released-by and inspected-by combos two entries. Index 0 is
            ' F1 and index 1 is F2, as the assertion on LIBERADOPOR and INSPECIONADOPOR shows.
            InsertFuncionario(gcEmpresa, c.Obra, c.Insumo, c.Tabela, "Mensal", 1000, "F1", "Ana")
            InsertFuncionario(gcEmpresa, c.Obra, c.Insumo, c.Tabela, "Mensal", 1000, "F2", "Bia")
            ' Only F1 is placed in the crew's sub-crew for this programação, so the crew worker
            ' grid lists just "Ana".
            InsertFuncionarioSubTurma(c.Obra, c.Programacao, c.Turma, "PROFISSIONAIS", "F1", 1)
            ' S1's negotiated unit price is set to 50 directly in the data. The pay sheet later
            ' multiplies the measured quantity by this price.
            UpdateProgramacaoColumn(c.Obra, c.Programacao, c.Turma, "S1", c.Local, "VALOR_UNITARIO_NEGOCIADO", 50.0)
            Dim laServicos As String() = Nothing, laFuncionarios As String() = Nothing
            O.Em(d, "FrmMedicaoOS", Sub(w)
                                        Dim m = DirectCast(w, FrmMedicaoOS)
                                        Dim gs = Ctl(Of RadGridView)(m, "RadGridServicos")
                                        m.edtCodOS.Text = c.CodOS
                                        ' Button1 loads the OS typed in edtCodOS. The service and
                                        ' worker grids are read only after this click.
                                        Dialogs.Clica(m.Button1)
                                        laServicos = Coluna(gs, "SERVICO")
                                        laFuncionarios = Coluna(Ctl(Of RadGridView)(m, "grdFunionariosTurma"), "NOME")
                                        Escolhe(gs, "SERVICO", "S1")
                                        ' A value of 20 is more than S1's 10 programmed units. It
                                        ' produces the first expected message, and the valid 4 is
                                        ' typed next.
                                        gs.Rows(0).Cells("QUANTIDADE_MEDIDA").Value = 20
                                        gs.Rows(0).Cells("QUANTIDADE_MEDIDA").Value = 4
                                        m.edtDataInicioRealizada.Value = #1/6/2026#
                                        m.edtDataFimRealizada.Value = #1/8/2026#
                                        m.cbxLiberadoPor.SelectedIndex = 0
                                        m.cbxInsperionadoPor.SelectedIndex = 1
                                        Dialogs.Clica(m.Button2)
                                        ' The two clicks in this order end with the success
                                        ' message, and the data asserted below is read after it.
                                        Dialogs.Clica(m.Button3)
                                    End Sub)
            c.f.RadButtonElement36.PerformClick()
            Assert.Equal({"S1", "S2"}, laServicos)
            Assert.Equal({"Ana"}, laFuncionarios)
            Assert.Equal({"A quantidade medida não pode ser superior a quantidade programada.", "Medição enviada com sucesso."}, d.Messages)
            Dim r = Linhas(c)(0)
            ' Only S1 was measured, so its QTDE_MEDIDA is 4 while S2 keeps 0.
            Assert.Equal({4.0, 0.0}, Linhas(c).Select(Function(x) CDbl(x("QTDE_MEDIDA"))))
            Assert.Equal(#1/6/2026#, CDate(r("DATAINICIOREALIZADA")))
            Assert.Equal(#1/8/2026#, CDate(r("DATAFIMREALIZADA")))
            Assert.Equal({"F1", "F2"}, {r("LIBERADOPOR").ToString, r("INSPECIONADOPOR").ToString})

            c.f.RadButtonElement38.PerformClick()
            ' O.Aberto returns the pay sheet form that the ribbon click opened.
            Dim fp = O.Aberto(Of frmFolhaProducao)()
            Dim g = Ctl(Of RadGridView)(fp, "grdFolha")
            Assert.Equal(1, g.Rows.Count)
            Assert.Equal("Ana", g.Rows(0).Cells("NOME").Value.ToString)
            ' The pay sheet amount is 4 measured units at the negotiated 50, which gives 200 for
            ' Ana, the only worker in the sub-crew.
            Assert.Equal(200.0, CDbl(g.Rows(0).Cells("VALOR_SALDO_PRODUCAO").Value))
            fp.Close()
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J34: "Alterar OS" on a scheduled service shows the OS's services; a negotiated value above the table's
    ' (10 x 60) is refused and cleared, a lower one is saved as the unit price; "Trocar Turma" moves the OS to crew T2.
    <Fact>
    Public Sub J34_AlterarOS()
        Using d As New Dialogs()
            Dim c = Cenario(d)
            ' A second crew is created so that "Trocar Turma" has a target.
            InsertTurma(c.Obra, "T2", "Serventes", 0, "", "S")
            Dim laServicos As String() = Nothing
            ' The stored negotiated price is read before and after the refused entry. Comparing
            ' the two proves that the value 700 was not saved.
            Dim loAntes As Object = Nothing, loRecusado As Object = Nothing
            O.Em(d, "FrmAlterarOS", Sub(w)
                                        Dim g = Ctl(Of RadGridView)(w, "RadGridServicos")
                                        laServicos = Coluna(g, "SERVICO")
                                        Escolhe(g, "SERVICO", "S1")
                                        loAntes = Linhas(c)(0)("VALOR_UNITARIO_NEGOCIADO")
                                        ' The value 700 is above the table's 10 units at 60, which
                                        ' is 600. This produces the single refusal message.
                                        g.Rows(0).Cells("VALORPROGRAMADO_NEGOCIADO").Value = 700
                                        loRecusado = Linhas(c)(0)("VALOR_UNITARIO_NEGOCIADO")
                                        ' A value of 450 is within 600 and is saved as a unit
                                        ' price of 450 / 10 = 45, which the test asserts after the
                                        ' form closes.
                                        g.Rows(0).Cells("VALORPROGRAMADO_NEGOCIADO").Value = 450
                                        ' The crew selection handler is set before
                                        ' ToolStripButton8 opens FrmSelecionaTurma2, and it picks
                                        ' T2.
                                        O.Em(d, "FrmSelecionaTurma2", Sub(t)
                                                                          Escolhe(Ctl(Of RadGridView)(t, "GridSelect"), "TURMA", "T2")
                                                                          Botao(t, "ToolStripButton4")
                                                                      End Sub)
                                        Botao(w, "ToolStripButton8")
                                        w.Close()
                                    End Sub)
            ' A task must be selected in the chart so that ToolStripButton8 opens the alteration
            ' form for its OS.
            c.p.Gantt1.SelectedItems.Add(c.p.Gantt1.Tasks(0))
            Botao(c.p, "ToolStripButton8")
            Assert.Equal({"S1", "S2"}, laServicos)
            Assert.Equal({"O valor negociado não pode ser maior que o valor de tabela."}, d.Messages)
            Assert.Equal(loAntes, loRecusado)
            Dim r = Linhas(c)
            Assert.Equal(45.0, CDbl(r(0)("VALOR_UNITARIO_NEGOCIADO")))
            ' The crew swap applies to the whole OS, so both S1 and S2 rows move to T2, not just
            ' the service that was picked.
            Assert.Equal({"T2", "T2"}, r.Select(Function(x) x("TURMA").ToString))
            ' The chart's task also carries the new crew in its TURMA property, so the chart and
            ' the data stay in line.
            Assert.Equal("T2", c.p.Gantt1.Tasks(1).Properties("TURMA"))
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J36: "Excluir OS", confirmed, takes the OS's services out of the programação; a service already measured stays.
    <Fact>
    Public Sub J36_ExcluirOSDaProgramacao()
        ' DialogResult.Yes answers the removal confirmation.
        Using d As New Dialogs(DialogResult.Yes)
            Dim c = Cenario(d)
            ' S1 is given a measured quantity of 3 with dates and inspectors, which marks it as
            ' measured before the removal.
            UpdateProgramacao(c.Obra, c.Programacao, c.Turma, "S1", 3, #1/6/2026#, #1/7/2026#, "F1", "F1")
            ' The second chart task is selected. Removing its OS takes out S2, while S1 stays
            ' because it is measured.
            c.p.Gantt1.SelectedItems.Add(c.p.Gantt1.Tasks(1))
            Botao(c.p, "ToolStripButton9")
            Assert.Equal({"Deseja remover a OS selecionda da programação?"}, d.Messages)
            Assert.Equal({"S1"}, Linhas(c).Select(Function(x) x("SERVICO").ToString))
            ' The chart drops the removed service's task, leaving one task.
            Assert.Equal(1, c.p.Gantt1.Tasks.Count)
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J35: "Imprimir OS" lays out the programação's OSs, read by the template from the site's database: the OS code,
    ' its services with their quantities and the table's prices.
    <Fact>
    Public Sub J35_ImprimirOSs()
        Using d As New Dialogs()
            Dim c = Cenario(d)
            Dim lcTexto As String = Nothing
            ' The preview form is read inside this handler, set before ToolStripButton3 prints,
            ' and is then closed.
            O.Em(d, "PreviewForm", Sub(w)
                                       Dim pv = w.Controls.OfType(Of FastReport.Preview.PreviewControl).First()
                                       Dim b As New Text.StringBuilder
                                       ' The text of the report is collected through reflection.
                                       ' It reads the preview control's non-public "_pages" field,
                                       ' then each page's "Items" field, then each item's "Text"
                                       ' field.
                                       For Each pg In CType(GetType(FastReport.Preview.PreviewControl).GetField("_pages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pv), IEnumerable)
                                           For Each it In CType(pg.GetType().GetField("Items").GetValue(pg), IEnumerable)
                                               b.AppendLine(it.GetType().GetField("Text").GetValue(it))
                                           Next
                                       Next
                                       lcTexto = b.ToString
                                       w.Close()
                                   End Sub)
            Botao(c.p, "ToolStripButton3")
            Assert.Empty(d.Messages)
            ' The printed text has to contain the full OS code that CodOS builds, crew id and
            ' programação name included.
            Assert.Contains(c.CodOS, lcTexto)
            Assert.Contains("Serviço S1", lcTexto)
            Assert.Contains("Serviço S2", lcTexto)
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J40: in "Funcionários" an employee is added (code, name, salary type and value, the input picked in
    ' FrmSelecionaInsumo, the price table in FrmSelecionaTabelaDePreco), then renamed and deleted.
    <Fact>
    Public Sub J40_Funcionarios()
        ' The three answers are given in order, to the include message, the alter message and the
        ' removal confirmation.
        Using d As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            Dim c = Cenario(d, False)
            Dim loIncluido, loAlterado As DataRow(), lnDepois As Integer = -1
            ' The F9 rows are queried again each time this is called, so each step captures the
            ' stored state at that moment.
            Dim Funcionario = Function() GetDataFuncionarios(gcEmpresa, c.Obra).Rows.Cast(Of DataRow).Where(Function(r) r("FUNCIONARIO").ToString = "F9").ToArray
            O.Em(d, "frmFuncionarios", Sub(w)
                                           O.Em(d, "FrmIncluirFuncionario", Sub(x)
                                                                                Dim i = DirectCast(x, FrmIncluirFuncionario)
                                                                                i.edtCodFuncionario.Text = "F9"
                                                                                i.edtNome.Text = "Caio"
                                                                                ' Combo index 3 is stored as TIPOSALARIO "03", as
                                                                                ' the assertions below check.
                                                                                i.cbxTipoSalario.SelectedIndex = 3
                                                                                i.edtSalario.Value = 2000
                                                                                O.Em(d, "FrmSelecionaInsumo", Sub(y)
                                                                                                                  Escolhe(Ctl(Of RadGridView)(y, "GridSelect"), "INSUMO", c.Insumo)
                                                                                                                  Botao(y, "ToolStripButton4")
                                                                                                              End Sub)
                                                                                ' RadButton2 opens the input selection, and its
                                                                                ' handler was set just before. RadButton1 then opens
                                                                                ' the price table selection in the same way.
                                                                                Dialogs.Clica(i.RadButton2)
                                                                                O.Em(d, "FrmSelecionaTabelaDePreco", Sub(y)
                                                                                                                         Escolhe(Ctl(Of RadGridView)(y, "GridSelect"), "NOMETABELA", "Tabela")
                                                                                                                         Botao(y, "ToolStripButton4")
                                                                                                                     End Sub)
                                                                                Dialogs.Clica(i.RadButton1)
                                                                                ' RadButton4 saves the new employee and produces the
                                                                                ' "Funcionário Incluido" message.
                                                                                Dialogs.Clica(i.RadButton4)
                                                                                i.Close()
                                                                            End Sub)
                                           Botao(w, "ToolStripButton3")
                                           loIncluido = Funcionario()
                                           Dim g = Ctl(Of RadGridView)(w, "grdFuncionarios")
                                           ' F9 must be selected in the grid before
                                           ' ToolStripButton8 opens it for editing, and again
                                           ' before ToolStripButton6 deletes it.
                                           Escolhe(g, "FUNCIONARIO", "F9")
                                           O.Em(d, "FrmIncluirFuncionario", Sub(x)
                                                                                DirectCast(x, FrmIncluirFuncionario).edtNome.Text = "Caio Lima"
                                                                                Dialogs.Clica(DirectCast(x, FrmIncluirFuncionario).RadButton4)
                                                                            End Sub)
                                           ' Only the name is changed in the edit form. The
                                           ' assertion on loAlterado shows that the input and
                                           ' salary type are kept.
                                           Botao(w, "ToolStripButton8")
                                           loAlterado = Funcionario()
                                           Escolhe(g, "FUNCIONARIO", "F9")
                                           Botao(w, "ToolStripButton6")
                                           ' After the confirmed deletion, no F9 row remains.
                                           lnDepois = Funcionario().Length
                                           w.Close()
                                       End Sub)
            c.f.RadButtonElement33.PerformClick()
            Assert.Equal({"Caio", c.Insumo, "03", "2000", c.Tabela},
                         {"DESCRICAO", "INSUMO", "TIPOSALARIO", "SALARIO", "UNIQUEIDTABPRCSERV"}.Select(Function(k) loIncluido.Single()(k).ToString))
            Assert.Equal({"Caio Lima", c.Insumo, "03"}, {"DESCRICAO", "INSUMO", "TIPOSALARIO"}.Select(Function(k) loAlterado.Single()(k).ToString))
            Assert.Equal(0, lnDepois)
            Assert.Equal({"Funcionário Incluido", "Funcionário Alterado", "Deseja remover o funcionário selecionado ?"}, d.Messages)
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J39: in "Turmas" (from the programação) an employee without a crew is sent to crew T1's sub-crew, then removed.
    <Fact>
    Public Sub J39_FuncionariosNaSubTurma()
        Using d As New Dialogs()
            ' No OS is needed here, so the scenario skips the inclusion.
            Dim c = Cenario(d, False)
            ' F1 exists for the site but belongs to no sub-crew, so it starts among the employees
            ' without a crew.
            InsertFuncionario(gcEmpresa, c.Obra, c.Insumo, c.Tabela, "03", 1000, "F1", "Ana")
            Botao(c.p, "ToolStripButton2")
            Dim t = O.Aberto(Of frmTurmas)()
            Dim trv = Ctl(Of TreeView)(t, "trvTurmas")
            ' The crew node is found by its unique id. Its first child is the sub-crew node
            ' "PROFISSIONAIS", the only sub-crew that Cenario inserts.
            trv.SelectedNode = GetNodeByTag(trv, c.UniqueTurma).Nodes(0)
            ' Na counts the employees in the sub-crew and Sem counts those without a crew.
            ' Together they show F1 moving one way and then back.
            Dim Na = Function() GetDataFUNCIONARIOSTURMA(c.Obra, c.Programacao, c.UniqueTurma, "PROFISSIONAIS").Rows.Count
            Dim Sem = Function() GetDataFuncionariosSemTurma(c.Obra, c.Programacao).Rows.Count
            Assert.True(Escolhe(Ctl(Of RadGridView)(t, "grdFuncionarios"), "FUNCIONARIO", "F1"))
            ' ToolStripButton7 sends the selected employee into the selected sub-crew, which
            ' changes the counts from {0, 1} to {1, 0}.
            Botao(t, "ToolStripButton7")
            Assert.Equal({1, 0}, {Na(), Sem()})
            Assert.True(Escolhe(Ctl(Of RadGridView)(t, "grdFunionariosTurma"), "FUNCIONARIO", "F1"))
            ' ToolStripButton11 removes the employee from the sub-crew, which restores {0, 1}.
            Botao(t, "ToolStripButton11")
            Assert.Equal({0, 1}, {Na(), Sem()})
            Assert.Empty(d.Messages)
            t.Close()
            c.p.Close()
            c.f.Close()
        End Using
    End Sub

    ' J41: in "Tabelas de Preços" the chosen table lists the site's budget services with their budgeted labour unit
    ' price (500 / 10); a price typed in is saved in the table, and a service's row opens onto its composition;
    ' "Executar Edição Automática" (price = budget), with S1 selected, saves each service's own budget value.
    <Fact>
    Public Sub J41_PrecosEComposicoes()
        Using d As New Dialogs()
            ' This test builds its own site with no OS or programação, because price tables depend
            ' only on the budget.
            Dim f = O.ObraComVersao(d)
            Dim lcObra = gcCodObraSoldeLix, lcInsumo = Unico("I").Replace(" ", "")
            Dim lnLocal = CInt(GetDataLOCAIS(gcEmpresa, lcObra, -1, CInt(f.Gantt1.CodigoGrupoLB), -1, False, False).Rows(0)("UNIQUEIDLOCAL"))
            Orcamento(lcObra, 1, "S1", lcInsumo, lnLocal, 10, 500)
            ' S2's budget is 10 units with value 150, so its unit value is 15. The automatic edit
            ' must store this 15.
            Orcamento(lcObra, 2, "S2", lcInsumo & "B", lnLocal, 10, 150)
            InsertTabelaDePreco(lcObra, "Tabela J41", "")
            Dim lcTabela = GetDataTabelasDePrecoServico(lcObra).Rows(0)("UNIQUEIDTABPRCSERV").ToString
            ' Precos reads the table's stored prices sorted by service, giving S1 first and then
            ' S2.
            Dim Precos = Function() GetDataTabelaDePrecoServico(lcObra, lcTabela).Select("", "SERVICO").Select(Function(r) CDbl(r("VLRUNIT_MO_TABELA")))
            f.RadButtonElement37.PerformClick()
            Dim t = O.Aberto(Of frmTabelaDePrecos)()
            t.cbxTabelaDePreco.SelectedIndex = O.Indice(t.cbxTabelaDePreco, "Tabela J41")
            Dim g = Ctl(Of RadGridView)(t, "grdServicos")
            ' The grid's order is not relied on. The services are compared after sorting, and S1's
            ' row is found by its index.
            Assert.Equal({"S1", "S2"}, Coluna(g, "SERVICO").OrderBy(Function(s) s))
            Dim loS1 = g.Rows(Array.IndexOf(Coluna(g, "SERVICO"), "S1"))
            ' The budgeted labour unit price is the budget value divided by the quantity, so 500 /
            ' 10 = 50.
            Assert.Equal(50.0, CDbl(loS1.Cells("VLRUNIT_MO_ORCADO").Value))
            Escolhe(g, "SERVICO", "S1")
            ' Typing into the cell saves it at once. S2 has no table price yet, so it stays 0.
            loS1.Cells("VLRUNIT_MO_TABELA").Value = 45.5
            Assert.Equal({45.5, 0.0}, Precos())
            ' The child rows of S1 are its composition, which holds just the input given in the
            ' budget.
            Dim loComposicao = loS1.ChildRows
            Assert.Equal(1, loComposicao.Count)
            Assert.Equal({lcInsumo, "Insumo S1"}, {loComposicao(0).Cells("INSUMO").Value.ToString, loComposicao(0).Cells("DESCRICAO").Value.ToString})
            ' With rbt1 checked, RadButton2 sets each price to the budget value. S1 goes from 45.5
            ' back to 50 and S2 from 0 to 15, even though only S1 is selected.
            t.rbt1.CheckState = CheckState.Checked
            Dialogs.Clica(t.RadButton2)
            Assert.Equal({50.0, 15.0}, Precos())
            Assert.Empty(d.Messages)
            t.Close()
            f.Close()
        End Using
    End Sub

End Class
