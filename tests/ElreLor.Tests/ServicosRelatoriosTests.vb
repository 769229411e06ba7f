Imports System.Reflection
Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco

' J22-J29, J31: services of a package, service orders, charts, reports, the LB in Excel and the update scripts.
Public Class ServicosRelatoriosTests

    ' The program started, a new work site (frmObra), a new version ("Criar LB") and, unless lbSemPacote, one
    ' production line on the tower's floors (InsertLinhaDeProducao, as frmPacote adds it) shown on the chart.
    Private Shared Function Cenario(d As Dialogs, Optional lbSemPacote As Boolean = False) As IxdaZo.frmPrincipal
        Dim f = Inicia(d)
        Dim lcNome As String = "Obra " & GenerateRandomString(8)
        Dim loObra As New frmObra With {.pcModo = "Incluir", .CodEmpresa = 1}
        loObra.Show()
        loObra.edtDescricao.Text = lcNome
        Dialogs.Clica(loObra.btnForm)
        f.cbxEmpresas.SelectedIndex = -1
        f.cbxEmpresas.SelectedIndex = 0
        EscolheObra(f, lcNome)
        d.OnForm("frmLinhasDeBalanco", Sub(lb)
                                            Dim loLB = DirectCast(lb, frmLinhasDeBalanco)
                                            loLB.edtVersao.Text = "V1"
                                            loLB.dtpInicioGrafico.Value = #3/2/2026#
                                            Dialogs.Clica(loLB.btnSalvar)
                                        End Sub)
        f.RadButtonElement11.PerformClick()
        f.cbxLinhasDeBalanco2.SelectedIndex = 0
        If lbSemPacote Then Return f
        Dim laLocais = GetDataLOCAIS(gcEmpresa, gcCodObraSoldeLix, -1, CInt(f.Gantt1.CodigoGrupoLB), -1, False, False).
            Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).Take(2).ToArray()
        InsertLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, f.Gantt1.CodigoGrupoLB, gcLBCODVersao, "-1", 1000, 0, #3/2/2026#, 1, 10, 0, 1, 1, 1,
                              laLocais, 0, "Alvenaria", 0, 0, 0, 0, "", Nothing, Nothing, Nothing, 0, 0, "")
        AbrirLinhaDeBalanco(f.Gantt1, f.Gantt1.CodigoGrupoLB, f.lstviewSecoes)
        Return f
    End Function

    ' The first package (not group) on the chart, selected.
    Friend Shared Function SelecionaPacote(f As IxdaZo.frmPrincipal) As KS.Gantt.TaskItem
        Dim t = Enumerable.Range(0, f.Gantt1.Tasks.Count).Select(Function(i) f.Gantt1.Tasks(i)).First(Function(x) CInt(x.Properties("LOCAL")) <> CInt(f.Gantt1.CodigoGrupoLB))
        f.Gantt1.SelectedItems.Clear()
        f.Gantt1.SelectedItems.Add(t)
        Return t
    End Function

    ' FrmServicos from the ribbon on the chart's selected package, with the package's location clicked in its tree.
    Private Shared Function AbreServicos(f As IxdaZo.frmPrincipal) As FrmServicos
        f.RadButtonElement25.PerformClick()
        Dim s = ofrmServicos
        s.trvLocais.SelectedNode = s.trvLocais.Nodes(0)
        Dialogs.Clica(s.trvLocais)
        Return s
    End Function

    ' J22: FrmServicos from the ribbon on a package whose location has the budget services S1 and S2 (rows of the
    ' budget system): "Exibir Orçamento" lists them; S1 added with "Adicionar", S2 with a double-click, S2 removed with
    ' "Excluir"; on close the package's budget value is S1's; reopened it lists S1; "Adic. Não Orçado" lists the
    ' site's budget services.
    <Fact>
    Public Sub J22_ServicosDoPacote()
        Using d As New Dialogs()
            Dim f = Cenario(d)
            Dim t = SelecionaPacote(f)
            Dim lcInsumo = "I" & GenerateRandomString(8)
            Orcamento(gcCodObraSoldeLix, 1, "S1", lcInsumo, CInt(t.Properties("LOCAL")), 10, 500)
            Orcamento(gcCodObraSoldeLix, 2, "S2", lcInsumo & "B", CInt(t.Properties("LOCAL")), 4, 80)
            Dim s = AbreServicos(f)
            Dim lnLocal As Integer = s.trvLocais.Nodes(0).Tag
            Assert.Equal(CInt(t.Properties("LOCAL")), lnLocal)
            Dim loGrid As Telerik.WinControls.UI.RadGridView = Ctl(s, "RadGridServicosPacote")
            Dim loOrcamento As Telerik.WinControls.UI.RadGridView = Ctl(s, "radGridView_Orcamento")
            Assert.Equal(0, loGrid.Rows.Count)
            CType(Ctl(s, "ToolStripButton5"), ToolStripButton).PerformClick()
            Assert.True(s.pnlServicos.Visible)
            Assert.Equal({"S1", "S2"}, Coluna(loOrcamento, "SERVICO"))
            Escolhe(loOrcamento, "SERVICO", "S1")
            CType(Ctl(s, "ToolStripButton3"), ToolStripButton).PerformClick()
            Assert.Equal({"S1"}, Coluna(loGrid, "SERVICO"))
            Assert.Equal({"S2"}, Coluna(loOrcamento, "SERVICO"))
            Escolhe(loOrcamento, "SERVICO", "S2")
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(loOrcamento, {EventArgs.Empty})
            Assert.Equal({"S1", "S2"}, Coluna(loGrid, "SERVICO"))
            Escolhe(loGrid, "SERVICO", "S2")
            CType(Ctl(s, "ToolStripButton6"), ToolStripButton).PerformClick()
            Assert.Equal({"S1"}, Coluna(loGrid, "SERVICO"))
            s.Close()
            Dim loPacote = GetDataLinhasDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, t.Properties("CODIGO"), -1, -1, -1, "").Rows(0)
            Assert.Equal(500D, CDec(loPacote("VALORPREVISTO")))

            s = AbreServicos(f)
            Assert.Equal({"S1"}, Coluna(Ctl(s, "RadGridServicosPacote"), "SERVICO"))
            CType(Ctl(s, "ToolStripButton8"), ToolStripButton).PerformClick()
            Assert.Equal({"S1", "S2"}, Coluna(Ctl(ofrmServicosOrcamento, "GridServicos"), "SERVICO").OrderBy(Function(x) x))
            ofrmServicosOrcamento.Close()
            s.Close()
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' The user's click on a cell of the row of a grid whose column holds that value.
    Private Shared Sub ClicaLinha(g As Telerik.WinControls.UI.RadGridView, lcColuna As String, lcValor As String)
        Escolhe(g, lcColuna, lcValor)
        Dim t = DirectCast(g.Controls(0), DataGridView)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {New DataGridViewCellEventArgs(t.CurrentCell.ColumnIndex, t.CurrentCell.RowIndex)})
    End Sub

    ' J23: from FrmServicos' "OS" on a package with the budget services S1 and S2: "Adicionar OS" (both ticked in
    ' FrmSelecionaServicos, crew T1 in FrmSelecionaTurma2) lists OS 1; clicked, it shows its services, each with its
    ' input as composition; "Trocar Grupo Insumo" puts S1's input in another group (groups of the budget system);
    ' "Excluir" removes the OS.
    <Fact>
    Public Sub J23_OrdensDeServicoIntencao()
        Using d As New Dialogs()
            Dim f = Cenario(d)
            Dim t = SelecionaPacote(f)
            Dim lnLocal = CInt(t.Properties("LOCAL"))
            Dim lcInsumo = "I" & GenerateRandomString(8)
            Orcamento(gcCodObraSoldeLix, 1, "S1", lcInsumo, lnLocal, 10, 500)
            Orcamento(gcCodObraSoldeLix, 2, "S2", lcInsumo & "B", lnLocal, 4, 80)
            Dim lnGrupo = 100000 + New Random().Next(800000)
            api.api_soldelix_executequery("INSERT INTO AENGAGRUPDEINSUMOS (AGRUPAMENTOINSUMOS, UNIQUEIDGRPINSUMOS, UNIQUEIDTPAGRUP) VALUES ('Grupo " & lnGrupo & "', " & lnGrupo & ", 1)")
            InsertTurma(gcCodObraSoldeLix, "T1", "Pedreiros", 0, "", "S")
            Dim s = AbreServicos(f)
            Dim loOrcamento As Telerik.WinControls.UI.RadGridView = Ctl(s, "radGridView_Orcamento")
            CType(Ctl(s, "ToolStripButton5"), ToolStripButton).PerformClick()
            For Each lcServico In {"S1", "S2"}
                Escolhe(loOrcamento, "SERVICO", lcServico)
                CType(Ctl(s, "ToolStripButton3"), ToolStripButton).PerformClick()
            Next
            Escolhe(Ctl(s, "RadGridServicosPacote"), "SERVICO", "S1")
            CType(Ctl(s, "ToolStripButton2"), ToolStripButton).PerformClick()
            Dim o = ofrmOSIF
            Dim loOS As Telerik.WinControls.UI.RadGridView = Ctl(o, "grdOS")
            Dim loServicos As Telerik.WinControls.UI.RadGridView = Ctl(o, "grdServicos")
            Assert.Equal(0, loOS.Rows.Count)

            d.OnForm("FrmSelecionaServicos", Sub(x)
                                                 Dim g As Telerik.WinControls.UI.RadGridView = Ctl(x, "RadGridServicosPacote")
                                                 For i = 0 To g.Rows.Count - 1
                                                     g.Rows(i).Cells("Seleciona").Value = True
                                                 Next
                                                 CType(Ctl(x, "ToolStripButton4"), ToolStripButton).PerformClick()
                                             End Sub)
            d.OnForm("FrmSelecionaTurma2", Sub(x)
                                               Escolhe(Ctl(x, "GridSelect"), "TURMA", "T1")
                                               CType(Ctl(x, "ToolStripButton4"), ToolStripButton).PerformClick()
                                           End Sub)
            CType(Ctl(o, "ToolStripButton8"), ToolStripButton).PerformClick()
            Assert.Equal({"1"}, Coluna(loOS, "CODIGO"))
            ClicaLinha(loOS, "CODIGO", "1")
            Assert.Equal({"S1", "S2"}, Coluna(loServicos, "SERVICO").OrderBy(Function(x) x))
            Assert.Equal({"T1", "T1"}, Coluna(loServicos, "TURMA"))
            Dim loComposicao = loServicos.Rows(Array.IndexOf(Coluna(loServicos, "SERVICO"), "S1")).ChildRows
            Assert.Equal(lcInsumo, loComposicao(0).Cells("INSUMO").Value.ToString.Trim)

            Assert.True(o.chkTrocaGrupo.Enabled)
            Dialogs.Clica(o.chkTrocaGrupo)
            Assert.True(o.RadButton1.Enabled)
            o.cbxGrupos.SelectedIndex = Enumerable.Range(0, o.cbxGrupos.Items.Count).First(Function(k) CStr(o.cbxGrupos.Items(k).Value) = CStr(lnGrupo))
            Escolhe(loServicos, "SERVICO", "S1")
            Dialogs.Clica(o.RadButton1)
            Assert.Equal("Grupo " & lnGrupo, GetDataComposicaoServicoLocal(1, gcCodObraSoldeLix, "S1", lnLocal).Rows(0)("GRUPO").ToString)

            Escolhe(loOS, "CODIGO", "1")
            CType(Ctl(o, "ToolStripButton6"), ToolStripButton).PerformClick()
            Assert.Equal(0, loOS.Rows.Count)
            Assert.Equal(0, GetDataCodigosOSI(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, t.Properties("CODIGO"), lnLocal).Rows.Count)
            CType(Ctl(o, "ToolStripButton1"), ToolStripButton).PerformClick()
            s.Close()
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J24: the physical-financial chart of the tab shows the months of the packages' dates; an empty tab only gets
    ' its message.
    <Fact>
    Public Sub J24_GraficoFisicoFinanceiro()
        Using d As New Dialogs()
            Dim f = Cenario(d, True)
            f.RadButtonElement20.PerformClick()
            Assert.Equal({"Não nenhuma pacote no local selecionado."}, d.Messages)
            Assert.Null(ofrmGraficoFF)
            f.Close()
            d.Messages.Clear()
            f = Cenario(d)
            f.RadButtonElement20.PerformClick()
            Dim loDt As DataTable = ofrmGraficoFF.RadChartView1.Series(0).DataSource
            Dim laMeses = loDt.Rows.Cast(Of DataRow).Select(Function(r) CDate(r("PERIODO")).ToString("yyyy-MM")).ToList()
            Assert.Contains("2026-03", laMeses)
            Assert.True(loDt.Rows.Cast(Of DataRow).Sum(Function(r) CDbl(r("FF_PREVISTO_MES"))) > 99)
            ofrmGraficoFF.Close()
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J25: the labour histogram of the tab: the chart per month and the grid with one column per month.
    <Fact>
    Public Sub J25_HistogramaMaoDeObra()
        Using d As New Dialogs()
            Dim f = Cenario(d)
            Dim t = SelecionaPacote(f)
            Assert.True(UpdateEstimativaMO(gcEmpresa, gcCodObraSoldeLix, t.Properties("CODIGO"), gcLBCODVersao, gcCodUsuario, "PEDREIRO", 3, ""))
            f.RadButtonElement24.PerformClick()
            Dim h = ofrmGraficoHistoMO
            Dim loDt As DataTable = h.RadChartView1.Series(0).DataSource
            Assert.Equal(3.0, loDt.Rows.Cast(Of DataRow).Where(Function(r) CDate(r("PERIODO")).ToString("yyyy-MM") = "2026-03").Sum(Function(r) CDbl(r("QUANTIDADE"))))
            Dim loGrid As DataTable = h.grdMO.DataSource
            Assert.Equal(1, loGrid.Rows.Count)
            Assert.Contains(loGrid.Columns.Cast(Of DataColumn), Function(c) c.ColumnName.Contains("2026"))
            h.Close()
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' The texts of the report preview window FastReport's Show opens.
    Private Shared Function TextoDoPreview(p As Form) As String
        Const lnFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim pv = p.Controls.OfType(Of FastReport.Preview.PreviewControl).First()
        Dim loTexto As New System.Text.StringBuilder
        For Each pg In CType(GetType(FastReport.Preview.PreviewControl).GetField("_pages", lnFlags).GetValue(pv), IEnumerable)
            For Each it In CType(pg.GetType().GetField("Items").GetValue(pg), IEnumerable)
                loTexto.AppendLine(it.GetType().GetField("Text").GetValue(it))
            Next
        Next
        p.Close()
        Return loTexto.ToString
    End Function

    ' J26, J27: the Relatórios menu's two reports show the production line of the version in a preview that fills the
    ' screen's working area and shows the whole page (J27 also when its bars are moved past the chart's visible range,
    ' four months ahead); without packages they say "Dados não econtrados".
    <Fact>
    Public Sub J26_J27_RelatoriosPrevistoRealizadoEPercentualMes()
        Using d As New Dialogs()
            Dim f = Cenario(d, True)
            f.RadMenuItem5.PerformClick()
            f.RadMenuItem7.PerformClick()
            Assert.Equal({"Dados não econtrados", "Dados não econtrados"}, d.Messages)
            f.Close()
            d.Messages.Clear()
            f = Cenario(d)
            Dim lcTexto = "", loArea As Rectangle, lbPaginaInteira As Boolean
            d.OnForm("PreviewForm", Sub(p)
                                        loArea = p.Bounds
                                        Dim pv = p.Controls.OfType(Of FastReport.Preview.PreviewControl).First()
                                        lbPaginaInteira = pv.AutoScrollMinSize.Height <= pv.ClientSize.Height
                                        lcTexto = TextoDoPreview(p)
                                    End Sub)
            f.RadMenuItem5.PerformClick()
            Assert.Contains("Alvenaria", lcTexto)
            Assert.Equal(Screen.PrimaryScreen.WorkingArea, loArea)
            Assert.True(lbPaginaInteira)
            lcTexto = ""
            d.OnForm("PreviewForm", Sub(p) lcTexto = TextoDoPreview(p))
            For i = 0 To f.Gantt1.Tasks.Count - 1 : f.Gantt1.Tasks(i).StartDate = Date.Today.AddMonths(4) : Next
            f.RadMenuItem7.PerformClick()
            Assert.Contains("Alvenaria", lcTexto)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J28: "Pacotes da LB" prepares the version's packages with their locations.
    <Fact>
    Public Sub J28_RelatorioPacotesDaLB()
        Using d As New Dialogs()
            Dim f = Cenario(d)
            Environment.SetEnvironmentVariable("PCP_AUTO_ANSWER", "OK")
            Try
                f.RadMenuItem9.PerformClick()
            Finally
                Environment.SetEnvironmentVariable("PCP_AUTO_ANSWER", Nothing)
            End Try
            Assert.Contains("Alvenaria", f.RelPacotesLB.PreparedText)
            Assert.Contains("Pavimento 1", f.RelPacotesLB.PreparedText)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' J31: "Atualizar BD" runs the SILB scripts of table SCRIPTS (here two the test files with the program's data
    ' call), goes on past one that fails and says so at the end.
    <Fact>
    Public Sub J31_AtualizarBancoDeDados()
        Using d As New Dialogs()
            Dim f = Cenario(d, True)
            Dim lnCodigo As Integer = 100000 + New Random().Next(800000)
            api.api_pcp_executequery("INSERT INTO SCRIPTS (SISTEMA, CODIGO, SCRIPT) VALUES ('SILB', " & lnCodigo & ", 'SELECT * FROM TABELA_QUE_NAO_EXISTE')")
            api.api_pcp_executequery("INSERT INTO SCRIPTS (SISTEMA, CODIGO, SCRIPT) VALUES ('SILB', " & lnCodigo + 1 & ", " &
                                     "'UPDATE LINHASDEBALANCO SET VERSAO = ''Atualizada'' WHERE OBRA = ''" & gcCodObraSoldeLix & "''')")
            Try
                f.RadMenuItem6.PerformClick()
            Finally
                api.api_pcp_executequery("DELETE FROM SCRIPTS WHERE CODIGO IN (" & lnCodigo & "," & lnCodigo + 1 & ")")
            End Try
            Assert.Equal("Atualizada", GetDataLINHASDEBALANCO(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao).Rows(0)("VERSAO").ToString.Trim)
            Assert.Contains("Erro ao executar script " & lnCodigo, d.Messages)
            Assert.Equal("Atualização de Bando de Dados Realizada", d.Messages.Last)
            f.Close()
        End Using
    End Sub

    ' A workbook of the shape "Ativar LB Excel" reads (the sheets Geral.SetConfigExcel names): on "LinhaDeBalanco"
    ' the weekday (row 5) and the date (row 6) of each day from column D, starting on the first of ldInicio's month,
    ' and the weekday of D5 again down column D where the chart's bottom row is; "Conf.Grafico", "Locais"; and
    ' "LinhasDeProducao", one production line a row under its field names, as "Importar LB Excel" reads it.
    Private Shared Function Planilha(ldInicio As Date) As String
        Dim lcArquivo = IO.Path.Combine(IO.Path.GetTempPath(), "LB_" & GenerateRandomString(8) & ".xlsx")
        Dim laDias = {"DOM", "SEG", "TER", "QUA", "QUI", "SEX", "SÁB"}
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.Worksheets.Add("LinhaDeBalanco")
            Dim ldDia As New Date(ldInicio.Year, ldInicio.Month, 1)
            For c = 4 To 183
                ws.Cell(5, c).Value = laDias(ldDia.DayOfWeek)
                ws.Cell(6, c).Value = ldDia
                ldDia = ldDia.AddDays(1)
            Next
            ws.Cell(40, 4).Value = ws.Cell(5, 4).Value
            wb.Worksheets.Add("Conf.Grafico")
            wb.Worksheets.Add("Locais")
            Dim lp = wb.Worksheets.Add("LinhasDeProducao")
            Dim laCampos = {"Codigo", "Cor", "FontColor", "Data_Inicial", "Secao_Inicial", "Secao_Final", "Posicao", "Duracao_Pacote",
                            "Peso_Orcamento", "Fator_Dificuldade", "Qtd_Equipes", "Salto", "Atraso_Entre_Sequencia", "LinhaDeProducao", "Percentual_Realizado"}
            Dim laValores As Object() = {1, 255, 0, #2/2/2026#, 1, 2, 1, 5, 1, 1, 1, 0, 0, "Reboco", 0}
            For c = 0 To laCampos.Length - 1
                lp.Cell(1, c + 1).Value = laCampos(c)
                lp.Cell(2, c + 1).Value = ClosedXML.Excel.XLCellValue.FromObject(laValores(c))
            Next
            wb.SaveAs(lcArquivo)
        End Using
        Return lcArquivo
    End Function

    ' J29: "Ativar LB Excel" asks for the workbook (cancelling ends there), paints the tab's packages into it and
    ' hands it over saved; "Importar LB Excel" then reads the production lines of its sheet (ADODB) and offers each.
    <Fact>
    Public Sub J29_LinhaDeBalancoNoExcel()
        Dim f As IxdaZo.frmPrincipal, lcArquivo As String
        Using d As New Dialogs()
            f = Cenario(d)
            lcArquivo = Planilha(f.Gantt1.MinDate)
            ActiveWorkBook = Nothing
            d.OnForm("DialogForm", Sub(x) x.DialogResult = DialogResult.Cancel)
            f.RadButtonElement12.PerformClick()
            Assert.Empty(d.Messages)
            Assert.Null(ActiveWorkBook)

            d.OnForm("DialogForm", Sub(x) EscolheArquivo(x, lcArquivo))
            f.RadButtonElement12.PerformClick()
            Assert.Equal({"Linha de Balanço Excel Concluida"}, d.Messages)
            Using wb As New ClosedXML.Excel.XLWorkbook(lcArquivo)
                Dim ws = wb.Worksheet("LinhaDeBalanco")
                Dim lnCol = 4 + (#3/2/2026# - ws.Cell(6, 4).GetDateTime()).Days
                Assert.Contains(Enumerable.Range(15, 24), Function(r) ws.Cell(r, lnCol).Style.Fill.BackgroundColor.Color.ToArgb() = Drawing.ColorTranslator.FromOle(1000).ToArgb())
                Assert.Equal(5, wb.Worksheet("Locais").Column(1).CellsUsed().Count())
            End Using
        End Using
        Using d As New Dialogs(DialogResult.No)
            f.RadButtonElement21.PerformClick()
            Assert.Equal({"Deseja Importar a Linha de Produção : Reboco"}, d.Messages)
            ActiveWorkBook = Nothing
            IO.File.Delete(lcArquivo)
            f.Close()
        End Using
    End Sub

    ' The user picks that file in the open-file window.
    Private Shared Sub EscolheArquivo(x As Form, lcArquivo As String)
        Const lnFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim loDlg = x.GetType().GetField("owner", lnFlags).GetValue(x)
        CType(GetType(FileDialog).GetField("fileNameComboBox", lnFlags).GetValue(loDlg), Control).Text = lcArquivo
        CType(GetType(FileDialog).GetField("openSaveButton", lnFlags).GetValue(loDlg), Button).PerformClick()
    End Sub

End Class
