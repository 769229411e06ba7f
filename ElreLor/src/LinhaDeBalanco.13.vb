' Reads and writes balance-line data (production lines, their packages and standard
' production-line templates) in SQL Server tables, and pushes loaded rows into the tasks of a
' KS.Gantt chart. Each method builds its SQL as text, doubling single quotes in string values, and
' runs it through the api_soldelix_* or api_pcp_* helpers. Failures go to TratamentoDeErros or a
' MsgBox and come back as sentinel results such as Nothing, -1 or False. New codes are taken as
' the current MAX(CODIGO) plus 1. AtualizarLinhaDeBalanco relies on GetDataLinhasDeProducao or
' GetDataPacotes for its rows, and leaves the loaded table in the shared TasksTable. CopiaLB and
' CopiaGrupo copy rows between versions, works or location groups.
Imports KS.Gantt
Imports System.Globalization

Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Returns the production-line rows of one company, work and version. Each row carries its
    ''' location columns and the planned and realized totals of its services. Optional filters are
    ''' ANDed onto the WHERE clause, and lcORDER_BY is appended as raw ORDER BY text. On any
    ''' exception the error is reported and the function returns Nothing.
    ''' </summary>
    Public Function GetDataLinhasDeProducao(lnEmpresa As Integer, lcObra As String, lnLBCODVersao As Integer, lnCodigoPacote As Integer, lnCodigoLinhaDeProducao As Integer, lnGrupo As Integer, lnCodGrupoLB As Integer, lcORDER_BY As String) As DataTable
        ' Set first so the function result is Nothing when the Catch block runs, since the Catch
        ' block has no Return.
        GetDataLinhasDeProducao = Nothing

        Dim loTabela As New DataTable

        Try
            Dim lcSql As String


            ' Selecao dos Pacotes
            lcSql =
                " declare @ORCAMENTO     varchar(20)  " &
                " declare @OBRA     VARCHAR(50) = '" & Replace(lcObra, "'", "''") & "'" & _
                "                         " & _
                " SELECT" & _
                 "     @ORCAMENTO = NOMEORCAMENTO" & _
                 "   FROM" & _
                 "     [dbo].[ACONFIGURACAODAOBRA]" & _
                 "   WHERE" & _
                 "     OBRA = @OBRA;" & _
                 "         " & _
                " SELECT                                                                                   " & _
                "   ISNULL(SERVICOS.VALOR_TOTAL_PREVISTO,0) VALOR_TOTAL_PREVISTO,                           " & _
                "   ISNULL(SERVICOS.VALOR_TOTAL_REALIZADO,0) VALOR_TOTAL_REALIZADO,         				  " & _
                "   PACOTE.*, 																								  " & _
                "   ALOCAIS.UNIQUEIDLOCAL,            													  " & _
                "   ALOCAIS.UNIQUEIDLOCALMAE,         													  " & _
                "   ALOCAIS.ID,                       													  " & _
                "   ALOCAIS.NIVEL,                    													  " & _
                "   ALOCAIS.CCUSTO,                   													  " & _
                "   ALOCAIS.DESCRICAO AS DESC_LOCAL   													  " & _
                "   FROM																					  " & _
                "   LINHASDEPRODUCAO PACOTE																	  " & _
                "   LEFT OUTER JOIN																			  " & _
                "  (SELECT																					  " & _
                "    LINHADEPRODUCAOSERVICO.EMPRESA,														  " & _
                "    LINHADEPRODUCAOSERVICO.OBRA,														  " & _
                "    CODVERSAO,																				  " & _
                "    CODPACOTE,																				  " & _
                "    SUM(VALORREALIZADO) VALOR_TOTAL_REALIZADO,										  " & _
                "    SUM(AORCAMENTOS.VALOR) VALOR_TOTAL_PREVISTO										 " & _
                "   FROM																					  " & _
                "    LINHADEPRODUCAOSERVICO,															  " & _
                "    AORCAMENTOS																			  " & _
                "   WHERE																					  " & _
                "    AORCAMENTOS.OBRA = @OBRA															  " & _
                "    AND																						  " & _
                "    AORCAMENTOS.HC = @ORCAMENTO															  " & _
                "    AND																						  " & _
                "    AORCAMENTOS.UNIQUEID = LINHADEPRODUCAOSERVICO.UNIQUEID								 " & _
                "																							  " & _
                "   GROUP BY																				  " & _
                "    EMPRESA,																				  " & _
                "    LINHADEPRODUCAOSERVICO.OBRA,														  " & _
                "    CODVERSAO,																				  " & _
                "    CODPACOTE																				  " & _
                "  ) SERVICOS ON																			  " & _
                "   SERVICOS.EMPRESA = PACOTE. EMPRESA													  " & _
                "   AND																						  " & _
                "   SERVICOS.OBRA = PACOTE. OBRA														  " & _
                "   AND																						  " & _
                "   SERVICOS.CODVERSAO = PACOTE. CODVERSAO													  " & _
                "   AND																						  " & _
                "   SERVICOS.CODPACOTE = PACOTE.CODIGO														  " & _
                "  LEFT OUTER JOIN         																	  " & _
                "   ALOCAIS ON   																			  " & _
                "   (                                     													  " & _
                "     ALOCAIS.UNIQUEIDLOCAL = PACOTE.LOCAL       											  " & _
                "    AND                                  													  " & _
                "    ALOCAIS.OBRA = '" & Replace(lcObra, "'", "''") & "'	          											  " & _
                "   )    																					  " & _
                "  WHERE																					  " & _
                "   PACOTE.EMPRESA = " & lnEmpresa & " 														  " & _
                "   AND																						  " & _
                "   PACOTE.OBRA = @OBRA																		  " & _
                "   AND																						  " & _
                "   PACOTE.CODVERSAO = " & lnLBCODVersao & "												  "

            ' A lnGrupo of -1 skips the group filter. 0 and 1 both filter, and they also pick
            ' which location column lnCodGrupoLB is compared with below.
            If lnGrupo > -1 Then
                lcSql = lcSql & "  AND PACOTE.GRUPO = " & lnGrupo
            End If

            ' Zero or negative codes mean no filter, so a caller passes -1 or 0 to get every
            ' package or every line.
            If lnCodigoPacote > 0 Then
                lcSql = lcSql & "  AND PACOTE.CODIGO = " & lnCodigoPacote
            End If

            If lnCodigoLinhaDeProducao > 0 Then
                lcSql = lcSql & "  AND PACOTE.CODPACOTEMAE = " & lnCodigoLinhaDeProducao
            End If

            ' With group 1, the location code must be the package's own location. With group 0 (as
            ' AtualizarLinhaDeBalanco passes), it must be the location's mother. Both tests are in
            ' the WHERE clause, so packages with no matching ALOCAIS row drop out even though the
            ' join is an outer join.
            If lnCodGrupoLB > 0 And lnGrupo = 1 Then
                lcSql = lcSql & "  AND ALOCAIS.UNIQUEIDLOCAL = " & lnCodGrupoLB
            End If

            If lnCodGrupoLB > 0 And lnGrupo = 0 Then
                lcSql = lcSql & "  AND ALOCAIS.UNIQUEIDLOCALMAE = " & lnCodGrupoLB
            End If


            If lcORDER_BY <> "" Then
                lcSql = lcSql & "  ORDER BY " & lcORDER_BY
            End If

            loTabela = api_soldelix_query(lcSql)

            Return loTabela
        Catch loErro As Exception
            TratamentoDeErros("Erro : " & vbNewLine & loErro.Message)
        End Try
    End Function
    ''' <summary>
    ''' Opens the package form modally in update mode for an existing package, at level 2 and in
    ''' group mode, with the chart's CodigoGrupoLB. It returns the form's DialogResult after
    ''' disposing the form, so callers decide whether to refresh the chart from that value.
    ''' </summary>
    Public Function AlterarLinhaDeProducao(loGantt As Gantt, lnEmpresa As Integer, lcCodObra As String, lnCodVersao As Integer, lnCodigo As Integer) As DialogResult
        Dim lbGantt As Boolean = False

        Dim lnDialogResult As DialogResult

        Dim lccodgrupoLB As Integer = loGantt.CodigoGrupoLB

        Dim lnNivel As Integer = 2

        ' Edita um pacote existente 
        Dim lofrmPacote As New frmPacote

        lofrmPacote.loGantt = loGantt
        lofrmPacote.CodEmpresa = lnEmpresa
        lofrmPacote.CodObra = lcCodObra
        lofrmPacote.CodPacote = lnCodigo
        lofrmPacote.Nivel = lnNivel
        lofrmPacote.CodGrupoLB = lccodgrupoLB
        lofrmPacote.Grupo = True
        lofrmPacote.CodVersao = lnCodVersao
        lofrmPacote.ModoUpdate = True
        lnDialogResult = lofrmPacote.ShowDialog
        lofrmPacote.Dispose()

        Return lnDialogResult

    End Function
    ''' <summary>
    ''' Finds or creates a standard production line by its name. An existing name returns its
    ''' CODIGO, or 0 when that CODIGO is NULL. Otherwise the line is inserted with MAX(CODIGO)+1, or
    ''' with 1 when the table is empty. Returns the code used, or -1 after reporting an error.
    ''' </summary>
    Private Function CadastraLinhaDeProducaoPadrao(
                                            lnUSUARIO As Integer,
                                            lcAnotacoes As String,
                                            ldDATA_INCLUSAO As Date,
                                            lnCor As Integer,
                                            lnFontColor As Integer,
                                            lnDuracao_Pacote As Double,
                                            lcLinhaDeProducao As String,
                                            lnFator_Dificuldade As Integer,
                                            lnPonto_de_Pedido As Integer,
                                            lnQtd_Equipes As Integer,
                                            lnAtraso_Entre_Sequencia As Integer,
                                            lnAtraso_Entre_Equipes As Integer
                                                ) As Integer
        Try
            Dim lcSql As String
            Dim lnNovoCodigo As Integer = 0
            lcSQL = "SELECT CODIGO,LINHADEPRODUCAO FROM LINHADEPRODUCAO_PADRAO WHERE LINHADEPRODUCAO = '" & Replace(lcLinhaDeProducao, "'", "''") & "' "
            Dim loNovoDataTable As New DataTable
            ' The duration is written with en-US separators, so 1.5 goes into the VALUES list as
            ' "1.5" and not "1,5". A comma there would split it into two values under a culture
            ' that uses a comma as decimal separator.
            Dim loFormatNumber = New System.Globalization.CultureInfo("en-US", False).NumberFormat
            Dim lnCodigoExiste = 0
            loNovoDataTable = api_pcp_query(lcSQL)
            ' A name match stops here, so the same name is not inserted twice by this method.
            If loNovoDataTable.Rows.Count > 0 Then
                If Not IsDBNull(loNovoDataTable.Rows(0).Item("CODIGO")) Then
                    lnCodigoExiste = loNovoDataTable.Rows(0).Item("CODIGO")
                End If
                Return lnCodigoExiste
            End If
            lcSQL = "SELECT MAX(CODIGO) AS NOVOCODIGO FROM LINHADEPRODUCAO_PADRAO"
            Dim loNovoCodigoTable As New DataTable
            loNovoCodigoTable = api_pcp_query(lcSQL)
            If loNovoCodigoTable.Rows.Count > 0 Then
                If Not IsDBNull(loNovoCodigoTable.Rows(0).Item("NOVOCODIGO")) Then
                    lnNovoCodigo = loNovoCodigoTable.Rows(0).Item("NOVOCODIGO") + 1
                End If
            End If
            ' MAX over an empty table is NULL, which leaves lnNovoCodigo at 0. The first code
            ' becomes 1.
            If lnNovoCodigo = 0 Then
                lnNovoCodigo = 1
            End If

            lcSQL = " INSERT INTO [LINHADEPRODUCAO_PADRAO] " & _
                    "   ([CODIGO] " & _
                    "   ,[USUARIO] " & _
                    "   ,[ANOTACOES] " & _
                    "   ,[DATA_INCLUSAO] " & _
                    "   ,[Cor] " & _
                    "   ,[FontColor] " & _
                    "   ,[Duracao_Pacote] " & _
                    "   ,[LinhaDeProducao] " & _
                    "   ,[Fator_Dificuldade] " & _
                    "   ,[Ponto_de_Pedido] " & _
                    "   ,[Qtd_Equipes] " & _
                    "   ,[Atraso_Entre_Sequencia] " & _
                    "   ,[Atraso_Entre_Equipes])  " &
                    "  VALUES " & _
                    "   (" & lnNovoCodigo & "           " & _
                    "   ," & lnUSUARIO & "          " & _
                    "   ,'" & Replace(lcAnotacoes, "'", "''") & "'          " & _
                    "   ,'" & ldDATA_INCLUSAO.ToString("yyyy-MM-dd HH:mm:ss") & "'           " & _
                    "   ," & lnCor & "           " & _
                    "   ," & lnFontColor & "           " & _
                    "   ," & lnDuracao_Pacote.ToString("R", loFormatNumber) & "          " & _
                    "   ,'" & Replace(lcLinhaDeProducao, "'", "''") & "'           " & _
                    "   ," & lnFator_Dificuldade & "           " & _
                    "   ," & lnPonto_de_Pedido & "           " & _
                    "   ," & lnQtd_Equipes & "           " & _
                    "   ," & lnAtraso_Entre_Sequencia & "           " & _
                    "   ," & lnAtraso_Entre_Equipes & _
                    ")"
            api_pcp_executequery(lcSQL)
            loNovoDataTable = Nothing
            Return lnNovoCodigo
        Catch loerro As Exception
            TratamentoDeErros("Erro em CalculaLB() : " & vbNewLine &
                        loerro.Message)
            ' -1 tells callers that no code was found or created, as distinct from a valid code of
            ' 1 or more.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Next free balance-line code for a company and work: the highest existing code plus 1. For
    ''' example, existing codes 1, 2 and 5 give 6. The result is 1 when there is no row, because MAX
    ''' then returns a single NULL row.
    ''' </summary>
    Public Function GeraCodigoLB(lnEMPRESA As Integer, lcOBRA As String) As Integer
        strSQL = "Select MAX(CODIGO) AS CODLB From LINHASDEBALANCO        WHERE                                   EMPRESA = '" & lnEMPRESA & "'     AND                                     OBRA = '" & Replace(lcOBRA, "'", "''") & "'          "
        Dim loVersionTable As New DataTable
        loVersionTable = api_soldelix_query(strSQL)
        Dim lnCodigoLB = 1
        If loVersionTable.Rows.Count > 0 Then
            If Not IsDBNull(loVersionTable.Rows(0).Item("CODLB")) Then
                lnCodigoLB = loVersionTable.Rows(0).Item("CODLB") + 1
            End If
        End If
        Return lnCodigoLB
    End Function

    ''' <summary>
    ''' Code of the balance line marked LINHA_DE_BASE = 1 for the company and work. Returns -1 when
    ''' none is marked, and the function's default 0 when the first row's CODIGO is NULL. With
    ''' several marked lines, the first row returned is used, and the query sets no order for it.
    ''' </summary>
    Public Function GetCodigoLinhaBase(lnEMPRESA As Integer, lcOBRA As String) As Integer
        strSQL = "Select CODIGO From LINHASDEBALANCO     WHERE                                   EMPRESA = '" & lnEMPRESA & "'     AND                                     OBRA = '" & Replace(lcOBRA, "'", "''") & "'           AND                                     LINHA_DE_BASE = 1                "
        Dim loVersionTable As New DataTable
        loVersionTable = api_soldelix_query(strSQL)
        If loVersionTable.Rows.Count > 0 Then
            If Not IsDBNull(loVersionTable.Rows(0).Item("CODIGO")) Then
                GetCodigoLinhaBase = loVersionTable.Rows(0).Item("CODIGO")
            End If
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Reloads production lines from the database into tasks already present on the chart. Rows
    ''' whose CODIGO has no task are skipped. _lnCodEmpresa, _lcCodObraSoldeLix and _lnCodVersao must
    ''' be set first, and _lnCodVersao must hold integer text, or CInt throws and the error goes to
    ''' the MsgBox below.
    ''' </summary>
    Public Sub AtualizarLinhaDeBalanco(loGantt As Gantt, lnCodLP As Integer, lnCodPacote As Integer)
        Try
            Dim i, idpacote As Integer
            Dim linha As TaskItem
            Dim loSpan As System.TimeSpan

            If lnCodPacote > 0 Then
                ' A package code above 0 reloads only that package, with group 0, ordered by start
                ' date. Otherwise every package of production line lnCodLP is loaded. If
                ' GetDataLinhasDeProducao fails it returns Nothing, and the loop below then throws
                ' into the MsgBox handler.
                TasksTable = GetDataLinhasDeProducao(_lnCodEmpresa, _lcCodObraSoldeLix, CInt(_lnCodVersao), lnCodPacote, -1, 0, loGantt.CodigoGrupoLB, "DATA_INICIAL")
            Else
                TasksTable = GetDataPacotes(_lnCodEmpresa, _lcCodObraSoldeLix, CInt(_lnCodVersao), loGantt.CodigoGrupoLB, lnCodLP)
            End If

            Dim lcAuxTexto As String
            lcAuxTexto = ""

            For Each loRow As Data.DataRow In TasksTable.Rows
                ' The lnCodPacote argument is reused as the per-row code, since its value as a
                ' filter was only needed for the query above.
                lnCodPacote = loRow.Item("CODIGO")

                idpacote = loRow.Item("UNIQUEIDLOCAL")

                i = loRow.Item("POSICAO")

                linha = GetTaskFromProperty(loGantt, "CODIGO", lnCodPacote)

                If Not IsNothing(linha) Then

                    ' Atribui a data inicial da ordem de servico ao gantt
                    linha.StartDate = loRow.Item("DATA_INICIAL")

                    linha.DurationType = TaskItem.DurationTypes.Working
                    linha.TaskType = TaskItem.TaskTypes.FixedUnits

                    ' The row index moves by the difference between GetPosicaoPacote's result and
                    ' the row's POSICAO. For example, a result of 7 with POSICAO 5 moves a task at
                    ' row 12 to row 14. When they are equal the row stays put.
                    linha.RowIndex = GetPosicaoPacote(loGantt.QtdLinhasPorSecao, linha.RowIndex) - i + linha.RowIndex

                    ' Atribui o percentual realizado da ordem de servico ao gantt
                    linha.PercentDone = loRow.Item("Percentual_Realizado")

                    ' Atribui as propriedades do pacote
                    linha.SetProperty("DESCRICAO", loRow.Item("LINHADEPRODUCAO"))

                    linha.SetProperty("CODPACOTEMAE", loRow.Item("CODPACOTEMAE"))

                    linha.SetProperty("POSICAO", loRow.Item("POSICAO"))

                    linha.SetProperty("PESO_ORCAMENTO", loRow.Item("PESO_ORCAMENTO"))

                    linha.SetProperty("FATOR_DIFICULDADE", loRow.Item("FATOR_DIFICULDADE"))

                    linha.SetProperty("QTD_EQUIPES", loRow.Item("QTD_EQUIPES"))

                    linha.SetProperty("ATRASO_ENTRE_SEQUENCIA", loRow.Item("ATRASO_ENTRE_SEQUENCIA"))

                    linha.SetProperty("ATRASO_ENTRE_EQUIPES", loRow.Item("ATRASO_ENTRE_EQUIPES"))

                    ' Insere a propriedade SEQUENCIA_EQUIPE para os pacotes que as possuirem.
                    If Not IsDBNull(loRow.Item("SEQUENCIA_EQUIPE")) Then

                        linha.SetProperty("SEQUENCIA_EQUIPE", loRow.Item("SEQUENCIA_EQUIPE"))

                        lcAuxTexto = " (Equipe : " & loRow.Item("SEQUENCIA_EQUIPE") & " )"

                    Else
                        linha.SetProperty("SEQUENCIA_EQUIPE", 0)
                        lcAuxTexto = ""
                    End If

                    linha.Text = loRow("LINHADEPRODUCAO") & lcAuxTexto

                    ' ASAP and, further down, ANOTACOES are only overwritten when not NULL.
                    ' Otherwise the task keeps whatever it already had.
                    If Not IsDBNull(loRow.Item("ASAP")) Then
                        linha.ASAP = loRow.Item("ASAP")
                    End If
                    If Not IsDBNull(loRow.Item("CODIGO")) Then
                        linha.Key = loRow.Item("CODIGO")
                    End If
                    linha.Key = GenerateRandomString(36)

                    'Nesse ponto, o Item tem que ter a duração em dias inteiros, como é armazenada
                    '                    na table. Para mudar para horas, basta multiplicar por 24.
                    loSpan = New System.TimeSpan(loRow.Item("DURACAO_PACOTE") * 24, 0, 0)
                    linha.Duration = loSpan

                    If Not IsDBNull(loRow.Item("ANOTACOES")) Then
                        linha.Description = loRow.Item("ANOTACOES")
                    End If

                    ' Trata a conversão de tipos da Cor
                    Dim loCor As System.Drawing.Color
                    ' COR and FONTCOLOR hold OLE color integers. Each is converted and then
                    ' rebuilt from its R, G and B only, which gives the styles a plain opaque
                    ' color.
                    loCor = System.Drawing.ColorTranslator.FromOle(loRow.Item("COR"))

                    linha.FormatStyle.BackgroundStyle.Color = System.Drawing.Color.FromArgb(loCor.R, loCor.G, loCor.B)
                    linha.FormatStyle.BackgroundStyle.GlossColor = System.Drawing.Color.FromArgb(loCor.R, loCor.G, loCor.B)

                    loCor = System.Drawing.ColorTranslator.FromOle(loRow.Item("FONTCOLOR"))
                    linha.FormatStyle.ForegroundStyle.Color = System.Drawing.Color.FromArgb(loCor.R, loCor.G, loCor.B)

                    ' The task's key in the chart's Tasks collection is set to the package CODIGO.
                    ' Recalculate then runs once, after all fields of the row have been set.
                    loGantt.Tasks.ChangeItemKey(linha, loRow.Item("CODIGO"))

                    linha.Recalculate(True)

                End If

            Next

            ' Dependencies are added in a second pass, after every row has been written to its
            ' task, so a predecessor listed before its own row has been processed is already
            ' updated. This pass walks all rows, including rows that had no task on the chart.
            For Each loRow As Data.DataRow In TasksTable.Rows
                If Not IsDBNull(loRow.Item("PREDECESSORES")) Then
                    AdicionaDependencias(loGantt, loRow.Item("CODIGO"), loRow.Item("PREDECESSORES"))
                End If
            Next

            ' After all rows and links are in place, the tasks are repositioned and the chart is
            ' redrawn once.
            loGantt.AutoMoveItems()
            loGantt.Update()
        Catch loerro As Exception
            MsgBox("Erro : " & vbNewLine &
                        loerro.Message)
        End Try
    End Sub

    Public Function DeletaLB(lcCodigoVersao As String, lcEmpresa As String, lcCodObra As String)
        Try

            Dim strSQL As String
            Dim lnUsuario As Integer

            ' The company and version arrive as text and are quoted into int variables. SQL Server
            ' converts numeric text, while non-numeric text makes the batch fail and the function
            ' return False.
            strSQL = _
                    "
                                    DECLARE @RC int
                                    DECLARE @EMPRESA int = '" & Replace(lcEmpresa, "'", "''") & "'
                                    DECLARE @OBRA varchar(20) = '" & Replace(lcCodObra, "'", "''") & "'
                                    DECLARE @CODVERSAO int = '" & Replace(lcCodigoVersao, "'", "''") & "'
                                    DECLARE @Codigo int = NULL

                                    EXECUTE @RC = [dbo].[LINHASDEPRODUCAODel] 
                                       @EMPRESA
                                      ,@OBRA
                                      ,@CODVERSAO
                                      ,@Codigo                                 
                                    "

            lnUsuario = api_soldelix_executequery(strSQL)

            ' Runs only after the procedure call returned without an exception. If the procedure
            ' fails, the header row is left in place.
            strSQL = _
                " DELETE FROM [dbo].[LINHASDEBALANCO]" &
                "  WHERE " &
                "  OBRA = '" & Replace(lcCodObra.ToString, "'", "''") & "' " &
                "  AND " &
                "  EMPRESA = '" & Replace(lcEmpresa.ToString, "'", "''") & "'" &
                "  AND " &
                "  CODIGO = '" & Replace(lcCodigoVersao.ToString, "'", "''") & "'  "

            lnUsuario = api_soldelix_executequery(strSQL)

            Return True

        Catch loExcept As Exception
            TratamentoDeErros(loExcept.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies a balance line's packages and then the services of those packages from one company,
    ''' work and code to another. The result is True only when neither call throws. If the service
    ''' copy fails, the packages already copied stay, and False is returned.
    ''' </summary>
    Public Function CopiaLB(lnCodigoOrigem As Integer, lnEmpresaOrigem As Integer, lcCodObraOrigem As String, lnCODDestino As Integer, lnCodEmpresaDestino As Integer, lcCodObraDestino As String) As Boolean
        Try
            CopiaPacotes(lnCodigoOrigem, lnEmpresaOrigem, lcCodObraOrigem, -1, lnCODDestino, lnCodEmpresaDestino, lcCodObraDestino, -1)
            CopiaServicosPacotes(lnCodigoOrigem, lnEmpresaOrigem, lcCodObraOrigem, lnCODDestino, lnCodEmpresaDestino, lcCodObraDestino)
            Return True
        Catch loerro As Exception
            TratamentoDeErros(loerro.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the production lines of one location group, with their packages, onto another group
    ''' that has as many sections: the group goes to the group and each section to the section in
    ''' the same place (ID order). The copies take codes above the destination version's highest;
    ''' mothers and predecessors inside the copy follow the new codes, and the realized values start
    ''' at 0. Returns the number of rows copied, or -1 when the groups are the same, the numbers of
    ''' sections differ or an error occurs.
    ''' </summary>
    Public Function CopiaGrupo(ByVal lcEmpresa As String, ByVal lcGrupoOrigem As String, ByVal lcGrupoDestino As String, ByVal lcObraOrigem As String,
                               ByVal lcObraDestino As String, ByVal lcVersaoOrigem As String, ByVal lcVersaoDestino As String) As Integer
        Try
            ' CInt on any non-numeric argument throws, and the Catch block turns that into -1.
            Dim lnEmpresa As Integer = CInt(lcEmpresa)
            Dim loSecoesOrigem As DataTable = GetDataLOCAIS(lnEmpresa, lcObraOrigem, -1, CInt(lcGrupoOrigem), -1, False, False)
            Dim loSecoesDestino As DataTable = GetDataLOCAIS(lnEmpresa, lcObraDestino, -1, CInt(lcGrupoDestino), -1, False, False)
            ' A copy is refused only when group, work and version are all the same. The same group
            ' in another version or work is allowed. This check runs after both location queries.
            If lcGrupoOrigem = lcGrupoDestino And lcObraOrigem = lcObraDestino And lcVersaoOrigem = lcVersaoDestino Then
                TratamentoDeErros("Grupo Origem não pode ser igual ao grupo destino.")
                Return -1
            End If
            If loSecoesOrigem.Rows.Count <> loSecoesDestino.Rows.Count Then
                TratamentoDeErros("A quantidade de seções do destino é diferente da origem.")
                Return -1
            End If

            ' Builds the IN list and the CASE that remaps locations, pairing sections by row
            ' position. For group 10 with sections 11 and 12 onto group 20 with sections 21 and
            ' 22, lcLocais is "10,11,12" and lcLocal is "CASE LOCAL WHEN 10 THEN 20 WHEN 11 THEN
            ' 21 WHEN 12 THEN 22". The closing END is added in the INSERT.
            Dim lcLocais As String = CInt(lcGrupoOrigem).ToString
            Dim lcLocal As String = "CASE LOCAL WHEN " & CInt(lcGrupoOrigem) & " THEN " & CInt(lcGrupoDestino)
            For i As Integer = 0 To loSecoesOrigem.Rows.Count - 1
                lcLocais &= "," & CInt(loSecoesOrigem.Rows(i)("UNIQUEIDLOCAL"))
                lcLocal &= " WHEN " & CInt(loSecoesOrigem.Rows(i)("UNIQUEIDLOCAL")) & " THEN " & CInt(loSecoesDestino.Rows(i)("UNIQUEIDLOCAL"))
            Next
            Dim lcOrigem As String = " FROM LINHASDEPRODUCAO WHERE EMPRESA = " & lnEmpresa & " AND OBRA = '" & TextoSql(lcObraOrigem) & "'" &
                                     " AND CODVERSAO = " & CInt(lcVersaoOrigem) & " AND LOCAL IN (" & lcLocais & ")"
            Dim loPacotes As DataTable = api_soldelix_query("SELECT CODIGO, PREDECESSORES" & lcOrigem)
            ' With no package to copy, it returns 0 before any code offset is computed or any row
            ' is written.
            If loPacotes.Rows.Count = 0 Then Return 0

            ' Every copied code is shifted by the same offset. If NovoCodigoPacote returns 101,
            ' the offset is 100, so source packages 5 and 7 become 105 and 107, keeping their
            ' relative order.
            Dim lnDesvio As Integer = NovoCodigoPacote(lnEmpresa, lcObraDestino, CInt(lcVersaoDestino)) - 1
            ' Codes are kept as text so the regex's captured digits can be looked up directly in
            ' the list.
            Dim loCodigos As New List(Of String)
            For Each loRw As DataRow In loPacotes.Rows
                loCodigos.Add(CInt(loRw("CODIGO")).ToString)
            Next
            ' Links to packages of the copy take their new codes, and every link a new Key.
            Dim lcPredecessores As String = ""
            For Each loRw As DataRow In loPacotes.Rows
                If IsDBNull(loRw("PREDECESSORES")) Then Continue For
                ' Only <Task>n</Task> references to packages inside the copy are shifted. With
                ' offset 100, "<Task>5</Task>" becomes "<Task>105</Task>", while a link to an
                ' uncopied package keeps its old number.
                Dim lcXml As String = System.Text.RegularExpressions.Regex.Replace(loRw("PREDECESSORES").ToString, "<Task>(\d+)</Task>",
                    Function(m) If(loCodigos.Contains(m.Groups(1).Value), "<Task>" & (CInt(m.Groups(1).Value) + lnDesvio) & "</Task>", m.Value))
                ' Each Key attribute, in single or double quotes (matched back by \1), gets a
                ' fresh 36-character string, so copied links do not share keys with the source
                ' links.
                lcXml = System.Text.RegularExpressions.Regex.Replace(lcXml, "Key=(['""])\w*\1", Function(m) "Key=" & m.Groups(1).Value & GenerateRandomString(36) & m.Groups(1).Value)
                ' One CASE branch per package whose PREDECESSORES is not NULL. Packages without
                ' one fall to the ELSE and copy the column as is.
                lcPredecessores &= " WHEN " & CInt(loRw("CODIGO")) & " THEN '" & TextoSql(lcXml) & "'"
            Next

            Const lcColunas As String = "USUARIO, ANOTACOES, DATA_INCLUSAO, COR, FONTCOLOR, DATA_INICIAL, DATA_FINAL, POSICAO, DURACAO_PACOTE, DURACAOPADRAO, " &
                                        "PESO_ORCAMENTO, LINHADEPRODUCAO, FATOR_DIFICULDADE, PONTO_DE_PEDIDO, QTD_EQUIPES, ATRASO_ENTRE_SEQUENCIA, ATRASO_ENTRE_EQUIPES, " &
                                        "CUSTO, ASAP, GRUPO, NIVEL, DATA_PEDIDO, DATA_CONTRATO, DATA_CHEGADA_MATERIAL, SEQUENCIA_EQUIPE, ORDEM_EXECUCAO, VALORPREVISTO"
            ' A single INSERT ... SELECT copies all rows at once. Mother codes are shifted only
            ' when the mother is part of the copy, PERCENTUAL_REALIZADO and VALORREALIZADO start
            ' at 0, and lcColunas appears in both lists so the columns line up by position.
            api_soldelix_executequery("INSERT INTO LINHASDEPRODUCAO (EMPRESA, OBRA, CODVERSAO, CODIGO, CODPACOTEMAE, LOCAL, PREDECESSORES, PERCENTUAL_REALIZADO, VALORREALIZADO, " &
                                      lcColunas & ") SELECT " & lnEmpresa & ", '" & TextoSql(lcObraDestino) & "', " & CInt(lcVersaoDestino) & ", CODIGO + " & lnDesvio &
                                      ", CASE WHEN CODPACOTEMAE IN (" & String.Join(",", loCodigos) & ") THEN CODPACOTEMAE + " & lnDesvio & " ELSE CODPACOTEMAE END, " &
                                      lcLocal & " END, " & If(lcPredecessores = "", "PREDECESSORES", "CASE CODIGO" & lcPredecessores & " ELSE PREDECESSORES END") & ", 0, 0, " & lcColunas & lcOrigem)
            ' The count is of the rows read before the insert, not a row count reported by the
            ' INSERT itself.
            Return loPacotes.Rows.Count
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
            Return -1
        End Try
    End Function

End Module
