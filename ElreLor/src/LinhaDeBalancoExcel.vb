Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Excel.XlBorderWeight
Imports Microsoft.Office.Interop.Excel.XlLineStyle
''' <summary>
''' Holds two drawing paths that paint a line-of-balance chart cell by cell on the
''' gcSheetLinhasDeBalanco sheet. CalculaLB takes packages from a database query. CalculaLBExcel
''' takes them from the production-lines sheet of the open workbook. Both share the globals
''' ActiveWorkBook, oFrmProcesso and gbPararCalculo, and both rely on LimparGrid and
''' GetInicioGrafico for the grid geometry. They map dates to columns through gdDataInicioGrafico,
''' so the chart-start row and that date must be settled before any package is drawn.
''' </summary>
Public Module LinhaDeBalancoExcel

    ''' <summary>
    ''' First-of-month date that column D (column 4) of the chart stands for; GetNumCol and
    ''' GetNumMes measure every date from it. CalculaLB rewrites it from its start-date argument for
    ''' each settings row. CalculaLBExcel only fills it from row 6 of column D when it still holds
    ''' Date.MinValue, so a value left by an earlier CalculaLB run stays in force.
    ''' </summary>
    Dim gdDataInicioGrafico As Date

    ''' <summary>
    ''' Clears gbPararCalculo first, because the drawing loop tests it after every package and a
    ''' True left over from an earlier CancelarCalculaLB would end the new run after its first
    ''' package.
    ''' </summary>
    Public Sub IniciaCalculo(ByVal lnEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer, ByVal lnCodGrupoLBs As Integer, ByVal lnCodLinhaDeProducao As Integer, ByVal ldDataInicioGrafico As Date)
        gbPararCalculo = False
        Call CalculaLB(lnEmpresa, lcCodObra, lnCodVersao, lnCodGrupoLBs, lnCodLinhaDeProducao, ldDataInicioGrafico)
    End Sub
    ''' <summary>
    ''' Same reset as IniciaCalculo, then the workbook-driven calculation; MoverPacote reaches the
    ''' drawing through this entry after saving the workbook.
    ''' </summary>
    Public Sub IniciaCalculoExcel()
        gbPararCalculo = False
        Call CalculaLBExcel("")
    End Sub

    ''' <summary>
    ''' Only raises the flag. The running calculation notices it at the check after each package,
    ''' closes the progress form and leaves, so the package being drawn at that moment is still
    ''' finished.
    ''' </summary>
    Public Sub CancelarCalculaLB()
        gbPararCalculo = True
    End Sub

    ''' <summary>
    ''' Turns the formatting of each code cell into data: its fill colour and font colour are
    ''' written as numbers into the Cor and FontColor columns of the same row. CalculaLBExcel later
    ''' reads these as fields to colour the chart and the labels. Rows are walked from row 2 down to
    ''' row 1000 at most.
    ''' </summary>
    Public Sub PreencheColunaCor()

        Dim lcValor As String
        Dim lnLinha As Integer, lnColunaCodigo As Integer, lnColunaCor As Integer, lnColunaFontColor As Integer

        Try

            ' Column positions are looked up by header text. A missing header gives -1, and
            ' writing to column -1 raises an error that ends in the Catch with a message box.
            lnColunaCodigo = GetColConf("Codigo")
            lnColunaCor = GetColConf("Cor")
            lnColunaFontColor = GetColConf("FontColor")

            lnLinha = 2
            Do
                lcValor = ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnLinha, Int(lnColunaCodigo)).Value
                ' The first empty code ends the whole routine, not just this row, so any rows
                ' after a gap in the code column keep their old colour numbers.
                If Not lcValor = "" Then
                    ' Interior.Color and Font.Color come back as whole RGB numbers; storing them
                    ' in cells lets the query-based reader take colours as plain values.
                    ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnLinha, Int(lnColunaCor)).Value = ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnLinha, lnColunaCodigo).Interior.Color
                    ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnLinha, lnColunaFontColor).Value = ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnLinha, lnColunaCodigo).Font.Color
                Else
                    Exit Sub
                End If
                lnLinha = lnLinha + 1
            Loop Until lnLinha > 1000

        Catch ex As Exception
            MsgBox("Erro em PreencheColunaCor(): " & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Scans columns 1 to 256 from the left and returns at the first exact match after CStr. With
    ''' duplicate headers the leftmost wins, and a header with an extra space is not found.
    ''' </summary>
    Public Function GetColConf(ByVal lcCol As String) As Integer

        ' The column of the production-lines sheet whose header (row 3, the header its query reads; data from row 4) is lcCol; -1 when none.
        For lnCol As Integer = 1 To 256
            If CStr(ActiveWorkBook.Worksheets(gcSheetLinhasDeProducao).Cells(3, lnCol).Value) = lcCol Then Return lnCol
        Next
        Return -1

    End Function


    ''' <summary>
    ''' Searches the Codigo column from row 4 downward for the given package code and returns its
    ''' row number. It returns -1 when the code is absent, when a blank code is reached first, when
    ''' row 1000 is passed, or when reading a cell fails.
    ''' </summary>
    Public Function GetRowLP(ByVal lnLPCodigo As Integer) As Integer
        'Retorna o numero da linha da LP na planilha de linha de producao
        Try
            Dim lnLinha As Integer, lnCodLp As Integer
            ' Set before the search so that the not-found path and the Catch path both return -1.
            GetRowLP = -1

            lnLinha = 4
            Do
                ' An empty cell converts to 0 on assignment to Integer, which the check below
                ' treats as the end of the list. A text value that can't convert raises the error
                ' handled in the Catch.
                lnCodLp = ActiveWorkBook.Worksheets(gcSheetLinhasDeProducao).Cells(lnLinha, GetColConf("Codigo")).Value

                If lnCodLp = lnLPCodigo Then
                    GetRowLP = lnLinha
                    Exit Do
                End If
                ' Packages listed below the first blank code row are therefore never found.
                If lnCodLp = 0 Then
                    Exit Do
                End If

                lnLinha = lnLinha + 1
            Loop Until lnLinha > 1000

        Catch ex As Exception
            MsgBox("Erro em GetRowLP(): " & vbCrLf & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Database-driven drawing: opens a workbook when needed, reads the chart settings rows, clears
    ''' the grid and writes the location list. It then queries the packages of one location group
    ''' and paints each package day by day on the chart. In this path every package occupies a
    ''' single section, derived from its location ID, and teams, salto and auto-positioning decide
    ''' which rows of that section it uses.
    ''' </summary>
    Private Sub CalculaLB(ByVal lnEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer, ByVal lnCodGrupoLB As Integer, ByVal lnCodLinhaDeProducao As Integer, ByVal ldDataInicialGrafico As Date)

        Dim ldDataGrafico As Date, lnQtdLinhasPorSecao As Integer, lnInicioGrafico As Integer, lnPeriodoLinhas As Integer
        Dim lnLPCodigo As Integer, lnLPCor As Double, lnLPFontColor As Integer, ldLPDataInicial As Date, ldLPDataFinal As Date, ldReprogramacao As Date
        Dim lnLPSecaoInicial As Integer, lnLPSecaoFinal As Integer, lnLPPosicao As Integer, lnLPPeso As Integer, lnNumPacote As Integer
        Dim lnLPFatorDificuldade As Integer, lnLPSalto As Integer, lnLPAtrasoEntreSequencia As Integer
        Dim lnLPNumSecoes As Integer, lnLPNumCol As Integer, lnLPMultSinal As Integer, lnLPSecaoFinalAuxiliar As Integer
        Dim lnNumActivePoints As Integer, lnRowLP As Integer
        Dim lcLPDescricao As String, lnLPCusto As Double, lcVersao As String
        Dim lbMover As Boolean, lbProducaoPorDiaObservaPercentualReal As Boolean, lbMarcarPacotesConcluidos As Boolean, lbOcultar As Boolean, lbInserirPlanejamentoAnalitico As Boolean, lbExibirProdutos As Boolean
        Dim lnQtdLinhasLocal As Integer
        Dim lnPOSICAO_DESCPACOTE As Integer, lnCOR_SABDOMFER As Integer, lbDuascolunasPorDia As Boolean
        Dim lbExibirPercentualDia As Boolean, lnPesoFF As Boolean
        Dim lnProducao1Dia As Double, lnNumEquipes As Integer, lnQtdEquipesMovimento As Integer, lnQtdRecursoAdotado As Double
        Dim lnDuracao As Integer, lnMin As Integer, lnPacoteVertical As Integer, lnNumSecao As Integer
        Dim lnNumPacotesLocal As Integer, lnIntervalo As Integer, lnPrimeiroDia As Integer
        Dim lnNumCol As Integer, lnLinha As Integer, lnNumTotPacote As Integer, lnAtrasoEntreSequenciaMes As Integer, lnProgress As Integer
        Dim lnAuxHistoricoPessoal(256) As Double, lnAuxHistoricoEquipamento(256) As Double, lbMarcarGrafico As Boolean
        Dim lnMedidaCmDecimal As Double, lnMedidaCmPedido As Integer, ldDataInicialEq As Date, ldDataFinalEq As Date, ldDataMes As Date
        Dim lnPercentualRealizado As Double, lbIncrementaSemana As Boolean, lbFeriado As Boolean
        Dim lbExibirDescPacote As Boolean, lnColunaISO As Integer, ldConfDataBase As Date
        Dim lnZoomAntigo As Integer, lnPeriodoChuva As Integer, lnBaixaProdutividade As Integer
        Dim lnAuxCont2 As Integer, lnAuxCont3 As Integer, y As Single
        Dim oXlApp As Microsoft.Office.Interop.Excel.Application = Nothing

        Try

            ' When a workbook or Excel instance is lacking, the user picks a file, which is opened
            ' in a new hidden Excel instance before SetConfigExcel runs against that workbook.
            If IsNothing(ActiveWorkBook) Or IsNothing(oXlApp) Then

                Dim ExcelOpenFileDialog As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
                Dim lcFile As String = ""
                With ExcelOpenFileDialog
                    .Title = " Linha de Balanço - Excel"
                    .InitialDirectory = "c:\"

                    .Multiselect = False
                    If .ShowDialog() = DialogResult.OK Then
                        lcFile = .FileName
                    Else
                        ' Cancelling the dialog leaves before any setting, form or cell is
                        ' touched.
                        Exit Sub
                    End If
                End With


                oXlApp = New Microsoft.Office.Interop.Excel.Application
                ' Kept hidden while the cells are painted. It is shown at the very end of a
                ' successful run, and the Catch quits it only while it is still hidden.
                oXlApp.Visible = False

                ActiveWorkBook = oXlApp.Workbooks.Open(lcFile)
                Call SetConfigExcel()

            End If

            ' Screen updating, events, alerts and the status bar are switched off so thousands of
            ' single-cell writes run without redraws or prompts; they are switched back on after
            ' all packages are drawn.
            ActiveWorkBook.Application.ScreenUpdating = False
            ActiveWorkBook.Application.EnableEvents = False
            ActiveWorkBook.Application.Calculation = XlCalculation.xlCalculationAutomatic
            ActiveWorkBook.Application.DisplayAlerts = False
            ActiveWorkBook.Application.DisplayStatusBar = False

            ' oFrmProcesso is the shared progress form, and AtualizaBarra takes a fraction between
            ' 0 and 1. LimparGrid and LoadLocaisExcel also drive the bar, so it fills more than
            ' once during one run.
            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()

            y = 0
            AtualizaBarra(y)

            oFrmProcesso.Focus()
            'Pegando data inicial da Linha de Balanco

            ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("H3").Value = "01/" & Month(ldDataInicialGrafico) & "/" & Year(ldDataInicialGrafico)

            ' Settings rows for this company, job and version. Each field is copied only when not
            ' null, so with several rows the last non-null value of each field wins. A field that
            ' is null everywhere keeps its Visual Basic default (False or 0).
            Dim ldtLBs As DataTable = GetDataLINHASDEBALANCO(lnEmpresa, lcCodObra, lnCodVersao)

            For Each lrRowLB As DataRow In ldtLBs.Rows
                If Not IsDBNull(lrRowLB("VERSAO")) Then lcVersao = lrRowLB("VERSAO")
                If Not IsDBNull(lrRowLB("QTD_LINHASPORSECAO")) Then
                    lnQtdLinhasPorSecao = lrRowLB("QTD_LINHASPORSECAO")
                End If
                If Not IsDBNull(lrRowLB("DATA_INICIOGRAFICO")) Then
                    ldDataGrafico = CDate(lrRowLB("DATA_INICIOGRAFICO"))
                End If
                ' Taken from the argument, not from the DATA_INICIOGRAFICO column, and cut back to
                ' the 1st of its month: a start date on the 17th maps column D to the 1st of that
                ' month.
                gdDataInicioGrafico = CDate("01" & "-" & Month(ldDataInicialGrafico) & "-" & Year(ldDataInicialGrafico))

                ' GetInicioGrafico returns two less than the row where the D5 value reappears in
                ' column D, so adding 1 targets the row just above that match.
                lnNumActivePoints = GetInicioGrafico() + 1
                ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D" & lnNumActivePoints).Value = Month(ldDataInicialGrafico) & "/01/" & Year(ldDataInicialGrafico)
                If Not IsDBNull(lrRowLB("AUTO_POSICAO")) Then lbMover = lrRowLB("AUTO_POSICAO")
                If Not IsDBNull(lrRowLB("MARCAR_PACOTES_CONCLUIDOS")) Then lbMarcarPacotesConcluidos = lrRowLB("MARCAR_PACOTES_CONCLUIDOS")
                If Not IsDBNull(lrRowLB("OCULTAR_PACOTES_CONCLUIDOS")) Then lbOcultar = lrRowLB("OCULTAR_PACOTES_CONCLUIDOS")
                If Not IsDBNull(lrRowLB("EXIBIR_PERCENTUAL_REALIZADO")) Then lbExibirProdutos = lrRowLB("EXIBIR_PERCENTUAL_REALIZADO")
                If Not IsDBNull(lrRowLB("EXIBIR_DESCPACOTE")) Then lbExibirDescPacote = lrRowLB("EXIBIR_DESCPACOTE")
                If Not IsDBNull(lrRowLB("EXIBIR_PERCENTDIA")) Then lbExibirPercentualDia = lrRowLB("EXIBIR_PERCENTDIA")
                If Not IsDBNull(lrRowLB("EXIBIR_PESO_FF")) Then lnPesoFF = lrRowLB("EXIBIR_PESO_FF")

                If Not IsDBNull(lrRowLB("POSICAO_DESCPACOTE")) Then lnPOSICAO_DESCPACOTE = lrRowLB("POSICAO_DESCPACOTE")
                If Not IsDBNull(lrRowLB("COR_SABDOMFER")) Then lnCOR_SABDOMFER = lrRowLB("COR_SABDOMFER")
                If Not IsDBNull(lrRowLB("DUASCOLUNASPORDIA")) Then lbDuascolunasPorDia = lrRowLB("DUASCOLUNASPORDIA")

            Next

            oFrmProcesso.Focus()
            gcEmpresa = lnEmpresa
            ' A per-group line count overrides the settings value; -1 means no override.
            lnQtdLinhasLocal = GetQtdLinhasLocal(lcCodObra, lnCodGrupoLB)
            If Not lnQtdLinhasLocal = -1 Then lnQtdLinhasPorSecao = lnQtdLinhasLocal

            ' lcPacoteMae guards the painting step below: cells are coloured and tagged with the
            ' package code only while it is empty.
            Dim lbCancelar As Boolean = False, lcPacoteMae As String = ""

            'Pego posicao do inicio do grafico baseado na celular da data deste
            lnInicioGrafico = GetInicioGrafico()

            'Calculo o período de linhas
            lnPeriodoLinhas = CInt((lnInicioGrafico - 6) / lnQtdLinhasPorSecao)

            ' Rectangles named "Retângulo" are the package labels CalculaLBExcel draws, so a new
            ' run removes them before painting.
            oFrmProcesso.lbInfo.Text = "Excluindo Objetos (Descrição dos Pacotes)"
            For Each objSh As Excel.Shape In ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Shapes
                If objSh.Name = "Retângulo" Then objSh.Delete()
            Next


            ' Fixed to False in this path, so the analytic-planning rows, the percent-realised
            ' start-date rule and the rain-period call that test these flags are not taken here.
            lbMarcarGrafico = False
            lbProducaoPorDiaObservaPercentualReal = False
            lbInserirPlanejamentoAnalitico = False

            'Pego a lista de datas que sao feriados
            Call LinhaDeBalanco.LoadFeriados(gcCodObraSoldeLix)

            ' Weekend and holiday columns are filled with the colour from the settings; the
            ' auto-position test further down treats exactly this colour as a free cell.
            LimparGrid(lnCOR_SABDOMFER)

            ' The count of locations written to the locations sheet; each package's section number
            ' is derived from it and the location ID.
            lnNumPacotesLocal = LoadLocaisExcel(lnEmpresa, lnCodGrupoLB)

            lnRowLP = 4
            lnIntervalo = 1
            lnProgress = 0

            'Pego atividades do Servidor de dados
            strSQL = " SELECT                                                     PACOTES.EMPRESA,                                         PACOTES.OBRA,                                            PACOTES.ANOTACOES,                                       PACOTES.CODVERSAO,                                       PACOTES.CODIGO,                                          PACOTES.COR,                                             PACOTES.FONTCOLOR,                                       PACOTES.DATA_INICIAL,                                    PACOTES.POSICAO,                                         PACOTES.DURACAO_PACOTE,                                  PACOTES.DATA_FINAL,                                      PACOTES.PESO_ORCAMENTO,                                  PACOTES.LINHADEPRODUCAO,                                 PACOTES.FATOR_DIFICULDADE,                               PACOTES.PERCENTUAL_REALIZADO,                            PACOTES.QTD_EQUIPES,                                     PACOTES.ATRASO_ENTRE_SEQUENCIA,                          PACOTES.CUSTO,                                           ALOCAIS.ID,                                              PACOTES.CODPACOTEMAE,                                    PACOTES.LOCAL,                                           PACOTES.ASAP,                                            PACOTES.VALORREALIZADO,                                  PACOTES.GRUPO,                                           PACOTES.NIVEL,                                           PACOTES.DATA_PEDIDO,                                     PACOTES.DATA_CONTRATO,                                   PACOTES.DATA_CHEGADA_MATERIAL,                           ALOCAIS.DESCRICAO AS DESC_LOCAL                        FROM                                                       LINHASDEPRODUCAO PACOTES                                 LEFT OUTER JOIN                                           (SELECT                                                      OBRA,                                             " & vbTab &
                     "   LOCAL,                                              " & vbTab &
                     "   UNIQUEIDLOCALMAE,UNIQUEIDLOCAL,                                   " & vbTab &
                     "   DESCRICAO,                                          " & vbTab &
                     "   ID,                                                 " & vbTab &
                     "   NIVEL                                               " & vbTab &
                     "FROM                                                   " & vbTab &
                     "  ALOCAIS                                                  WHERE                                                  " & vbTab &
                     "  OBRA = '" & Replace(gcCodObraSoldeLix, "'", "''") & "'                                            " & vbTab &
                     " AND                                                   " & vbTab &
                     "  UNIQUEIDLOCALMAE = " & lnCodGrupoLB & ")  ALOCAIS ON                    " & vbTab &
                     "   (                                                   " & vbTab &
                     "     ALOCAIS.UNIQUEIDLOCAL = PACOTES.LOCAL                     " & vbTab & vbTab &
                     " AND                                                 " & vbTab & vbTab &
                     " ALOCAIS.OBRA = PACOTES.OBRA                         " & vbTab &
                     "   )                                                   " & vbTab &
                     "  WHERE                                                 PACOTES.EMPRESA = " & gcEmpresa & " AND                  PACOTES.OBRA = '" & Replace(gcCodObraSoldeLix, "'", "''") & "' AND               PACOTES.CODVERSAO = '" & Replace(gcLBCODVersao, "'", "''") & "' AND          ALOCAIS.UNIQUEIDLOCALMAE = '" & lnCodGrupoLB & "' AND          PACOTES.GRUPO = 0  AND                                   PACOTES.NIVEL = 1  AND                                 "
            ' A positive production-line code narrows the query to that single package; zero or
            ' less draws all packages of the group.
            If lnCodLinhaDeProducao > 0 Then strSQL = strSQL & "  PACOTES.CODIGO = " & lnCodLinhaDeProducao & " AND                "
            ' The ORDER BY fixes the painting order, which matters when auto-positioning is on: a
            ' package drawn earlier occupies its cells, and a later one landing on them is
            ' shifted.
            strSQL &= "  PACOTES.Duracao_Pacote > 0                                ORDER BY ORDEM_EXECUCAO,ALOCAIS.ID ASC,CODPACOTEMAE,DATA_INICIAL     "

            Dim ldtPacotes As DataTable = New DataTable
            ldtPacotes = api.api_soldelix_query(strSQL)

            lnNumTotPacote = ldtPacotes.Rows.Count
            oFrmProcesso.Focus()
            oFrmProcesso.lbInfo.Text = "Inserindo Linhas de Produção ..."

            For Each lrPacote As DataRow In ldtPacotes.Rows

                If lbCancelar Then Exit Sub

                ' Only these three values are reset per package. Every other field below keeps the
                ' previous package's value when the current row holds null.
                lnLPSalto = 0
                lnLPAtrasoEntreSequencia = 0
                lnPercentualRealizado = 0

                If Not IsDBNull(lrPacote("Codigo")) Then lnLPCodigo = lrPacote("Codigo")
                If Not IsDBNull(lrPacote("Cor")) Then lnLPCor = lrPacote("Cor")
                If Not IsDBNull(lrPacote("FontColor")) Then lnLPFontColor = lrPacote("FontColor")
                If Not IsDBNull(lrPacote("Data_Inicial")) Then ldLPDataInicial = lrPacote("Data_Inicial")
                ' Location IDs run opposite to section numbers: with 12 locations, ID 1 becomes
                ' section 12 and ID 12 becomes section 1.
                lnLPSecaoInicial = lnNumPacotesLocal - lrPacote("ID") + 1
                ' Start and end section are equal, so in this path lnLPNumSecoes is 0, lnLPNumCol
                ' is 1 and the cost is not divided across sections.
                lnLPSecaoFinal = lnLPSecaoInicial
                If Not IsDBNull(lrPacote("Posicao")) Then lnLPPosicao = lrPacote("Posicao")
                ' Position is the row offset inside the section; zero or negative values fall back
                ' to the first row.
                If Not lnLPPosicao > 0 Then lnLPPosicao = 1
                If Not IsDBNull(lrPacote("Duracao_Pacote")) Then lnDuracao = lrPacote("Duracao_Pacote")
                If Not IsDBNull(lrPacote("Peso_Orcamento")) Then lnLPPeso = lrPacote("Peso_Orcamento")
                ' Weight divided by the number of sections covered; with one section here a weight
                ' of 40 stays 40.
                lnProducao1Dia = lnLPPeso / (Math.Abs(lnLPSecaoFinal - lnLPSecaoInicial) + 1)
                If Not IsDBNull(lrPacote("Fator_Dificuldade")) Then lnLPFatorDificuldade = lrPacote("Fator_Dificuldade")
                If Not IsDBNull(lrPacote("Qtd_Equipes")) Then lnNumEquipes = lrPacote("Qtd_Equipes")
                lnLPAtrasoEntreSequencia = 0
                If Not IsDBNull(lrPacote("LinhaDeProducao")) Then lcLPDescricao = lrPacote("LinhaDeProducao")
                If Not IsDBNull(lrPacote("Percentual_Realizado")) Then lnPercentualRealizado = lrPacote("Percentual_Realizado")
                lnLPCusto = 0
                If Not IsDBNull(lrPacote("Custo")) Then lnLPCusto = lrPacote("Custo")

                lnMin = lnNumEquipes
                lnLPNumSecoes = lnLPSecaoFinal - lnLPSecaoInicial
                lnLPNumCol = lnLPNumSecoes
                If lnLPNumCol = 0 Then lnLPNumCol = 1

                lnQtdEquipesMovimento = lnDuracao * lnLPNumSecoes
                ' 100 is not a month number, so the first painted day always counts as a month
                ' change in the check further down.
                lnPrimeiroDia = 100

                If lnLPSalto <> 0 Then
                    lnProducao1Dia = lnProducao1Dia * lnLPSalto
                End If

                lnAtrasoEntreSequenciaMes = 0
                'Determino o Atraso entre sequência para mudança de mes em um mesmo pacote
                'Situação onde a duração é maior do que o número de equipes e a duração total não é múltiplo do número de equipes
                If lnNumEquipes > 1 And lnDuracao > 0 Then
                    ' Example: duration 10 and 3 teams gives Round(3.33)=3, so 3*2+1 = 7.
                    ' Math.Round rounds halves to even, so duration 10 with 4 teams gives
                    ' Round(2.5)=2 and 2*3+1 = 7.
                    lnAtrasoEntreSequenciaMes = (Math.Round(lnDuracao / lnNumEquipes, 0) * (lnNumEquipes - 1)) + 1
                    ' Short durations with many teams, such as 1 day and 3 teams, round to 0; the
                    ' result is then fixed at 1.
                    If Math.Round(lnDuracao / lnNumEquipes, 0) = 0 Then lnAtrasoEntreSequenciaMes = 1

                End If

                ' Packages without a positive duration draw nothing and only advance the progress
                ' counters.
                If lnDuracao <= 0 Then

                Else
                    'Calculo o histórico para o início do gráfico de pessoal
                    lnQtdRecursoAdotado = 0
                    If Not lnDuracao = 0 Then
                        ' Daily share per section: weight 40 over duration 8 gives 5, the amount
                        ' added to each working-day cell when the per-day percentage display is
                        ' on.
                        lnQtdRecursoAdotado = lnProducao1Dia / lnDuracao
                    End If

                    'Regra adicionada 23/10/2012 (No excel TOTAL DO PACOTE(DuracaoOriginal) / %Realizado = 0)
                    'Não posso usar a duração por que o usuário pode querer instatar um acelerador mesmo com percentual de 0% na data de Hoje
                    If lbProducaoPorDiaObservaPercentualReal = True And Not lnPercentualRealizado = 0 Then


                        lnLPNumSecoes = lnLPSecaoFinal - lnLPSecaoInicial
                        If lnLPNumSecoes < 0 Then lnLPNumSecoes = lnLPNumSecoes * -1
                        lnLPNumSecoes = lnLPNumSecoes + 1

                        'Tratamento para quando a duração é igual a zero
                        If lnLPSecaoFinal = lnLPSecaoInicial Then lnLPNumSecoes = 1
                        If lnPercentualRealizado = 0 Then
                            If ldLPDataInicial < ldConfDataBase Then
                                ldLPDataInicial = ldConfDataBase
                            End If
                        End If
                    End If

                    ' Counts the sections drawn for this package across all teams and is not reset
                    ' per team, so it equals 1 only for the very first section. It also becomes
                    ' the number suffix of analytic-planning detail rows.
                    lnNumSecao = 1

                    lnMin = lnNumEquipes
                    If lnMin <= 0 Then lnMin = 1

                    ' At least one team, so the team loop below runs at least once.
                    If lnNumEquipes <= 0 Then lnNumEquipes = 1

                    lnNumPacote = 0
                    lnPacoteVertical = 1
                    ' With several teams, each team jumps over the sections the other teams take.
                    ' For example, salto 0 and 3 teams give a step of 3: team 1 takes sections s,
                    ' s+3, s+6, team 2 takes s+1, s+4, and so on.
                    If (lnNumEquipes > 1) Then
                        If lnLPSalto = 0 Then
                            lnLPSalto = 1
                        End If

                        lnLPSalto = lnLPSalto * lnNumEquipes
                    End If

                    ' One pass per team; lnNumPacote and lnPacoteVertical count the teams already
                    ' drawn and shift the starting row and section of the next one.
                    While lnMin > 0

                        'Definição do Sinal para encontrar a linha do Pacote no gráfico
                        lnLPMultSinal = 1
                        ' Sections are walked downward when the start section is above the end
                        ' section.
                        If lnLPSecaoInicial > lnLPSecaoFinal Then
                            lnLPMultSinal = -1
                        End If

                        lnNumCol = 1
                        ' Column of the package's start date, counted from the chart start at
                        ' column D.
                        lnNumCol = GetNumCol(ldLPDataInicial)

                        'Calculo do número sequencial da coluna de Actionivepoints
                        If lnLPMultSinal = 1 Then
                            ' Row for an ascending package. Example: start row 200, 4 rows per
                            ' section, section 3, position 1, first team gives 200 - 8 - 1 + 1 - 0
                            ' - 0 = 192. For team k+1 the last two terms subtract k + k*3 = 4k,
                            ' exactly the k sections that team starts above.
                            lnLinha = lnInicioGrafico - ((lnLPSecaoInicial - 1) * lnQtdLinhasPorSecao) - lnLPPosicao + 1 - lnNumPacote - ((lnPacoteVertical - 1) * (lnQtdLinhasPorSecao - 1))
                        Else
                            ' Descending version. It reduces to start row - (section-1)*rows -
                            ' (position-1) + (team-1)*rows. So section 3, position 1, first team
                            ' with 4 rows per section again lands on 192, and each further team
                            ' starts one section lower.
                            lnLinha = (lnInicioGrafico - (((lnLPSecaoInicial - 1) * lnQtdLinhasPorSecao) - 1) - 1) - (lnLPPosicao - 1) + ((lnPacoteVertical - 1) * lnQtdLinhasPorSecao)
                        End If

                        'Multiplico o Signal pela quantidade de pessoas para pacotes com equipes em testes seguidos
                        If Not lnLPSalto < 1 Then
                            ' From here the sign also carries the jump. With step 3 ascending it
                            ' is +3, which is both the For step over sections and the factor for
                            ' the row move after each section.
                            lnLPMultSinal = lnLPMultSinal * lnLPSalto
                        End If

                        lnLPSecaoFinalAuxiliar = lnLPSecaoFinal

                        If lbInserirPlanejamentoAnalitico Then
                            Call InserePlanejamentoAnalitico(lnLPCodigo, lcLPDescricao, ldLPDataInicial, ldLPDataFinal, lnLPCusto, True, "") 'Insere linha de resumo
                        End If

                        ' Only sections of this team are visited, from its own first section to
                        ' the end section. In this path start and end are equal, so only the first
                        ' team (lnPacoteVertical 1) gets an iteration; a later team's start
                        ' already lies past the end.
                        For lnAuxCont2 = lnLPSecaoInicial + lnPacoteVertical - 1 To lnLPSecaoFinalAuxiliar Step lnLPMultSinal

                            If lbCancelar Then Exit For

                            lnMedidaCmPedido = lnDuracao
                            lbIncrementaSemana = True

                            ' GetNumCol adds 4 to the day difference, so a start date 4 or more
                            ' days before the chart start gives column 0 or less; the run then
                            ' stops through the Catch.
                            If lnNumCol > 0 Then
                                ldDataInicialEq = RetornaData(lnNumCol)
                            Else
                                MsgBox("Verifique se arquivo Excel Linha de Balanço possui um período suficiente para que seja exporta a Linha de Balanço selecionada")
                                Throw New ArgumentOutOfRangeException("lnCol Cannot Be Negative ")
                            End If

                            ' Walks one column per day. Saturday, Sunday (from the row 5 header)
                            ' and holidays add one before the usual decrement, so only working
                            ' days use up the duration. Example: duration 3 starting on a Thursday
                            ' paints Thu, Fri, Sat, Sun and Mon, five columns.
                            While Not lnMedidaCmPedido = 0
                                lbFeriado = False
                                'Tem que achar o final da semana
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "SÁB" Or ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "DOM" Then
                                    lnMedidaCmPedido = lnMedidaCmPedido + 1
                                    lbFeriado = True
                                ElseIf LinhaDeBalanco.Feriado(RetornaData(lnNumCol)) Then
                                    lnMedidaCmPedido = lnMedidaCmPedido + 1
                                    lbFeriado = True
                                End If

                                ' A difficulty factor of -1 is never drawn, and when lbOcultar is
                                ' set a package whose percent realised equals 1 is skipped too.
                                ' Weekend and holiday columns are still painted.
                                If Not lnLPFatorDificuldade = -1 And Not (lbOcultar And lnPercentualRealizado = 1) Then
                                    ' Auto-position: a target cell with any fill (ColorIndex -4142
                                    ' is Excel's "no fill") other than the weekend colour counts
                                    ' as taken. The row then moves against the sign, one row up
                                    ' for an ascending single-step package. This check runs once
                                    ' per cell, and the shift stays for the rest of this team.
                                    If lbMover And ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.ColorIndex <> -4142 And ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.Color <> lnCOR_SABDOMFER Then
                                        lnLinha = lnLinha + lnLPMultSinal * -1
                                    End If

                                    ' Fully realised packages get this fixed colour value instead
                                    ' of their own.
                                    If lnPercentualRealizado = 1 Then lnLPCor = -16777216

                                    If lcPacoteMae = "" Then
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.Color = lnLPCor
                                        ' Range.ID tags the cell with the package code.
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).ID = lnLPCodigo
                                    End If
                                End If

                                ' Adds the daily share on working days only, so overlapping
                                ' packages sum in the same cell. An empty cell is set to 0 first
                                ' so the addition stays numeric.
                                If lbExibirPercentualDia And Not lbFeriado And lnQtdRecursoAdotado >= 0 Then
                                    If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = "" Then
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = 0
                                    End If

                                    ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value + lnQtdRecursoAdotado
                                End If

                                ' True only on the first day of each section: it is set before the
                                ' day walk and cleared at the end of every day.
                                If lbIncrementaSemana Then
                                    Call CalculaRecursosAdotados(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    If lnNumSecao = 1 Then
                                        Call CalculaPontoDePedido(lnLPCodigo, lnLinha, lnNumCol)
                                    End If

                                    'Preenchendo linha de descrição da LP
                                    If lbExibirDescPacote And lnLPFatorDificuldade >= 0 And Not (lbOcultar And lnPercentualRealizado = 1) Then

                                        ' Label row by setting: 2 puts the text one row above the
                                        ' bar, 3 one row below, and anything else puts it in the
                                        ' bar row itself. Example with bar row 192: 191, 193 or
                                        ' 192.
                                        lnColunaISO = lnLinha
                                        If lnPOSICAO_DESCPACOTE = 2 Then lnColunaISO = lnLinha - 1
                                        If lnPOSICAO_DESCPACOTE = 3 Then lnColunaISO = lnColunaISO + 1
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnColunaISO, lnNumCol).Font.Color = lnLPFontColor
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnColunaISO, lnNumCol).Value = lcLPDescricao

                                    End If

                                End If

                                ' Triggered on the first painted day and whenever the walk crosses
                                ' into another month. lnPrimeiroDia is not reset per section, so a
                                ' section starting in the month where the last one ended does not
                                ' trigger it.
                                If Not lnPrimeiroDia = Month(RetornaData(lnNumCol)) And Not (lnDuracao = 0) Then

                                    Call CalculaRecursosHumanos(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    Call CalculaEquipamentos(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    ldDataMes = RetornaData(lnNumCol)
                                    lnMedidaCmDecimal = 0
                                    lnPrimeiroDia = Month(ldDataMes)
                                    lnIntervalo = lnIntervalo + 1

                                    lnPrimeiroDia = Month(RetornaData(lnNumCol))
                                End If

                                lbIncrementaSemana = False

                                lnMedidaCmPedido = lnMedidaCmPedido - 1

                                lnNumCol = lnNumCol + 1

                            End While

                            'Chamar Planejamento analítico com data final
                            ldDataFinalEq = RetornaData(lnNumCol)
                            If lbInserirPlanejamentoAnalitico Then
                                ' Each section's row gets the cost divided by lnLPNumCol, the
                                ' section span or 1.
                                Call InserePlanejamentoAnalitico(lnLPCodigo, lcLPDescricao, ldDataInicialEq, ldDataFinalEq, lnLPCusto / lnLPNumCol, False, lnNumSecao)
                            End If

                            If Not lnAtrasoEntreSequenciaMes = 0 And lnNumEquipes = 0 Then
                                ldReprogramacao = AddWorkingDays(RetornaData(lnNumCol), -lnAtrasoEntreSequenciaMes)
                                lnNumCol = GetNumCol(ldReprogramacao)
                            End If

                            'Insere Salto
                            If Not lnLPAtrasoEntreSequencia = 0 Then
                                ' The delay counts from a working day. A Saturday column moves two
                                ' columns, a Sunday one, then holiday columns are passed before
                                ' AddWorkingDays adds the delay.
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "SÁB" Then lnNumCol = lnNumCol + 2
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "DOM" Then lnNumCol = lnNumCol + 1
                                While LinhaDeBalanco.Feriado(RetornaData(lnNumCol))
                                    lnNumCol = lnNumCol + 1
                                End While

                                ldReprogramacao = AddWorkingDays(RetornaData(lnNumCol), lnLPAtrasoEntreSequencia)
                                lnNumCol = GetNumCol(ldReprogramacao)
                            End If

                            ' Both branches compute lnLinha - rows per section * lnLPMultSinal.
                            ' With 4 rows per section and step +3 the row goes 12 rows up; with
                            ' step -3 it goes 12 rows down.
                            If Not lnLPMultSinal < 1 Then
                                lnLinha = lnLinha - lnQtdLinhasPorSecao * lnLPMultSinal
                            Else
                                lnLinha = lnLinha + lnQtdLinhasPorSecao * lnLPMultSinal * -1
                            End If

                            lnNumSecao = lnNumSecao + 1
                            lnIntervalo = 0
                        Next

                        lnMin = lnMin - 1
                        lnNumPacote = lnNumPacote + 1
                        lnPacoteVertical = lnPacoteVertical + 1
                    End While

                    If lbMarcarGrafico = True Then
                        lnPeriodoChuva = PeriododeChuva(ldLPDataInicial, RetornaData(lnNumCol - 1))
                    End If

                    lnBaixaProdutividade = PeriododeBaixaProdutividade(ldLPDataInicial, RetornaData(lnNumCol - 1))

                End If

                lnRowLP = lnRowLP + 1

                lnProgress = lnProgress + 1
                ' Fraction of packages done, e.g. 5 of 20 gives 0.25.
                y = lnProgress / lnNumTotPacote
                Call AtualizaBarra(y)
                ' Cancellation point between packages; it closes the progress form and leaves
                ' without the closing steps below.
                If gbPararCalculo Then oFrmProcesso.Close() : Exit Sub

            Next

            'Comando adicionado para que o coloque as linhas da coluna Z (série historia) 
            For lnAuxCont3 = 1 To 58
                ' Month k of the history goes to column 2+k of row 8, so month 1 lands in column
                ' C; zero months are left as they are.
                If Not lnAuxHistoricoPessoal(2 + lnAuxCont3) = 0 Then
                    ActiveWorkBook.Worksheets("Conf.Grafico").Cells(8, 2 + lnAuxCont3) = lnAuxHistoricoPessoal(2 + lnAuxCont3)
                End If
            Next lnAuxCont3


            If Not lnZoomAntigo = 0 Then
                ActiveWorkBook.Application.ActiveWindow.Zoom = lnZoomAntigo
            End If

            oFrmProcesso.Hide()
            ActiveWorkBook.Application.ScreenUpdating = True
            ActiveWorkBook.Application.EnableEvents = True
            ActiveWorkBook.Application.Calculation = XlCalculation.xlCalculationAutomatic
            ActiveWorkBook.Application.DisplayAlerts = True
            ActiveWorkBook.Application.DisplayStatusBar = True
            MsgBox("Linha de Balanço Excel Concluida")
            ' The hidden instance opened earlier is shown with the finished chart.
            oXlApp.Visible = True

        Catch ex As Exception

            ' On failure the progress form is closed and a still-hidden Excel instance is quit.
            ' The shared workbook reference is cleared so the next call opens a file again.
            oFrmProcesso.Close()
            If Not IsNothing(oXlApp) AndAlso Not oXlApp.Visible Then oXlApp.Quit()
            ActiveWorkBook = Nothing
            oXlApp = Nothing
            TratamentoDeErros(ex.Message)

        End Try

    End Sub

    Private Sub CalculaEquipamentos(ByVal lnLPCodigo As Integer, ByVal ldData As Date, ByVal lnNumpacote As Integer)

    End Sub

    Private Sub CalculaRecursosAdotados(ByVal lnLPCodigo As Integer, ByVal ldData As Date, ByVal lnNumpacote As Integer)

    End Sub

    ''' <summary>
    ''' Looks for the month of ldData in the header row R4:KT4 of "Hist.Materiais" and returns a
    ''' column letter for the matching cell; "-1" is returned when nothing matches.
    ''' </summary>
    Private Function GetColuna(ByVal ldData As Date) As Object
        Dim lcColuna As String
        Dim lnMes2 As Integer
        Dim lnAno2 As Integer
        Dim lnMesAtual As Integer, lnAnoAtual As Integer

        GetColuna = "-1"
        lnMesAtual = Month(ldData)
        lnAnoAtual = Year(ldData)

        Dim rng As Excel.Range
        rng = ActiveWorkBook.Worksheets("Hist.Materiais").Range("R4:KT4").Value
        rng.Name = "rgColunasHistograma"

        Dim dtNumcoluna As Object
        For Each dtNumcoluna In rng

            lnMes2 = Month(dtNumcoluna)
            lnAno2 = Year(dtNumcoluna)

            ' Month and year must both agree. The loop does not stop at a match, so when several
            ' cells share a month the last one wins.
            If lnMesAtual = lnMes2 And lnAnoAtual = lnAno2 Then

                ' Matched columns are expected every 8 columns starting at 18; a column number not
                ' listed leaves lcColuna as it was.
                Select Case dtNumcoluna.Column

                    Case Is = 18
                        lcColuna = "R"
                    Case Is = 26
                        lcColuna = "Z"
                    Case Is = 34
                        lcColuna = "AH"
                    Case Is = 42
                        lcColuna = "AP"
                    Case Is = 50
                        lcColuna = "AX"
                    Case Is = 58
                        lcColuna = "BF"
                    Case Is = 66
                        lcColuna = "BN"
                    Case Is = 74
                        lcColuna = "BV"
                    Case Is = 82
                        lcColuna = "CD"
                    Case Is = 90
                        lcColuna = "CL"
                    Case Is = 98
                        lcColuna = "CT"
                    Case Is = 106
                        lcColuna = "DB"
                    Case Is = 114
                        lcColuna = "DJ"
                    Case Is = 122
                        lcColuna = "DR"
                    Case Is = 130
                        lcColuna = "DZ"
                    Case Is = 138
                        lcColuna = "EH"
                    Case Is = 146
                        lcColuna = "EP"
                    Case Is = 154
                        lcColuna = "EX"
                    Case Is = 162
                        lcColuna = "FF"
                    Case Is = 170
                        lcColuna = "FN"
                    Case Is = 178
                        lcColuna = "FV"
                    Case Is = 186
                        lcColuna = "GD"
                    Case Is = 194
                        lcColuna = "GL"
                    Case Is = 202
                        lcColuna = "GT"
                    Case Is = 210
                        lcColuna = "HB"
                    Case Is = 218
                        lcColuna = "HJ"
                    Case Is = 226
                        lcColuna = "HR"
                    Case Is = 234
                        lcColuna = "HZ"
                    Case Is = 242
                        lcColuna = "IH"
                    Case Is = 250
                        lcColuna = "IP"
                    Case Is = 258
                        lcColuna = "IX"
                    Case Is = 266
                        lcColuna = "JF"
                    Case Is = 274
                        lcColuna = "JN"
                    Case Is = 282
                        lcColuna = "KD"
                    Case Is = 290
                        lcColuna = "KL"
                    Case Is = 298
                        lcColuna = "KT"

                End Select

                GetColuna = lcColuna
            End If

        Next dtNumcoluna

        ' Empty at this point means no header cell held that month, and the caller still receives
        ' "-1".
        If lcColuna = "" Then
            MsgBox("Erro - GetColuna - Não foi encontrado mês referente na tabela de histograma")
        End If

    End Function


    Private Sub CalculaRecursosHumanos(ByVal lnLPCodigo As Integer, ByVal ldData As Date, ByVal lnNumpacote As Integer)

    End Sub

    ''' <summary>
    ''' Row 6 of the chart sheet holds one date per column, while row 5 holds the weekday
    ''' abbreviations tested elsewhere. Any read error is shown and rethrown so the caller's handler
    ''' also runs.
    ''' </summary>
    Private Function RetornaData(ByVal lnCol As Integer) As Date
        Try
            RetornaData = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(6, lnCol).Value
        Catch ex As Exception
            MsgBox("Erro em RetornaData(): " & vbCrLf & ex.Message)
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Finds the chart's base row. The value in D5 is searched for among D6:D6000, compared as
    ''' text, and the function returns two less than the row where it is found. Example: a match in
    ''' D40 returns 38. No match or a read error returns 0. Section 1 at position 1 is painted on
    ''' the returned row.
    ''' </summary>
    Private Function GetInicioGrafico() As Integer
        Dim lcInicioGrafico As String, lnInicioGrafico As Integer
        Dim dtData As String, lnColProdutivas As Integer


        Try

            GetInicioGrafico = 0

            Dim rng As Excel.Range = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D6: D6000")
            lcInicioGrafico = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D5").Value


            lnColProdutivas = 5

            'Atribui data de inicio do gráfico
            For Each dtData In rng.Value
                ' Counts rows from 6 upward in step with the For Each, which walks the
                ' single-column value array top to bottom.
                lnColProdutivas = lnColProdutivas + 1
                If lcInicioGrafico = dtData Then
                    lnInicioGrafico = lnColProdutivas - 2
                    GetInicioGrafico = lnInicioGrafico
                    Exit For
                End If
            Next

        Catch ex As Exception
            MsgBox("Erro em GetInicioGrafico(): " & vbCrLf & ex.Message & "Linha : " & ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Resets the chart before a run. It finds the last dated column, clears fills and values of
    ''' the grid, and paints weekend and holiday columns with the given colour. It then empties the
    ''' history row and the locations list that the run refills.
    ''' </summary>
    Private Sub LimparGrid(ByVal lnColorSabDomFer As Integer)

        ActiveWorkBook.Application.ScreenUpdating = False
        Dim lnCol As Integer, lcColFinal As String
        Dim Percentage As Single
        Dim lcStrCel As String, lnCont As Integer, lnColFinal As Integer

        Dim lnInicioGrafico As Integer
        lnInicioGrafico = GetInicioGrafico()


        oFrmProcesso.lbInfo.Text = "Cálculando final do gráfico ..."
        lnCol = 4
        Do
            ' The first blank weekday header from column D ends the grid. Example: headers filled
            ' through Z with AA blank gives lcColFinal "Z" and lnColFinal 27.
            If Trim(ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnCol).Value) = "" Then
                lcColFinal = ColLetter(lnCol - 1)
                lnColFinal = lnCol
                Exit Do
            End If

            lnCol = lnCol + 1
        Loop Until lnCol > 10000

        ' Bottom-right corner of the grid, such as "Z200" for base row 200.
        lcStrCel = Trim(lcColFinal) & Trim(Str(lnInicioGrafico))

        oFrmProcesso.lbInfo.Text = "Desmarcando Gráfico ..."

        'Apaga todas as marcações existente do excel
        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D5:" & lcColFinal & lnInicioGrafico + 2).Interior.ColorIndex = 0
        ' Values are cleared only from row 15 down, so the date and weekday header rows keep their
        ' contents while their fills were reset above.
        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D15:" & lcColFinal & lnInicioGrafico).Value = Nothing
        lnCont = 0
        oFrmProcesso.lbInfo.Text = "Marcando Sábados,Domingos e Feriádos ..."
        For lnCol = 4 To lnColFinal
            If Trim(ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnCol).Value) = "" Then Exit For
            ' The range starts at column A, so its lnCol-th column is sheet column lnCol, filled
            ' from row 5 to the base row.
            If (ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnCol).Value = "SÁB") Or (ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnCol).Value = "DOM") Or LinhaDeBalanco.Feriado(RetornaData(lnCol)) Then
                ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("A5:" & lcStrCel).Columns(lnCol).Interior.Color = lnColorSabDomFer
            End If

            lnCont = lnCont + 1
            ' The counter starts with column 4, so the fraction never reaches 1 in this loop
            ' (23/27 at best for lnColFinal 27); the bar is set to 1 afterwards.
            Percentage = lnCont / lnColFinal
            Call AtualizaBarra(Percentage)
        Next

        Percentage = 1
        Call AtualizaBarra(Percentage)

        ' Row 8 of Conf.Grafico is where each run writes its monthly totals, so old totals are
        ' cleared first.
        ActiveWorkBook.Worksheets("Conf.Grafico").Range("C8" & ":AL" & "8").Value = 0
        ' LoadLocaisExcel writes the new list from row 2.
        ActiveWorkBook.Worksheets(gcSheetLocais).Range("A2" & ":A1899").Value = ""

    End Sub
    ''' <summary>
    ''' Month index of ldData relative to the chart start, 1 for the start month. DateDiff counts
    ''' month boundaries, so a date two months later gives 3 whatever its day.
    ''' </summary>
    Private Function GetNumMes(ByVal ldData As Date) As Integer
        Dim dtAuxCalculo As Date, lnInicioGrafico As Integer

        lnInicioGrafico = GetInicioGrafico()
        dtAuxCalculo = gdDataInicioGrafico

        GetNumMes = DateDiff("m", dtAuxCalculo, ldData) + 1

    End Function

    ''' <summary>
    ''' Appends one row to "Planejamento Analítico" in the first row from 9 whose code in column B
    ''' reads as 0. A summary row is marked "Sim"; a detail row is marked "Não" and its description
    ''' gets the section number appended after a space. If rows 9 to 1000 are all used, nothing is
    ''' written.
    ''' </summary>
    Public Sub InserePlanejamentoAnalitico(ByVal lnLPCodigo As Integer, ByVal lcLPDescricao As String, ByVal ldLPDataInicial As Date, ByVal ldLPDataFim As Date, ByVal lnCusto As Double, ByVal lbResumo As Boolean, ByVal lcNumPacote As String)
        Dim lnCodigo As Integer
        Dim Row As Integer

        Dim lcNumPacoteTexto As String = ""

        Row = 9
        Do
            lnCodigo = ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 2).Value

            If lnCodigo = 0 Then
                If lbResumo Then
                    ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 1).Value = "Sim"
                Else
                    ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 1).Value = "Não"
                    lcNumPacoteTexto = " " & lcNumPacote
                End If

                ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 2).Value = lnLPCodigo
                ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 3).Value = lcLPDescricao & lcNumPacoteTexto
                ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 4).Value = ldLPDataInicial
                ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 5).Value = ldLPDataFim
                ActiveWorkBook.Worksheets("Planejamento Analítico").Cells(Row, 6).Value = lnCusto

                Exit Do
            End If

            Row = Row + 1
        Loop Until Row > 1000

    End Sub


    ''' <summary>
    ''' Writes the descriptions of the group's locations down column A of the locations sheet from
    ''' row 2 and returns how many were written; with 12 locations lnCont ends at 14 and 12 is
    ''' returned.
    ''' </summary>
    Private Function LoadLocaisExcel(ByVal lnEmpresa As Integer, ByVal lnCodGrupoLB As Integer) As Integer

        'Pego locais referente a LB
        Dim ldtLocais As DataTable = GetDataLOCAIS(lnEmpresa, gcCodObraSoldeLix, -1, lnCodGrupoLB, gcNivelLB + 1, True, False)

        oFrmProcesso.lbInfo.Text = "Inserindo locais ..."
        Dim Percentage As Single, lnTotalRegistros As Integer, lnCont As Integer
        lnTotalRegistros = ldtLocais.Rows.Count
        lnCont = 2
        For Each Row As DataRow In ldtLocais.Rows
            ActiveWorkBook.Worksheets(gcSheetLocais).Cells(lnCont, 1).Value = Row.Item("DESCRICAO")
            lnCont = lnCont + 1
            Percentage = lnCont / lnTotalRegistros
            Call AtualizaBarra(Percentage)

        Next

        ' Resets the bar for the next phase.
        Percentage = 0
        Call AtualizaBarra(Percentage)

        LoadLocaisExcel = lnCont - 2

    End Function

    ''' <summary>
    ''' Whole days between the chart start and ldData, plus 4 because column D holds the start date.
    ''' Example: 10 days later gives column 14. Int rounds down, so a date 2.5 days before the start
    ''' gives column 1.
    ''' </summary>
    Private Function GetNumCol(ByVal ldData As Date) As Integer
        Dim dtAuxCalculo As Date

        dtAuxCalculo = gdDataInicioGrafico

        GetNumCol = Int(ldData.ToOADate - dtAuxCalculo.ToOADate) + 4

    End Function

    ''' <summary>
    ''' The wrappers map to MoverPacote's three movements: horizontal in working days, vertical in
    ''' sections, and a new duration; 0 leaves that part unchanged.
    ''' </summary>
    Public Sub MoverPacoteDuracao(ByVal lnCodPacote As Integer, ByVal lnDuracao As Integer)
        Call MoverPacote(lnCodPacote, 0, 0, lnDuracao)
    End Sub

    ''' <summary>
    ''' Up adds one to both section numbers; higher sections are drawn higher on the chart.
    ''' </summary>
    Public Sub MoverPacoteSubir(ByVal lnCodPacote As Integer)
        Call MoverPacote(lnCodPacote, 0, 1, 0)
    End Sub

    Public Sub MoverPacoteDescer(ByVal lnCodPacote As Integer)
        Call MoverPacote(lnCodPacote, 0, -1, 0)
    End Sub

    Public Sub MoverPacoteDireita(ByVal lnCodPacote As Integer)
        Call MoverPacote(lnCodPacote, 1, 0, 0)
    End Sub

    Public Sub MoverPacoteEsquerda(ByVal lnCodPacote As Integer)
        Call MoverPacote(lnCodPacote, -1, 0, 0)
    End Sub

    'Move o pacote na planilha de linhas de produção (início em dias úteis, seções, duração) e recalcula a LB
    Public Sub MoverPacote(ByVal lnCodPacote As Integer, ByVal lnMovimentoHorizintal As Integer, ByVal lnMovimentoVertical As Integer, ByVal lnDuracao As Integer)
        Try
            ' Row of the package on the production-lines sheet. It is -1 when the package is
            ' absent, which makes the writes below fail into the Catch.
            Dim lnRowLP As Integer = GetRowLP(lnCodPacote)
            With ActiveWorkBook.Worksheets(gcSheetLinhasDeProducao)
                ' WORKDAY with the holiday list in Feriados!A2:A400 moves the start date by
                ' working days and returns a serial number, hence FromOADate; a shift of 0 returns
                ' the date unchanged.
                .Cells(lnRowLP, GetColConf("Data_Inicial")).Value = DateTime.FromOADate(ActiveWorkBook.Application.WorksheetFunction.WorkDay(.Cells(lnRowLP, GetColConf("Data_Inicial")).Value, lnMovimentoHorizintal, ActiveWorkBook.Worksheets("Feriados").Range("A2:A400")))
                ' Both ends move together, so the number of sections spanned stays the same.
                .Cells(lnRowLP, GetColConf("Secao_Inicial")).Value = .Cells(lnRowLP, GetColConf("Secao_Inicial")).Value + lnMovimentoVertical
                .Cells(lnRowLP, GetColConf("Secao_Final")).Value = .Cells(lnRowLP, GetColConf("Secao_Final")).Value + lnMovimentoVertical
                ' Only a positive duration replaces the stored one; the other wrappers pass 0.
                If lnDuracao > 0 Then .Cells(lnRowLP, GetColConf("Duracao_Pacote")).Value = lnDuracao
            End With
            'O recálculo lê a planilha salva
            ActiveWorkBook.Save()
            Call IniciaCalculoExcel()
        Catch ex As Exception
            MsgBox("Erro em MoverPacote(): " & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Function PeriododeBaixaProdutividade(ByVal dtInicio As Date, ByVal dtFim As Date) As Integer


    End Function

    Private Function PeriododeChuva(ByVal dtInicio As Date, ByVal dtFim As Date) As Integer


    End Function

    ''' <summary>
    ''' Builds a summary band near rows 380 to 396. For each of 16 row offsets it samples every 16th
    ''' chart row in each column. It then records, in one summary row per colour class, how many
    ''' cells carry the first colour found in that offset and how many carry another.
    ''' </summary>
    Public Sub CalculaParalelismo()

        Try
            Dim lnContador As Double, lnAtualSequencia As Integer, lnSequencia As Integer
            Dim lnPeriodo As Integer, lnRow As Integer, lnLinha As Integer
            Dim lnLinha16 As Integer

            lnSequencia = 1
            lnLinha = 1
            lnContador = 0
            ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D380:VI395").Value = ""
            ' Blanks the band first; fills are set to white because white is what the scan treats
            ' as empty.
            ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Range("D380:VI395").Interior.Color = RGB(255, 255, 255)

            ' Offset 0 samples rows 22, 38, up to 358, and each higher offset starts one row
            ' further up; columns 4 to 578 are visited for every offset.
            For lnPeriodo = 0 To 15

                'Percorro todas as linhas do gráfico
                For lnRow = 4 To 578

                    'Percorro todas as linhas de acordo com o período observado
                    For lnLinha16 = 22 - lnPeriodo To 359 - lnPeriodo Step 16

                        If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha16, lnRow).Interior.Color <> RGB(255, 255, 255) Then
                            'Pegar o valor da célula
                            If lnContador = 0 Then
                                ' The first non-white colour of this offset becomes the reference
                                ' for every column; lnContador holds a colour value, with 0
                                ' meaning not yet set.
                                lnContador = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha16, lnRow).Interior.Color
                            End If

                            lnAtualSequencia = 0
                            'Se a cor for diferente da primeira encontrada, a numeração vai para a linha seguinte
                            If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha16, lnRow).Interior.Color <> lnContador Then lnAtualSequencia = 1

                            ' Reference-colour cells map to row 395 minus the offset, other
                            ' colours to the row below it.
                            ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(395 - lnPeriodo + lnAtualSequencia, lnRow).Interior.Color = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha16, lnRow).Interior.Color

                            ' Every match in a column writes the same summary cell, so it ends up
                            ' holding the last number written: three reference-colour cells in a
                            ' column leave "3".
                            If lnAtualSequencia = 0 Then
                                ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(395 - lnPeriodo + lnAtualSequencia, lnRow).Value = CStr(lnSequencia)
                                lnSequencia = lnSequencia + 1
                            Else
                                ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(395 - lnPeriodo + lnAtualSequencia, lnRow).Value = CStr(lnLinha)
                                lnLinha = lnLinha + 1
                            End If

                        End If
                    Next

                    ' Both counters restart for each column.
                    lnSequencia = 1
                    lnLinha = 1

                Next
                ' The reference colour is cleared per offset, not per column.
                lnContador = 0
            Next

        Catch ex As Exception
            MsgBox("Erro em CalculaParalelismo(): " & vbCrLf & ex.Message)

        End Try

    End Sub

    Public Sub CalculaPontoDePedido(ByVal lnLPCodigo As Integer, ByVal lnLinhaGrafico As Integer, ByVal lnColuna As Integer)

    End Sub

    'Cálculo da Linha de Balanço
    Private Sub CalculaLBExcel(ByVal lnLPCodigoMover As String)
        ' Workbook-driven drawing: settings come from cells of the "Configuração" sheet and
        ' packages from an ADO query of the production-lines sheet through gcExcelStrConn. It
        ' therefore reads what is saved in the file, which is why MoverPacote saves before calling
        ' it. Unlike CalculaLB, packages span their own start and end sections, and each package's
        ' computed end date is written back to the Data_Final column.
        Dim ldDataGrafico As Date, lnQtdLinhasPorSecao As Integer, lnInicioGrafico As Integer, lnPeriodoLinhas As Integer
        Dim lnLPCodigo As Integer, lnLPCor As Double, lnLPFontColor As Integer, ldLPDataInicial As Date, ldLPDataFinal As Date, ldReprogramacao As Date
        Dim lnLPSecaoInicial As Integer, lnLPSecaoFinal As Integer, lnLPPosicao As Integer, lnLPPeso As Integer, lnNumPacote As Integer
        Dim lnLPFatorDificuldade As Integer, lnLPSalto As Integer, lnLPAtrasoEntreSequencia As Integer
        Dim lnLPNumSecoes As Integer, lnLPNumCol As Integer, lnLPMultSinal As Integer, lnLPSecaoFinalAuxiliar As Integer
        Dim lcLPDescricao As String, lnLPCusto As Double
        Dim lbCancelar As Boolean, lbMarcarGrafico As Boolean, lbExibirProdutos As Boolean, lbProducaoPorDiaObservaPercentualReal As Boolean
        Dim lbMovidoEmUmaSecaoPorDia As Boolean, lbImprimirProdutividade As Boolean
        Dim lcLBCodVersao As String, lcLbDescricao As String, ldConfDataBase As Date
        Dim lnProducao1Dia As Double, lnNumEquipes As Integer, lnQtdEquipesMovimento As Integer, lnQtdRecursoAdotado As Double
        Dim lnDuracao As Integer, lnMin As Integer, lnPacoteVertical As Integer, lnNumSecao As Integer
        Dim lnIntervalo As Integer, lnPrimeiroDia As Integer, lnRowLP As Integer, lnProgress As Integer, lnZoomAntigo As Integer
        Dim lnNumCol As Integer, lnLinha As Integer, lnNumTotPacote As Integer, lnAtrasoEntreSequenciaMes As Integer
        Dim lnAuxHistoricoPessoal(256) As Double, lnAuxHistoricoEquipamento(256) As Double
        Dim lnMedidaCmDecimal As Double, lnMedidaCmPedido As Integer, ldDataInicialEq As Date, ldDataFinalEq As Date, ldDataMes As Date, ldDataDia As Date
        Dim lnPercentualRealizado As Double, lbIncrementaSemana As Boolean, lbFeriado As Boolean
        Dim lnTop As Integer, lnLeft As Integer, lnHeight As Integer, lnWidth As Integer, lnDiasRealizados As Integer
        Dim lnNumMes As Integer, lnPeriodoChuva As Integer, lnBaixaProdutividade As Integer
        Dim lnAuxCont2 As Integer, y As Single
        Dim lcnDadosExcel As ADODB.Connection = Nothing
        Dim lcrsExcel As ADODB.Recordset = Nothing


        Try

            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()

            y = 0
            AtualizaBarra(y)

            ' K7 is the base date for the percent-realised start rule, and K5 the version code
            ' that enables labels and zoom handling. K12 holds a text that, when not empty, stops
            ' cells from being coloured.
            ldConfDataBase = ActiveWorkBook.Worksheets("Configuração").Range("K7").Value.Date
            lcLBCodVersao = ActiveWorkBook.Worksheets("Configuração").Range("K5").Value
            lbCancelar = False
            lcLBCodVersao = ActiveWorkBook.Worksheets("Configuração").Range("K5").Value
            lcLbDescricao = ActiveWorkBook.Worksheets("Configuração").Range("K12").Value


            ldDataGrafico = ActiveWorkBook.Worksheets("Configuração").Range("H4").Value
            ' Rows per section; every row computed below is a multiple of it.
            lnQtdLinhasPorSecao = ActiveWorkBook.Worksheets("Configuração").Range("F4").Value

            lnInicioGrafico = GetInicioGrafico()
            lnPeriodoLinhas = CInt((lnInicioGrafico - 6) / lnQtdLinhasPorSecao)
            ' Date.MinValue means nothing has set the chart start yet, so the date in row 6 of
            ' column D is taken.
            If gdDataInicioGrafico = DateTime.MinValue Then gdDataInicioGrafico = RetornaData(4)

            For Each objSh As Excel.Shape In ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Shapes
                If objSh.Name = "Retângulo" Then objSh.Delete()
            Next

            lbMarcarGrafico = False
            ' Each option is on when its cell holds any text. K6 auto-positions bars, K10 enables
            ' the rain-period call, K3 the per-day share in cells, K8 the percent-realised start
            ' rule, and K9 the analytic-planning rows.
            If Not ActiveWorkBook.Worksheets("Configuração").Range("K6").Value = "" Then
                lbMarcarGrafico = True
            End If

            lbExibirProdutos = False
            If Not ActiveWorkBook.Worksheets("Configuração").Range("K10").Value = "" Then
                lbExibirProdutos = True
            End If

            lbProducaoPorDiaObservaPercentualReal = False
            If Not ActiveWorkBook.Worksheets("Configuração").Range("K3").Value = "" Then
                lbProducaoPorDiaObservaPercentualReal = True
            End If

            lbMovidoEmUmaSecaoPorDia = False
            If Not ActiveWorkBook.Worksheets("Configuração").Range("K8").Value = "" Then
                lbMovidoEmUmaSecaoPorDia = True
            End If

            lbImprimirProdutividade = False
            If Not ActiveWorkBook.Worksheets("Configuração").Range("K9").Value = "" Then
                lbImprimirProdutividade = True
            End If

            ' Weekend and holiday columns get colour value 0 in this path; the auto-position test
            ' below compares against the fill of Configuração!F8 instead.
            LimparGrid(0)

            lnRowLP = 4
            lnIntervalo = 1
            lnProgress = 0
            lnZoomAntigo = 0
            ' The previous zoom is kept in lnZoomAntigo and put back at the end; 0 leaves the zoom
            ' alone.
            If Not lcLBCodVersao = "" Then  'No processamento do Multiplos Projetos não tem planilhas
                ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Activate()
                lnZoomAntigo = ActiveWorkBook.Application.ActiveWindow.Zoom
                ActiveWorkBook.Application.ActiveWindow.Zoom = 100
            End If
            'Pego atividades da planilha de linhas de produção
            strSQL = "Select * From [" & gcSheetLinhasDeProducao & "$] where Codigo Is Not Null And Duracao_Pacote > 0 And Fator_Dificuldade <> -1"


            ' The sheet is queried as a table. The client-side cursor makes RecordCount the real
            ' number of rows, which the progress fraction divides by.
            lcnDadosExcel = New ADODB.Connection
            lcnDadosExcel.ConnectionString = gcExcelStrConn
            lcnDadosExcel.Open()
            lcrsExcel = New ADODB.Recordset
            lcrsExcel.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            lcrsExcel.Open(strSQL, lcnDadosExcel)

            lnNumTotPacote = lcrsExcel.RecordCount
            ' lnRowLP starts at row 4, the first data row, and advances once per record.
            While Not lcrsExcel.EOF


                If lbCancelar Then Exit Sub

                lnLPSalto = 0
                lnLPAtrasoEntreSequencia = 0
                lnPercentualRealizado = 0

                If Not IsDBNull(lcrsExcel.Fields("Codigo").Value) Then lnLPCodigo = lcrsExcel.Fields("Codigo").Value
                If Not IsDBNull(lcrsExcel.Fields("Cor").Value) Then lnLPCor = lcrsExcel.Fields("Cor").Value
                If Not IsDBNull(lcrsExcel.Fields("FontColor").Value) Then lnLPFontColor = lcrsExcel.Fields("FontColor").Value
                If Not IsDBNull(lcrsExcel.Fields("Data_Inicial").Value) Then ldLPDataInicial = lcrsExcel.Fields("Data_Inicial").Value
                ' Sections come from the sheet here, so a package can span several sections; a
                ' null keeps the previous package's value.
                If Not IsDBNull(lcrsExcel.Fields("Secao_Inicial").Value) Then lnLPSecaoInicial = lcrsExcel.Fields("Secao_Inicial").Value
                If Not IsDBNull(lcrsExcel.Fields("Secao_Final").Value) Then lnLPSecaoFinal = lcrsExcel.Fields("Secao_Final").Value
                If Not IsDBNull(lcrsExcel.Fields("Posicao").Value) Then lnLPPosicao = lcrsExcel.Fields("Posicao").Value
                If Not IsDBNull(lcrsExcel.Fields("Duracao_Pacote").Value) Then lnDuracao = lcrsExcel.Fields("Duracao_Pacote").Value
                If Not IsDBNull(lcrsExcel.Fields("Peso_Orcamento").Value) Then lnLPPeso = lcrsExcel.Fields("Peso_Orcamento").Value
                lnProducao1Dia = lnLPPeso / (Math.Abs(lnLPSecaoFinal - lnLPSecaoInicial) + 1)

                If Not IsDBNull(lcrsExcel.Fields("Fator_Dificuldade").Value) Then lnLPFatorDificuldade = lcrsExcel.Fields("Fator_Dificuldade").Value
                If Not IsDBNull(lcrsExcel.Fields("Qtd_Equipes").Value) Then lnNumEquipes = lcrsExcel.Fields("Qtd_Equipes").Value
                If Not IsDBNull(lcrsExcel.Fields("Salto").Value) Then lnLPSalto = lcrsExcel.Fields("Salto").Value
                If Not IsDBNull(lcrsExcel.Fields("Atraso_Entre_Sequencia").Value) Then lnLPAtrasoEntreSequencia = lcrsExcel.Fields("Atraso_Entre_Sequencia").Value
                If Not IsDBNull(lcrsExcel.Fields("LinhaDeProducao").Value) Then lcLPDescricao = lcrsExcel.Fields("LinhaDeProducao").Value
                If Not IsDBNull(lcrsExcel.Fields("Percentual_Realizado").Value) Then lnPercentualRealizado = lcrsExcel.Fields("Percentual_Realizado").Value
                lnLPCusto = 0
                If Not IsDBNull(lcrsExcel.Fields("Custo").Value) Then lnLPCusto = lcrsExcel.Fields("Custo").Value

                lnMin = lnNumEquipes
                ' End minus start: sections 1 to 6 give 5. This is the cost divisor (1 when start
                ' and end are equal), and times the duration it gives the total team-days for the
                ' percent-realised rule.
                lnLPNumSecoes = lnLPSecaoFinal - lnLPSecaoInicial
                lnLPNumCol = lnLPNumSecoes
                If lnLPNumCol = 0 Then lnLPNumCol = 1

                lnQtdEquipesMovimento = lnDuracao * lnLPNumSecoes
                lnPrimeiroDia = 100

                If lnLPSalto <> 0 Then
                    lnProducao1Dia = lnProducao1Dia * lnLPSalto
                End If

                lnAtrasoEntreSequenciaMes = 0
                'Determino o Atraso entre sequência para mudança de mes em um mesmo pacote
                'Situação onde a duração é maior do que o número de equipes e a duração total não é múltiplo do número de equipes
                If lnNumEquipes > 1 And lnDuracao > 0 Then
                    lnAtrasoEntreSequenciaMes = (Math.Round(lnDuracao / lnNumEquipes, 0) * (lnNumEquipes - 1)) + 1
                    If Math.Round(lnDuracao / lnNumEquipes, 0) = 0 Then lnAtrasoEntreSequenciaMes = 1

                End If

                If lnDuracao <= 0 Then

                Else
                    'Calculo o histórico para o início do gráfico de pessoal
                    lnQtdRecursoAdotado = 0
                    If Not lnDuracao = 0 Then
                        lnQtdRecursoAdotado = lnProducao1Dia / lnDuracao
                    End If

                    'Regra adicionada 23/10/2012 (No excel TOTAL DO PACOTE(DuracaoOriginal) / %Realizado = 0)
                    'Não posso usar a duração por que o usuário pode querer instatar um acelerador mesmo com percentual de 0% na data de Hoje
                    If lbMovidoEmUmaSecaoPorDia = True And Not lnPercentualRealizado = 0 Then


                        lnLPNumSecoes = lnLPSecaoFinal - lnLPSecaoInicial
                        If lnLPNumSecoes < 0 Then lnLPNumSecoes = lnLPNumSecoes * -1
                        lnLPNumSecoes = lnLPNumSecoes + 1

                        'Tratamento para quando a duração é igual a zero
                        If lnLPSecaoFinal = lnLPSecaoInicial Then lnLPNumSecoes = 1
                        If lnPercentualRealizado = 0 Then
                            If ldLPDataInicial < ldConfDataBase Then
                                ldLPDataInicial = ldConfDataBase
                            End If
                        End If

                        ' With K8 set and a percent between 0 and 100, the start is moved back so
                        ' that the realised share ends on the base date. Example: duration 4 over
                        ' sections 1 to 6 gives 20 team-days; 25% gives 5 days, so the start
                        ' becomes WORKDAY(base, -4).
                        If lnPercentualRealizado < 100 And lnPercentualRealizado > 0 Then

                            ' Math.Round rounds halves to even, so 2.5 realised days count as 2.
                            lnDiasRealizados = Math.Round(lnQtdEquipesMovimento * (lnPercentualRealizado / 100))
                            ldLPDataInicial = DateTime.FromOADate(ActiveWorkBook.Application.WorksheetFunction.WorkDay(ldConfDataBase, -lnDiasRealizados + 1, ActiveWorkBook.Worksheets("Feriados").Range("A2:A200")))

                        End If
                    End If

                    lnNumSecao = 1

                    lnMin = lnNumEquipes
                    If lnMin <= 0 Then lnMin = 1

                    If lnNumEquipes <= 0 Then lnNumEquipes = 1

                    lnNumPacote = 0
                    lnPacoteVertical = 1
                    If (lnNumEquipes > 1) Then
                        If lnLPSalto = 0 Then
                            lnLPSalto = 1
                        End If

                        lnLPSalto = lnLPSalto * lnNumEquipes
                    End If

                    While lnMin > 0

                        'Definição do Sinal para encontrar a linha do Pacote no gráfico
                        lnLPMultSinal = 1
                        If lnLPSecaoInicial > lnLPSecaoFinal Then
                            lnLPMultSinal = -1
                        End If

                        lnNumCol = 1
                        lnNumCol = GetNumCol(ldLPDataInicial)

                        'Calculo do número sequencial da coluna de Actionivepoints
                        If lnLPMultSinal = 1 Then
                            lnLinha = lnInicioGrafico - ((lnLPSecaoInicial - 1) * lnQtdLinhasPorSecao) - lnLPPosicao + 1 - lnNumPacote - ((lnPacoteVertical - 1) * (lnQtdLinhasPorSecao - 1))
                        Else
                            lnLinha = (lnInicioGrafico - (((lnLPSecaoInicial - 1) * lnQtdLinhasPorSecao) - 1) - 1) - (lnLPPosicao - 1) + ((lnPacoteVertical - 1) * lnQtdLinhasPorSecao)
                        End If

                        'Multiplico o Signal pela quantidade de pessoas para pacotes com equipes em testes seguidos
                        If Not lnLPSalto < 1 Then
                            lnLPMultSinal = lnLPMultSinal * lnLPSalto
                        End If

                        lnLPSecaoFinalAuxiliar = lnLPSecaoFinal

                        If lbImprimirProdutividade = True Then
                            Call InserePlanejamentoAnalitico(lnLPCodigo, lcLPDescricao, ldLPDataInicial, ldLPDataFinal, lnLPCusto, True, "") 'Insere linha de resumo
                        End If

                        ' Example: sections 1 to 6 and 3 teams give a step of 3. Team 1 draws
                        ' sections 1 and 4, team 2 sections 2 and 5, and team 3 sections 3 and 6.
                        For lnAuxCont2 = lnLPSecaoInicial + lnPacoteVertical - 1 To lnLPSecaoFinalAuxiliar Step lnLPMultSinal

                            If lbCancelar Then Exit For

                            lnMedidaCmPedido = lnDuracao
                            lbIncrementaSemana = True

                            ldDataInicialEq = RetornaData(lnNumCol)

                            While Not lnMedidaCmPedido = 0
                                lbFeriado = False
                                'Tem que achar o final da semana
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "SÁB" Or ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "DOM" Then
                                    lnMedidaCmPedido = lnMedidaCmPedido + 1
                                    lbFeriado = True
                                ElseIf LinhaDeBalanco.Feriado(RetornaData(lnNumCol)) Then
                                    lnMedidaCmPedido = lnMedidaCmPedido + 1
                                    lbFeriado = True
                                End If

                                If Not lnLPFatorDificuldade = -1 Then
                                    ' Auto-position: any filled cell whose colour differs from the
                                    ' fill of Configuração!F8 counts as occupied, and the bar
                                    ' moves one step against the direction of travel.
                                    If lbMarcarGrafico And ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.ColorIndex <> -4142 And ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.Color <> ActiveWorkBook.Worksheets("Configuração").Cells(8, 6).Interior.Color Then
                                        lnLinha = lnLinha + lnLPMultSinal * -1
                                    End If

                                    If lcLbDescricao = "" Then
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Interior.Color = lnLPCor
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).ID = lnLPCodigo
                                    End If
                                End If

                                If lbProducaoPorDiaObservaPercentualReal And Not lbFeriado And lnQtdRecursoAdotado >= 0 Then
                                    If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = "" Then
                                        ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = 0
                                    End If

                                    ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Value + lnQtdRecursoAdotado
                                End If

                                If lbIncrementaSemana Then
                                    Call CalculaRecursosAdotados(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    If lnNumSecao = 1 Then
                                        Call CalculaPontoDePedido(lnLPCodigo, lnLinha, lnNumCol)
                                    End If

                                    'Desenha o retangulo com o nome da LP
                                    If lcLBCodVersao <> "" And lnLPFatorDificuldade > 0 Then
                                        ' A label is drawn on the first day of each section when a
                                        ' version code is set and the difficulty factor is above
                                        ' 0.
                                        lnTop = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Top
                                        lnLeft = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Left
                                        lnHeight = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(lnLinha, lnNumCol).Height
                                        ' Width is 10 points per character: a 12-character name
                                        ' gives 120.
                                        lnWidth = Len(lcLPDescricao) * 10

                                        Dim oShape As Excel.Shape = ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Shapes.AddShape(Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangle, lnLeft, lnTop, lnWidth, lnHeight)
                                        ActiveWorkBook.Application.Calculate()
                                        With oShape
                                            ' The name lets the next run's delete loop find and
                                            ' remove this label.
                                            .Name = "Retângulo"
                                            .Fill.Transparency = 1
                                            .Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
                                            .TextFrame.Characters().Font.Color = lnLPFontColor
                                            .TextFrame.Characters().Text = lcLPDescricao
                                        End With
                                        ActiveWorkBook.Application.Calculate()
                                    End If
                                End If

                                If Not lnPrimeiroDia = Month(RetornaData(lnNumCol)) And Not (lnDuracao = 0) Then

                                    Call CalculaRecursosHumanos(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    Call CalculaEquipamentos(lnLPCodigo, RetornaData(lnNumCol), lnNumSecao)

                                    ldDataMes = RetornaData(lnNumCol)
                                    lnMedidaCmDecimal = 0
                                    lnPrimeiroDia = Month(ldDataMes)
                                    lnIntervalo = lnIntervalo + 1

                                    lnPrimeiroDia = Month(RetornaData(lnNumCol))
                                End If

                                ' With H10 filled, each working day adds the daily share divided
                                ' by 100 to the month's slot 2+month index. Example: share 5 on 20
                                ' working days of month 2 puts 1.0 in slot 4, later written to
                                ' column D of Conf.Grafico row 8.
                                If ActiveWorkBook.Worksheets("Configuração").Range("H10").Value <> "" Then
                                    If Not lbFeriado Then
                                        lnMedidaCmDecimal = lnMedidaCmDecimal + lnQtdRecursoAdotado
                                        ldDataMes = RetornaData(lnNumCol)
                                        ldDataDia = DateSerial(Year(ldDataMes), Month(ldDataMes), 2)
                                        lnNumMes = GetNumMes(ldDataMes)
                                        lnAuxHistoricoPessoal(2 + lnNumMes) = lnAuxHistoricoPessoal(2 + lnNumMes) + lnQtdRecursoAdotado / 100
                                    End If
                                End If

                                lbIncrementaSemana = False

                                lnMedidaCmPedido = lnMedidaCmPedido - 1

                                lnNumCol = lnNumCol + 1
                            End While

                            'Chamar Planejamento analítico com data final
                            ldDataFinalEq = RetornaData(lnNumCol)
                            If lbImprimirProdutividade Then
                                Call InserePlanejamentoAnalitico(lnLPCodigo, lcLPDescricao, ldDataInicialEq, ldDataFinalEq, lnLPCusto / lnLPNumCol, False, lnNumSecao)
                            End If

                            If Not lnAtrasoEntreSequenciaMes = 0 And lnNumEquipes = 0 Then
                                ldReprogramacao = DateTime.FromOADate(ActiveWorkBook.Application.WorksheetFunction.WorkDay(RetornaData(lnNumCol), -lnAtrasoEntreSequenciaMes, ActiveWorkBook.Worksheets("Feriados").Range("A2:A400")))
                                lnNumCol = GetNumCol(ldReprogramacao)
                            End If

                            'Insere Salto
                            If Not lnLPAtrasoEntreSequencia = 0 Then
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "SÁB" Then lnNumCol = lnNumCol + 2
                                If ActiveWorkBook.Worksheets(gcSheetLinhasDeBalanco).Cells(5, lnNumCol).Value = "DOM" Then lnNumCol = lnNumCol + 1
                                While LinhaDeBalanco.Feriado(RetornaData(lnNumCol))
                                    lnNumCol = lnNumCol + 1
                                End While

                                ' The same skip of weekends and holidays as in CalculaLB comes
                                ' first, but the delay itself uses WORKDAY with Feriados!A2:A400
                                ' rather than AddWorkingDays.
                                ldReprogramacao = DateTime.FromOADate(ActiveWorkBook.Application.WorksheetFunction.WorkDay(RetornaData(lnNumCol), lnLPAtrasoEntreSequencia, ActiveWorkBook.Worksheets("Feriados").Range("A2:A400")))
                                lnNumCol = GetNumCol(ldReprogramacao)
                            End If

                            If Not lnLPMultSinal < 1 Then
                                lnLinha = lnLinha - lnQtdLinhasPorSecao * lnLPMultSinal
                            Else
                                lnLinha = lnLinha + lnQtdLinhasPorSecao * lnLPMultSinal * -1
                            End If

                            lnNumSecao = lnNumSecao + 1
                            lnIntervalo = 0
                        Next

                        lnMin = lnMin - 1
                        lnNumPacote = lnNumPacote + 1
                        lnPacoteVertical = lnPacoteVertical + 1
                    End While

                    ' Writes the end date back; the column before lnNumCol is the last painted day
                    ' when no delay moved lnNumCol after the last section.
                    ActiveWorkBook.Worksheets(gcSheetLinhasDeProducao).Cells(lnRowLP, Int(GetColConf("Data_Final"))).Value = RetornaData(lnNumCol - 1)

                    If lbExibirProdutos = True Then
                        lnPeriodoChuva = PeriododeChuva(ldLPDataInicial, RetornaData(lnNumCol - 1))
                    End If

                    lnBaixaProdutividade = PeriododeBaixaProdutividade(ldLPDataInicial, RetornaData(lnNumCol - 1))
                End If

                lnRowLP = lnRowLP + 1

                lnProgress = lnProgress + 1
                y = lnProgress / lnNumTotPacote
                AtualizaBarra(y)
                If gbPararCalculo Then oFrmProcesso.Close() : Exit Sub

                ' Advances only after all per-package work, including the cancellation check
                ' above.
                lcrsExcel.MoveNext()
            End While

            'Comando adicionado para que o coloque as linhas da coluna Z (série historia) 
            For lnNumMes = 1 To 58
                If Not lnAuxHistoricoPessoal(2 + lnNumMes) = 0 Then
                    ActiveWorkBook.Worksheets("Conf.Grafico").Cells(8, 2 + lnNumMes) = lnAuxHistoricoPessoal(2 + lnNumMes)
                End If
            Next lnNumMes

            If Not lnZoomAntigo = 0 Then
                ActiveWorkBook.Application.ActiveWindow.Zoom = lnZoomAntigo
            End If
            ActiveWorkBook.Application.ScreenUpdating = True
            oFrmProcesso.Hide()

            MsgBox("Cálculo Concluido")

        Catch ex As Exception
            MsgBox("Erro em CalculaLB() : " & vbCrLf & ex.Message)

        Finally
            ' Runs on every exit from the Try, including the cancellation Exit Sub, so the
            ' recordset and connection are closed each time they are still open.
            If Not lcrsExcel Is Nothing AndAlso lcrsExcel.State <> ADODB.ObjectStateEnum.adStateClosed Then lcrsExcel.Close()
            If Not lcnDadosExcel Is Nothing AndAlso lcnDadosExcel.State <> ADODB.ObjectStateEnum.adStateClosed Then lcnDadosExcel.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Steps one calendar day at a time in the direction of ShiftDate and counts only days that are
    ''' not Saturday, Sunday or a holiday. It stops when |ShiftDate| such days have been counted.
    ''' Example: Friday +1 skips the weekend and returns Monday; a shift of 0 returns DateIn even on
    ''' a weekend.
    ''' </summary>
    Public Function AddWorkingDays(ByVal DateIn As Date, ByVal ShiftDate As Integer) As Date
        Dim lnShiftCount As Integer

        lnShiftCount = ShiftDate

        AddWorkingDays = DateIn
        Do While lnShiftCount <> 0
            AddWorkingDays = AddWorkingDays.AddDays(IIf(ShiftDate < 0, -1, 1))
            If Not (Weekday(AddWorkingDays) = vbSunday Or Weekday(AddWorkingDays) = vbSaturday Or LinhaDeBalanco.Feriado(AddWorkingDays)) Then
                lnShiftCount = lnShiftCount - Math.Sign(ShiftDate)
            End If
        Loop


    End Function
End Module
