Imports ElreLor
Imports ElreLor.Geral

' The parts joined to the program: each is reached from the main window as a user reaches it.
Public Class LigacoesTests

    ' The next InputBox (a plain Form with a text box and OK) gets that answer.
    Private Shared Sub Responde(d As Dialogs, lcTexto As String)
        d.OnForm("Form", Sub(fi)
                             fi.Controls.OfType(Of TextBox).First().Text = lcTexto
                             Dialogs.Clica(fi.Controls.OfType(Of Button).First(Function(b) b.Text = "OK"))
                         End Sub)
    End Sub

    ' frmLocais from the ribbon (RadButtonElement40): a group and floors added, the group renamed, floors moved
    ' up, down, right and left, one deleted (gone from the tree at once), the tree saved on "Sair"; an empty name adds
    ' nothing.
    <Fact>
    Public Sub J_Locais_CadastroDeLocais()
        Using d As New Dialogs(DialogResult.OK, DialogResult.Yes)
            Dim f = Inicia(d)
            NovaObra(d, f)
            Dim lcObra = gcCodObraSoldeLix
            Dim lnGrupo As Integer, lcFilhos = ""
            d.OnForm("frmLocais", Sub(fl) fl.BeginInvoke(Sub()
                                      Dim t = CType(Ctl(fl, "trvLocais"), TreeView)
                                      Responde(d, "") : Botao(fl, "ToolStripButton6")
                                      Responde(d, "Bloco A") : Botao(fl, "ToolStripButton6")
                                      Dim loRaiz = t.Nodes(t.Nodes.Count - 1)
                                      lnGrupo = CInt(loRaiz.Tag)
                                      For i = 1 To 4
                                          t.SelectedNode = loRaiz : Responde(d, "Pav " & i) : Botao(fl, "ToolStripButton3")
                                      Next
                                      Dim P = Function(i As Integer) loRaiz.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Pav " & i)
                                      t.SelectedNode = loRaiz : Responde(d, "Bloco B") : Botao(fl, "ToolStripButton2")
                                      t.SelectedNode = P(3) : Botao(fl, "ToolStripButton5")   ' Pav 1, Pav 3, Pav 2, Pav 4
                                      t.SelectedNode = P(1) : Botao(fl, "ToolStripButton7")   ' Pav 3, Pav 1, Pav 2, Pav 4
                                      t.SelectedNode = P(2) : Botao(fl, "ToolStripButton9")   ' Pav 3, Pav 1 {Pav 2}, Pav 4
                                      Dim loPav4 = P(4)
                                      t.SelectedNode = loPav4 : Botao(fl, "ToolStripButton9") ' Pav 3, Pav 1 {Pav 2, Pav 4}
                                      t.SelectedNode = loPav4 : Botao(fl, "ToolStripButton8") ' Pav 3, Pav 1 {Pav 2}, Pav 4
                                      t.SelectedNode = P(3) : Botao(fl, "ToolStripButton4")   ' Pav 1 {Pav 2}, Pav 4
                                      lcFilhos = String.Join(",", loRaiz.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                                      Botao(fl, "ToolStripButton1")
                                  End Sub))
            f.RadButtonElement40.PerformClick()
            Assert.Equal({"Informe um descrição.", "Você Realmente deseja remover o local selecionado ?"}, d.Messages)
            Assert.Equal("Pav 1,Pav 4", lcFilhos)
            Dim loLocais = GetDataLOCAIS(CInt(gcEmpresa), lcObra, lnGrupo, -1, -1, False, False).Rows.Cast(Of DataRow).
                Concat(GetDataLOCAIS(CInt(gcEmpresa), lcObra, -1, lnGrupo, -1, True, False).Rows.Cast(Of DataRow)).ToList()
            Dim Linha = Function(lcDesc As String) loLocais.Single(Function(r) r("DESCRICAO").ToString = lcDesc)
            Assert.Equal({"Bloco B", "Pav 1", "Pav 4", "Pav 2"}, loLocais.Select(Function(r) r("DESCRICAO").ToString))
            Assert.Equal(1, CInt(Linha("Bloco B")("NIVEL")))
            Assert.Equal(lnGrupo, CInt(Linha("Pav 4")("UNIQUEIDLOCALMAE")))
            Assert.Equal(CInt(Linha("Pav 1")("UNIQUEIDLOCAL")), CInt(Linha("Pav 2")("UNIQUEIDLOCALMAE")))
            Assert.Equal(3, CInt(Linha("Pav 2")("NIVEL")))
            f.Close()
        End Using
    End Sub

    ' The version dialog's Feriados page ("Criar LB"): holidays added (AtualizaFeriado) and one removed
    ' (DeleteFeriado) are the site's holidays at once, even when the dialog is cancelled.
    <Fact>
    Public Sub J_Feriados_AdicionaERemove()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(d, f)
            Dim lcObra = gcCodObraSoldeLix
            d.OnForm("frmLinhasDeBalanco", Sub(fl) fl.BeginInvoke(Sub()
                                                                      Dim l = DirectCast(fl, frmLinhasDeBalanco)
                                                                      l.RadPageView1.SelectedPage = l.pgFeriados
                                                                      l.dtpFeriado.Value = New Date(2030, 12, 25) : l.edtDescFeriado.Text = "Natal"
                                                                      Dialogs.Clica(l.btnAdicionarFeriado)
                                                                      l.dtpFeriado.Value = New Date(2030, 11, 15) : l.edtDescFeriado.Text = "República"
                                                                      Dialogs.Clica(l.btnAdicionarFeriado)
                                                                      Assert.Equal(2, l.gridFeriados.Rows.Count)
                                                                      Escolhe(l.gridFeriados, "DESCRICAO", "Natal")
                                                                      Dialogs.Clica(l.btnRemoverFeriado)
                                                                      Dialogs.Clica(l.btnCancelar)
                                                                  End Sub))
            f.RadButtonElement11.PerformClick()
            Dim loFeriados = LinhaDeBalanco.GetDataFeriados(lcObra)
            Assert.Equal(1, loFeriados.Rows.Count)
            Assert.Equal("República", loFeriados.Rows(0)("DESCRICAO").ToString)
            Assert.Equal(New Date(2030, 11, 15), CDate(loFeriados.Rows(0)("DATA")).Date)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' "Equipes" (ribbon RadButtonElement29, its twin 39 and the menu item) opens the crews of the chosen site;
    ' with no version chosen it asks for one.
    <Fact>
    Public Sub J_Equipes_AbreTurmasDaObra()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaObra(d, f)
            f.RadButtonElement29.PerformClick()
            Assert.Equal({"Selecione uma Linha de Balanço"}, d.Messages)
            NovaVersao(d, f)
            For Each loClique As Action In {Sub() f.RadButtonElement29.PerformClick(), Sub() f.RadButtonElement39.PerformClick(), Sub() f.EquipeToolStripMenuItem.PerformClick()}
                loClique()
                Dim loTurmas = Application.OpenForms.OfType(Of frmTurmas).Single()
                Assert.Equal(gcCodObraSoldeLix, loTurmas.CodObra)
                loTurmas.Close()
            Next
            Assert.Single(d.Messages)
            f.Close()
        End Using
    End Sub

    ' frmObras' context item "Serviços" lists the chosen site's budget services (frmServicosOrcamento).
    <Fact>
    Public Sub J_ObrasServicos_ListaServicosDoOrcamento()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            Dim lcNome = NovaObra(d, f)
            Dim lcObra = gcCodObraSoldeLix
            Dim loLista As frmServicosOrcamento = Nothing
            Dim lnLinhas As Integer = -1
            d.OnForm("frmObras", Sub(fo) fo.BeginInvoke(Sub()
                                                            Dim g = CType(Ctl(fo, "grdObras"), Telerik.WinControls.UI.RadGridView)
                                                            Escolhe(g, "DESCRICAO", lcNome)
                                                            d.OnForm("frmServicosOrcamento", Sub(fs)
                                                                                                 loLista = CType(fs, frmServicosOrcamento)
                                                                                                 lnLinhas = CType(Ctl(fs, "GridServicos"), Telerik.WinControls.UI.RadGridView).Rows.Count
                                                                                                 fs.DialogResult = DialogResult.Cancel
                                                                                             End Sub)
                                                            CType(Ctl(fo, "ToolStripMenuItem1"), ToolStripItem).PerformClick()
                                                            fo.DialogResult = DialogResult.Cancel
                                                        End Sub))
            f.RadButtonElement42.PerformClick()
            Assert.Equal(lcObra, loLista.CodObra)
            Assert.Equal(GetDataServicos(lcObra).Rows.Count, lnLinhas)
            Assert.Empty(d.Messages)
            f.Close()
        End Using
    End Sub

    ' FrmProgramacao "Criar OS" (ToolStripButton5 → GeraProgramacao) asks for a programação and a price table,
    ' then puts the OSs of the group's floors into the programação and reloads it. A site made here has no budget
    ' services, hence no OS: the programação stays empty, with no error.
    <Fact>
    Public Sub J_ProgramacaoCriarOS()
        Using d As New Dialogs()
            Dim f = Inicia(d)
            NovaVersao(d, f)
            InsertTabelaDePreco(gcCodObraSoldeLix, "Tabela 1", "")
            f.RadButtonElement27.PerformClick()
            Dim p = LinhaDeBalanco.ofrmProgramacao
            Botao(p, "ToolStripButton5")
            Responde(d, "Janeiro") : Botao(p, "ToolStripButton11")
            p.cbxProgramacao.SelectedIndex = 0
            Botao(p, "ToolStripButton5")
            p.cbxTabelaDePreco.SelectedIndex = 0
            Botao(p, "ToolStripButton5")
            Assert.Equal({"Selecione uma Programação", "Selecione uma Tabela de Preço"}, d.Messages)
            Assert.Equal("Janeiro", p._lnCodProgramacao)
            Assert.Equal(0, p.Gantt1.Tasks.Count)
            p.Close()
            f.Close()
        End Using
    End Sub

    ' The workbook "Ativar LB Excel" opens, made through the Excel stand-in as the program makes workbooks: the
    ' settings, one production line, two budget lines on two floors, the floors, and the Primavera load sheets.
    Private Shared Function PlanilhaLB() As String
        Dim lcPasta = IO.Path.Combine(IO.Path.GetTempPath(), Unico("lb").Replace(" ", ""))
        IO.Directory.CreateDirectory(lcPasta)
        Dim wb = (New Microsoft.Office.Interop.Excel.Application).Workbooks.Add()
        Dim Folha = Function(lcNome As String, laLinhas As Object()())
                        wb.Worksheets("Sheet1").Copy(wb.Worksheets(1))
                        Dim ws = wb.Worksheets(1)
                        ws.Name = lcNome
                        For r = 0 To laLinhas.Length - 1
                            For c = 0 To laLinhas(r).Length - 1
                                ws.Cells(r + 1, c + 1) = laLinhas(r)(c)
                            Next
                        Next
                        Return ws
                    End Function
        Dim loConf = Folha("Configuração", {})
        loConf.Range("O8").Value = "PAG" : loConf.Range("O9").Value = "LB" : loConf.Range("O10").Value = "F1"
        loConf.Range("H4").Value = New Date(2030, 1, 1) : loConf.Range("F4").Value = 10
        loConf.Range("K5").Value = "1" : loConf.Range("K7").Value = New Date(2030, 1, 1) : loConf.Range("K12").Value = "LB"
        Folha("LinhasDeProducao", {
              New Object() {"Codigo", "Cor", "FontColor", "Data_Inicial", "Secao_Inicial", "Secao_Final", "Posicao", "Duracao_Pacote", "Peso_Orcamento", "Fator_Dificuldade", "Qtd_Equipes", "Salto", "Atraso_Entre_Sequencia", "LinhaDeProducao", "Percentual_Realizado", "Custo"},
              New Object() {1, 255, 0, New Date(2030, 1, 8), 1, 2, 1, 5, 10, 1, 1, 0, 0, "Alvenaria", 0, 100}})
        Folha("Orçamento", {
              New Object() {"ID", "Check", "PEP", "Descricao", "Quantidade", "Custo_Unitario", "UnidadeDeMedicao", "Fase", "UDF_SETOR", "Sequencia", "Cod_Pacote", "Local"},
              New Object() {1, "i", 11, "Bloco", 10, 5, "m2", "F", "S", 1, "Alvenaria", "Pav1"},
              New Object() {2, "i", 12, "Reboco", 20, 3, "m2", "F", "S", 2, "Alvenaria", "Pav2"}})
        Folha("RELACIONAMENTO_PACOTES", {New Object() {"N"}})
        Folha("TABELA_LOCAIS_ORCAMENTO", {New Object() {"N"}, New Object() {"", "", "", 1, "Pav1"}, New Object() {"", "", "", 2, "Pav2"}})
        Dim loCad = Folha("Cad_Locais", {})
        loCad.Range("B5").Value = "Térreo" : loCad.Range("C5").Value = 1 : loCad.Range("B6").Value = "1º" : loCad.Range("C6").Value = 2
        Folha("Feriados", {New Object() {"Data"}})
        For Each lcNome In {"TASK", "PROJCOST", "TASKPRED", "Locais", "Conf.Grafico", "LinhaDeBalanco"}
            Folha(lcNome, {New Object() {lcNome}})
        Next
        wb.Worksheets("Sheet1").Delete()
        Dim lcArquivo = IO.Path.Combine(lcPasta, "LB.xlsx")
        wb.SaveAs(lcArquivo)
        wb.Close()
        Return lcArquivo
    End Function

    ' The next file dialog opens that file.
    Private Shared Sub AbreArquivo(d As Dialogs, lcArquivo As String)
        d.OnForm("DialogForm", Sub(fd)
                                   fd.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = lcArquivo
                                   Dialogs.Clica(fd.Controls.OfType(Of Button).First(Function(b) b.Text = "Open"))
                               End Sub)
    End Sub

    ' Start, a site and a version, and the workbook opened by "Ativar LB Excel" (RadButtonElement12).
    Private Shared Function AtivaLBExcel(d As Dialogs, ByRef lcArquivo As String) As IxdaZo.frmPrincipal
        Dim f = Inicia(d)
        NovaVersao(d, f)
        lcArquivo = PlanilhaLB()
        AbreArquivo(d, lcArquivo)
        f.RadButtonElement12.PerformClick()
        Assert.Equal({"Linha de Balanço Excel Concluida"}, d.Messages)
        Return f
    End Function

    ' "Exportar Primavera" (RadButtonElement2) on the workbook "Ativar LB Excel" opened: the load sheets TASK,
    ' PROJCOST and TASKPRED are filled from the budget lines and saved beside it as Primavera.xlsx.
    <Fact>
    Public Sub J_ExportacaoPrimavera()
        Using d As New Dialogs()
            Dim lcArquivo As String = ""
            Dim f = AtivaLBExcel(d, lcArquivo)
            f.RadButtonElement2.PerformClick()
            Dim lcSaida = IO.Path.Combine(IO.Path.GetDirectoryName(lcArquivo), "Primavera.xlsx")
            Assert.Equal("Arquivo " & IO.Path.GetDirectoryName(lcArquivo) & "/Primavera.xlsx Salvo.", d.Messages.Last())
            Dim wb = (New Microsoft.Office.Interop.Excel.Application).Workbooks.Open(lcSaida)
            Dim Linha = Function(lcFolha As String, r As Integer, laColunas As Integer()) laColunas.Select(Function(c) CStr(wb.Worksheets(lcFolha).Cells(r, c).Value))
            Assert.Equal({"LB10010", "11", "Bloco", "Alvenaria", "Pav1"}, Linha("TASK", 3, {1, 4, 5, 6, 8}))
            Assert.Equal({"LB10030", "12", "Reboco", "Alvenaria", "Pav2"}, Linha("TASK", 4, {1, 4, 5, 6, 8}))
            Assert.Equal({"LB10010", "Bloco", "10", "5"}, Linha("PROJCOST", 3, {1, 2, 3, 4}))
            Assert.Equal({"LB10030", "Reboco", "20", "3"}, Linha("PROJCOST", 4, {1, 2, 3, 4}))
            Assert.Equal({"LB10010", "LB10030"}, Linha("TASKPRED", 3, {1, 2}))
            wb.Close()
            f.Close()
        End Using
    End Sub

    ' "Cancelar" on the export's progress window stops it: the load sheets are not saved.
    <Fact>
    Public Sub J_ExportacaoPrimavera_Cancelar()
        Using d As New Dialogs()
            Dim lcArquivo As String = ""
            Dim f = AtivaLBExcel(d, lcArquivo)
            d.OnForm("Planilha Gerada", Sub(m) Dialogs.Clica(oFrmProgressoPrimavera.Controls.Find("Button1", True).First()))
            f.RadButtonElement2.PerformClick()
            Assert.Equal("Planilha Gerada", d.Messages.Last())
            Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(lcArquivo), "Primavera.xlsx")))
            f.Close()
        End Using
    End Sub

    ' "Importar LB Excel" (RadButtonElement21 → ImportaLBExcel): the workbook's production lines become packages
    ' of the chosen group, with the sheet's dates, duration and description.
    <Fact>
    Public Sub J_ImportaLBExcel()
        Using d As New Dialogs(DialogResult.OK, DialogResult.Yes)
            Dim lcArquivo As String = ""
            Dim f = AtivaLBExcel(d, lcArquivo)
            f.RadButtonElement21.PerformClick()
            Assert.Equal("Deseja Importar a Linha de Produção : Alvenaria", d.Messages.Last())
            Dim loLinhas = LinhaDeBalanco.GetDataLinhasDeProducao(CInt(gcEmpresa), gcCodObraSoldeLix, CInt(gcLBCODVersao), CInt(f.Gantt1.CodigoGrupoLB), "")
            Assert.Equal("Alvenaria", loLinhas.Rows.Cast(Of DataRow).Single()("LINHADEPRODUCAO").ToString)
            ' The sheet's sections 1 and 2 are the group's first two floors: one package on each.
            Dim loPacotes = LinhaDeBalanco.GetDataLinhasDeProducao(CInt(gcEmpresa), gcCodObraSoldeLix, CInt(gcLBCODVersao), -1, CInt(loLinhas.Rows(0)("CODIGO")), -1, -1, "").Rows.Cast(Of DataRow).ToList()
            Assert.Equal(2, loPacotes.Count)
            For Each r In loPacotes
                Assert.EndsWith(" - Alvenaria", r("LinhaDeProducao").ToString)
                Assert.Equal(New Date(2030, 1, 8), CDate(r("Data_Inicial")))
                Assert.Equal(5, CDbl(r("Duracao_Pacote")))
                Assert.Equal(10, CDbl(r("Peso_Orcamento")))
            Next
            f.Close()
        End Using
    End Sub

    ' The workbook "Ativar LB Excel" opened, laid out as the program reads it: the chart's days from column D (names on
    ' row 5, dates on row 6 from the chart's first day, names again on row 40 under the chart); the lines' field names
    ' on row 3 and two lines from row 4, starting on Mondays two weeks apart, each two sections of five days; saved.
    ' Returns the first line's Monday.
    Private Shared Function LBRecalculavel(lcArquivo As String) As Date
        Dim ldInicio = CDate(GetType(LinhaDeBalancoExcel).GetField("gdDataInicioGrafico", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Dim lb = ActiveWorkBook.Worksheets("LinhaDeBalanco"), lp = ActiveWorkBook.Worksheets("LinhasDeProducao")
        For i = 0 To 69
            lb.Cells(6, 4 + i) = ldInicio.AddDays(i)
            lb.Cells(5, 4 + i) = {"DOM", "SEG", "TER", "QUA", "QUI", "SEX", "SÁB"}(ldInicio.AddDays(i).DayOfWeek)
            lb.Cells(40, 4 + i) = lb.Cells(5, 4 + i).Value
        Next
        Dim ldSegunda = ldInicio.AddDays(7 + (8 - ldInicio.DayOfWeek) Mod 7)
        For c = 1 To 16
            lp.Cells(3, c) = lp.Cells(1, c).Value : lp.Cells(4, c) = lp.Cells(2, c).Value : lp.Cells(5, c) = lp.Cells(2, c).Value
            lp.Cells(1, c) = Nothing : lp.Cells(2, c) = Nothing
        Next
        lp.Cells(3, 17) = "Data_Final" : lp.Cells(4, 4) = ldSegunda : lp.Cells(5, 1) = 2 : lp.Cells(5, 4) = ldSegunda.AddDays(14)
        ActiveWorkBook.SaveAs(lcArquivo)
        Return ldSegunda
    End Function

    ' "Recalcular LB Excel" (RadButtonElement7 → IniciaCalculoExcel) on that workbook: each production line's end goes
    ' into its Data_Final. "Cancelar Cálculo Excel" (RadButtonElement22) clicked while it runs stops it after the first
    ' line, with no message, and closes its "Processo" window.
    <Fact>
    Public Sub J_RecalculaLBExcel()
        Using d As New Dialogs()
            Dim lcArquivo As String = ""
            Dim f = AtivaLBExcel(d, lcArquivo)
            Dim ldSegunda = LBRecalculavel(lcArquivo)
            Dim lp = ActiveWorkBook.Worksheets("LinhasDeProducao")
            f.BeginInvoke(Sub() f.RadButtonElement22.PerformClick())
            f.RadButtonElement7.PerformClick()
            Assert.False(oFrmProcesso.Visible)
            Assert.Equal(ldSegunda.AddDays(11), CDate(lp.Cells(4, 17).Value))
            Assert.Null(lp.Cells(5, 17).Value)
            f.RadButtonElement7.PerformClick()
            Assert.Equal(ldSegunda.AddDays(25), CDate(lp.Cells(5, 17).Value))
            Assert.Equal({"Linha de Balanço Excel Concluida", "Cálculo Concluido"}, d.Messages)
            f.Close()
        End Using
    End Sub

    ' The package moves of the Excel LB on the chart's selected package, the workbook's first line: "Pacote à Esquerda"
    ' (RadButtonElement31) starts it a working day earlier, "Subir Pacote" (RadButtonElement23) puts it a floor higher,
    ' MoverPacoteDuracao gives it a duration; each is saved and recalculated as "Recalcular LB Excel" does.
    <Fact>
    Public Sub J_MoverPacoteLBExcel()
        Using d As New Dialogs()
            Dim lcArquivo As String = ""
            Dim f = AtivaLBExcel(d, lcArquivo)
            Dim ldSegunda = LBRecalculavel(lcArquivo)
            Dim laLocais = GetDataLOCAIS(gcEmpresa, gcCodObraSoldeLix, -1, CInt(f.Gantt1.CodigoGrupoLB), -1, False, False).
                Rows.Cast(Of DataRow).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).Take(1).ToArray()
            LinhaDeBalanco.InsertLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, f.Gantt1.CodigoGrupoLB, gcLBCODVersao, "-1", 1000, 0, ldSegunda, 1, 10, 0, 1, 1, 1,
                                                 laLocais, 0, "Alvenaria", 0, 0, 0, 0, "", Nothing, Nothing, Nothing, 0, 0, "")
            LinhaDeBalanco.AbrirLinhaDeBalanco(f.Gantt1, f.Gantt1.CodigoGrupoLB, f.lstviewSecoes)
            Dim lnCodigo = CInt(ServicosRelatoriosTests.SelecionaPacote(f).Properties("CODIGO"))
            ' Without an activated workbook a move is refused in the program's own words.
            Dim loPasta = ActiveWorkBook : ActiveWorkBook = Nothing
            f.RadButtonElement32.PerformClick()
            ActiveWorkBook = loPasta
            Dim lb = ActiveWorkBook.Worksheets("LinhaDeBalanco"), lp = ActiveWorkBook.Worksheets("LinhasDeProducao")
            lp.Cells(4, 1) = lnCodigo : ActiveWorkBook.Worksheets("Configuração").Range("K12").Value = ""
            ' From Monday back over the weekend to Friday: its two sections now end on the Thursday after.
            f.RadButtonElement31.PerformClick()
            Assert.Equal(ldSegunda.AddDays(-3), CDate(lp.Cells(4, 4).Value))
            Assert.Equal(ldSegunda.AddDays(10), CDate(lp.Cells(4, 17).Value))
            ' Sections 2 and 3: its first day is painted a floor (10 rows) higher on the chart.
            Dim lnCol = 4 + (ldSegunda.AddDays(-3) - CDate(lb.Cells(6, 4).Value)).Days
            f.RadButtonElement23.PerformClick()
            Assert.Equal({2.0, 3.0}, {lp.Cells(4, 5).Value, lp.Cells(4, 6).Value})
            Assert.Equal({255.0, 16777215.0}, {lb.Cells(28, lnCol).Interior.Color, lb.Cells(38, lnCol).Interior.Color})
            LinhaDeBalancoExcel.MoverPacoteDuracao(lnCodigo, 2)
            Assert.Equal(2.0, lp.Cells(4, 8).Value)
            Assert.Equal(ldSegunda.AddDays(2), CDate(lp.Cells(4, 17).Value))
            Assert.Equal({"Linha de Balanço Excel Concluida", "Ative a LB Excel primeiro", "Cálculo Concluido", "Cálculo Concluido", "Cálculo Concluido"}, d.Messages)
            f.Close()
        End Using
    End Sub

End Class
