' Drives the real main window and its child forms through xUnit tests on balance-line versions,
' production lines, their packages, the production-line grid and the labour estimate, then checks
' the database and the Gantt chart. Every test starts from Inicia and NovaObra, which build a
' fresh site with location groups and a chosen version. Tests then press ribbon buttons, menu
' items or tool-strip buttons. Each dialog that opens is filled by a handler that d.OnForm
' registers before the click, and the test asserts after the click returns. The helpers read and
' write through the globals gcEmpresa, gcCodObraSoldeLix and gcLBCODVersao, so they need
' NovaObra's site and version to be current.
Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco

' Jobs on versions, production lines and packages: J10, J11, J13-J17, J21.
Public Class LinhasDeProducaoTests

    ' A new site chosen in the main window: frmObra as "Obras" fills it (name, the user checked; the site comes with a
    ' group of five floors), then one more location group per entry with that many floors (InsertLocal, as frmLocais
    ' adds them), then a version made by "Criar LB" and chosen in the version list. Returns the group codes, the
    ' site's own first; its chart is open.
    Private Function NovaObra(f As IxdaZo.frmPrincipal, d As Dialogs, ParamArray lnPavimentos() As Integer) As List(Of Integer)
        ' Unico gives the site a name of its own, which EscolheObra later uses to pick it out of
        ' the list.
        Dim lcNome = Unico("Obra")
        Dim o As New frmObra With {.pcModo = "Incluir", .CodEmpresa = CInt(gcEmpresa)}
        o.Show()
        o.edtDescricao.Text = lcNome
        For i = 0 To o.chklistUsuarios.Items.Count - 1
            o.chklistUsuarios.SetItemChecked(i, True)
        Next
        Dialogs.Clica(o.btnForm)
        ' Setting the index to -1 before 0 makes the combo raise its change event even when index
        ' 0 was already selected, so the main window reloads its sites and the new one is
        ' included.
        f.cbxEmpresas.SelectedIndex = -1
        f.cbxEmpresas.SelectedIndex = 0
        EscolheObra(f, lcNome)
        ' The inserts read gcCodObraSoldeLix, so they run only after EscolheObra. For example, (5,
        ' 2) adds "Torre 1" with Pav 1..5 and "Torre 2" with Pav 1..2, and each floor hangs off
        ' the code its group's InsertLocal returned.
        For g = 0 To lnPavimentos.Length - 1
            Dim lnGrupo = InsertLocal(gcEmpresa, gcCodObraSoldeLix, "Torre " & (g + 1), 0, 1, g, "", gcCodUsuario, Now, "")
            For p = 1 To lnPavimentos(g)
                InsertLocal(gcEmpresa, gcCodObraSoldeLix, "Pav " & p, lnGrupo, 2, p, "", gcCodUsuario, Now, "")
            Next
        Next
        ' The version is made after the locations exist, and the version list is then set to it by
        ' text.
        CriaVersao(f, d, "Versao 1")
        f.cbxLinhasDeBalanco2.Text = "Versao 1"
        ' The codes come back as a list in the order the query gives them. J13 indexes this list
        ' as g(0), g(1) and g(2).
        Return GetDataLOCAIS(gcEmpresa, gcCodObraSoldeLix, -1, -1, 1, False, False).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).ToList()
    End Function

    ' "Criar LB" with the version's description.
    Private Sub CriaVersao(f As IxdaZo.frmPrincipal, d As Dialogs, lcVersao As String)
        d.OnForm("frmLinhasDeBalanco", Sub(x)
                                           Dim fl = DirectCast(x, frmLinhasDeBalanco)
                                           fl.edtVersao.Text = lcVersao
                                           ' Three rows per section is the starting value, and J11
                                           ' checks that it becomes 5 after "Configurações".
                                           fl.edtQtdLinhasPorSecao.Value = 3
                                           Dialogs.Clica(fl.btnSalvar)
                                       End Sub)
        f.RadButtonElement11.PerformClick()
    End Sub

    ' frmPacote (new) filled as a user does: description, start, duration, the first lnLocais locations checked.
    Private Sub PreenchePacote(p As frmPacote, lcDescricao As String, lnLocais As Integer)
        p.edtDescricao.Text = lcDescricao
        ' These values are checked in J14: edtPeso 12 is read back as PESO_ORCAMENTO 12,
        ' edtFatorDificuldade 2 as FATOR_DIFICULDADE 2, and edtDuracaoPacoteEst 4 as DURACAOPADRAO
        ' 4.
        p.DateTimePicker1.Value = New Date(2027, 3, 1)
        p.edtDurcaoPacotes.Value = 5
        p.edtDuracaoPacoteEst.Value = 4
        p.edtPeso.Value = 12
        p.edtFatorDificuldade.Value = 2
        p.cmbboxClr.SelectedItem = "Orange"
        p.cbxTipoRelacionamento.Text = "Fim-Início"
        ' The location tree must have at least lnLocais nodes, or Nodes(i) throws. Each checked
        ' node becomes one package of the line.
        For i = 0 To lnLocais - 1
            p.lochkLocais.Nodes(i).Checked = True
        Next
    End Sub

    ' A production line added from the ribbon through frmPacote; returns its code.
    Private Function AdicionaLinha(f As IxdaZo.frmPrincipal, d As Dialogs, lcDescricao As String, lnLocais As Integer) As Integer
        ' The code is set inside the handler, so it stays -1 if no frmPacote opens during the
        ' ribbon click.
        Dim lnCodigo As Integer = -1
        d.OnForm("frmPacote", Sub(x)
                                  Dim p = DirectCast(x, frmPacote)
                                  PreenchePacote(p, lcDescricao, lnLocais)
                                  Dialogs.Clica(p.Button2)
                                  ' CodPacote is read after the save click, so it holds the code
                                  ' of the line just saved.
                                  lnCodigo = CInt(p.CodPacote)
                              End Sub)
        f.RadButtonElement3.PerformClick()
        Return lnCodigo
    End Function

    ''' <summary>
    ''' Gives the packages whose parent is the given line, in execution order. J14 relies on that
    ''' order to check the predecessor chain row by row.
    ''' </summary>
    Private Function Linhas(lnCodPacoteMae As Integer) As DataTable
        Return GetDataLinhasDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, -1, lnCodPacoteMae, -1, -1, "ORDEM_EXECUCAO")
    End Function

    ' The bars of the chart that belong to that line.
    Private Function Barras(g As KS.Gantt.Gantt, lnCodPacoteMae As Integer) As List(Of KS.Gantt.TaskItem)
        Dim lo As New List(Of KS.Gantt.TaskItem)
        For i = 0 To g.Tasks.Count - 1
            ' Both sides are compared as strings, so the match does not depend on the type the
            ' chart stored the property as.
            If CStr(g.Tasks(i).Properties("CODPACOTEMAE")) = CStr(lnCodPacoteMae) Then lo.Add(g.Tasks(i))
        Next
        Return lo
    End Function

    ' A control of the window by its name, as a user finds it on the screen.
    Private Function Controle(c As Control, lcNome As String) As Control
        ' Searches depth first with c itself checked first, returns the first control with that
        ' name, and returns Nothing when no control matches.
        If c.Name = lcNome Then Return c
        For Each x As Control In c.Controls
            Dim r = Controle(x, lcNome)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ' A click on a tool bar button of the window.
    Private Sub Botao(c As Control, lcNome As String)
        ' The search does not stop at the first match: every ToolStrip in the tree that holds an
        ' item with this name gets a click.
        If TypeOf c Is ToolStrip AndAlso DirectCast(c, ToolStrip).Items.ContainsKey(lcNome) Then DirectCast(c, ToolStrip).Items(lcNome).PerformClick()
        For Each x As Control In c.Controls
            Botao(x, lcNome)
        Next
    End Sub

    ' The user enters a control.
    Private Sub Entra(c As Control)
        ' The protected OnEnter is called through reflection, which runs any override and raises
        ' Enter without giving the control focus. This lets handlers that load data on Enter run
        ' in a window the test never focuses.
        GetType(Control).GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' The user goes to row i of a grid's table.
    Private Sub VaiPara(t As DataGridView, i As Integer)
        ' Enter runs before the current cell moves, so the grid's own handlers see the row change
        ' after the control has been entered.
        Entra(t)
        t.ClearSelection()
        ' The table needs a CODIGO column and a row i, or the indexer throws.
        t.CurrentCell = t.Rows(i).Cells("CODIGO")
        t.Rows(i).Selected = True
    End Sub

    ''' <summary>
    ''' Reads one row by its code, whether it is a line or a package. Rows(0) throws
    ''' IndexOutOfRangeException if the code is not found.
    ''' </summary>
    Private Function Linha(lnCodigo As Integer) As DataRow
        Return GetDataLinhasDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, lnCodigo, -1, -1, -1, "").Rows(0)
    End Function

    ' J10: "Criar LB" saves a version that the version list then offers; J11: "Configurações" changes it (the baseline
    ' flag right) and the chart reopens with the new settings.
    <Fact>
    Public Sub J10_J11_CriaEConfiguraVersao()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(f, d)
            Assert.Equal("Versao 1", f.cbxLinhasDeBalanco2.Text)
            ' A non-empty gcLBCODVersao shows that choosing the version in the list set the
            ' current version.
            Assert.NotEqual("", gcLBCODVersao)
            CriaVersao(f, d, "Versao 2")
            ' Two items mean the second "Criar LB" added a version instead of replacing the first.
            Assert.Equal(2, f.cbxLinhasDeBalanco2.Items.Count)
            f.cbxLinhasDeBalanco2.Text = "Versao 1"

            Dim lcVersao As String = "", lbBase As Boolean
            d.OnForm("frmLinhasDeBalanco", Sub(x)
                                               Dim fl = DirectCast(x, frmLinhasDeBalanco)
                                               lcVersao = fl.edtVersao.Text
                                               ' Enabled is read before the toggle, so it records
                                               ' whether the form allowed the baseline while no
                                               ' version was yet the baseline.
                                               lbBase = fl.chkLinhaDeBase.Enabled
                                               fl.chkLinhaDeBase.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                                               fl.edtQtdLinhasPorSecao.Value = 5
                                               Dialogs.Clica(fl.btnSalvar)
                                           End Sub)
            f.RadButtonElement18.PerformClick()
            Assert.Equal("Versao 1", lcVersao)
            Assert.True(lbBase)
            Dim loVersao = GetDataLINHASDEBALANCO(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao).Rows(0)
            Assert.Equal(5, CInt(loVersao("QTD_LINHASPORSECAO")))
            Assert.True(CBool(loVersao("LINHA_DE_BASE")))
            Assert.Equal(5, f.Gantt1.QtdLinhasPorSecao)

            ' The other version can't be made the baseline while this one is.
            Dim fl2 As New frmLinhasDeBalanco With {.CodEmpresa = CInt(gcEmpresa), .CodObra = gcCodObraSoldeLix, .ModoUpdate = True,
                                                    .UpdateLinhaBase = True, .CodVersao = CInt(f.cbxLinhasDeBalanco2.Items(1).Value)}
            fl2.Show()
            Assert.False(fl2.chkLinhaDeBase.Enabled)
            fl2.Close()
            ' Nothing in the whole flow may have raised a message box.
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J14: a line with three checked locations: one line row and three packages chained by predecessors, three bars.
    <Fact>
    Public Sub J14_AdicionaLinhaDeProducao()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(f, d)
            Dim lnLinha = AdicionaLinha(f, d, "Alvenaria", 3)
            Assert.Empty(d.Messages)
            Dim loLinha = Linha(lnLinha)
            ' The line row itself carries the form's values, so they are read from the line's code
            ' and not from a package.
            Assert.Equal(1, CInt(loLinha("GRUPO")))
            Assert.Equal(12D, CDec(loLinha("PESO_ORCAMENTO")))
            Assert.Equal(2, CInt(loLinha("FATOR_DIFICULDADE")))
            Assert.Equal(4.0, CDbl(loLinha("DURACAOPADRAO")))
            Dim loPacotes = Linhas(lnLinha)
            Assert.Equal(3, loPacotes.Rows.Count)
            ' The line's own code is not among its packages: the line row and the package rows are
            ' separate records.
            Assert.DoesNotContain(lnLinha, loPacotes.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CODIGO"))))
            ' Only the first package in execution order has no predecessor. Each later one names
            ' the previous package's code inside a Task element, which chains 1 to 2 and 2 to 3.
            Assert.True(IsDBNull(loPacotes.Rows(0)("PREDECESSORES")) OrElse loPacotes.Rows(0)("PREDECESSORES") = "")
            Assert.Contains("<Task>" & loPacotes.Rows(0)("CODIGO") & "</Task>", loPacotes.Rows(1)("PREDECESSORES").ToString)
            Assert.Contains("<Task>" & loPacotes.Rows(1)("CODIGO") & "</Task>", loPacotes.Rows(2)("PREDECESSORES").ToString)
            ' One bar per checked location appears in the chart under the line's code.
            Assert.Equal(3, Barras(f.Gantt1, lnLinha).Count)

            ' A fractional weight reaches the SQL with a decimal point under pt-BR; the link ticked with no line chosen
            ' saves the line unlinked.
            ObrasProgramacaoTests.Em(d, "frmPacote", Sub(x)
                                                         Dim p = DirectCast(x, frmPacote)
                                                         PreenchePacote(p, "Reboco", 2)
                                                         ' 12.5 has a fractional part, so a comma from the
                                                         ' pt-BR decimal separator would show up in the SQL.
                                                         ' The read-back value must be exactly 12.5.
                                                         p.edtPeso.Value = 12.5D
                                                         p.chkLPLink.Checked = True
                                                         Dialogs.Clica(p.Button2)
                                                         lnLinha = CInt(p.CodPacote)
                                                     End Sub)
            f.RadButtonElement3.PerformClick()
            Assert.Empty(d.Messages)
            Assert.Equal(12.5D, CDec(Linha(lnLinha)("PESO_ORCAMENTO")))
            f.Close()
        End Using
    End Sub

    ' J14 check: an empty description is refused and the form stays usable.
    <Fact>
    Public Sub J14_DescricaoVaziaDeixaFormularioUsavel()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(f, d)
            Dim lbHabilitado As Boolean
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      PreenchePacote(p, "", 2)
                                      ' The clicks are queued with BeginInvoke, so they run once
                                      ' the form is up and the handler has returned, rather than
                                      ' while it is still opening.
                                      p.BeginInvoke(Sub()
                                                        Dialogs.Clica(p.Button2)
                                                        ' Enabled is read right after the refused save,
                                                        ' which shows the button is usable for the retry.
                                                        lbHabilitado = p.Button2.Enabled
                                                        p.edtDescricao.Text = "Reboco"
                                                        Dialogs.Clica(p.Button2)
                                                    End Sub)
                                  End Sub)
            f.RadButtonElement3.PerformClick()
            ' Exactly one message is expected: the refusal for the empty description, with nothing
            ' raised by the successful retry.
            Assert.Equal({"Favor Informar uma Descrição."}, d.Messages)
            Assert.True(lbHabilitado)
            ' The retry saved exactly one line; the refused attempt saved none.
            Assert.Equal(1, GetDataLinhasDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, -1, -1, 1, -1, "").Rows.Count)
            f.Close()
        End Using
    End Sub

    ' J13: FrmCopiarLB refuses groups with other floor counts and the same group, then copies the line to the other group.
    <Fact>
    Public Sub J13_CopiaLinhasEntreGrupos()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            Dim g = NovaObra(f, d, 5, 2)
            Dim lnLinha = AdicionaLinha(f, d, "Pintura", 2)
            d.OnForm("FrmCopiarLB", Sub(x)
                                        Dim c = DirectCast(x, FrmCopiarLB)
                                        c.BeginInvoke(Sub()
                                                          ' Origin g(0) is the site's group with five floors,
                                                          ' and destination g(2) is "Torre 2" with two. The
                                                          ' floor counts differ, so the first click gives the
                                                          ' first message.
                                                          c.cbxOrigem.SelectedValue = CStr(g(0))
                                                          c.cbxDestino.SelectedValue = CStr(g(2))
                                                          Dialogs.Clica(c.RadButton4)
                                                          ' Destination equal to origin gives the second
                                                          ' message.
                                                          c.cbxDestino.SelectedValue = CStr(g(0))
                                                          Dialogs.Clica(c.RadButton4)
                                                          ' g(1) is "Torre 1" with five floors, the same count
                                                          ' as the origin, so this third click copies.
                                                          c.cbxDestino.SelectedValue = CStr(g(1))
                                                          Dialogs.Clica(c.RadButton4)
                                                      End Sub)
                                    End Sub)
            f.RadButtonElement34.PerformClick()
            ' On failure the assertion prints all messages joined by "|".
            Assert.True(3 = d.Messages.Count, String.Join("|", d.Messages))
            Assert.StartsWith("A quantidade de pavimentos(seções) do destino são diferentes da origem", d.Messages(0))
            Assert.Equal("Grupo Origem não pode ser igual ao grupo destino.", d.Messages(1))
            Assert.Equal("Linhas de Produção copiadas com sucesso", d.Messages(2))
            Dim loCopia = GetDataLinhasDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, -1, -1, 1, g(1), "")
            Assert.Equal(1, loCopia.Rows.Count)
            ' The copy is a new line with its own code, and it keeps the two packages of the
            ' source.
            Assert.NotEqual(lnLinha, CInt(loCopia.Rows(0)("CODIGO")))
            Assert.Equal(2, Linhas(CInt(loCopia.Rows(0)("CODIGO"))).Rows.Count)
            ' Copying leaves the source line with its two packages.
            Assert.Equal(2, Linhas(lnLinha).Rows.Count)
            f.Close()
        End Using
    End Sub

    ' J15: the whole line edited from the ribbon, the context menu and the grid (group mode): the line and its packages
    ' change (their descriptions stay black), a newly checked location gets its package. J16: one package from the
    ' context menu (single mode).
    <Fact>
    Public Sub J15_J16_AlteraLinhaEPacote()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(f, d)
            Dim lnLinha = AdicionaLinha(f, d, "Forro", 2)
            ' The first package in execution order is used as the selected bar for every step
            ' below.
            Dim lnPacote = CInt(Linhas(lnLinha).Rows(0)("CODIGO"))
            ' Clears the chart's selection and selects the bar of the given package. First throws
            ' if that bar is not under the line.
            Dim Seleciona = Sub(lnCodigo As Integer)
                                f.Gantt1.SelectedItems.Clear()
                                f.Gantt1.SelectedItems.Add(Barras(f.Gantt1, lnLinha).First(Function(t) CInt(t.Properties("CODIGO")) = lnCodigo))
                            End Sub
            Dim lcLido As String = "", lnLido As Decimal
            Seleciona(lnPacote)
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      lcLido = p.edtDescricao.Text
                                      p.edtDescricao.Text = "Forro de gesso"
                                      p.edtPeso.Value = 20
                                      ' The third location was unchecked when the line was added
                                      ' with two. Checking it here must add a third package and
                                      ' bar.
                                      p.lochkLocais.Nodes(2).Checked = True
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            f.RadButtonElement4.PerformClick()
            ' The form opened on the line's description, not on a package's, which shows the
            ' ribbon button edits the whole line.
            Assert.Equal("Forro", lcLido)
            Assert.Empty(d.Messages)
            Assert.Equal("Forro de gesso", Linha(lnLinha)("LINHADEPRODUCAO"))
            Assert.Equal(20D, CDec(Linha(lnLinha)("PESO_ORCAMENTO")))
            Assert.Equal(3, Linhas(lnLinha).Rows.Count)
            Assert.Equal(3, Barras(f.Gantt1, lnLinha).Count)

            Seleciona(lnPacote)
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      p.edtQtdEquipes.Value = 2
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            f.AlterarLinhaDeProduçãoToolStripMenuItem.PerformClick()
            Assert.Equal(2, CInt(Linha(lnLinha)("QTD_EQUIPES")))
            ' Every package row must have FONTCOLOR equal to black's ARGB after the group edit.
            Assert.All(Linhas(lnLinha).Rows.Cast(Of DataRow), Sub(r) Assert.Equal(Color.Black.ToArgb, CInt(r("FONTCOLOR"))))

            Seleciona(lnPacote)
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      p.edtPercentualRealizado.Value = 40
                                      p.edtDurcaoPacotes.Value = 8
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            f.ToolStripMenuItem1.PerformClick()
            ' The form takes 40 and the row stores 0.4, so the percentage is divided by 100 on
            ' save.
            Assert.Equal(0.4D, CDec(Linha(lnPacote)("PERCENTUAL_REALIZADO")))
            Assert.Equal(8.0, CDbl(Linha(lnPacote)("DURACAO_PACOTE")))
            ' An edit in single mode changes only the package; the line's description is
            ' untouched.
            Assert.Equal("Forro de gesso", Linha(lnLinha)("LINHADEPRODUCAO"))
            ' Reopened and saved unchanged, the package keeps its % done.
            Seleciona(lnPacote)
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      lnLido = p.edtPercentualRealizado.Value
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            f.ToolStripMenuItem1.PerformClick()
            ' On reopening, the stored 0.4 is shown as 40 again. Saving it unchanged must store
            ' 0.4 again and not 0.004.
            Assert.Equal(40D, lnLido)
            Assert.Equal(0.4D, CDec(Linha(lnPacote)("PERCENTUAL_REALIZADO")))
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J21: the grid shows the line with its planned/done values and its packages on expand; package cells edited (text,
    ' date, number) are saved; a package is changed (single mode, no bar selected: its start kept) and deleted, the line
    ' changed (group mode), a line added, each keeping the planned/done columns; print and refresh.
    <Fact>
    Public Sub J21_GradeDeLinhasDeProducao()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(f, d)
            Dim lnLinha = AdicionaLinha(f, d, "Piso", 2)
            Dim loPacotes = Linhas(lnLinha)
            f.RadButtonElement19.PerformClick()
            ' The grid window is reached through the global set by the ribbon button. DoEvents
            ' lets it finish loading before its controls are searched.
            Dim lp = ofrmLinhasDeProducao
            Application.DoEvents()
            Dim grid = DirectCast(Controle(lp, "radGridView1"), Telerik.WinControls.UI.RadGridView)
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(lnLinha, CInt(grid.Rows(0).Cells("CODIGO").Value))
            Assert.Equal(0.0, CDbl(grid.Rows(0).Cells("PERCENT_FISICO_REALIZADO_LP").Value))
            ' The inner tables are told apart by a column only the package table has:
            ' Data_Inicial.
            Dim tabelas = grid.Controls.OfType(Of DataGridView)().ToList()
            Dim tLinhas = tabelas.First(Function(t) Not t.Columns.Contains("Data_Inicial"))
            Dim tPacotes = tabelas.First(Function(t) t.Columns.Contains("Data_Inicial"))
            ' Moving to the line's row is what fills the package table, which the DoEvents lets
            ' happen before the count.
            VaiPara(tLinhas, 0)
            Application.DoEvents()
            Assert.Equal(2, tPacotes.RowCount)

            VaiPara(tPacotes, 0)
            tPacotes.Rows(0).Cells("LINHADEPRODUCAO").Value = "Piso - Torre"
            ' The date is read day first, so "05/04/2027" must be stored as 5 April 2027.
            tPacotes.Rows(0).Cells("Data_Inicial").Value = "05/04/2027"
            tPacotes.Rows(0).Cells("Duracao_Pacote").Value = "7"
            ' Each cell is saved as soon as it is assigned, because the row is read back with no
            ' end-edit or save step.
            Dim loPacote = Linha(CInt(loPacotes.Rows(0)("CODIGO")))
            Assert.Equal("Piso - Torre", loPacote("LINHADEPRODUCAO"))
            Assert.Equal(New Date(2027, 4, 5), CDate(loPacote("DATA_INICIAL")).Date)
            Assert.Equal(7.0, CDbl(loPacote("DURACAO_PACOTE")))
            Assert.Empty(d.Messages)

            ' The handler is registered before the tool button opens frmPacote.
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      p.edtDurcaoPacotes.Value = 9
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            VaiPara(tPacotes, 1)
            Botao(lp, "ToolStripButton2")
            Assert.Equal(9.0, CDbl(Linha(CInt(loPacotes.Rows(1)("CODIGO")))("DURACAO_PACOTE")))
            ' No bar is selected in the chart, and the package's start date must stay as it was
            ' before the edit.
            Assert.Equal(CDate(loPacotes.Rows(1)("DATA_INICIAL")), CDate(Linha(CInt(loPacotes.Rows(1)("CODIGO")))("DATA_INICIAL")))
            Assert.Equal(1, CInt(Linha(CInt(loPacotes.Rows(1)("CODIGO")))("SEQUENCIA_EQUIPE")))

            VaiPara(tPacotes, 1)
            ' Deleting the second package leaves one row and one bar for the line.
            Botao(lp, "ToolStripButton4")
            Assert.Equal(1, Linhas(lnLinha).Rows.Count)
            Assert.Equal(1, Barras(f.Gantt1, lnLinha).Count)

            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      p.edtDescricao.Text = "Piso cerâmico"
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            ' With the line row current, the same edit button opens the whole line (group mode)
            ' instead of a package.
            VaiPara(tLinhas, 0)
            Botao(lp, "ToolStripButton2")
            Assert.StartsWith("Piso cer", Linha(lnLinha)("LINHADEPRODUCAO"))
            ' The done-percentage cell must still hold a Double after the grid reloads.
            Assert.IsType(Of Double)(grid.Rows(0).Cells("PERCENT_FISICO_REALIZADO_LP").Value)

            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      PreenchePacote(p, "Rodape", 3)
                                      Dialogs.Clica(p.Button2)
                                  End Sub)
            Botao(lp, "ToolStripButton3")
            Assert.Equal(2, grid.Rows.Count)
            Assert.IsType(Of Double)(grid.Rows(0).Cells("PERCENT_FISICO_REALIZADO_LP").Value)

            Dim lnPaginas As Integer
            ' The preview opens as a plain Form. Its first control's child count is taken as the
            ' page count, and closing it lets the print click return.
            d.OnForm("Form", Sub(x)
                                 lnPaginas = x.Controls(0).Controls.Count
                                 x.Close()
                             End Sub)
            Botao(lp, "ToolStripButton7")
            Assert.Equal(1, lnPaginas)
            Botao(lp, "ToolStripButton5")
            ' Refresh keeps both lines, and the line table keeps its planned-percentage column.
            Assert.Equal(2, grid.Rows.Count)
            Assert.True(tLinhas.Columns.Contains("PERCENT_FISICO_PREVISTO_LP"))
            Assert.Empty(d.Messages)
            lp.Close()
            f.Close()
        End Using
    End Sub

    ' J17: on one package's labour tab a quantity typed for a trade (FUNCOESOBRA, written by the budget system) is saved
    ' and the open histogram refreshed; "Aplicar para todos" runs the cursor batch that copies it to the line's other
    ' package; the trade removed (confirmed) leaves the tab without it, where Excluir again, with no row, does nothing.
    <Fact>
    Public Sub J17_EstimativaDeMaoDeObra()
        Using d As New Dialogs(DialogResult.OK, DialogResult.Yes)
            Dim f = Inicia(d)
            NovaObra(f, d)
            Dim lnLinha = AdicionaLinha(f, d, "Gesso", 2)
            ' Eight hex characters from a new Guid make a trade code unique to each run, so the
            ' Where below finds only this trade.
            Dim lcFuncao = "F" & Guid.NewGuid().ToString("N").Substring(0, 8)
            api.api_soldelix_executequery("INSERT INTO FUNCOESOBRA (CODIGO, DESCRICAO) VALUES ('" & lcFuncao & "', 'Gesseiro')")
            ' This opens the histogram window whose data source is summed inside the handler.
            f.RadButtonElement24.PerformClick()
            Dim loBarra = Barras(f.Gantt1, lnLinha)(0)
            Dim lnOutro = Linhas(lnLinha).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CODIGO"))).First(Function(c) c <> CInt(loBarra.Properties("CODIGO")))
            ' Returns every quantity saved for this trade on a package. {3.0} means exactly one
            ' row holding 3, and an empty array means the trade is gone.
            Dim Qtd = Function(lnPacote As Integer) GetDataEquipePacote(CInt(gcEmpresa), gcCodObraSoldeLix, CInt(gcLBCODVersao), lnPacote).
                Rows.Cast(Of DataRow).Where(Function(r) r("CODIGO").ToString = lcFuncao).Select(Function(r) CDbl(r("QUANTIDADE"))).ToArray()
            f.Gantt1.SelectedItems.Add(loBarra)
            Dim lbMO As Boolean
            ' lnRestantes starts at -1, so a 0 proves the handler reached the count after the
            ' removal.
            Dim lnSalvo, lnOutroDepois, lnHisto As Double(), lnRestantes As Integer = -1
            d.OnForm("frmPacote", Sub(x)
                                      Dim p = DirectCast(x, frmPacote)
                                      p.BeginInvoke(Sub()
                                                        lbMO = p.tpEstimativaMO.Enabled
                                                        p.TabControl1.SelectedTab = p.tpEstimativaMO
                                                        ' Entering the tab runs its Enter handling, which
                                                        ' the test relies on to fill RadGridEquipe.
                                                        Entra(p.tpEstimativaMO)
                                                        Dim g = DirectCast(Controle(p, "RadGridEquipe"), Telerik.WinControls.UI.RadGridView)
                                                        Dim t = DirectCast(g.Controls(0), DataGridView)
                                                        Dim i = Enumerable.Range(0, g.Rows.Count).First(Function(k) g.Rows(k).Cells("CODIGO").Value.ToString = lcFuncao)
                                                        ' The current cell is set to the first visible cell,
                                                        ' because a DataGridView refuses an invisible cell
                                                        ' as current.
                                                        t.CurrentCell = t.Rows(i).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                                        g.Rows(i).Cells("QUANTIDADE").Value = 3.0
                                                        lnSalvo = Qtd(CInt(loBarra.Properties("CODIGO")))
                                                        ' The histogram's quantities are summed and wrapped
                                                        ' in an array, so a single value compares with
                                                        ' Assert.Equal as {3.0}.
                                                        lnHisto = {CType(ofrmGraficoHistoMO.RadChartView1.Series(0).DataSource, DataTable).Rows.Cast(Of DataRow).Sum(Function(r) CDbl(r("QUANTIDADE")))}
                                                        Dialogs.Clica(p.btnAplicarParaTodos)
                                                        lnOutroDepois = Qtd(lnOutro)
                                                        Dialogs.Clica(p.RadButton2)
                                                        lnRestantes = Enumerable.Range(0, g.Rows.Count).Count(Function(k) g.Rows(k).Cells("CODIGO").Value.ToString = lcFuncao)
                                                        ' A second RadButton2 with the trade already gone
                                                        ' must raise no message, which keeps the message
                                                        ' count at two.
                                                        Dialogs.Clica(p.RadButton2)
                                                        Dialogs.Clica(p.Button1)
                                                    End Sub)
                                  End Sub)
            f.ToolStripMenuItem1.PerformClick()
            Assert.True(lbMO)
            Assert.Equal({3.0}, lnSalvo)
            Assert.Equal({3.0}, lnHisto)
            Assert.Equal({3.0}, lnOutroDepois)
            Assert.Equal(0, lnRestantes)
            Assert.Empty(Qtd(lnOutro))
            Assert.Equal(2, d.Messages.Count)
            Assert.Equal("Processo Concluído", d.Messages(0))
            Assert.StartsWith("Você Realmente Deseja Remover a função selecionada", d.Messages(1))
            ofrmGraficoHistoMO.Close()
            f.Close()
        End Using
    End Sub

End Class
