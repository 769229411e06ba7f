Imports System.Reflection
Imports ElreLor
Imports ElreLor.Geral

' Jobs of the main window and its charts: each test starts the program, makes a site through the
' Obras screen and a version through frmLinhasDeBalanco, chooses them in the ribbon and works on the chart.
Public Class MainWindowTests

    Private _lcObra As String
    Private _lnVersao As Integer

    ' A user's mouse on the chart: lcEvento is OnMouseDown, OnMouseMove, OnMouseUp or OnMouseDoubleClick.
    Private Shared Sub Mouse(g As KS.Gantt.Gantt, lcEvento As String, b As MouseButtons, p As Point)
        GetType(Control).GetMethod(lcEvento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New MouseEventArgs(b, 1, p.X, p.Y, 0)})
    End Sub

    ' Where a bar is drawn on the chart.
    Private Shared Function Barra(g As KS.Gantt.Gantt, t As KS.Gantt.TaskItem) As RectangleF
        Return CType(g.GetType().GetMethod("BarraNaTela", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {t}), RectangleF)
    End Function

    Private Shared Function Centro(g As KS.Gantt.Gantt, t As KS.Gantt.TaskItem) As Point
        Dim r = Barra(g, t)
        Return New Point(CInt(r.X + r.Width / 2), CInt(r.Y + r.Height / 2))
    End Function

    ' Drags a bar by lnDias days and lnLinhas rows.
    Private Shared Sub Arrasta(g As KS.Gantt.Gantt, t As KS.Gantt.TaskItem, lnDias As Integer, lnLinhas As Integer)
        Dim p = Centro(g, t)
        Dim lnDia = Barra(g, t).Width / t.DurationDays
        Mouse(g, "OnMouseDown", MouseButtons.Left, p)
        Dim q As New Point(CInt(p.X + lnDias * lnDia), p.Y + lnLinhas * g.RowHeight)
        Mouse(g, "OnMouseMove", MouseButtons.Left, q)
        Mouse(g, "OnMouseUp", MouseButtons.Left, q)
    End Sub

    ' The buttons a control shows, at any depth.
    Private Shared Iterator Function Botoes(c As Control) As IEnumerable(Of Button)
        For Each x As Control In c.Controls
            If TypeOf x Is Button Then Yield DirectCast(x, Button)
            For Each b In Botoes(x)
                Yield b
            Next
        Next
    End Function

    Private Shared Function Tarefas(g As KS.Gantt.Gantt) As List(Of KS.Gantt.TaskItem)
        Return Enumerable.Range(0, g.Tasks.Count).Select(Function(i) g.Tasks(i)).ToList()
    End Function

    Private Shared Function Selecionados(g As KS.Gantt.Gantt) As List(Of KS.Gantt.TaskItem)
        Return Enumerable.Range(0, g.SelectedItems.Count).Select(Function(i) DirectCast(g.SelectedItems(i), KS.Gantt.TaskItem)).ToList()
    End Function

    Private Shared Function Pacote(g As KS.Gantt.Gantt, lnCodigo As Integer) As KS.Gantt.TaskItem
        Return LinhaDeBalanco.GetTaskFromProperty(g, "CODIGO", lnCodigo)
    End Function

    ' The package of production line lcLinha ("Linha 1" ...) on its first floor.
    Private Shared Function PrimeiroPacote(g As KS.Gantt.Gantt, lcLinha As String) As KS.Gantt.TaskItem
        Return Tarefas(g).Where(Function(t) t.Text.EndsWith(" - " & lcLinha)).OrderBy(Function(t) CInt(t.Properties("CODIGO"))).First()
    End Function

    ' Reopens the version: the user clears the version box and chooses the version again.
    Private Shared Sub Reabre(f As IxdaZo.frmPrincipal)
        f.cbxLinhasDeBalanco2.Text = ""
        f.cbxLinhasDeBalanco2.Text = "Versão 1"
    End Sub

    ' Start, login, a new site (Obras → Incluir, which comes with the tower "Torre" and its five floors), a second
    ' tower "Torre B" with two floors (as frmLocais adds them), a version (Criar LB, its code in _lnVersao); the
    ' site and the version are chosen in the ribbon. Before that, lnLinhas production lines ("Linha 1" ...) are
    ' made on the first tower's floors as frmPacote makes them, with lnEquipes crews, and "Linha B" on the second.
    Private Function AbreVersao(d As Dialogs, Optional lnLinhas As Integer = 1, Optional lbLinhaDeBase As Boolean = False, Optional lnEquipes As Integer = 1) As IxdaZo.frmPrincipal
        Dim f = Inicia(d)
        _lcObra = NovaObra(d, f)
        Dim lnTorre = CInt(GetDataLOCAIS(CInt(gcEmpresa), gcCodObraSoldeLix, -1, -1, 1, False, False).Rows(0)("UNIQUEIDLOCAL"))
        Dim lnTorreB = LinhaDeBalanco.InsertLocal(gcEmpresa, gcCodObraSoldeLix, "Torre B", 0, 1, 1, "", CInt(gcCodUsuario), Now, "")
        For i = 1 To 2
            LinhaDeBalanco.InsertLocal(gcEmpresa, gcCodObraSoldeLix, "Torre B Pav " & i, lnTorreB, 2, i, "", CInt(gcCodUsuario), Now, "")
        Next
        d.OnForm("frmLinhasDeBalanco", Sub(fl)
                                           Dim loLB = DirectCast(fl, frmLinhasDeBalanco)
                                           loLB.edtVersao.Text = "Versão 1"
                                           If lbLinhaDeBase Then loLB.chkLinhaDeBase.ToggleState = Telerik.WinControls.Enumerations.ToggleState.On
                                           Dialogs.Clica(loLB.btnSalvar)
                                           _lnVersao = loLB.CodVersao
                                       End Sub)
        f.RadButtonElement11.PerformClick()
        For Each lnGrupo In {lnTorre, lnTorreB}
            Dim lnPavimentos = GetDataLOCAIS(CInt(gcEmpresa), gcCodObraSoldeLix, -1, lnGrupo, 2, False, False).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).ToArray()
            For i = 1 To If(lnGrupo = lnTorre, lnLinhas, 1)
                LinhaDeBalanco.InsertLinhaDeProducao(CInt(gcEmpresa), gcCodObraSoldeLix, lnGrupo, _lnVersao, "-1", 0, 0, Date.Today.AddDays(7 * i).ToString("yyyy-MM-dd hh:mm:ss"),
                                                     1, 5, 0, 1, 0, lnEquipes, lnPavimentos, 0, If(lnGrupo = lnTorre, "Linha " & i, "Linha B"), 0, 0, 0, 0, "", Nothing, Nothing, Nothing, 0, 0, "EndStart")
            Next
        Next
        f.cbxLinhasDeBalanco2.Text = "Versão 1"
        Return f
    End Function

    ' J02: company → site → version: one page per location group, the first chart filled with its floors and
    ' packages, the budget totals in the status bar (in R$, as its users run it). The chart is seen (no MDI area over
    ' it), each description beside its bar; the first ribbon tab's buttons lie inside their groups, on the screen.
    <Fact>
    Public Sub J02_EmpresaObraVersao()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Assert.Equal(_lnVersao.ToString, gcLBCODVersao)
            Assert.Equal("Torre", f.pageviewLBs.Pages(0).Text)
            Assert.Equal("Torre B", f.pageviewLBs.Pages(1).Text)
            Assert.False(f.pageviewLBs.Pages(2).Enabled)
            Assert.Equal(5, f.lstviewSecoes.Items.Count)
            Assert.Equal(5, f.Gantt1.Tasks.Count)
            Assert.Equal(0, f.Gantt2.Tasks.Count)
            Assert.StartsWith("Orçamento : R$", f.ToolStripStatusValorOrcado.Text)
            Assert.Contains("Total DD : R$", f.ToolStripStatusValorOrcado.Text)
            Assert.DoesNotContain(f.Controls.OfType(Of MdiClient), Function(m) m.Visible)
            Using b As New Bitmap(f.Gantt1.Width, f.Gantt1.Height), g = Graphics.FromImage(b)
                f.Gantt1.DrawGraphics(g)
                Dim t = f.Gantt1.Tasks(0), r = Barra(f.Gantt1, t), x = CInt(r.Right + g.MeasureString(t.Text, f.Gantt1.Font).Width)
                Assert.Contains(Enumerable.Range(x - 12, 8), Function(i) Enumerable.Range(CInt(r.Top), CInt(r.Height)).Any(Function(y) b.GetPixel(i, y).GetBrightness < 0.5))
            End Using
            Dim loPagina = f.RadRibbonBar1.Controls.OfType(Of TabControl).Single.TabPages(0)
            Dim loTela = loPagina.RectangleToScreen(loPagina.ClientRectangle)
            Assert.All(Botoes(loPagina), Sub(b) Assert.True(b.Parent.ClientRectangle.Contains(b.Bounds) AndAlso loTela.Contains(b.RectangleToScreen(b.ClientRectangle)), b.Text))
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J03: another page opens its group's chart and the section list follows; back on the first page the list is
    ' the first group's again. A double-click on the second chart edits (and saves) once.
    <Fact>
    Public Sub J03_TrocaDePagina()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            f.pageviewLBs.SelectedPage = f.pageviewLBs.Pages(1)
            Assert.Equal(2, f.Gantt2.Tasks.Count)
            Assert.Equal(2, f.lstviewSecoes.Items.Count)
            Assert.Equal("Torre B Pav 1", f.lstviewSecoes.Items(0).Text)
            Dim loEditados As Integer
            d.OnForm("Form", Sub(fe)
                                 loEditados += 1
                                 fe.DialogResult = DialogResult.OK
                             End Sub)
            Mouse(f.Gantt2, "OnMouseDoubleClick", MouseButtons.Left, Centro(f.Gantt2, f.Gantt2.Tasks(0)))
            Assert.Equal(1, loEditados)
            Assert.Empty(d.Messages)
            f.pageviewLBs.SelectedPage = f.pageviewLBs.Pages(0)
            Assert.Equal(5, f.lstviewSecoes.Items.Count)
            Assert.Equal(5, f.Gantt1.Tasks.Count)
            f.Close()
        End Using
    End Sub

    ' J04: zoom in and out change the day width of the bars; fit brings every bar into view; center goes on.
    <Fact>
    Public Sub J04_ZoomCentroAjuste()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Dim t = f.Gantt1.Tasks(0)
            Dim lnLargura = Barra(f.Gantt1, t).Width
            f.RadButtonElement13.PerformClick()
            Assert.True(Barra(f.Gantt1, t).Width > lnLargura)
            f.RadButtonElement14.PerformClick()
            f.RadButtonElement14.PerformClick()
            Assert.True(Barra(f.Gantt1, t).Width < lnLargura)
            f.RadButtonElement15.PerformClick()
            f.RadButtonElement16.PerformClick()
            For Each loTarefa In Tarefas(f.Gantt1)
                Dim r = Barra(f.Gantt1, loTarefa)
                Assert.InRange(r.X, 0, f.Gantt1.ClientSize.Width)
                Assert.InRange(r.Right, 0, f.Gantt1.ClientSize.Width)
            Next
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J05: undo puts a dragged bar back, redo moves it again.
    <Fact>
    Public Sub J05_DesfazerRefazer()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Dim t = PrimeiroPacote(f.Gantt1, "Linha 1")
            Dim ldInicio = t.StartDate
            Arrasta(f.Gantt1, t, 3, 0)
            Assert.Equal(ldInicio.AddDays(3), t.StartDate)
            f.RadButtonElement9.PerformClick()
            Assert.Equal(ldInicio, t.StartDate)
            f.RadButtonElement10.PerformClick()
            Assert.Equal(ldInicio.AddDays(3), t.StartDate)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J06: a bar dragged below its floor block goes back to the block's last row; hover shows the package in the
    ' status bar; a double-click edit is saved at once; a dependency drawn and removed is saved at once.
    <Fact>
    Public Sub J06_EdicaoNoGrafico()
        Using d As New Dialogs()
            Dim f = AbreVersao(d, 2)
            Dim g = f.Gantt1
            Dim t = PrimeiroPacote(g, "Linha 1")
            Arrasta(g, t, 0, 40)
            Assert.Equal(CInt(t.Properties("MAXROWINDEX")), t.RowIndex)

            Mouse(g, "OnMouseMove", MouseButtons.None, Centro(g, t))
            Assert.Equal(t.Text, DirectCast(Ctl(f, "toolStripStatusLabelTaskName"), ToolStripStatusLabel).Text)

            Dim lnCodigo = CInt(t.Properties("CODIGO"))
            Dim ldNovo = t.StartDate.Date.AddDays(14)
            d.OnForm("Form", Sub(fe)
                                 Dim laDatas = fe.Controls.OfType(Of DateTimePicker).ToList()
                                 Dim lnDias = (laDatas(1).Value - laDatas(0).Value).TotalDays
                                 laDatas(0).Value = ldNovo
                                 laDatas(1).Value = ldNovo.AddDays(lnDias)
                                 fe.DialogResult = DialogResult.OK
                             End Sub)
            Mouse(g, "OnMouseDoubleClick", MouseButtons.Left, Centro(g, t))
            Reabre(f)
            Assert.Equal(ldNovo, Pacote(g, lnCodigo).StartDate.Date)

            ' Shift-drag from a package of line 1 to one of line 2 links them; again, unlinks them.
            Dim loPred = PrimeiroPacote(g, "Linha 1")
            Dim loAlvo = PrimeiroPacote(g, "Linha 2")
            Dim lnAlvo = CInt(loAlvo.Properties("CODIGO"))
            Dim lnAntes = loAlvo.Dependencies.Count
            Dim loLiga = g.GetType().GetMethod("LigarOuDesligar", BindingFlags.NonPublic Or BindingFlags.Instance)
            loLiga.Invoke(g, {loPred, loAlvo})
            Reabre(f)
            Assert.Equal(lnAntes + 1, Pacote(g, lnAlvo).Dependencies.Count)
            loLiga.Invoke(g, {PrimeiroPacote(g, "Linha 1"), Pacote(g, lnAlvo)})
            Reabre(f)
            Assert.Equal(lnAntes, Pacote(g, lnAlvo).Dependencies.Count)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J06: Delete asks first; No keeps the package, Yes deletes it, and it stays gone after reopening. Yes on a floor
    ' row deletes nothing (no line, and the row stays).
    <Fact>
    Public Sub J06_TeclaDeleteComPergunta()
        Using d As New Dialogs(DialogResult.No, DialogResult.Yes, DialogResult.Yes)
            Dim f = AbreVersao(d)
            Dim g = f.Gantt1
            Dim t = PrimeiroPacote(g, "Linha 1")
            Dim lnCodigo = CInt(t.Properties("CODIGO"))
            g.SelectedItems.Clear()
            g.SelectedItems.Add(t)
            Dim loTecla = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
            loTecla.Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.NotNull(Pacote(g, lnCodigo))
            loTecla.Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.Null(Pacote(g, lnCodigo))
            Dim lnGrupos = g.Groups.Count
            g.SelectedItems.Clear()
            g.SelectedItems.Add(g.Groups(0))
            loTecla.Invoke(g, {New KeyEventArgs(Keys.Delete)})
            Assert.Equal(lnGrupos, g.Groups.Count)
            Reabre(f)
            Assert.Null(Pacote(g, lnCodigo))
            Assert.Equal(4, g.Tasks.Count)
            Assert.Equal(Enumerable.Repeat("Você Realmente Deseja Remover o item Selecionado ?", 3), d.Messages)
            f.Close()
        End Using
    End Sub

    ' J07: a package dragged and saved (quick-access Salvar) reopens at its new dates.
    <Fact>
    Public Sub J07_SalvarDatas()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Dim t = PrimeiroPacote(f.Gantt1, "Linha 1")
            Dim lnCodigo = CInt(t.Properties("CODIGO"))
            Dim ldInicio = t.StartDate
            Arrasta(f.Gantt1, t, 5, 0)
            f.RadButtonElement8.PerformClick()
            Reabre(f)
            Assert.Equal(ldInicio.AddDays(5), Pacote(f.Gantt1, lnCodigo).StartDate)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J08: print preview and page setup stop at TestaSelecaoLB before a site is chosen; once a version is open, page
    ' setup (here without a printer: the orientation) turns the page and the preview shows the chart on it.
    <Fact>
    Public Sub J08_VisualizarImpressaoEConfigurarPagina()
        Using d As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            Dim f = Inicia(d)
            f.RadMenuItem1.PerformClick()
            f.RadMenuItem2.PerformClick()
            f.Close()
            f = AbreVersao(d)
            f.RadMenuItem2.PerformClick()
            Dim loPagina As Image = Nothing
            d.OnForm("Form", Sub(x)
                                 loPagina = CType(x.Controls.OfType(Of PictureBox).Single().Image.Clone(), Image)
                                 x.Close()
                             End Sub)
            f.RadMenuItem1.PerformClick()
            Assert.True(loPagina.Width > loPagina.Height)
            Assert.NotEqual(Color.White.ToArgb(), CType(loPagina, Bitmap).GetPixel(65, 65).ToArgb())
            Assert.Equal({"Selecione uma Obra", "Selecione uma Obra", "Landscape orientation? (No: portrait)"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J09: Sair closes the program, and the close saves the dragged dates.
    <Fact>
    Public Sub J09_SairSalva()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Dim t = PrimeiroPacote(f.Gantt1, "Linha 1")
            Dim lnCodigo = CInt(t.Properties("CODIGO"))
            Dim ldInicio = t.StartDate
            Arrasta(f.Gantt1, t, 4, 0)
            f.RadMenuItem4.PerformClick()
            Assert.True(f.IsDisposed OrElse Not f.Visible)
            Dim f2 = Inicia(d)
            EscolheObra(f2, _lcObra)
            f2.cbxLinhasDeBalanco2.Text = "Versão 1"
            Assert.Equal(ldInicio.AddDays(4), Pacote(f2.Gantt1, lnCodigo).StartDate)
            Assert.Empty(d.Messages)
            f2.Close()
        End Using
    End Sub

    ' J12: deleting the current version asks first (No keeps it); Yes deletes it and the version list is empty.
    <Fact>
    Public Sub J12_ExcluirVersao()
        Using d As New Dialogs(DialogResult.No, DialogResult.Yes)
            Dim f = AbreVersao(d)
            f.RadButtonElement17.PerformClick()
            Assert.Equal(1, f.cbxLinhasDeBalanco2.Items.Count)
            f.RadButtonElement17.PerformClick()
            Assert.Equal(0, f.cbxLinhasDeBalanco2.Items.Count)
            Assert.Equal(0, LinhaDeBalanco.GetDataLINHASDEBALANCO(CInt(gcEmpresa), gcCodObraSoldeLix, _lnVersao).Rows.Count)
            Assert.Equal({"Você Realmente excluir a Linha de Balanço Selecionada ?", "Você Realmente excluir a Linha de Balanço Selecionada ?"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' The rights of the user who logs in (USUARIOS): admin, whose site has a baseline version, reaches the guarded
    ' jobs (their own tests); a second user added as the README shows, linked to the company and so to the new site,
    ' gets the refusal of each: deleting (J12) and configuring (J11) the baseline, crews (J39), Medição OS (J37),
    ' Folha de Produção (J38), Tabelas de Preços (J41).
    <Fact>
    Public Sub Permissoes_UsuarioSemDireitos()
        api.api_pcp_executequery("INSERT INTO USUARIOS (USUARIO, NOME, LOGIN, SENHA) VALUES (2, 'Maria', 'maria', 'segredo') " &
                                 "INSERT INTO EMPRESASUSUARIO (EMPRESA, USUARIO) VALUES (1, 2)")
        Using d As New Dialogs()
            AbreVersao(d, lbLinhaDeBase:=True).Close()
            Assert.True(loSiLBPropriedades.AlteraLinhaDeBase And loSiLBPropriedades.Executa_Medicao_OS And loSiLBPropriedades.Executa_FolhaDePagamento And loSiLBPropriedades.AlteraTabelaDePrecoServicos)
            Dim f = Inicia(d, "maria", "segredo")
            EscolheObra(f, _lcObra)
            f.cbxLinhasDeBalanco2.Text = "Versão 1"
            Assert.True(loSiLBPropriedades.LinhaDeBaseSelecionda)
            For Each b In {f.RadButtonElement17, f.RadButtonElement18, f.RadButtonElement29, f.RadButtonElement36, f.RadButtonElement38, f.RadButtonElement37}
                b.PerformClick()
            Next
            Assert.Equal(1, f.cbxLinhasDeBalanco2.Items.Count)
            Assert.Equal({"Você não tem permissão para efetuar esta operação.", "Você não tem permissão para essa operação",
                          "Este usuário não possui permissao para alterar a Linha de Balanço Base",
                          "Este usuário não possui permissao para acessar a Medição de Ordens de Serviço",
                          "Este usuário não possui permissao para acessar a Folha de Produção",
                          "Você não tem permissão para acessar a tabela de preços"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J18: deleting a production line from the context menu asks, removes its bars, and it is gone after reopening.
    <Fact>
    Public Sub J18_ExcluirLinhaDeProducao()
        Using d As New Dialogs(DialogResult.Yes)
            Dim f = AbreVersao(d, 2)
            Dim g = f.Gantt1
            g.SelectedItems.Add(PrimeiroPacote(g, "Linha 1"))
            f.ExcluirToolStripMenuItem.PerformClick()
            Assert.Equal(5, g.Tasks.Count)
            Reabre(f)
            Assert.Equal(5, g.Tasks.Count)
            Assert.All(Tarefas(g), Sub(t) Assert.EndsWith(" - Linha 2", t.Text))
            Assert.Equal({"Você Realmente Deseja Remover a Linha de Produção Selecionada ?"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J19: deleting a package from the context menu asks and deletes only that package.
    <Fact>
    Public Sub J19_ExcluirPacote()
        Using d As New Dialogs(DialogResult.Yes)
            Dim f = AbreVersao(d)
            Dim g = f.Gantt1
            Dim lnCodigo = CInt(PrimeiroPacote(g, "Linha 1").Properties("CODIGO"))
            g.SelectedItems.Add(Pacote(g, lnCodigo))
            f.ToolStripMenuItem2.PerformClick()
            Reabre(f)
            Assert.Null(Pacote(g, lnCodigo))
            Assert.Equal(4, g.Tasks.Count)
            Assert.Equal({"Você Realmente Deseja Remover o Pacote Selecionado ?"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J20: select line picks every package of the line, select crew (2 crews on 5 floors) the 3 of the package's crew;
    ' ASAP off (for the crew) and on (for the line) are saved for the selection, and the crews stay.
    <Fact>
    Public Sub J20_SelecaoEASAP()
        Using d As New Dialogs(DialogResult.Yes, DialogResult.OK, DialogResult.Yes, DialogResult.OK)
            Dim f = AbreVersao(d, 2, lnEquipes:=2)
            Dim g = f.Gantt1
            g.SelectedItems.Add(PrimeiroPacote(g, "Linha 1"))
            f.ToolStripMenuItem3.PerformClick()
            Assert.Equal(5, g.SelectedItems.Count)
            Assert.All(Selecionados(g), Sub(t) Assert.EndsWith(" - Linha 1", t.Text))
            g.SelectedItems.Clear()
            g.SelectedItems.Add(PrimeiroPacote(g, "Linha 2"))
            f.SelecionarEquipeToolStripMenuItem.PerformClick()
            Assert.Equal(3, g.SelectedItems.Count)
            Dim laCodigos = Selecionados(g).Select(Function(t) CInt(t.Properties("CODIGO"))).ToList()
            f.ASAPFalseToolStripMenuItem.PerformClick()
            Reabre(f)
            Assert.All(laCodigos, Sub(c As Integer) Assert.False(Pacote(g, c).ASAP))
            g.SelectedItems.Add(Pacote(g, laCodigos(0)))
            f.ToolStripMenuItem3.PerformClick()
            f.ASAPToolStripMenuItem.PerformClick()
            Reabre(f)
            Assert.All(laCodigos, Sub(c As Integer) Assert.True(Pacote(g, c).ASAP))
            g.SelectedItems.Add(Pacote(g, laCodigos(0)))
            f.SelecionarEquipeToolStripMenuItem.PerformClick()
            Assert.Equal(laCodigos, Selecionados(g).Select(Function(t) CInt(t.Properties("CODIGO"))))
            Assert.Equal({"Alterar a propiedade de todos os pacotes selecionados?", "Alteração Finalizada com Sucesso",
                          "Alterar a propiedade de todos os pacotes selecionados?", "Alteração Finalizada com Sucesso"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' J20: lines per floor: a number is saved and redraws the chart; empty or non-numeric input changes nothing.
    <Fact>
    Public Sub J20_LinhasPorPavimento()
        Using d As New Dialogs()
            Dim f = AbreVersao(d)
            Dim g = f.Gantt1
            Dim lnAntes = g.QtdLinhasPorSecao
            For Each lcValor In {"", "abc", "3"}
                ' Under Mono the InputBox is a plain Form with a text box and an OK button.
                d.OnForm("Form", Sub(fi)
                                     Dim laControles = fi.Controls.Cast(Of Control).ToList()
                                     laControles.OfType(Of TextBox).First().Text = lcValor
                                     Dialogs.Clica(laControles.OfType(Of Button).First(Function(b) b.Text = "OK"))
                                 End Sub)
                f.AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem.PerformClick()
                Assert.Equal(If(lcValor = "3", 3, lnAntes), g.QtdLinhasPorSecao)
            Next
            Assert.Equal(3, CInt(LinhaDeBalanco.GetQtdLinhasLocal(gcCodObraSoldeLix, CInt(g.CodigoGrupoLB))))
            Assert.Equal(5 * 3, g.Groups.Count)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' TestaSelecaoLB: each command first asks for what is missing, one message at a time, in order.
    <Fact>
    Public Sub TestaSelecaoLB_MensagensEmOrdem()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            f.RadButtonElement13.PerformClick()
            ' With nothing chosen (as the login leaves it), only the first check speaks.
            Geral.SetConfig()
            f.RadButtonElement13.PerformClick()
            f.Close()
            f = AbreVersao(d)
            f.cbxObras.Text = ""
            EscolheObra(f, _lcObra)
            f.RadButtonElement13.PerformClick()
            f.cbxLinhasDeBalanco2.Text = "Versão 1"
            f.cbxLinhasDeBalanco2.Text = ""
            f.RadButtonElement13.PerformClick()
            Assert.Equal({"Selecione uma Obra", "Selecione uma Empresa", "Selecione uma Linha de Balanço", "Selecione um Grupo de Linha de Balanço"}, d.Messages)
            f.Close()
        End Using
    End Sub

End Class
