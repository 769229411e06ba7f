''' <summary>
''' Builds the Primavera load sheets inside the active workbook, expanding each production line from
''' LinhasDeProducao by team and section into TASK, PROJCOST and TASKPRED rows filled with the
''' matching Orçamento items. Every read goes through AbrePlanilha, which runs SQL against the
''' workbook's own sheets through ADODB using the shared strSQL and gcExcelStrConn. Column B of the
''' budget sheet is the shared claim marker: LimparPlanilhaDeCarga resets it to "i" and an item
''' turns "x" once a task uses it. IniciaExportacaoPrimavera runs the table builders, the generator
''' and the save in order, and the gbPararCalculo flag lets CancelarExportacaoPrimavera stop
''' generation and skip saving.
''' </summary>
Public Module Primavera
    '################################################### EXPORTAR DADOS PARA PLANILHA PRIMAVERA ###################################################

    Private Sub ExportaItensNaoPlanejados(ByVal lnContadorIDAtividade As Integer, ByVal lnContadorPrimavera As Integer)
        ' Writes one TASK and one PROJCOST row for every budget line whose Check column is "x", in
        ' Sequencia order, starting at sheet row lnContadorPrimavera and activity number
        ' lnContadorIDAtividade. Both counters are ByVal, so the increments made in the loop never
        ' reach the caller.
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        ' strSQL is shared by every method in the module, so each one assigns its own query right
        ' before calling AbrePlanilha.
        strSQL =
        "Select PEP,Descricao,Quantidade,Custo_Unitario,UnidadeDeMedicao,Fase,UDF_SETOR,ID From [Orçamento$] Where Check = 'x' ORDER BY Sequencia ASC"
        ' AbrePlanilha opens a client-side cursor, which is why RecordCount below holds the real
        ' number of rows instead of -1.
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        Dim lcPEP As String
        Dim lcDesc As String
        Dim lcUnid As String
        Dim lcFase As String
        Dim lcSetor As String
        Dim lcLocal As String
        Dim lcIDOrcamento As String
        Dim lcPctPrimavera As String
        Dim lcTarefaID As String
        Dim lnI As Integer
        Dim lnUltimaLinhaOrc As Integer
        Dim lcLinhaDeProducao As String
        Dim lcTipoRelacao As String
        Dim lcMsgNaoEncontrado As String
        Dim lnInteraction As Integer
        Dim lcLocalOrcamentoLbl As String
        Dim lcDataInicial As String
        Dim lcFases As String
        Dim lcBarraLBAnterior As String
        Dim lcLocalLB As String
        Dim lnFolhasQtd As Integer
        Dim lnPassoAtual As Integer
        Dim lnPercualPrimavera As Double

        ' The row count serves twice: it chooses between the export loop and the not-found
        ' message, and it is the total passed to the progress bar.
        lnUltimaLinhaOrc = rsPlanilha.RecordCount
        lcTipoRelacao = "II"
        lnFolhasQtd = 0
        lnInteraction = 1
        lnPassoAtual = 0
        lnPercualPrimavera = 0
        ' lnI is the 1-based position of the item in this export and is written to TASK column 17.
        lnI = 1

        If lnUltimaLinhaOrc > 0 Then
            Do While Not rsPlanilha.EOF
                lcPEP = rsPlanilha.Fields("PEP").Value
                lcDesc = rsPlanilha.Fields("Descricao").Value
                ' lnPassoAtual and lnPercualPrimavera are reused here to carry quantity and unit
                ' cost to PROJCOST; lnPassoAtual is an Integer, so a quantity of 2.5 reaches the
                ' sheet as 2 after VB's banker's rounding.
                lnPassoAtual = rsPlanilha.Fields("Quantidade").Value
                lnPercualPrimavera = rsPlanilha.Fields("Custo_Unitario").Value
                lcUnid = rsPlanilha.Fields("UnidadeDeMedicao").Value
                lcFase = rsPlanilha.Fields("Fase").Value
                lcSetor = rsPlanilha.Fields("UDF_SETOR").Value
                lcIDOrcamento = rsPlanilha.Fields("ID").Value

                ActiveWorkBook.Application.ScreenUpdating = False
                ' The activity code is the lcTarefaID prefix followed by the counter; Str puts a
                ' leading space before positive numbers and the inner Trim removes it, so counter
                ' 10010 contributes "10010".
                lcPctPrimavera = Trim(lcTarefaID & Trim(Str(lnContadorIDAtividade)))
                '
                'Faz a Exportação
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                ' Every exported task starts with the status "Não Iniciado"; columns 3, 6, 8 and
                ' 10 take the local variables that this method reads but does not fill from the
                ' recordset.
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 2).Value = "Não Iniciado"
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 3).Value = lcDataInicial
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 4).Value = lcPEP 'IDPrimavera
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 5).Value = lcDesc 'Descricao
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 6).Value = lcLocalOrcamentoLbl
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 7).Value = lcUnid 'Unidade da Atividade
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 8).Value = lcLocal
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 9).Value = lcSetor
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 10).Value = lcFases
                'Atualiza Barra de Status
                Genericas.AtualizaBarraPrimavera("Desc. Pct. Orçamento : " & lcLocalOrcamentoLbl & " -- / -- Linha de Produção : " & lcLinhaDeProducao, lnInteraction, lnUltimaLinhaOrc, lcDesc, lnI, lnUltimaLinhaOrc, lcLocal, "")
                ' All items exported here get a fixed duration of 5 in column 11, whereas the
                ' generator derives planned durations from the package duration.
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 11).Value = 5
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 13).Value = lcFase
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = ""
                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 17).Value = lnI
                '
                '#############################################################DADOS PROJCOST
                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 2).Value = lcDesc
                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 3).Value = lnPassoAtual
                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 4).Value = lnPercualPrimavera
                ' Budget rows sit one below their ID because row 1 is the header, so ID 42 is
                ' marked on row 43, column B.
                ActiveWorkBook.Worksheets(LcShetOrcamento).Cells(CDbl(lcIDOrcamento) + 1, 2).Value = "i"
                ActiveWorkBook.Application.ScreenUpdating = True
                'Prepara Dados Para Relacionar a LB a Seu Antecessor
                lcBarraLBAnterior = lcPctPrimavera
                '
                lnContadorPrimavera = lnContadorPrimavera + 1
                ' Activity numbers advance in steps of 10, giving codes such as 10010, 10020,
                ' 10030.
                lnContadorIDAtividade = lnContadorIDAtividade + 10
                lnI = lnI + 1
                lnInteraction = lnInteraction + 1
                lnPassoAtual = 0
                lnPercualPrimavera = 0
                rsPlanilha.MoveNext()
            Loop
        Else
            ' With no rows the message goes through the last argument of AtualizaBarraPrimavera,
            ' which the normal loop leaves as an empty string.
            lcMsgNaoEncontrado = "Nenhum Registro Encontrado Para : Linha de Producao : " & lcLinhaDeProducao & _
            "   -   Local Orçamento : " & lcLocal & "    -    Local LB :" & lcLocalLB
            Genericas.AtualizaBarraPrimavera(lcLinhaDeProducao, lnInteraction, lnUltimaLinhaOrc, lcDesc, lnI, lnUltimaLinhaOrc, lcLocal, lcMsgNaoEncontrado)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the package relationship sheet in two passes: production-line codes and names in
    ''' columns D and E, then the distinct budget packages in columns A and B, and finally fills
    ''' column C with the code of the line whose name matches each package.
    ''' </summary>
    Public Sub GeraTabelaDeRalacionamentosDePacotes()
        ' Recalculation, screen updating and events are switched off while the sheet is rewritten
        ' cell by cell and are switched back on by the last lines of the method.
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationManual
        ActiveWorkBook.Application.ScreenUpdating = False
        ActiveWorkBook.Application.EnableEvents = False
        '
        ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Range("A2:N10000") = ""

        '
        '====================================================================> Criando Tabela de Locais X Pacotes
        strSQL = "Select Distinct Codigo,LinhaDeProducao from [LinhasDeProducao$] WHERE Codigo <> 0"
        '
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        Dim lcLBTalbeza, lcLBPrimavera As String
        Dim lnContadorTabelaLPsPrimavera As Integer
        ' Lines with Codigo 0 are excluded by the query, so only coded production lines enter the
        ' lookup table in columns D and E.
        lnContadorTabelaLPsPrimavera = rsPlanilha.RecordCount
        Dim lnLinhaPacote As Integer = 1
        ' The empty Else leaves columns D and E blank, which makes the later search for
        ' predecessors find nothing.
        If lnContadorTabelaLPsPrimavera > 0 Then
            Do While Not rsPlanilha.EOF
                lcLBTalbeza = rsPlanilha.Fields("Codigo").Value
                lcLBPrimavera = rsPlanilha.Fields("LinhaDeProducao").Value
                ' Writing at lnLinhaPacote + 1 puts the first record on row 2, directly under the
                ' header row.
                ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells((lnLinhaPacote) + 1, 4).Value = lcLBTalbeza
                'Escreve LB de seu antecessor
                ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells((lnLinhaPacote) + 1, 5).Value = lcLBPrimavera

                lnLinhaPacote = lnLinhaPacote + 1

                rsPlanilha.MoveNext()
            Loop
        Else
        End If
        '=====================================================>Final de Criação de Tabela X Pacotes
        'Cria tabela de Pacotes na Sequencia
        Dim lnLBLinhaAtual As Integer
        Dim lcLBAlvo As String
        '
        '############### STRING DE CONEXÃO COM TABELA
        strSQL = "Select Distinct Cod_Pacote from [Orçamento$]"
        '
        rsPlanilha = AbrePlanilha(strSQL)
        ' The second query lists each Cod_Pacote once; its rows go to column A as a running number
        ' and column B as the package code, again from row 2.
        lnContadorTabelaLPsPrimavera = rsPlanilha.RecordCount
        lnLinhaPacote = 1
        If lnContadorTabelaLPsPrimavera > 0 Then
            Do While Not rsPlanilha.EOF
                lcLBTalbeza = rsPlanilha.Fields("Cod_Pacote").Value
                'Escreve Numero Sequencial Das Linhas
                ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells((lnLinhaPacote) + 1, 1).Value = lnLinhaPacote
                'Escreve Pacotes
                ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells((lnLinhaPacote) + 1, 2).Value = lcLBTalbeza
                lnLinhaPacote = lnLinhaPacote + 1

                rsPlanilha.MoveNext()
            Loop
            'Procura Seu Antecessor
            For lnLBLinhaAtual = 2 To 1000
                ' The outer scan stops at the first row with an empty column A, which is the row
                ' right after the last package written above; 1000 is the upper bound of rows
                ' examined.
                If CStr(ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaAtual, 1).Value) = "" Then
                    Exit For
                End If
                ' For a package in column B the inner loop searches column E for a production-line
                ' name equal to the package code and copies that line's code from column D into
                ' column C. Example: B5 = "ALV" and E9 = "ALV" with D9 = 12 give C5 = 12.
                If CStr(ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaAtual, 2).Value) <> "" Then
                    lcLBAlvo = ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaAtual, 2)
                    Dim lnLBLinhaRetorno As Integer
                    Dim lcLBLinhaRetorno As String
                    For lnLBLinhaRetorno = 2 To 1000
                        ' Only the first matching row is used because the loop exits right after
                        ' writing column C.
                        If ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaRetorno, 5) = lcLBAlvo Then
                            'Pega Seu Antecessor
                            lcLBLinhaRetorno = ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaRetorno, 4)
                            'Escreve na tabela seu antecessor
                            ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaAtual, 3) = lcLBLinhaRetorno
                            Exit For
                        Else
                            'Se Não achar Seguir Adiante
                        End If
                        ' The inner search stops at the first empty column D, the end of the first
                        ' table; a package with no matching name keeps column C empty.
                        If CStr(ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnLBLinhaRetorno, 4).Value) = "" Then
                            Exit For
                        End If
                    Next
                End If
            Next
            ' The confirmation is shown only when the package query returned rows.
            MsgBox("Tabela Criada em : RELACIONAMENTO_PACOTES ")
        Else
            MsgBox("Não foi possível encontrar nenhum registro", vbCritical)
            Exit Sub
        End If
        '
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        ActiveWorkBook.Application.ScreenUpdating = True
        ActiveWorkBook.Application.EnableEvents = True

    End Sub
    ''' <summary>
    ''' Lists every LinhaDeProducao value, duplicates included, on TESTEDEDADOS with a running
    ''' number in column A and the name in column B, after clearing A2:N10000.
    ''' </summary>
    Public Sub VerificaPacotesOrcadosSemCronograma()
        ActiveWorkBook.Worksheets("TESTEDEDADOS").Range("A2:N10000") = ""
        '
        strSQL = "Select LinhaDeProducao from [LinhasDeProducao$]"
        '
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        Dim lcUniqueIdLocal As String
        Dim lnContadorTabelaPavimentos As Integer
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        ' RecordCount is valid here because AbrePlanilha opens a client-side cursor, and zero rows
        ' lead to the critical message instead of the loop.
        lnContadorTabelaPavimentos = rsPlanilha.RecordCount
        Dim lnLinhaPacote As Integer = 1
        If lnContadorTabelaPavimentos > 0 Then
            Do While Not rsPlanilha.EOF
                lcUniqueIdLocal = rsPlanilha.Fields("LinhaDeProducao").Value
                ActiveWorkBook.Worksheets("TESTEDEDADOS").Cells((lnLinhaPacote) + 1, 1).Value = lnLinhaPacote
                ActiveWorkBook.Worksheets("TESTEDEDADOS").Cells((lnLinhaPacote) + 1, 2).Value = lcUniqueIdLocal
                lnLinhaPacote = lnLinhaPacote + 1
                rsPlanilha.MoveNext()
            Loop
            MsgBox("Tabela Criada em : TESTEDEDADOS ")
        Else
            MsgBox("Não foi possível encontrar nenhum registro", vbCritical)
        End If
    End Sub
    ''' <summary>
    ''' Lists each distinct Local of the budget in alphabetical order on TESTEDEDADOS; since it
    ''' clears the same range as VerificaPacotesOrcadosSemCronograma, running one erases the other's
    ''' output.
    ''' </summary>
    Public Sub VerificaPacotesNaoOrcados()
        ActiveWorkBook.Worksheets("TESTEDEDADOS").Range("A2:N10000") = ""
        strSQL = "Select Distinct Local From [Orçamento$] ORDER BY Local "
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        Dim lcUniqueIdLocal As String
        Dim lnContadorTabelaPavimentos As Integer
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        '
        lnContadorTabelaPavimentos = rsPlanilha.RecordCount
        Dim lnLinhaPacote As Integer = 1
        If lnContadorTabelaPavimentos > 0 Then
            Do While Not rsPlanilha.EOF
                lcUniqueIdLocal = rsPlanilha.Fields("Local").Value
                ActiveWorkBook.Worksheets("TESTEDEDADOS").Cells((lnLinhaPacote) + 1, 1).Value = lnLinhaPacote
                ActiveWorkBook.Worksheets("TESTEDEDADOS").Cells((lnLinhaPacote) + 1, 2).Value = lcUniqueIdLocal
                lnLinhaPacote = lnLinhaPacote + 1
                rsPlanilha.MoveNext()
            Loop
            MsgBox("Tabela Criada em : TESTEDEDADOS ")
        Else
            MsgBox("Não foi possível encontrar nenhum registro", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Raises the flag that GerarPlanilhaDeCarga checks at each production line and each section;
    ''' that method clears the flag when it starts, so only a cancel issued while it is running
    ''' takes effect.
    ''' </summary>
    Public Sub CancelarExportacaoPrimavera()
        gbPararCalculo = True
    End Sub
    ''' <summary>
    ''' Builds the budget-location and package tables, then the load sheets, and saves them as
    ''' Primavera.xlsx unless the export was cancelled. The progress form is kept between exports.
    ''' </summary>
    Public Sub IniciaExportacaoPrimavera()
        ' The progress form is created on first use and again whenever the previous one was closed
        ' and disposed, so a fresh instance is never built while a live one exists.
        If oFrmProgressoPrimavera Is Nothing OrElse oFrmProgressoPrimavera.IsDisposed Then oFrmProgressoPrimavera = New frmProgressoPrimavera
        oFrmProgressoPrimavera.Show()
        ' The steps run one after another and each shows its own message box; a cancel inside
        ' GerarPlanilhaDeCarga leaves the partial load sheets in this workbook and skips writing
        ' Primavera.xlsx.
        GerarTabelaDeLocais()
        GeraTabelaDeRalacionamentosDePacotes()
        GerarPlanilhaDeCarga()
        If Not gbPararCalculo Then SalvarPlanilhaDeCarga()
    End Sub

    ' Opens a query on the workbook's sheets through ADODB, as CalculaLBExcel does.
    Private Function AbrePlanilha(ByVal lcSQL As String) As ADODB.Recordset
        ' Every call opens a new connection with the shared gcExcelStrConn string, so callers
        ' receive a recordset already bound to its own connection.
        Dim loConexao As New ADODB.Connection
        loConexao.ConnectionString = gcExcelStrConn
        loConexao.Open()
        AbrePlanilha = New ADODB.Recordset
        ' A client-side cursor is needed for RecordCount, which every caller reads before walking
        ' the rows with EOF and MoveNext.
        AbrePlanilha.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        ' Assigning to the function name sets the return value, so the opened recordset is what
        ' the caller receives.
        AbrePlanilha.Open(lcSQL, loConexao)
    End Function

    '################################################### FIM DE EXPORTAR DADOS PARA PLANILHA PRIMAVERA ###################################################
    Public Sub GerarTabelaDeLocais()
        'Escrever tabela de pavimentos
        ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Range("A3:C10000") = ""
        ' Distinct budget locals sorted alphabetically become the rows of the locals table,
        ' numbered in column A and named in column B from row 2.
        strSQL = "Select Distinct Local From [Orçamento$] ORDER BY Local "
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        Dim lcUniqueIdLocal As String
        Dim lnContadorTabelaPavimentos As Integer
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        '
        lnContadorTabelaPavimentos = rsPlanilha.RecordCount
        Dim lnLinhaPacote As Integer = 1
        If lnContadorTabelaPavimentos > 0 Then
            Do While Not rsPlanilha.EOF
                lcUniqueIdLocal = rsPlanilha.Fields("Local").Value
                ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells((lnLinhaPacote) + 1, 1).Value = lnLinhaPacote
                ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells((lnLinhaPacote) + 1, 2).Value = lcUniqueIdLocal
                lnLinhaPacote = lnLinhaPacote + 1
                rsPlanilha.MoveNext()
            Loop
            '
            Dim lnLBLinhaAtual As Integer
            Dim lcLBAlvo As String
            Dim lcLBLinhaRetorno As String
            'Procura Seu Antecessor
            For lnLBLinhaAtual = 2 To 1000
                If CStr(ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaAtual, 1).Value) = "" Then
                    Exit For
                End If
                ' For each local in column B the inner loop looks for the same text in column E of
                ' this sheet and copies the neighbouring column D value into column C; the first
                ' match wins.
                If CStr(ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaAtual, 2).Value) <> "" Then
                    lcLBAlvo = ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaAtual, 2)
                    Dim lnLBLinhaRetorno As Integer
                    For lnLBLinhaRetorno = 2 To 1000
                        If ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaRetorno, 5) = lcLBAlvo Then
                            'Pega Seu Antecessor
                            lcLBLinhaRetorno = ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaRetorno, 4)
                            'Escreve na tabela seu antecessor
                            ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaAtual, 3) = lcLBLinhaRetorno
                            Exit For
                        Else
                            'Se Não achar Seguir Adiante
                        End If
                        ' The search also stops at the first empty column D, so a local with no
                        ' match keeps column C empty.
                        If CStr(ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(lnLBLinhaRetorno, 4).Value) = "" Then
                            Exit For
                        End If
                    Next
                End If
            Next
            '
            MsgBox("Tabela Criada em : TABELA_LOCAIS_ORCAMENTO ")
        Else
            ' This message replaces the locals-table confirmation when the budget query returns no
            ' rows.
            MsgBox("Não foi possível encontrar nenhum valor na tabela de orçamento", vbCritical)
        End If

        'Fim de Escrever Locais do Orçamento

    End Sub
    ''' <summary>
    ''' Empties the three output sheets from row 3 down, leaving their two header rows, and sets
    ''' column B of the budget to "i" for rows 2 to 10000 so that every item starts out unclaimed.
    ''' </summary>
    Public Sub LimparPlanilhaDeCarga()
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        ActiveWorkBook.Worksheets("TASK").Range("A3:S10000") = ""
        ActiveWorkBook.Worksheets("PROJCOST").Range("A3:F10000") = ""
        ActiveWorkBook.Worksheets("TASKPRED").Range("A3:S10000") = ""
        ' GerarPlanilhaDeCarga relies on this reset, because it claims an item only while its
        ' column B still reads "i".
        ActiveWorkBook.Worksheets(LcShetOrcamento).Range("B2:B10000") = "i"
    End Sub

    ''' <summary>
    ''' Walks the production lines, splits each into team passes over its section range, and for
    ''' every section writes one task per matching budget item, or one placeholder task when there
    ''' is none, chaining the tasks on TASKPRED. Items still unclaimed at the end can then be
    ''' appended when Configuração O11 is filled.
    ''' </summary>
    Public Sub GerarPlanilhaDeCarga()
        '-----------------------------------------------> Inicializa Variaveis
        Dim lcPctPrimavera As String
        Dim lcLinhaDeProducaoDescritivo As String
        Dim lcLBPavimentDescricao As String
        Dim lcPacote As String
        Dim lcLocal As String
        Dim lcCheck As String
        Dim lcPEP As String
        Dim lcDesc As String
        Dim lcUnid As String
        Dim lcFase As String
        Dim lcSetor As String
        Dim lcSequencia As String
        Dim lcTipoRelacao As String
        Dim lcMsgNaoEncontrado As String
        Dim lcPrimeiraTarefa As String
        '
        Dim lnContadorPrimavera As Integer
        Dim lnContadorPrimaveraPai As Integer
        Dim lnMaxLBTasks As Integer
        Dim lnLinhaAtual As Integer
        Dim lnInteraction As Integer
        Dim lnItem As Integer
        Dim lnTotalItens As Integer
        '
        Dim lcIDAPagar As String
        Dim lcSetores As String
        Dim lcFases As String
        Dim lcIDOrcamento As String
        '
        Dim lnIDAtividade As Integer
        Dim lnPercentuaBarra As Single
        '
        Dim gbEhNovaTarefa As Boolean
        Dim bLinhaProducaoEhNova As Boolean
        Dim gbBarraLBAnteriorVazio As Boolean
        Dim gbExistePacoteNaoOrcado As Boolean
        '
        Dim ldDateCronogram As Date
        Dim ldDateCronogramTemp As Date
        Dim lnContadorCronogram As Integer
        Dim lcContadorArrayLimit As Integer
        Dim lnContadorArrayLimit As Integer
        Dim lnTamanhoTarefaPrimavera As Integer
        Dim lnNovoTamanhoTarefa(256) As Double
        Dim lnVetorIndexCronogram(256) As Double
        Dim lnFimDaLinhaDeProducao As Integer
        Dim lnTamanhoDaLinhaDeProducao As Integer
        Dim lnSaltoDeLinhaDePavimento As Integer
        Dim lnCardinalidade As Integer
        Dim lnDiferencaSecoes As Integer
        Dim lnCardinalidadeEscala As Integer
        Dim lnDurationCronogramSecao As Double
        Dim lnCustoTarefa As Double
        Dim lnSaltoEquipes As Integer
        Dim lnEquipeAtual As Integer
        Dim lnContadorEquipes As Integer
        Dim lnContadorTarefa As Integer
        Dim lnContadorSecao As Integer
        Dim lnSecaoOffset As Integer
        Dim lnSecaoAtual As Integer
        Dim lnSecaoFinal As Integer
        Dim lnSecaoLocal As Integer
        Dim lnPassoSecao As Integer
        Dim lnLag As Integer
        Dim lnQuantidade As Integer
        Dim lnCustoUnitario As Double
        Dim lnDuracaoAtividade As Double
        Dim lnDuracaoTarefa As Double
        Dim lnPesoPorDia As Double
        '-----------------------------------------------> Dados da Linha de Producao
        Dim lcHEADLinhaDePProd As Integer
        Dim lcHEADCor As Double
        Dim lcHEADFontColor As Integer
        Dim lcHEADdataInicial As Date
        Dim lcHEADSecaoInicial As Integer
        Dim lcHEADSecaoFinal As Integer
        Dim lcHEADPosicao As Integer
        Dim lcHEADCronPavDuration As Double
        Dim lcHEADPesoLinhaProducaoPavimento As Double
        Dim lcPesoLinhaProducaoPavimentoSecao As Double
        Dim lcHEADCronMultiplier As Double
        Dim lcHEADUnidade As Integer
        Dim lcHEADCronSlack As Integer
        Dim lcHEADDelaysequence As Integer
        Dim lcPerentuaConclusao As Double
        '-----------------------------------------------> Inicializa Variaveis
        '-----------------------------------------------> Inicializa Objetos
        Dim rsLinhaDeProducao As New ADODB.Recordset
        Dim rsBDTarefas As New ADODB.Recordset
        Dim conConexao As New ADODB.Connection
        '-----------------------------------------------> Inicializa Objetos
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        'Inicializa Barra Primavera
        Genericas.AtualizaBarraPrimavera("", 0, 0, "", 0, 0, "", "")
        'Limpa Aba de Carga do Primavera
        LimparPlanilhaDeCarga()
        ' Output starts at row 3 on all three sheets, matching the rows cleared by
        ' LimparPlanilhaDeCarga.
        lnContadorPrimavera = 3
        ' The counter starts at 10000 but is advanced by 10 before any task is written, so the
        ' first activity number is 10010.
        lnIDAtividade = 10000
        Dim lcBarraLBAnterior As String = ""
        lcDesc = ""
        ActiveWorkBook.Application.ScreenUpdating = False
        ActiveWorkBook.Application.EnableEvents = False
        '
        'Ler Variáveis Auxiliares da Configuração
        lcIDAPagar = ActiveWorkBook.Worksheets("Configuração").Range("O8")
        lcSetores = ActiveWorkBook.Worksheets("Configuração").Range("O9")
        lcFases = ActiveWorkBook.Worksheets("Configuração").Range("O10")
        '
        lnContadorPrimaveraPai = 3
        ' Clearing the flag here means a cancel from a previous run does not stop this one.
        gbPararCalculo = False
        'Inicializa variaveis de tempo de Pacotes
        ldDateCronogram = ActiveWorkBook.Worksheets("Configuração").Range("H4")
        lnTamanhoTarefaPrimavera = ActiveWorkBook.Worksheets("Configuração").Range("F4") 'Tamanho em percentual do passo de tempo de criação das linhas de serviço
        lnContadorCronogram = (lnFimDaLinhaDeProducao - 6) / lnTamanhoTarefaPrimavera
        gbBarraLBAnteriorVazio = False
        If ActiveWorkBook.Worksheets("Configuração").Range("K6") <> "" Then gbBarraLBAnteriorVazio = True
        'Inicializa Area de Saltos
        gbExistePacoteNaoOrcado = False
        ' Any text in O11 enables the final pass that exports budget items no production line
        ' claimed.
        If ActiveWorkBook.Worksheets("Configuração").Range("O11") <> "" Then gbExistePacoteNaoOrcado = True
        'Controla Planilha Resultante do Cronograma Primavera
        lnSaltoDeLinhaDePavimento = 2
        lnContadorArrayLimit = 1
        'Inicializa Tamanho de percurso
        lnMaxLBTasks = lnTamanhoDaLinhaDeProducao - 3
        'Inicializa com Zero contador da barra do primavera
        lnLinhaAtual = 0
        '-----------------------------------------------> Abre Conexão Com a Planilha
        strSQL = "Select * From [LinhasDeProducao$] where Codigo Is Not Null And " & _
        "Duracao_Pacote <> 0 "
        ' Only lines with a code and a nonzero package duration are read, so zero-duration lines
        ' produce no tasks at all.
        Dim rsPlanilha As ADODB.Recordset = AbrePlanilha(strSQL)
        ' lnMaxLBTasks becomes the number of production lines and is the denominator of the
        ' progress fraction below.
        lnMaxLBTasks = rsPlanilha.RecordCount
        '==============================================================> Laço que varre o Banco de Dados de Linha de Serviço
        Do While Not rsPlanilha.EOF
            ' A cancel leaves the method at once, skipping the unplanned-items pass and the final
            ' message.
            If gbPararCalculo Then Exit Sub
            '-----------------------------------------------> LENDO BANCO DE LINHA DE PRODUCAO
            lcHEADLinhaDePProd = rsPlanilha.Fields("Codigo").Value
            lcHEADCor = rsPlanilha.Fields("Cor").Value
            lcHEADFontColor = rsPlanilha.Fields("FontColor").Value
            lcHEADdataInicial = rsPlanilha.Fields("Data_Inicial").Value
            lcHEADSecaoInicial = rsPlanilha.Fields("Secao_Inicial").Value
            lcHEADSecaoFinal = rsPlanilha.Fields("Secao_Final").Value
            lcHEADPosicao = rsPlanilha.Fields("Posicao").Value
            lcHEADCronPavDuration = rsPlanilha.Fields("Duracao_Pacote").Value
            lcHEADPesoLinhaProducaoPavimento = rsPlanilha.Fields("Peso_Orcamento").Value
            ' The line's budget weight is spread evenly over its sections: weight 30 over sections
            ' 3 to 5 gives 30 / (2 + 1) = 10, and a reversed range such as 5 to 3 gives the same
            ' result because of Abs.
            lcPesoLinhaProducaoPavimentoSecao = lcHEADPesoLinhaProducaoPavimento / (Math.Abs(lcHEADSecaoFinal - lcHEADSecaoInicial) + 1)
            lcHEADCronMultiplier = rsPlanilha.Fields("Fator_Dificuldade").Value 'Fator Dificuldade
            lcHEADUnidade = rsPlanilha.Fields("Qtd_Equipes").Value
            lcHEADCronSlack = rsPlanilha.Fields("Salto").Value
            lcHEADDelaysequence = rsPlanilha.Fields("Atraso_Entre_Sequencia").Value
            lcLinhaDeProducaoDescritivo = rsPlanilha.Fields("LinhaDeProducao").Value
            lcPerentuaConclusao = rsPlanilha.Fields("Percentual_Realizado").Value
            lnCustoTarefa = 0
            ' A null Custo leaves the task cost at zero.
            If Not ActiveWorkBook.IsNull(rsPlanilha.Fields("Custo").Value) Then lnCustoTarefa = rsPlanilha.Fields("Custo").Value
            '-----------------------------------------------> LENDO BANCO DE LINHA DE PRODUCAO
            '
            '-----------------------------------------------> CALCULA DATA DE TEMPO EM CRONOGRAMA
            lnCardinalidade = lcHEADUnidade '(Qtd_Equipes)
            lnDiferencaSecoes = lcHEADSecaoFinal - lcHEADSecaoInicial
            lnCardinalidadeEscala = lnDiferencaSecoes
            If lnCardinalidadeEscala = 0 Then lnCardinalidadeEscala = 1
            lnDurationCronogramSecao = lcHEADCronPavDuration * lnDiferencaSecoes
            ' The end date counts working days from Data_Inicial with Feriados A2:A900 as
            ' holidays; duration 5 across sections 1 to 3 gives 5 × 2 = 10 working days.
            ldDateCronogramTemp = Date.FromOADate(ActiveWorkBook.WorksheetFunction.WorkDay(lcHEADdataInicial, lnDurationCronogramSecao, ActiveWorkBook.Worksheets("Feriados").Range("A2:A900")))
            lcContadorArrayLimit = 100
            'Validando Dados que entram nulos
            If ActiveWorkBook.IsNull(lcHEADCronSlack) Then lcHEADCronSlack = 0
            If ActiveWorkBook.IsNull(lcHEADDelaysequence) Then lcHEADDelaysequence = 0
            If ActiveWorkBook.IsNull(lcPerentuaConclusao) Then lcPerentuaConclusao = 0
            lnCardinalidade = lcHEADUnidade
            lnDiferencaSecoes = lcHEADSecaoFinal - lcHEADSecaoInicial
            lnCardinalidadeEscala = lnDiferencaSecoes
            If lnCardinalidadeEscala = 0 Then lnCardinalidadeEscala = 1
            lnDurationCronogramSecao = lcHEADCronPavDuration * lnDiferencaSecoes
            ldDateCronogramTemp = Date.FromOADate(ActiveWorkBook.WorksheetFunction.WorkDay(lcHEADdataInicial, lnDurationCronogramSecao, ActiveWorkBook.Worksheets("Feriados").Range("A2:A900")))
            lcContadorArrayLimit = 100
            '-----------------------------------------------> CALCULA DATA DE TEMPO EM CRONOGRAMA
            gbEhNovaTarefa = True
            lcBarraLBAnterior = ""
            lcLocal = ""
            ' A Fator_Dificuldade of -1 skips the production line entirely, so it gets no tasks,
            ' yet it still counts toward the progress bar.
            If lcHEADCronMultiplier <> -1 Then
                ' A nonzero Salto scales the per-section weight, e.g. weight 10 with Salto 2
                ' becomes 20.
                If lcHEADCronSlack <> 0 Then lcPesoLinhaProducaoPavimentoSecao = lcPesoLinhaProducaoPavimentoSecao * lcHEADCronSlack
                lnSaltoEquipes = 0
                If lcHEADUnidade > 1 And lcHEADCronPavDuration > 0 Then
                    ' Example: duration 10 with 3 teams gives Round(3.33) = 3, then 3 × 2 + 1 = 7;
                    ' Math.Round uses banker's rounding, so 2.5 rounds to 2.
                    lnSaltoEquipes = Math.Round(lcHEADCronPavDuration / lcHEADUnidade, 0) * (lcHEADUnidade - 1) + 1
                    If Math.Round(lcHEADCronPavDuration / lcHEADUnidade, 0) = 0 Then lnSaltoEquipes = 1
                End If
                ' Negative durations, which the query lets through, are excluded here.
                If lcHEADCronPavDuration > 0 Then
                    lnPesoPorDia = 0
                    If lcHEADCronPavDuration <> 0 Then lnPesoPorDia = lcPesoLinhaProducaoPavimentoSecao / lcHEADCronPavDuration
                    lnContadorTarefa = 1
                    lnCardinalidade = lcHEADUnidade
                    ' A negative team count is treated as one team, while zero teams make the team
                    ' loop below run no passes, so the line gets no tasks.
                    If lnCardinalidade < 0 Then lnCardinalidade = 1
                    If lcHEADUnidade < 0 Then lcHEADUnidade = 1
                    lnContadorEquipes = 0
                    lnSecaoOffset = 1
                    If lcHEADUnidade > 1 Then
                        If lcHEADCronSlack = 0 Then lcHEADCronSlack = 1
                        ' With several teams the section step becomes Salto × teams, with Salto 0
                        ' counted as 1, so the teams interleave. Example: 3 teams and Salto 0 give
                        ' step 3; team 1 covers sections 1, 4, 7 and team 2 starts one section
                        ' later at 2, 5, 8.
                        lcHEADCronSlack = lcHEADCronSlack * lcHEADUnidade
                    End If
                    lnEquipeAtual = lcHEADUnidade
                    '===============================================================> Laço que varre as equipes
                    Do While lnCardinalidade > 0
                        lnPassoSecao = 1
                        ' A range that runs downward gets a negative step, and Salto values of 1
                        ' or more multiply the step. Example: sections 10 down to 1 with Salto 2
                        ' and one team visit 10, 8, 6, 4, 2.
                        If lcHEADSecaoInicial > lcHEADSecaoFinal Then lnPassoSecao = -1
                        lnContadorSecao = 1
                        If Not lcHEADCronSlack < 1 Then lnPassoSecao = lnPassoSecao * lcHEADCronSlack
                        lnSecaoFinal = lcHEADSecaoFinal
                        ' Marks the start of a team pass so the first task of this pass can be
                        ' linked to the line's first task instead of the previous task.
                        bLinhaProducaoEhNova = True
                        '===============================================================> Laço de secções
                        For lnSecaoAtual = lcHEADSecaoInicial + lnSecaoOffset - 1 To lnSecaoFinal Step lnPassoSecao
                            ' Only the section loop is left; the remaining team passes break out
                            ' the same way and the check after the team loop ends the method.
                            If gbPararCalculo Then
                                Exit For
                            End If
                            lnSecaoLocal = lnSecaoAtual
                            lcLBPavimentDescricao = Trim(Str(lnSecaoAtual))
                            ' Single-digit sections are zero-padded for the label, so section 7
                            ' becomes "07 - " followed by the pavement description.
                            If Len(lcLBPavimentDescricao) = 1 Then lcLBPavimentDescricao = "0" & lcLBPavimentDescricao
                            lcLBPavimentDescricao = lcLBPavimentDescricao & " - " & Genericas.GetDescPavimento(Int(lnSecaoAtual))
                            lcLocal = Genericas.GetDescLocalOrcamento(Int(lnSecaoAtual))
                            lcPacote = Genericas.GetLPTabelaDeRelacionamento(lcLinhaDeProducaoDescritivo)
                            ' A missing package or a local of "0" makes the section "NÃO
                            ' PLANEJADO"; the budget query below then searches for that literal
                            ' package code.
                            If lcPacote = "0" Or lcPacote = "" Or lcLocal = "0" Then
                                lcPacote = "NÃO PLANEJADO"
                                lcMsgNaoEncontrado = "NÃO PLANEJADO : Linha de Producao : " & lcLinhaDeProducaoDescritivo & "   -   Local Orçamento : " & lcLocal & "    -    Local LB :" & lcLBPavimentDescricao
                                Genericas.AtualizaBarraPrimavera(lcLinhaDeProducaoDescritivo, lnInteraction, lnTamanhoDaLinhaDeProducao, lcDesc, lnItem, lnTotalItens, lcLocal, lcMsgNaoEncontrado)
                            End If
                            'Le os itens do orçamento deste pacote e local
                            strSQL = "Select Check,PEP,Descricao,Quantidade,Custo_Unitario,UnidadeDeMedicao,Fase,UDF_SETOR,ID,Sequencia From [Orçamento$] Where Descricao Is Not Null And Cod_Pacote = '" & Replace(Trim(lcPacote), "'", "''") & "' And Local = '" & Replace(Trim(lcLocal), "'", "''") & "' ORDER BY Sequencia ASC"
                            ' The query just built doubles any single quote in the package or
                            ' local, so a name such as D'Água is matched as D''Água instead of
                            ' ending the string.
                            rsBDTarefas = AbrePlanilha(strSQL)
                            lnTotalItens = rsBDTarefas.RecordCount
                            ' Package duration is split evenly over the items found: duration 12
                            ' with 4 items gives 3 per task.
                            If lnTotalItens > 0 Then lnDuracaoAtividade = lcHEADCronPavDuration / lnTotalItens Else lnDuracaoAtividade = 0
                            lcTipoRelacao = "FI"
                            lnLag = 0
                            ' The number advances once per section before its items, so a gap of
                            ' 10 separates the last code of one section from the first of the
                            ' next.
                            lnIDAtividade = lnIDAtividade + 10
                            lnItem = 1
                            If lnTotalItens > 0 Then
                                Do While Not rsBDTarefas.EOF
                                    lcCheck = rsBDTarefas.Fields("Check").Value
                                    lcPEP = rsBDTarefas.Fields("PEP").Value
                                    lcDesc = rsBDTarefas.Fields("Descricao").Value
                                    lnQuantidade = rsBDTarefas.Fields("Quantidade").Value
                                    lnCustoUnitario = rsBDTarefas.Fields("Custo_Unitario").Value
                                    lcUnid = rsBDTarefas.Fields("UnidadeDeMedicao").Value
                                    lcFase = rsBDTarefas.Fields("Fase").Value
                                    lcSetor = rsBDTarefas.Fields("UDF_SETOR").Value
                                    lcIDOrcamento = rsBDTarefas.Fields("ID").Value
                                    lcSequencia = rsBDTarefas.Fields("Sequencia").Value
                                    'Marca o item do orçamento como planejado
                                    If ActiveWorkBook.Worksheets(LcShetOrcamento).Cells(CDbl(lcIDOrcamento) + 1, 2).Value = "i" Then
                                        ActiveWorkBook.Worksheets(LcShetOrcamento).Cells(CDbl(lcIDOrcamento) + 1, 2).Value = "x"
                                    Else
                                        lnQuantidade = 0
                                        lnCustoUnitario = 0
                                    End If
                                    ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
                                    ActiveWorkBook.ScreenUpdating = True
                                    ActiveWorkBook.Application.ScreenUpdating = False
                                    lcPctPrimavera = Trim(lcSetores & Trim(Str(lnIDAtividade)))
                                    ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationManual
                                    '=============================================> Planilha TASK
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 2).Value = "Não Iniciado"
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 3).Value = lcIDAPagar
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 4).Value = lcPEP
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 5).Value = lcDesc
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 6).Value = lcPacote
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 7).Value = lcUnid
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 8).Value = lcLocal
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 9).Value = lcSetor
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 10).Value = lcFases
                                    Genericas.AtualizaBarraPrimavera("Desc. Pct. Orçamento : " & lcPacote & " -- / -- Linha de Produção : " & lcLinhaDeProducaoDescritivo, lnLinhaAtual, lnMaxLBTasks, lcDesc, lnItem, lnTotalItens, lcLocal, "")
                                    lnDuracaoTarefa = lnDuracaoAtividade
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 11).Value = lnDuracaoTarefa
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 13).Value = lcFase
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = ""
                                    ' gbEhNovaTarefa is true only until the first task of the
                                    ' production line is written, so that task alone gets the
                                    ' mandatory start on Data_Inicial and becomes lcPrimeiraTarefa
                                    ' for the team links.
                                    If gbEhNovaTarefa Then
                                        lcPrimeiraTarefa = lcPctPrimavera
                                        ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = "Início Obrigatório"
                                        ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 16).Value = lcHEADdataInicial
                                    End If
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 17).Value = lnItem
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 18).Value = lnQuantidade
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 19).Value = lnCustoUnitario
                                    '#############################################################DADOS PROJCOST
                                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 2).Value = lcDesc
                                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 3).Value = lnQuantidade
                                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 4).Value = lnCustoUnitario
                                    'Relaciona a tarefa a seu antecessor
                                    If lcBarraLBAnterior <> "" Then
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 1).Value = lcBarraLBAnterior
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 2).Value = lcPctPrimavera
                                        ' At the start of a later team pass the predecessor is
                                        ' replaced by the line's first task with a start-to-start
                                        ' "II" link, so each team begins alongside the first;
                                        ' every other task is chained "FI" to the task written
                                        ' just before it.
                                        If bLinhaProducaoEhNova And Not gbEhNovaTarefa Then
                                            ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 1).Value = lcPrimeiraTarefa
                                            lcTipoRelacao = "II"
                                            bLinhaProducaoEhNova = False
                                        Else
                                            lcTipoRelacao = "FI"
                                        End If
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 3).Value = lcTipoRelacao
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 4).Value = lnLag
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 5).Value = lcPacote
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 6).Value = lcLocal
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 7).Value = lcDesc
                                        ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 8).Value = lcSequencia
                                    End If
                                    bLinhaProducaoEhNova = False
                                    ActiveWorkBook.Application.ScreenUpdating = True
                                    'Prepara Dados Para Relacionar a LB a Seu Antecessor
                                    lcBarraLBAnterior = lcPctPrimavera
                                    lnContadorPrimavera = lnContadorPrimavera + 1
                                    lnIDAtividade = lnIDAtividade + 10
                                    lnItem = lnItem + 1
                                    gbEhNovaTarefa = False
                                    rsBDTarefas.MoveNext()
                                Loop
                            Else
                                lcMsgNaoEncontrado = "Nenhum Registro Encontrado Para : Linha de Producao : " & lcLinhaDeProducaoDescritivo & "   -   Local Orçamento : " & lcLocal & "    -    Local LB :" & lcLBPavimentDescricao
                                Genericas.AtualizaBarraPrimavera(lcLinhaDeProducaoDescritivo, lnInteraction, lnTamanhoDaLinhaDeProducao, lcDesc, lnItem, lnTotalItens, lcLocal, lcMsgNaoEncontrado)
                                ' When a section has no budget items, both messages are reported
                                ' and a placeholder task named after the production line is
                                ' written in place of items.
                                lcMsgNaoEncontrado = "Inserido Atividade sem Orçamento : Linha de Producao : " & lcLinhaDeProducaoDescritivo & "   -   Local Orçamento : " & lcLocal & "    -    Local LB :" & lcLBPavimentDescricao
                                Genericas.AtualizaBarraPrimavera(lcLinhaDeProducaoDescritivo, lnInteraction, lnTamanhoDaLinhaDeProducao, lcDesc, lnItem, lnTotalItens, lcLocal, lcMsgNaoEncontrado)
                                ' The placeholder gets "II" when no item preceded it in this
                                ' section and lnEquipeAtual has moved off its starting value
                                ' lcHEADUnidade; otherwise it gets "FI". With 2 teams,
                                ' lnEquipeAtual starts at 2, so the second section's placeholder
                                ' links "II".
                                If lnItem = 1 And Not lnEquipeAtual = lcHEADUnidade Then lcTipoRelacao = "II" Else lcTipoRelacao = "FI"
                                'Insere atividade sem orçamento
                                lcPEP = ""
                                lcDesc = lcLinhaDeProducaoDescritivo
                                lnQuantidade = 0
                                lnCustoUnitario = 0
                                ' The placeholder uses the section's local description as its
                                ' unit, local and sector.
                                lcUnid = Genericas.GetDescLocalOrcamento(lnSecaoLocal)
                                lcFase = lcLinhaDeProducaoDescritivo
                                lcSetor = lcUnid
                                lcIDOrcamento = "0"
                                If Not CDbl(lcIDOrcamento) = 0 Then ActiveWorkBook.Worksheets(LcShetOrcamento).Cells(CDbl(lcIDOrcamento) + 1, 2).Value = "x"
                                ActiveWorkBook.Application.ScreenUpdating = False
                                lcPctPrimavera = Trim(lcSetores & Trim(Str(lnIDAtividade)))
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 2).Value = "Não Iniciado"
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 3).Value = lcIDAPagar
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 4).Value = lcPEP
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 5).Value = lcDesc
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 6).Value = lcLinhaDeProducaoDescritivo
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 7).Value = lcUnid
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 8).Value = lcUnid
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 9).Value = lcSetor
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 10).Value = lcFases
                                Genericas.AtualizaBarraPrimavera("Desc. Pct. Orçamento : " & lcPacote & " -- / -- Linha de Produção : " & lcLinhaDeProducaoDescritivo, lnInteraction, lnTamanhoDaLinhaDeProducao, lcDesc, lnItem, lnTotalItens, lcLocal, "")
                                ' A placeholder carries the whole package duration rather than a
                                ' share of it, and PROJCOST gets zero quantity and cost.
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 11).Value = lcHEADCronPavDuration
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 13).Value = ""
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = ""
                                If gbEhNovaTarefa Then
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = "Início Obrigatório"
                                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 16).Value = lcHEADdataInicial
                                End If
                                ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 17).Value = lnItem
                                '#############################################################DADOS PROJCOST
                                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 2).Value = lcDesc
                                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 3).Value = 0
                                ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 4).Value = 0
                                ' Placeholder links fill only the first four TASKPRED columns;
                                ' budget-item links also write package, local, description and
                                ' sequence.
                                If lcBarraLBAnterior <> "" Then
                                    ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 1).Value = lcBarraLBAnterior
                                    ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 2).Value = lcPctPrimavera
                                    ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 3).Value = lcTipoRelacao
                                    ActiveWorkBook.Worksheets("TASKPRED").Cells(lnContadorPrimavera - 1, 4).Value = lnLag
                                End If
                                ActiveWorkBook.Application.ScreenUpdating = True
                                lcBarraLBAnterior = lcPctPrimavera
                                lnContadorPrimavera = lnContadorPrimavera + 1
                                lnIDAtividade = lnIDAtividade + 10
                                lnItem = lnItem + 1
                                gbEhNovaTarefa = False
                            End If
                            gbEhNovaTarefa = False
                            lnContadorTarefa = lnContadorTarefa + 1
                            lnContadorArrayLimit = 0
                            lnEquipeAtual = lnEquipeAtual - 1
                            ' lnEquipeAtual counts down once per section and wraps back to the
                            ' team count, e.g. 3, 2, 1, 3 with three teams.
                            If lnEquipeAtual = 0 Then lnEquipeAtual = lcHEADUnidade
                            ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
                        Next
                        lnCardinalidade = lnCardinalidade - 1
                        lnContadorEquipes = lnContadorEquipes + 1
                        ' The next team pass starts one section further along, as in the
                        ' interleaving example above.
                        lnSecaoOffset = lnSecaoOffset + 1
                    Loop
                End If
            End If
            lnSaltoDeLinhaDePavimento = lnSaltoDeLinhaDePavimento + 1
            lnLinhaAtual = lnLinhaAtual + 1
            ' Progress is lines processed over total lines, e.g. 3 of 12 gives 0.25.
            lnPercentuaBarra = lnLinhaAtual / lnMaxLBTasks
            Genericas.AtualizaBarra(lnPercentuaBarra)
            If gbPararCalculo Then Exit Sub
            rsPlanilha.MoveNext()
        Loop
        '
        lcLinhaDeProducaoDescritivo = ""
        '=======================> Rotina para Exportar os itens não planejados
        If gbExistePacoteNaoOrcado Then
            ' Items still marked "i" after every production line, with PEP above 0, are appended
            ' after the planned tasks; both counters carry on from where the main loop stopped.
            strSQL = "Select PEP,Descricao,Quantidade,Custo_Unitario,UnidadeDeMedicao,Fase,UDF_SETOR,ID,Cod_Pacote,Local From [Orçamento$] Where Check = 'i' And PEP > 0"
            rsPlanilha = AbrePlanilha(strSQL)
            lnTotalItens = rsPlanilha.RecordCount
            lcTipoRelacao = "II"
            lnLag = 0
            lnInteraction = 1
            lnItem = 1
            If lnTotalItens > 0 Then
                Do While Not rsPlanilha.EOF
                    lcPEP = rsPlanilha.Fields("PEP").Value
                    lcDesc = rsPlanilha.Fields("Descricao").Value
                    lnQuantidade = rsPlanilha.Fields("Quantidade").Value
                    lnCustoUnitario = rsPlanilha.Fields("Custo_Unitario").Value
                    lcUnid = rsPlanilha.Fields("UnidadeDeMedicao").Value
                    lcFase = rsPlanilha.Fields("Fase").Value
                    lcSetor = rsPlanilha.Fields("UDF_SETOR").Value
                    lcIDOrcamento = rsPlanilha.Fields("ID").Value
                    lcPacote = rsPlanilha.Fields("Cod_Pacote").Value
                    lcLocal = rsPlanilha.Fields("Local").Value
                    ActiveWorkBook.Application.ScreenUpdating = False
                    lcPctPrimavera = Trim(lcSetores & Trim(Str(lnIDAtividade)))
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 2).Value = "Não Iniciado"
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 3).Value = lcIDAPagar
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 4).Value = lcPEP
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 5).Value = lcDesc
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 6).Value = lcPacote
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 7).Value = lcUnid
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 8).Value = lcLocal
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 9).Value = lcSetor
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 10).Value = lcFases
                    Genericas.AtualizaBarraPrimavera("Desc. Pct. Orçamento : " & lcPacote & " -- / -- Linha de Produção : " & lcLinhaDeProducaoDescritivo, lnInteraction, lnTotalItens, lcDesc, lnItem, lnTotalItens, lcLocal, "")
                    ' These tasks get the fixed duration 5 and no TASKPRED link, so they start the
                    ' schedule unconnected.
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 11).Value = 5
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 13).Value = lcFase
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 17).Value = lnItem
                    ActiveWorkBook.Worksheets("TASK").Cells(lnContadorPrimavera, 15).Value = ""
                    '#############################################################DADOS PROJCOST
                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 1).Value = lcPctPrimavera
                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 2).Value = lcDesc
                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 3).Value = lnQuantidade
                    ActiveWorkBook.Worksheets("PROJCOST").Cells(lnContadorPrimavera, 4).Value = lnCustoUnitario
                    ActiveWorkBook.Application.ScreenUpdating = True
                    lcBarraLBAnterior = lcPctPrimavera
                    lnContadorPrimavera = lnContadorPrimavera + 1
                    lnIDAtividade = lnIDAtividade + 10
                    lnItem = lnItem + 1
                    lnInteraction = lnInteraction + 1
                    rsPlanilha.MoveNext()
                Loop
            Else
                ' The not-found message reuses the local and section label left over from the last
                ' section processed in the main loop.
                lcMsgNaoEncontrado = "Nenhum Registro Encontrado Para : Linha de Producao : " & lcLinhaDeProducaoDescritivo & "   -   Local Orçamento : " & lcLocal & "    -    Local LB :" & lcLBPavimentDescricao
                Genericas.AtualizaBarraPrimavera(lcLinhaDeProducaoDescritivo, lnInteraction, lnTotalItens, lcDesc, lnItem, lnTotalItens, lcLocal, lcMsgNaoEncontrado)
            End If
        End If
        '
        ActiveWorkBook.Application.Calculation = ActiveWorkBook.xlCalculationAutomatic
        ActiveWorkBook.Application.ScreenUpdating = True
        ActiveWorkBook.Application.EnableEvents = True
        rsLinhaDeProducao = Nothing
        ' This message appears only when generation was not cancelled, because a cancel returns
        ' earlier.
        MsgBox("Planilha Gerada")
    End Sub
    '

    Public Sub SalvarPlanilhaDeCarga()
    ' Copies the four load sheets into a new workbook and saves it as Primavera.xlsx in the folder
    ' of this workbook; any error jumps to Error_Handler.
    On Error GoTo Error_Handler
        Dim wbk As Microsoft.Office.Interop.Excel.Workbook
        Dim wsh As Microsoft.Office.Interop.Excel.Worksheet
        Dim n As Integer = 1
        ActiveWorkBook.Application.ScreenUpdating = False
        ' Alerts are turned off so deleting the leftover sheet and overwriting an existing file
        ' raise no prompts.
        ActiveWorkBook.Application.DisplayAlerts = False
        wbk = ActiveWorkBook.Application.Workbooks.Add
        For Each wsh In ActiveWorkBook.ThisWorkbook.Worksheets
            If wsh.Name = "TASK" Or wsh.Name = "PROJCOST" Or wsh.Name = "TASKPRED" Or wsh.Name = "USERDATA" Then
                ' Each copy goes before sheet n of the new workbook, so the load sheets keep their
                ' source order ahead of the default blank sheet.
                wsh.Copy(wbk.Sheets(n))
                n = n + 1
            End If
        Next
        ' After the copies n points at the first default sheet; with four sheets copied, n is 5
        ' and that sheet is removed.
        wbk.Worksheets(n).Delete()
        ' Removing the file name from FullName leaves the folder with its trailing separator, so
        ' folder\book.xlsm yields folder\Primavera.xlsx.
        wbk.SaveAs(Replace(ActiveWorkBook.ThisWorkbook.FullName, ActiveWorkBook.ThisWorkbook.Name, vbNullString) & "Primavera.xlsx")
        wbk.Close()
Error_Handler_Exit:
        ' The exit block runs after success and after an error; errors inside it are ignored while
        ' screen updating and alerts are restored.
        On Error Resume Next
        ActiveWorkBook.Application.ScreenUpdating = True
        ActiveWorkBook.Application.DisplayAlerts = True
        wbk = Nothing
        wsh = Nothing
        MsgBox("Arquivo " & Replace(ActiveWorkBook.ThisWorkbook.FullName, ActiveWorkBook.ThisWorkbook.Name, vbNullString) & "Primavera.xlsx" & " Salvo.")
        Exit Sub
Error_Handler:
        ' The error text is shown, then Resume continues at the exit block so the Excel settings
        ' are restored either way.
        MsgBox(Err.Description, vbCritical, "Erro")
        Resume Error_Handler_Exit
    End Sub

End Module
