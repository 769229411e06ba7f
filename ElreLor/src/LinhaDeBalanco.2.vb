' Builds T-SQL text for the line-of-balance screens, runs it through api.api_soldelix_query or
' api.api_soldelix_executequery, and clears and configures a KS.Gantt chart for redisplay. The Get
' functions share one shape: string arguments bound for the SQL pass through EscaparLiteralSql
' before being placed inside quoted literals, and a DataTable comes back. On an exception they
' call Geral.TratamentoDeErros and return the still-empty table, so callers see an error and an
' empty result alike. Most queries centre on ORDEMSERVICOINTENSAO, keyed by empresa, obra,
' codversao, codpacote, local and codigo. NovoCodigoOSI computes the next CODIGO within such a
' group, the kind of value InsertOSI takes as lnCodigo, and the writers return True unless the
' command throws.
Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Returns the services of one order that have a row for the given programação name, with the
    ''' service and local descriptions, that row's turma, quantities, dates and price table, and the
    ''' turma and price-table descriptions.
    ''' </summary>
    Public Function GetDataServicosOSProgramacao(ByVal lnCodigo As Integer, ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodPacote As String, ByVal lcLocal As String, ByVal lcProgramacao As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            ' Escaping reassigns the ByVal parameters, so the caller's own strings are left
            ' unchanged; lnCodigo is an Integer and is concatenated without escaping.
            lnEmpresa = EscaparLiteralSql(lnEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)
            lcCodPacote = EscaparLiteralSql(lcCodPacote)
            lcLocal = EscaparLiteralSql(lcLocal)
            lcProgramacao = EscaparLiteralSql(lcProgramacao)

            Dim lcComando As String
            ' PRG is left-joined on service, local, obra and the programação name, but the WHERE
            ' clause requires PRG.TURMA IS NOT NULL, so only OS rows with a matching programação
            ' row that has a turma come back, while TB_SERVICO and TB_TURMA stay optional.
            ' ATRDSCSRV and the obra-filtered ALOCAIS are comma-joined and tied to OS in the WHERE
            ' clause. An OS row matching several PRG rows with the same name appears once per
            ' match.
            lcComando = " SELECT                                                           OS.*,                                                          OS.LOCAL AS UNIQUEIDLOCAL,                                     ATRDSCSRV.DSR_DESCR AS DESCRICAO,                              ATRDSCSRV.*,                                                   ALOCAIS.DESCRICAO AS DESCLOCAL,                                PRG.TURMA AS TURMA_PROGRAMACAO,                                PRG.UNIQUEID,                                                  PRG.QUANTIDADE,                                                PRG.QTDE_MEDIDA,                                                PRG.DATAINICIO,                                                PRG.DATAFIM,                                                    PRG.ASAP,                                                       TB_TURMA.UNIQUEIDTURMA AS UNIQUEIDTURMA,                                TB_TURMA.DESCRICAO AS DESCTURMA,                                PRG.UNIQUEIDTABPRCSERV,                                        TB_SERVICO.NOMETABELA AS NOMETABELAPRECOSERVICO_PADRAO        FROM                                                                 ORDEMSERVICOINTENSAO OS                                           LEFT OUTER JOIN ACONFIGURACAOTURMAS PRG                        ON  OS.SERVICO = PRG.SERVICO AND                                   OS.LOCAL = PRG.UNIQUEIDLOCAL AND                               OS.OBRA = PRG.OBRA AND                                         PRG.NOME = '" & lcProgramacao & "'                         LEFT OUTER JOIN AHTABPRECOSERVICO TB_SERVICO                                                                     ON PRG.OBRA =  TB_SERVICO.OBRA                                                              AND PRG.UNIQUEIDTABPRCSERV =  TB_SERVICO.UNIQUEIDTABPRCSERV            LEFT OUTER JOIN ATURMA TB_TURMA                                                                     ON PRG.OBRA =  TB_TURMA.OBRA                                                              AND PRG.TURMA =  TB_TURMA.TURMA                   ,ATRDSCSRV,                                                      (SELECT * FROM ALOCAIS WHERE OBRA = '" & lcObra & "') ALOCAIS                                                   WHERE                                                            OS.SERVICO = ATRDSCSRV.SERVICO                               AND                                                              OS.LOCAL = ALOCAIS.UNIQUEIDLOCAL                                     AND                                                              OS.OBRA = ALOCAIS.OBRA                                       AND                                                              OS.EMPRESA = '" & lnEmpresa & "'                              AND OS.CODIGO = '" & lnCodigo & "'                             AND OS.OBRA = '" & lcObra & "'                                 AND ATRDSCSRV.OBRA = '" & lcObra & "'                                 AND OS.CODVERSAO = '" & lcCodVersao & "'                       AND PRG.TURMA IS NOT NULL                                           AND OS.CODPACOTE = '" & lcCodPacote & "'                     "


            ' -1 stands for every local: the extra condition is appended only for other values,
            ' after the fixed WHERE, so it has to stay an AND clause.
            If lcLocal <> "-1" Then
                lcComando = lcComando & "  AND OS.LOCAL = '" & lcLocal & "'"
            End If

            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            ' lcResultado is replaced only when the query returns, so after a failed query this is
            ' still the empty table created at the top.
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Lists the orders of one empresa, obra and versão whose service and local have no
    ''' ACONFIGURACAOTURMAS row under any programação name, with the production line and its dates
    ''' (LINHASDEPRODUCAO matched on CODIGO = OS.CODPACOTE), the local, and its parent local
    ''' (LOCAL_MAE through UNIQUEIDLOCALMAE).
    ''' </summary>
    Public Function GetDataOSsSemProgramacao(ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lcEmpresa = EscaparLiteralSql(lcEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)

            Dim lcComando As String
            ' PRG.TURMA IS NULL after the left join keeps only OS rows without a PRG match on
            ' service, local and obra; unlike GetDataServicosOSProgramacao, the name is not
            ' filtered. CODOS joins seven keys with dots, e.g. CODIGO 3, EMPRESA 1, OBRA 10,
            ' CODPACOTE 2, CODVERSAO 1, LOCAL 45, TURMA 7 give 3.1.10.2.1.45.7; under SQL Server's
            ' default null concatenation, a NULL TURMA makes CODOS NULL. No service column is
            ' selected, so DISTINCT folds the services of one order, local and turma into one row.
            lcComando = "   SELECT DISTINCT                                                                          PCT.LINHADEPRODUCAO,                                                                  PCT.DATA_INICIAL,                                                                  PCT.DATA_FINAL,                                                                  LOCAL_MAE.DESCRICAO AS DESCLOCAL_MAE,                                                 ALOCAIS2.DESCRICAO AS DESCLOCAL,                                                       CAST(OS.CODIGO as varchar) + '.' + CAST(OS.EMPRESA as varchar) + '.' +                 CAST(OS.OBRA as varchar) + '.' + CAST(OS.CODPACOTE as varchar) + '.' +                 CAST(OS.CODVERSAO as varchar) + '.' + CAST(OS.LOCAL as varchar) + '.' +                CAST(OS.TURMA as varchar) AS CODOS,                                                OS.TURMA,                                                                             TURMA.DESCRICAO AS DESC_TURMA,                                                        OS.CODIGO,                                                                            OS.OBRA,                                                                              OS.EMPRESA,                                                                           OS.CODVERSAO,                                                                         OS.CODPACOTE,                                                                         OS.LOCAL                                                                                        FROM                                                                                 ORDEMSERVICOINTENSAO OS                                                             LEFT OUTER JOIN ACONFIGURACAOTURMAS PRG                                               ON  OS.SERVICO = PRG.SERVICO AND                                                        OS.LOCAL = PRG.UNIQUEIDLOCAL And                                                      OS.OBRA = PRG.OBRA                                                                  LEFT OUTER JOIN ATURMA TURMA                                                                   ON OS.OBRA =  TURMA.OBRA                                                              AND OS.TURMA =  TURMA.TURMA                                                    LEFT OUTER JOIN LINHASDEPRODUCAO PCT                                                         ON PCT.OBRA =  OS.OBRA                                             				   AND PCT.EMPRESA =  OS.EMPRESA                                         				   AND PCT.CODVERSAO =  OS.CODVERSAO                                                        AND PCT.CODIGO =  OS.CODPACOTE  				                                                                                                                  ,ATRDSCSRV,                                                                            (SELECT * FROM ALOCAIS WHERE OBRA = '" & lcObra & "') ALOCAIS2              	     LEFT OUTER JOIN (SELECT * FROM ALOCAIS WHERE OBRA = '" & lcObra & "') LOCAL_MAE                                               		  ON LOCAL_MAE.UNIQUEIDLOCAL = ALOCAIS2.UNIQUEIDLOCALMAE                                      WHERE                                                                                 OS.SERVICO = ATRDSCSRV.SERVICO                                             AND                                                                                              OS.LOCAL = ALOCAIS2.UNIQUEIDLOCAL                                                   AND                                                                                               ATRDSCSRV.OBRA = '" & lcObra & "'                                           AND                                                                                              OS.OBRA = ALOCAIS2.OBRA                                                     AND                                                                                     OS.EMPRESA = '" & lcEmpresa & "'                                                     AND OS.OBRA = '" & lcObra & "'                                                        AND OS.CODVERSAO = '" & lcCodVersao & "'                                              AND PRG.TURMA IS  NULL                                                          "


            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Returns the services of one order with, per service and local, the quantity measured so far,
    ''' the limit set in ASERVICOPORLOCAL for the given aditivo, and the balance still available.
    ''' </summary>
    Public Function GetDataServicosOSI(ByVal lnCodigo As Integer, ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodPacote As String, ByVal lcLocal As String, ByVal lcAditivo As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lnEmpresa = EscaparLiteralSql(lnEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)
            lcCodPacote = EscaparLiteralSql(lcCodPacote)
            lcLocal = EscaparLiteralSql(lcLocal)
            lcAditivo = EscaparLiteralSql(lcAditivo)

            Dim lcComando As String
            ' MEDICAO sums QTDE_MEDIDA per obra, local and service across every
            ' ACONFIGURACAOTURMAS row, with no programação filter. QUANTIDADE_SALDO is limit minus
            ' measured: a limit of 100 and 35 measured give 65, and no measurement gives 100. With
            ' no ASERVICOPORLOCAL row the limit is NULL, so the subtraction is NULL and the outer
            ' ISNULL yields 0 rather than -35. LOCALMAE is each local's parent; its id is exposed
            ' as LOCAL_PACOTE and its own parent as LOCAL_GRUPO.
            lcComando = "SELECT                                                                                LOCALMAE.DESCRICAO AS DESC_LOCALMAE,                                               LOCALMAE.UNIQUEIDLOCAL AS LOCAL_PACOTE,                                            LOCALMAE.UNIQUEIDLOCALMAE AS LOCAL_GRUPO,                                          ISNULL(MEDICAO.TOTALMEDIDO,0) AS TOTALMEDIDO,                                      ISNULL(SRV_LOCAL.QUANTIDADELIMITE,0) AS QUANTIDADELIMITE,                          ISNULL(SRV_LOCAL.QUANTIDADELIMITE-(ISNULL(MEDICAO.TOTALMEDIDO,0)),0) AS QUANTIDADE_SALDO,       ORDEMSERVICOINTENSAO.*,                                                            ORDEMSERVICOINTENSAO.LOCAL AS UNIQUEIDLOCAL,                                       ATRDSCSRV.DSR_DESCR AS DESCRICAO,                                                  ATRDSCSRV.DSR_UNIDADE AS UNIDADE,                                                  ATRDSCSRV.*,                                                                       ALOCAIS2.DESCRICAO AS DESCLOCAL                                                   FROM                                                                                 ORDEMSERVICOINTENSAO    LEFT OUTER JOIN                                             (SELECT                                                                              OBRA,                                                                        	  UNIQUEIDLOCAL,                                                                     SERVICO,                                                                           ISNULL(SUM(QTDE_MEDIDA),0) AS TOTALMEDIDO                                         FROM                                                                                 ACONFIGURACAOTURMAS                                                              GROUP BY                                                                            OBRA,                                                                              UNIQUEIDLOCAL,                                                                     SERVICO                                                                      	) MEDICAO                                                                                ON MEDICAO.OBRA = ORDEMSERVICOINTENSAO.OBRA                              	      AND MEDICAO.UNIQUEIDLOCAL = ORDEMSERVICOINTENSAO.LOCAL                   	      AND MEDICAO.SERVICO = ORDEMSERVICOINTENSAO.SERVICO                              LEFT OUTER JOIN ASERVICOPORLOCAL SRV_LOCAL                                                 ON SRV_LOCAL.OBRA = ORDEMSERVICOINTENSAO.OBRA                                      AND SRV_LOCAL.ADITIVO = '" & lcAditivo & "'                                         AND SRV_LOCAL.SERVICO = ORDEMSERVICOINTENSAO.SERVICO                               AND SRV_LOCAL.UNIQUEIDLOCAL = ORDEMSERVICOINTENSAO.LOCAL               ,                                                                                           ATRDSCSRV,                                                                         (SELECT * FROM ALOCAIS WHERE OBRA = '" & lcObra & "') ALOCAIS2                         LEFT OUTER JOIN (SELECT * FROM ALOCAIS WHERE OBRA = '" & lcObra & "') LOCALMAE                                                   ON ALOCAIS2.UNIQUEIDLOCALMAE = LOCALMAE.UNIQUEIDLOCAL                 WHERE                                                                                ORDEMSERVICOINTENSAO.SERVICO = ATRDSCSRV.SERVICO                                 AND                                                                                  ATRDSCSRV.OBRA = '" & lcObra & "'                                       AND                                                                                  ORDEMSERVICOINTENSAO.LOCAL = ALOCAIS2.UNIQUEIDLOCAL                                       AND                                                                                  ORDEMSERVICOINTENSAO.OBRA = ALOCAIS2.OBRA                                         AND                                                                                  ORDEMSERVICOINTENSAO.EMPRESA = '" & lnEmpresa & "'                                AND ORDEMSERVICOINTENSAO.CODIGO = '" & lnCodigo & "'                               AND ORDEMSERVICOINTENSAO.OBRA = '" & lcObra & "'                                   AND ORDEMSERVICOINTENSAO.CODVERSAO = '" & lcCodVersao & "'                         AND ORDEMSERVICOINTENSAO.CODPACOTE = '" & lcCodPacote & "'                       "


            ' Same -1 convention for every local as in GetDataServicosOSProgramacao.
            If lcLocal <> "-1" Then
                lcComando = lcComando & "  AND ORDEMSERVICOINTENSAO.LOCAL = '" & lcLocal & "'"
            End If
            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Returns detailed service rows of one order, local and pacote from the ServicosOS
    ''' table-valued function, optionally limited to open sheets and to rows with quantity still to
    ''' measure.
    ''' </summary>
    Public Function GetDataServicosOSDetalhado(ByVal lnCodigoOS As Integer, ByVal lcEmpresa As String, ByVal lcDescEmpresa As String, ByVal lcObra As String, ByVal lcDescObra As String, ByVal lcCodVersao As String, ByVal lcCodGrupoLocal As String, ByVal lcLocal As String, ByVal lcProgramacao As String, ByVal lcCodTabelaDePreco As String, ByVal lcTurma As String, ByVal lcCODPACOTE As String, ByVal lbApenasFolhaEmAberto As Boolean, ByVal lbApenasComSaldoAMedir As Boolean) As DataTable
        Dim lcResultado As New DataTable
        Try
            lcEmpresa = EscaparLiteralSql(lcEmpresa)
            lcDescEmpresa = EscaparLiteralSql(lcDescEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcDescObra = EscaparLiteralSql(lcDescObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)
            lcCodGrupoLocal = EscaparLiteralSql(lcCodGrupoLocal)
            lcLocal = EscaparLiteralSql(lcLocal)
            lcProgramacao = EscaparLiteralSql(lcProgramacao)
            lcCodTabelaDePreco = EscaparLiteralSql(lcCodTabelaDePreco)
            lcTurma = EscaparLiteralSql(lcTurma)
            lcCODPACOTE = EscaparLiteralSql(lcCODPACOTE)


            Dim lcComando As String
            ' Values are first assigned to varchar(50) T-SQL variables, and SQL Server truncates
            ' longer strings on assignment. The eight variables passed to ServicosOS go by
            ' position and must follow its parameter order. @CODIGOOS and @LOCAL are used only in
            ' the outer WHERE, and CODPACOTE is compared with an inline literal instead of a
            ' variable.
            lcComando = " DECLARE @OBRA AS varchar(50) = '" & lcObra & "' " & _
                      " DECLARE @DESC_OBRA AS varchar(50) = '" & lcDescObra & "' " & _
                      " DECLARE @EMPRESA AS varchar(50) = '" & lcEmpresa & "' " & _
                      " DECLARE @DESC_EMPRESA AS varchar(50) = '" & lcDescEmpresa & "' " & _
                      " DECLARE @CODVERSAO AS varchar(50) = '" & lcCodVersao & "' " & _
                      " DECLARE @PRG_NOME AS varchar(50) = '" & lcProgramacao & "' " & _
                      " DECLARE @CODIGOOS AS varchar(50) = '" & lnCodigoOS & "' " & _
                      " DECLARE @LOCAL AS varchar(50) = '" & lcLocal & "' " & _
                      " DECLARE @UNIQUEIDTABPRCSERV AS varchar(50) = '" & lcCodTabelaDePreco & "' " & _
                      " DECLARE @LOCALMAE_GRUPO AS varchar(50) = '" & lcCodGrupoLocal & "' " & _
                      " DECLARE @TURMA AS varchar(50) = '" & lcTurma & "' " & _
                      " SELECT * FROM ServicosOS(@OBRA,@DESC_OBRA,@EMPRESA,@DESC_EMPRESA,@CODVERSAO,@PRG_NOME,@UNIQUEIDTABPRCSERV,@LOCALMAE_GRUPO) " & _
                      " WHERE                                                              CODIGO =  @CODIGOOS                                 AND                                                               LOCAL = @LOCAL                                     AND                                                               CODPACOTE = '" & lcCODPACOTE & "' "

            ' Both optional filters are appended after the CODPACOTE condition and combine with
            ' AND.
            If lbApenasFolhaEmAberto Then
                lcComando = lcComando & " AND FOLHA_FECHADA = 0"
            End If

            ' Strictly less-than: a row with 10 of 10 measured is dropped, while 9 of 10 stays.
            If lbApenasComSaldoAMedir Then
                lcComando = lcComando & " AND QTDE_MEDIDA < QUANTIDADE"
            End If

            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Returns every AFUNCIONARIOS row of one obra, with no filter by turma or order.
    ''' </summary>
    Public Function GetDataFuncinarios(ByVal lcObra As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lcObra = EscaparLiteralSql(lcObra)

            Dim lcComando As String
            lcComando = " SELECT  * FROM   AFUNCIONARIOS WHERE OBRA = '" & lcObra & "' "

            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Returns the employees for one order, local and turma through the FuncionariosTurmaOS
    ''' table-valued function.
    ''' </summary>
    Public Function GetDataFuncinariosOS(ByVal lnCodigoOS As Integer, ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodGrupoLocal As String, ByVal lcLocal As String, ByVal lcProgramacao As String, ByVal lcCodTabelaDePreco As String, ByVal lcTurma As String, ByVal lcCodPacote As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lcEmpresa = EscaparLiteralSql(lcEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)
            lcCodGrupoLocal = EscaparLiteralSql(lcCodGrupoLocal)
            lcLocal = EscaparLiteralSql(lcLocal)
            lcProgramacao = EscaparLiteralSql(lcProgramacao)
            lcCodTabelaDePreco = EscaparLiteralSql(lcCodTabelaDePreco)
            lcTurma = EscaparLiteralSql(lcTurma)
            lcCodPacote = EscaparLiteralSql(lcCodPacote)


            Dim lcComando As String
            ' The ten variables are passed by position, so their order here must match the
            ' function's parameter list; a Nothing argument is concatenated as an empty string, so
            ' the function receives '' rather than NULL.
            lcComando = " DECLARE @OBRA AS varchar(50) = '" & lcObra & "' " & _
                                       " DECLARE @EMPRESA AS varchar(50) = '" & lcEmpresa & "' " & _
                                       " DECLARE @CODVERSAO AS varchar(50) = '" & lcCodVersao & "' " & _
                                       " DECLARE @PRG_NOME AS varchar(50) = '" & lcProgramacao & "' " & _
                                       " DECLARE @CODIGOOS AS varchar(50) = '" & lnCodigoOS & "' " & _
                                       " DECLARE @LOCAL AS varchar(50) = '" & lcLocal & "' " & _
                                       " DECLARE @UNIQUEIDTABPRCSERV AS varchar(50) = '" & lcCodTabelaDePreco & "' " & _
                                       " DECLARE @LOCALMAE_GRUPO AS varchar(50) = '" & lcCodGrupoLocal & "' " & _
                                       " DECLARE @TURMA AS varchar(50) = '" & lcTurma & "' " & _
                                       " DECLARE @CODPACOTE AS varchar(50) = '" & lcCodPacote & "' " & _
                                       " SELECT * FROM FuncionariosTurmaOS(@OBRA,@EMPRESA,@CODVERSAO,@PRG_NOME,@CODIGOOS,@LOCAL,@UNIQUEIDTABPRCSERV,@LOCALMAE_GRUPO,@TURMA,@CODPACOTE)"

            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Reads the ComposicaoOS table-valued function for one order and local; the order code arrives
    ''' here as a String, unlike the Integer codes used elsewhere in the module.
    ''' </summary>
    Public Function GetDataComposicaoOS(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodOS As String, ByVal lcLocal As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lnEmpresa = EscaparLiteralSql(lnEmpresa)
            lcObra = EscaparLiteralSql(lcObra)
            lcCodVersao = EscaparLiteralSql(lcCodVersao)
            lcCodOS = EscaparLiteralSql(lcCodOS)
            lcLocal = EscaparLiteralSql(lcLocal)


            Dim lcComando As String
            ' Every argument is a positional string literal, with a fixed '1' in sixth place; the
            ' function's own parameter list decides how each is read.
            lcComando = "select * from ComposicaoOS('" & lnEmpresa & "','" & lcObra & "','" & lcCodVersao & "','" & lcCodOS & "','" & lcLocal & "','1') "

            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function

    Public Function GetDataTurma(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcUniqueIdTurma As String) As DataTable 'vai buscar as equipes 
        Dim lcResultado As New DataTable                            'cadastradas como turmas 
        Try
            lcObra = EscaparLiteralSql(lcObra)
            lcUniqueIdTurma = EscaparLiteralSql(lcUniqueIdTurma)


            Dim lcComando As String
            ' Rows are selected by obra alone unless a specific turma id is given below.
            lcComando = "select * from ATURMA WHERE OBRA =  '" & lcObra & "'"

            ' -1 returns every turma of the obra; any other value narrows the result to that
            ' UNIQUEIDTURMA.
            If lcUniqueIdTurma <> "-1" Then
                lcComando = lcComando & " AND UNIQUEIDTURMA = '" & lcUniqueIdTurma & "'"
            End If


            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Returns the ACONFIGURACAOTURMAS rows with one programação name within an obra; several rows
    ''' can match, since the other queries here join this table by service and local.
    ''' </summary>
    Public Function GetDataProgramacao(ByVal lcObra As String, ByVal lcProgramacao As String) As DataTable
        Dim lcResultado As New DataTable
        Try
            lcObra = EscaparLiteralSql(lcObra)
            lcProgramacao = EscaparLiteralSql(lcProgramacao)


            Dim lcComando As String
            lcComando = "select * from ACONFIGURACAOTURMAS WHERE OBRA =  '" & lcObra & "' AND NOME = '" & lcProgramacao & "'"


            lcResultado = api.api_soldelix_query(lcComando)

            Return lcResultado
        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lcResultado
        End Try
    End Function
    ''' <summary>
    ''' Computes the next order code as the highest CODIGO in the empresa, obra, versão, pacote and
    ''' local group plus one, so an empty group starts at 1.
    ''' </summary>
    Public Function NovoCodigoOSI(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer, ByVal lnCodPacote As Integer, ByVal lnCodLocal As Integer) As Integer
        Dim dadosProc As New DataTable
        Dim lcSql As String
        Dim lnNovoCodigo As Integer
        Try
            lcCodObra = EscaparLiteralSql(lcCodObra)

            ' The numeric keys are written inside quotes and converted by the server for the
            ' comparison. The missing space before each AND still parses, because the preceding
            ' literal ends in a closing quote.
            lcSql = "select MAX(CODIGO) AS NOVOCODIGO from ORDEMSERVICOINTENSAO WHERE " & _
                               " EMPRESA = '" & lnCodEmpresa & "'" & _
                               "AND OBRA = '" & lcCodObra & "'" & _
                               "AND CODVERSAO = '" & lnCodVersao & "'" & _
                               "AND CODPACOTE = '" & lnCodPacote & "'" & _
                               "AND LOCAL = '" & lnCodLocal & "'"

            Dim OSI As New DataTable
            OSI = api.api_soldelix_query(lcSql)



            ' MAX over no matching rows still returns one row holding NULL, so the IsDBNull test
            ' is what detects an empty group; existing codes 1, 2 and 7 give 8.
            If OSI.Rows.Count > 0 Then
                If Not IsDBNull(OSI.Rows.Item(0).Item("NOVOCODIGO")) Then
                    ' The cell is an Object, so adding 1 relies on implicit numeric conversion
                    ' before the Integer assignment.
                    lnNovoCodigo = OSI.Rows(0).Item("NOVOCODIGO") + 1
                End If

            End If
            ' Reached with 0 when MAX was NULL; the group's first order gets code 1.
            If lnNovoCodigo = 0 Then
                lnNovoCodigo = 1

            End If

            Return lnNovoCodigo

        Catch ex As Exception
            ' A failed query leaves lnNovoCodigo at 0. A successful call never returns 0, because
            ' that case is turned into 1 above, so 0 marks the failure.
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return lnNovoCodigo
        End Try
    End Function

    ''' <summary>
    ''' Inserts one ORDEMSERVICOINTENSAO row for a service of an order and returns True once
    ''' api_soldelix_executequery returns without throwing.
    ''' </summary>
    Public Function InsertOSI(ByVal lnCodigo As Integer, ByVal lcTurma As String, ByVal lcCodEmpresa As String, _
                             ByVal lcCodObra As String, ByVal lcCodVersao As String, ByVal lcCodPacote As String, _
                             ByVal lcCodLocal As String, ByVal lcSERVICO As String, ByVal lbOrcado As Boolean, ByVal lnDURACAO As Double, ByVal lnQUANTIDADE As Double, ByVal lnVLRUNITARIO As Double) As Boolean
        Try

            Dim dadosPRA As New SqlClient.SqlCommand
            Dim Id As Integer
            Dim comandoSql As String


            ' Strings are escaped and quoted, and lbOrcado goes in as 1 or 0 through
            ' Convert.ToInt32. The Doubles are formatted with the current culture's ToString, and
            ' any comma becomes a dot so SQL reads a decimal number: 12,5 under a comma-decimal
            ' culture is sent as 12.5.
            comandoSql = " INSERT INTO ORDEMSERVICOINTENSAO  ([CODIGO] " & _
                                      " ,[EMPRESA] " & _
                                      " ,[OBRA] " & _
                                      " ,[CODVERSAO] " & _
                                      " ,[CODPACOTE] " & _
                                      " ,[SERVICO] " & _
                                      " ,[LOCAL] " & _
                                      " ,[TURMA] " & _
                                      " ,[ORCADO] " & _
                                      " ,[DURACAO]  " & _
                                      " ,[QUANTIDADE] " & _
                                      " ,[VLRUNITARIO])" & _
                                " VALUES " & _
                                          "(" & lnCodigo & "  " & _
                                            ",'" & EscaparLiteralSql(lcCodEmpresa) & "' " & _
                               ",'" & EscaparLiteralSql(lcCodObra) & "' " & _
                                ",'" & EscaparLiteralSql(lcCodVersao) & "' " & _
                               ",'" & EscaparLiteralSql(lcCodPacote) & "' " & _
                               ",'" & EscaparLiteralSql(lcSERVICO) & "' " & _
                             ",'" & EscaparLiteralSql(lcCodLocal) & "'" & _
                             ",'" & EscaparLiteralSql(lcTurma) & "'" & _
                             "," & Convert.ToInt32(lbOrcado) & "  " & _
                             "," & lnDURACAO.ToString.Replace(",", ".") & " " & _
                             "," & lnQUANTIDADE.ToString.Replace(",", ".") & " " & _
                             "," & lnVLRUNITARIO.ToString.Replace(",", ".") & ")  "


            Id = api.api_soldelix_executequery(comandoSql)

            Return True
        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes one function code together with every EQUIPEESTIMATIVA row that refers to it, after
    ''' the user confirms.
    ''' </summary>
    Public Function DeleteFuncoesObra(ByVal lcCodigo As String) As Boolean
        Try

            ' Only an explicit Yes continues; No, Cancel or closing the dialog return False and
            ' nothing is deleted.
            If MessageBox.Show("Você Realmente Deseja Remover a função selecionada. (Todas as Linhas de Balançco e Obras que utilização essa função para o cálculo de estimativa de mão obra serão afetados) ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Return False
            End If

            Dim comandoSQL As String
            ' Both DELETE statements go to the server as one command string, with the
            ' EQUIPEESTIMATIVA rows for this CODFUNCAO removed before the FUNCOESOBRA row itself.
            comandoSQL = "DELETE FROM [EQUIPEESTIMATIVA] " & _
                          "                       WHERE  " & _
                               "                                [CODFUNCAO]            = '" & EscaparLiteralSql(lcCodigo) & "' " & _
                        "   DELETE FROM [FUNCOESOBRA] " & _
                          "                       WHERE  " & _
                               "                                [CODIGO]            = '" & EscaparLiteralSql(lcCodigo) & "' " & _
                                    "   "

            Dim Id = api.api_soldelix_executequery(comandoSQL)

            Return True
        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Deletes every ORDEMSERVICOINTENSAO row of one order, meaning all services that share these
    ''' six key values; the integer keys go in unquoted, and only the obra is escaped as text.
    ''' </summary>
    Public Function DeleteOSI(ByVal lnCodigo As Integer, ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer, ByVal lnCodPacote As Integer, ByVal lnCodLocal As Integer) As Boolean
        Try

            Dim comandoSQL As String
            comandoSQL = "DELETE FROM [ORDEMSERVICOINTENSAO] " & _
                          "            WHERE  " & _
                               "                                [EMPRESA]              = " & lnCodEmpresa & " " & _
                               "      AND   " & _
                               "                                [OBRA]                 = '" & EscaparLiteralSql(lcCodObra) & "' " & _
                               "         AND  " & _
                               "                                [CODVERSAO]           = " & lnCodVersao & " " & _
                               "        AND  " & _
                                "                                [CODPACOTE]           = " & lnCodPacote & " " & _
                               "        AND  " & _
                                "                                [LOCAL]       = " & lnCodLocal & " " & _
                               "        AND   " & _
                               "                                [CODIGO]            = " & lnCodigo & " " & _
                                    "   "

            ' A command that matches no rows still counts as success, since only an exception
            ' leads to False.
            Dim Id = api.api_soldelix_executequery(comandoSQL)

            Return True
        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Empties a KS.Gantt chart and resets its display: bar selection, no icons, automatic row
    ''' arrangement, fixed bar and row heights, and a single default calendar.
    ''' </summary>
    Public Sub LimparLinhaDeBalanco(ByVal loGantt As KS.Gantt.Gantt)
        loGantt.Tasks.Clear()
        loGantt.Groups.Clear()

        loGantt.ShowIcons = False
        loGantt.SelectionMode = KS.Gantt.Gantt.SelectionModes.Bar

        ' Both bounds come from Date.Now, so each call moves the window: it always spans 14
        ' months, ending two months after the moment of the call.
        loGantt.StartDate = Date.Now.AddMonths(-12)
        loGantt.EndDate = Date.Now.AddMonths(2)

        loGantt.SuspendItemLayout()

        'define layout automático das linhas
        loGantt.AutoArrangeRowsOnUpdate = True
        loGantt.AutoMoveItemsOnUpdate = True

        'Define até que horário a barra das tarefas será exibida
        loGantt.CalendarList.Clear()
        loGantt.CalendarList.AddDefaultCalendar()

        ' No calendario padrão, define os horários que serão úteis
        Dim wh As New KS.Gantt.Calendars.WorkingHour
        ' One 0-to-24 range is added to each of the seven days, then Sunday and Saturday are set
        ' as non-working, so Monday to Friday remain the full working days.
        wh.StartHour = 0.0
        wh.EndHour = 24.0
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Sunday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Monday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Tuesday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Wednesday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Thursday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Friday, wh)
        loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Saturday, wh)

        loGantt.CalendarList(0).SetWorkingDay(DayOfWeek.Sunday, False)
        loGantt.CalendarList(0).SetWorkingDay(DayOfWeek.Saturday, False)

        ' A bar height of 14 inside a row height of 24 leaves 10 units of spacing in each row.
        loGantt.BarHeight = 14
        loGantt.RowHeight = 24

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a T-SQL literal: it's becomes it''s.
    ''' Nothing is returned as is, and VB concatenation turns it into an empty string, so the
    ''' literal reads ''.
    ''' </summary>
    Private Function EscaparLiteralSql(ByVal lcValor As String) As String
        If lcValor Is Nothing Then Return lcValor
        Return lcValor.Replace("'", "''")
    End Function

End Module
