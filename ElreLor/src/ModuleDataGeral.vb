' Reads and writes the data for turmas, subturmas, employees, service price tables and payroll
' closing of one obra. Most methods build one SQL text and hand it to api.api_soldelix_query or
' api.api_soldelix_executequery. Text values pass through TextoSql, column names through
' NomeColunaSql, and decimals are written with a point as separator. The methods keep no state of
' their own and are linked only through the tables. UpdateFuncionariosTurma rewrites the
' per-employee FATOR that GetDataSaldoFolhaFuncionario multiplies into pay values, and
' UpdateFechamentoFolha stamps the closing date that GetDataFolhasDeProducao lists and
' GetDataSaldoFolhaFuncionario filters on. In the optional filters, the text "-1" or the number -1
' means no filter.
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient

''' <summary>
''' Every method builds its SQL by concatenation and runs it through api.api_soldelix_query, which
''' returns a DataTable, or api.api_soldelix_executequery. Errors are shown in a message box and never
''' rethrown. Callers see False, Nothing or an empty table instead.
''' </summary>
Public Module ModuleDataGeral
    Public Property _lcStrConnSoldeLix_remove As String
    Public Property _lcNomeObraSitePCP As String
    Public Property _lcNomeEmpresaSitePCP As String

#Region "Update Info"
    ''' <summary>
    ''' Upserts one price line keyed by obra, price-table id and service. A missing line is inserted
    ''' with all six values. An existing line gets only PRECO and PRECOORCADO rewritten, so
    ''' NOMETABELA keeps the value from the first insert. True only means the batch ran without an
    ''' exception, not that a row changed.
    ''' </summary>
    Public Function UpdateTabelaPrecoServico(lcCodObra As String, lcUNIQUEIDTABPRCSERV As String, lcNOMETABELA As String, lcServico As String, lnPreco As Double, lPrecoOrcado As Double) As Boolean

        Try

            ' Double.ToString follows the current culture, so a comma separator is swapped for a
            ' point, e.g. 12,5 becomes 12.5. Both prices travel as VARCHAR variables and rely on
            ' SQL Server's implicit conversion when written. The existence check and the write
            ' share one batch.
            Dim lcSql As String = " DECLARE @OBRA as VARCHAR(20) = '" & TextoSql(lcCodObra) & "'                                                     " &
                                      "DECLARE @IDTABPRECOSERVICO as VARCHAR(20) = '" & TextoSql(lcUNIQUEIDTABPRCSERV) & "'                             " &
                                      "DECLARE @NOMETABELA as VARCHAR(40) = '" & TextoSql(lcNOMETABELA) & "'                                            " &
                                      "DECLARE @SERVICO as VARCHAR(20) = '" & TextoSql(lcServico) & "'                                                  " &
                                      "DECLARE @PRECO as VARCHAR(20) = '" & lnPreco.ToString.Replace(",", ".") & "'                           " &
                                      "DECLARE @PRECOORCADO as VARCHAR(20) = '" & lPrecoOrcado.ToString.Replace(",", ".") & "'                   " &
                                      "IF NOT EXISTS (SELECT                                                                                                     1                                                                                                  " &
                                      "FROM                                                                                                     ATABPRECOSERVICO                                                                                     " &
                                      "WHERE                                                                                                     OBRA = @OBRA                                                                                           " &
                                      "AND                                                                                 				   UNIQUEIDTABPRCSERV = @IDTABPRECOSERVICO                                               				   " &
                                      "AND                                                                                   				   SERVICO = @SERVICO)                                                                        " &
                                      "BEGIN                                                                                                  INSERT INTO ATABPRECOSERVICO (OBRA,UNIQUEIDTABPRCSERV,NOMETABELA,SERVICO,PRECO,PRECOORCADO) " &
                                      "       VALUES                                                                                                              (@OBRA,@IDTABPRECOSERVICO,@NOMETABELA,@SERVICO,@PRECO,@PRECOORCADO)           " &
                                      "END ELSE BEGIN                                                                                              " &
                                      "           UPDATE   ATABPRECOSERVICO           " &
                                      "           SET                                                                 " &
                                      "              PRECO =  @PRECO,                                                                                       " &
                                      "              PRECOORCADO =  @PRECOORCADO                                                                           " &
                                      "           WHERE                                                                                                     OBRA =  @OBRA                                                                                           " &
                                      "           AND                                                                                                       UNIQUEIDTABPRCSERV  = @IDTABPRECOSERVICO " &
                                      "                                                                AND                                                                                                       SERVICO  = @SERVICO " &
                                      "           END                                                                                             "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try
        
    End Function
    ''' <summary>
    ''' Writes one value into the column named by lcColuna for the ACONFIGURACAOTURMAS rows matching
    ''' obra, turma, NOME (the programação passed as lcPROGRAMACAO), UNIQUEIDLOCAL and service. A
    ''' Nothing value returns False before any SQL is built, so this method cannot set a column to
    ''' NULL.
    ''' </summary>
    Public Function UpdateProgramacaoColumn(lcCodObra As String, lcPROGRAMACAO As String, lcTURMA As String, lcServico As String, lcLocal As String, lcColuna As String, loValor As Object) As Boolean
         
        If loValor Is Nothing Then
            Return False
        End If

        ' The three type checks run in order on the same variable. A Double or Decimal becomes
        ' point-separated text, and that text then also passes the String check, so 1,5 reaches
        ' SQL as '1.5' and relies on implicit conversion. A value of any other type, such as an
        ' Integer 3, is concatenated unquoted as its default text.
        If loValor.GetType() = Type.GetType("System.Double") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() = Type.GetType("System.Decimal") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() = Type.GetType("System.String") Then

            loValor = "'" & TextoSql(CStr(loValor)) & "'"

        End If

        Try

            ' The column name sits in brackets after NomeColunaSql doubles any closing bracket.
            ' The value is spliced in as already quoted or formatted by the checks above.
            Dim lcSql As String = "    UPDATE   ACONFIGURACAOTURMAS  " &
                                  " " &
                                  "  SET                                    " &
                                  "   [" & NomeColunaSql(lcColuna) & "] =  " & loValor & "   " &
                                  "  WHERE                                      " &
                                  "   OBRA = '" & TextoSql(lcCodObra) & "'                " &
                                  "  AND                                        " &
                                  "   TURMA  = '" & TextoSql(lcTURMA) & "'         " &
                                  "  AND                                        " &
                                  "   NOME  = '" & TextoSql(lcPROGRAMACAO) & "'         " &
                                  "  AND                                        " &
                                  "   UNIQUEIDLOCAL  = '" & TextoSql(lcLocal) & "'         " &
                                  "  AND                                        " &
                                  "   SERVICO  = '" & TextoSql(lcServico) & "'         "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try


    End Function

#End Region
    Public Function TrocaGrupoInsumo(lcTipoAgrupamentoInsumo As String, lnUNIQUEIDGRPINSUMOS As Integer, lcINSUMO As String) As Boolean

        Try

            Dim lcSql As String = "
                    DECLARE @RC int
                    DECLARE @Tipo int  = '" + TextoSql(lcTipoAgrupamentoInsumo) + "' 
                    DECLARE @Grupo int  = " & lnUNIQUEIDGRPINSUMOS & " 
                    DECLARE @Insumo varchar(20)  = '" & TextoSql(lcINSUMO) & "' 

                    EXECUTE @RC = [dbo].[TrocaGrupoInsumo] 
                       @Tipo
                      ,@Grupo
                      ,@Insumo                 
                    "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Reads every insumo grouping with its id and grouping-type id, with no obra filter.
    ''' </summary>
    Public Function GetDataAgrupamentosDeInsumos() As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = "SELECT [AGRUPAMENTOINSUMOS],[UNIQUEIDGRPINSUMOS]      ,[UNIQUEIDTPAGRUP]          FROM [AENGAGRUPDEINSUMOS]"
            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            ' Unlike most readers in this module, this catch returns the empty table created above
            ' instead of Nothing, so callers can iterate Rows without a null test.
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return loDataTable
        End Try
        
    End Function

    ''' <summary>
    ''' Returns the rows of the table-valued function ComposicaoServico for the obra and service
    ''' code. An empty table comes back on error.
    ''' </summary>
    Public Function GetDataComposicaoServico(lnEmpresa As String, lcObra As String, lcCodServico As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = "select * from ComposicaoServico('" & 1 & "','" & TextoSql(lcObra) & "','" & TextoSql(lcCodServico) & "') "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return loDataTable
        End Try

    End Function


    ''' <summary>
    ''' Works like GetDataComposicaoServico but calls ComposicaoServicoLocal, which also takes the
    ''' local id and the value 1 as its last argument. An empty table comes back on error.
    ''' </summary>
    Public Function GetDataComposicaoServicoLocal(lnEmpresa As String, lcObra As String, lcCodServico As String, lcLocal As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = "select * from ComposicaoServicoLocal('" & TextoSql(lnEmpresa) & "','" & TextoSql(lcObra) & "','" & TextoSql(lcCodServico) & "','" & TextoSql(lcLocal) & "',1) "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return loDataTable
        End Try

    End Function

    ''' <summary>
    ''' Lists the turmas of an obra with the description of the mother turma and of the service.
    ''' Calling it with (obra, "-1", -1, -1) returns every turma of the obra ordered by TURMA. It
    ''' returns Nothing, not an empty table, on error or when GetPermissao is False, so callers must
    ''' test for Nothing.
    ''' </summary>
    Public Function GetDataTURMAS(lcObra As String, lcStatus As String, lcUNIQUEIDTURMAMAE As Double, lcUNIQUEIDTURMA As Double) As DataTable

        Dim loDataTable As DataTable = New DataTable

        If GetPermissao() = False Then
            Return Nothing
        End If

        Try

            ' The mother turma comes from the same ATURMA table joined again on UNIQUEIDTURMAMAE
            ' within the same obra. Both joins are outer, so turmas without a mother or service
            ' still appear, with nulls in DESC_TURMAMAE or DESC_SERVICO.
            Dim lcSql As String = " SELECT " & _
"                                   " & _
"                                   ATURMA.*, " & _
"                                 TURMAMAE.DESCRICAO AS DESC_TURMAMAE, " & _
"                                       SRV.DSR_DESCR AS DESC_SERVICO " & _
"                                       " & _
" FROM " & _
"                                   ATURMA " & _
"                                       " & _
" LEFT OUTER JOIN " & _
" 									 (SELECT OBRA,UNIQUEIDTURMA,DESCRICAO FROM ATURMA) TURMAMAE " & _
"         							ON " & _
"         							TURMAMAE.OBRA = ATURMA.OBRA						" & _
"         							AND " & _
"         							TURMAMAE.UNIQUEIDTURMA = ATURMA.UNIQUEIDTURMAMAE " & _
"                						" & _
" LEFT OUTER JOIN (SELECT OBRA, SERVICO, DSR_DESCR FROM ATRDSCSRV) SRV " & _
"                        ON " & _
"                              SRV.SERVICO = ATURMA.SERVICO  " & _
"                                AND" & _
"                             SRV.OBRA = ATURMA.OBRA        " & _
"               " & _
" WHERE " & _
"                                      ATURMA.OBRA = '" + TextoSql(lcObra) + "'  " & "                                        "

            ' Each optional filter appends its own AND to the WHERE that already holds the obra
            ' condition, so the filters combine freely in any mix.
            If lcStatus <> "-1" Then

                lcSql = lcSql + " AND " & _
"                       ATURMA.STATUS = '" + TextoSql(lcStatus) + "'  " & _
"                                        "

            End If

            ' The Double ids are concatenated unquoted in their default text form, e.g. 12 gives
            ' ATURMA.UNIQUEIDTURMAMAE = 12.
            If lcUNIQUEIDTURMAMAE <> -1 Then

                lcSql = lcSql + " AND " & _
"                       ATURMA.UNIQUEIDTURMAMAE = " & lcUNIQUEIDTURMAMAE & "  " & _
"                                        "

            End If

            If lcUNIQUEIDTURMA <> -1 Then

                lcSql = lcSql + " AND " & _
"                       ATURMA.UNIQUEIDTURMA = " & lcUNIQUEIDTURMA & "  " & _
"                                        "

            End If

            ' ORDER BY has to be appended after every optional AND, because the filters extend the
            ' WHERE clause that precedes it.
            lcSql = lcSql & " ORDER BY " & _
"                   ATURMA.TURMA " & _
"                 "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try
        
    End Function

    ''' <summary>
    ''' Lists subturmas joined to their turma by TURMA and OBRA, adding FATOR_PERCENTUAL as FATOR
    ''' times 100, e.g. 0.25 gives 25. Each of lcStatus, lcTURMA, lcUNIQUEIDTURMA and lcSUBTURMA
    ''' adds an equality filter unless it is "-1". The comma join is an inner join, so subturmas
    ''' without a matching turma row are left out. Nothing comes back on error.
    ''' </summary>
    Public Function GetDataSUBTURMAS(lcObra As String, lcTURMA As String, lcStatus As String, lcSUBTURMA As String, lcUNIQUEIDTURMA As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try
                
            Dim lcSql As String = " SELECT " & _
"                        ASUBTURMAS.*, " & _
"                (ASUBTURMAS.FATOR * 100) AS FATOR_PERCENTUAL, " & _
"                ATURMA.* " & _
"   " & _
"                    FROM " & _
"                           ASUBTURMAS, " & _
"                  ATURMA " & _
"                      " & _
"               WHERE " & _
"                  ASUBTURMAS.TURMA = ATURMA.TURMA AND ASUBTURMAS.OBRA = ATURMA.OBRA " & _
"    AND " & _
"                  ASUBTURMAS.OBRA = '" + TextoSql(lcObra) + "' " & _
"                                        "

            If lcStatus <> "-1" Then

                lcSql = lcSql + " AND " & _
"                       ATURMA.STATUS = '" + TextoSql(lcStatus) + "'  " & _
"                                        "

            End If

            If lcTURMA <> "-1" Then

                lcSql = lcSql + " AND " & _
"                       ASUBTURMAS.TURMA = '" + TextoSql(lcTURMA) + "'  " & _
"                                        "

            End If

            ' Unlike GetDataTURMAS, the turma id arrives here as text and is compared as a quoted
            ' literal.
            If lcUNIQUEIDTURMA <> "-1" Then

                lcSql = lcSql + " AND " & _
"                       ATURMA.UNIQUEIDTURMA = '" + TextoSql(lcUNIQUEIDTURMA) + "'  " & _
"                                        "

            End If

            If lcSUBTURMA <> "-1" Then

                lcSql = lcSql + " AND " & _
"                       ASUBTURMAS.SUBTURMA = '" + TextoSql(lcSUBTURMA) + "'  " & _
"                                        "

            End If

            lcSql = lcSql & " ORDER BY " & _
"                   ASUBTURMAS.TURMA " & _
"                 "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Lists the employees allocated, in one programação version, to the turma with the given
    ''' UNIQUEIDTURMA. Each row carries every column of the allocation, the employee and the turma,
    ''' and rows are ordered by employee name. The tables are inner-joined on obra plus employee
    ''' code or turma name, so an allocation whose employee or turma row is gone is not returned.
    ''' </summary>
    Public Function GetDataFUNCIONARIOSTURMA(lcObra As String, lcVersaoProgramacao As String, lcUNIQUEIDTURMA As String, lcSUBTURMA As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT                      " & _
"                           " & _
"                              AFUNCIONARIOPORTURMA.*,   " & _
"                    AFUNCIONARIOS.*,    " & _
"                     ATURMA.* " & _
"                      " & _
"                    FROM " & _
"                                     AFUNCIONARIOPORTURMA, " & _
"                       AFUNCIONARIOS, " & _
"                     ATURMA " & _
"    " & _
"                  WHERE " & _
"                          AFUNCIONARIOPORTURMA.FUNCIONARIO = AFUNCIONARIOS.FUNCIONARIO " & _
"     AND " & _
"  " & _
"                           AFUNCIONARIOPORTURMA.TURMA = ATURMA.TURMA AND AFUNCIONARIOS.OBRA = AFUNCIONARIOPORTURMA.OBRA AND ATURMA.OBRA = AFUNCIONARIOPORTURMA.OBRA " & _
"                         AND   " & _
"                           AFUNCIONARIOPORTURMA.OBRA = '" + TextoSql(lcObra) + "' " & _
"                      AND  " & _
"                            AFUNCIONARIOPORTURMA.VERSAO = '" + TextoSql(lcVersaoProgramacao) + "' " & _
"                         AND " & _
"                           ATURMA.UNIQUEIDTURMA = '" + TextoSql(lcUNIQUEIDTURMA) + "'   " & _
"                                        "

            ' Only the subturma filter is optional here; "-1" keeps every subturma of the turma,
            ' while obra, version and turma id are always required.
            If lcSUBTURMA <> "-1" Then

                lcSql = lcSql + " AND " & _
"   AFUNCIONARIOPORTURMA.SUBTURMA = '" + TextoSql(lcSUBTURMA) + "'  " & _
"                                        "

            End If

            lcSql = lcSql & " ORDER BY " & _
"                    AFUNCIONARIOS.DESCRICAO " & _
"                 "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Lists the obra's employees with no allocation row in the given version, so one employee can
    ''' be free in one version and allocated in another. Only employees whose INSUMO and
    ''' UNIQUEIDTABPRCSERV match rows in AENGINSUMOSDES and AHTABPRECOSERVICO are listed, each with
    ''' the insumo description and price-table name.
    ''' </summary>
    Public Function GetDataFuncionariosSemTurma(lcObra As String, lcVersaoProgramacao As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                     " & _
"                                      AFUNCIONARIOS.*, " & _
"                                    AENGINSUMOSDES.DESCRICAO AS DESCRICAO_INSUMO, " & _
"                                AHTABPRECOSERVICO.NOMETABELA " & _
"                                " & _
"                  FROM " & _
"                                       AFUNCIONARIOS, " & _
"                                     AENGINSUMOSDES, " & _
"                                 AHTABPRECOSERVICO " & _
"                                 " & _
"            WHERE " & _
"                                       AFUNCIONARIOS.OBRA = '" + TextoSql(lcObra) + "'  " & _
"                                       AND  " & _
"                              AFUNCIONARIOS.INSUMO =  AENGINSUMOSDES.INSUMO " & _
"                     AND " & _
"                   AFUNCIONARIOS.UNIQUEIDTABPRCSERV =  AHTABPRECOSERVICO.UNIQUEIDTABPRCSERV " & _
"                   AND " & _
"                       AFUNCIONARIOS.OBRA =  AHTABPRECOSERVICO.OBRA " & _
"                  AND " & _
"                       AFUNCIONARIOS.FUNCIONARIO NOT IN (" & _
"                                                           SELECT FUNCIONARIO " & _
"                                                            FROM AFUNCIONARIOPORTURMA" & _
"                                                        WHERE " & _
"                                                                AFUNCIONARIOPORTURMA.OBRA = '" + TextoSql(lcObra) + "'  " & _
"                                                               AND " & _
"                                                           AFUNCIONARIOPORTURMA.VERSAO = '" + TextoSql(lcVersaoProgramacao) + "' " & _
"                                                                )  "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads every column of the obra's price-table headers ordered by name.
    ''' GetDataTabelasDePrecoServico reads the same table with four fixed columns and no ordering.
    ''' </summary>
    Public Function GetDataTabPrecoServicosH(lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                      * " & _
"                        " & _
"                        FROM " & _
"                        AHTABPRECOSERVICO " & _
"                       " & _
"                        WHERE " & _
"                       OBRA = '" + TextoSql(lcObra) + "'  " & _
"                       ORDER BY " & _
"                    NOMETABELA " & _
"                 " & _
"                        "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try
        
    End Function


    ''' <summary>
    ''' Lists every service of the obra with the result of dbo.ServicoValorUnitarioMaoDeObra as
    ''' VLRUNIT_MO_ORCADO and its price in the chosen table as VLRUNIT_MO_TABELA. The rows feed the
    ''' price-table editing that UpdateTabelaPrecoServico writes back.
    ''' </summary>
    Public Function GetDataTabelaDePrecoServico(lcObra As String, lcTabelaDePreco As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                                                                 " & _
"                                         ATRDSCSRV.OBRA,     " & _
"                                                                   ATRDSCSRV.DSR_DESCR AS DESC_SERVICO, " & _
"                               ATRDSCSRV.DSR_UNIDADE AS UNIDADE, " & _
"                                  ATRDSCSRV.SERVICO, " & _
"                                                  ATRDSCSRV.INSUMO, " & _
"                                  ATRDSCSRV.UNIQUEID, " & _
"                               dbo.ServicoValorUnitarioMaoDeObra(1,ATRDSCSRV.OBRA,ATRDSCSRV.SERVICO,1) AS VLRUNIT_MO_ORCADO,   " & _
"    ISNULL(ATABPRECOSERVICO.PRECO,0) AS VLRUNIT_MO_TABELA " & _
"                                                         " & _
"                           FROM " & _
"                               ATRDSCSRV " & _
"                                                      " & _
"                 LEFT OUTER JOIN ATABPRECOSERVICO " & _
"        ON " & _
"       ATABPRECOSERVICO.OBRA = '" + TextoSql(lcObra) + "'  " & _
"                                                  	   AND ATABPRECOSERVICO.SERVICO = ATRDSCSRV.SERVICO " & _
"                                              	   AND ATABPRECOSERVICO.UNIQUEIDTABPRCSERV = '" + TextoSql(lcTabelaDePreco) + "'   " & _
"                                                " & _
"                  WHERE " & _
"                            ATRDSCSRV.OBRA = '" + TextoSql(lcObra) + "'  " & _
"                                 " & _
"                    "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try
        
    End Function

    ''' <summary>
    ''' Reads every column of the obra's services ordered by description, returning Nothing on
    ''' error.
    ''' </summary>
    Public Function GetDataServicos(lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                      * " & _
"                        " & _
"                        FROM " & _
"                        ATRDSCSRV " & _
"                       " & _
"                        WHERE " & _
"                       OBRA = '" + TextoSql(lcObra) + "'  " & _
"                       ORDER BY " & _
"                    DSR_DESCR " & _
"                 " & _
"                        "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try
        
    End Function

    ''' <summary>
    ''' Reads the whole insumo catalogue, with no obra filter, ordered by short description.
    ''' </summary>
    Public Function GetDataInsumos() As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                      * " & _
"                        " & _
"                        FROM " & _
"                        AENGINSUMOSDES " & _
"                       " & _
"                       " & _
"                       ORDER BY " & _
"                    DESCRICAOREDUZIDA " & _
"                 " & _
"                        "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Fills a combo box with one Geral.ListBoxItem per price table of the obra, built from
    ''' UNIQUEIDTABPRCSERV and NOMETABELA. Existing items are not removed first, so calling it twice
    ''' on the same box lists each table twice.
    ''' </summary>
    Public Sub LoadTabelaDePrecos(lcObra As String, ByVal cbxTabelaDePreco As ComboBox)

        Dim lcUnique As String
        Dim lcValue As String
        Dim lnDataTable As DataTable = New DataTable

        Try

            lnDataTable = GetDataTabelasDePrecoServico(lcObra)
            cbxTabelaDePreco.DisplayMember = "Description"
            cbxTabelaDePreco.ValueMember = "Value"
            For Each loDataRow As DataRow In lnDataTable.Rows

                lcUnique = loDataRow("UNIQUEIDTABPRCSERV").ToString
                lcValue = loDataRow("NOMETABELA").ToString
                cbxTabelaDePreco.Items.Add(New Geral.ListBoxItem(lcUnique, lcValue))

            Next

        Catch ex As Exception

            ' Any exception ends the method silently, keeping the items added so far. This
            ' includes the one For Each raises when GetDataTabelasDePrecoServico returned Nothing
            ' after showing its own message.
            Return

        End Try

    End Sub

    ''' <summary>
    ''' Closes the payroll of an obra. Every ACONFIGURACAOTURMAS row still open (FOLHA_FECHADA null
    ''' or 0) with QTDE_MEDIDA above 0 gets FOLHA_FECHADA 1 and the server's current time in
    ''' DATA_FECHAMENTO_FOLHA. Rows without a measured quantity stay open for a later closing.
    ''' </summary>
    Public Function UpdateFechamentoFolha(lcObra As String) As Boolean
        
        Dim loDataTable As DataTable = New DataTable

        Try

            ' The derived table SALDO_PROGRAMACAO is matched back by UNIQUEID, so only the rows it
            ' selected are written. A second call right after changes nothing, since the closed
            ' rows no longer pass its filter.
            Dim lcSql As String = "    UPDATE " & _
"                                                                           ACONFIGURACAOTURMAS " & _
"                                                 SET " & _
"                                                     DATA_FECHAMENTO_FOLHA = GETDATE(),  " & _
"                                                                FOLHA_FECHADA = 1 " & _
"                                                       FROM " & _
"                                                         (SELECT " & _
"                                                                       *" & _
"                                                                    FROM  " & _
"                                                                      ACONFIGURACAOTURMAS " & _
"                                                     WHERE " & _
"                                                               OBRA = '" + TextoSql(lcObra) + "'  " & _
"                                                                      AND " & _
"                                                               ISNULL(FOLHA_FECHADA,0) = 0  " & _
"                                                                          AND" & _
"                                                              QTDE_MEDIDA > 0  ) SALDO_PROGRAMACAO WHERE ACONFIGURACAOTURMAS.UNIQUEID = SALDO_PROGRAMACAO.UNIQUEID " & _
"                        "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Lists the obra's employees with insumo description and price-table name. Employees without a
    ''' matching insumo or price table are dropped by the inner joins, and Nothing is returned on
    ''' error.
    ''' </summary>
    Public Function GetDataFolhaProducao(lnEmpresa As String, lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                              " & _
 "                                 AFUNCIONARIOS.*, " & _
 "                               AENGINSUMOSDES.DESCRICAO AS DESCRICAO_INSUMO,   " & _
 "                               AHTABPRECOSERVICO.NOMETABELA  " & _
 "                                                                                     " & _
 "                           FROM 		" & _
 "                                       AFUNCIONARIOS, " & _
 "                                AENGINSUMOSDES, " & _
 "                          AHTABPRECOSERVICO  " & _
 "                                 " & _
 "                         WHERE " & _
 "                                       AFUNCIONARIOS.OBRA = '" + TextoSql(lcObra) + "'   " & _
 "                     AND  " & _
 "                              AFUNCIONARIOS.INSUMO =  AENGINSUMOSDES.INSUMO " & _
 "                   AND " & _
 "                   AFUNCIONARIOS.UNIQUEIDTABPRCSERV =  AHTABPRECOSERVICO.UNIQUEIDTABPRCSERV " & _
 "                     AND " & _
 "                       AFUNCIONARIOS.OBRA =  AHTABPRECOSERVICO.OBRA " & _
"                        " & _
 "                     "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Sums per employee the value earned on the obra's programação rows. Each row gives
    ''' QTDE_MEDIDA × VALOR_UNITARIO_NEGOCIADO × the employee's FATOR, with null giving 0, so 10
    ''' units at 5.0 with FATOR 0.5 give 25, and two such rows give VALOR_SALDO_PRODUCAO 50.
    ''' Date.MinValue selects rows not yet closed; any other date selects rows closed with that
    ''' DATA_FECHAMENTO_FOLHA.
    ''' </summary>
    Public Function GetDataSaldoFolhaFuncionario(lcObra As String, ldDataFolha As Date) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            ' Allocations reach ACONFIGURACAOTURMAS through obra and turma name. The employee
            ' FATOR multiplied here is the value that UpdateFuncionariosTurma last stored, so pay
            ' values follow the most recent recomputation of shares.
            Dim lcSql As String = " SELECT " & _
 "                                                                                    FUNCIONARIO, " & _
 "                                                                                   NOME, " & _
 "                                                                                   SUM(VALOR_SERVICO_FUNCIONARIO) AS VALOR_SALDO_PRODUCAO       " & _
 "                                                                                  " & _
 "                                                                                     " & _
 "                                                                                   FROM (" & _
 "                                                                                       SELECT" & _
 "                                                                                       PRG.TURMA, " & _
 "                                                                                      PRG.NOME AS PROGRAMACAO,   " & _
 "                                                                                      ISNULL(PRG.QTDE_MEDIDA,0) AS QTDE_MEDIDA,    " & _
 "                                                                                      PRG.UNIQUEIDTABPRCSERV, " & _
 "                                                                                      PRG.SERVICO,  " & _
 "                                                                                      AFUNCIONARIOS.FUNCIONARIO,  " & _
 "                                                                                      AFUNCIONARIOS.DESCRICAO AS NOME,  " & _
 "                                                                                      AFUNCIONARIOPORTURMA.FATOR, " & _
 "                                                                                      QTDSUBTURMA.QTD_SUBTURMA,  " & _
 "                                                                                      (AFUNCIONARIOPORTURMA.FATOR/ QTDSUBTURMA.QTD_SUBTURMA) AS FATOR_OS,  " & _
 "                                                                                      QUANTIDADE,  " & _
 "                                                                                      ISNULL(VALOR_UNITARIO_NEGOCIADO,0) AS VALOR_UNITARIO_NEGOCIADO,  " & _
 "                                                                                      ISNULL((QTDE_MEDIDA* VALOR_UNITARIO_NEGOCIADO)*(AFUNCIONARIOPORTURMA.FATOR),0) AS VALOR_SERVICO_FUNCIONARIO,     " & _
"             PRG.FOLHA_FECHADA" & _
"                                                                                       FROM" & _
 "                                                                                       ACONFIGURACAOTURMAS PRG,  " & _
 "                                                                                       ATURMA," & _
 "                                                                                       AFUNCIONARIOPORTURMA" & _
 "                                                                                       LEFT OUTER JOIN ( SELECT" & _
 "                                                                      	                   AFUNCIONARIOPORTURMA.TURMA, " & _
 "                                                                      	                   AFUNCIONARIOPORTURMA.SUBTURMA,  " & _
 "                                                                               COUNT(AFUNCIONARIOPORTURMA.SUBTURMA) AS QTD_SUBTURMA  " & _
 "                                                                                         FROM  " & _
 "                                                                                       AFUNCIONARIOPORTURMA " & _
 "                                                                                         GROUP BY " & _
 "                                                                                       AFUNCIONARIOPORTURMA.TURMA, " & _
 "                                                                                       AFUNCIONARIOPORTURMA.SUBTURMA                                                                          	                 ) QTDSUBTURMA ON  " & _
 "                                                                                         QTDSUBTURMA.TURMA = AFUNCIONARIOPORTURMA.TURMA" & _
 "						AND" & _
 "                                                                                       QTDSUBTURMA.SUBTURMA = AFUNCIONARIOPORTURMA.SUBTURMA                      " & _
"                                                 " & _
 "                                                                                       ,                                                                                                          " & _
 "                                                                                       AFUNCIONARIOS" & _
 "                                                                                         WHERE " & _
 "                                                                                                      PRG.OBRA = '" + TextoSql(lcObra) + "'  " & _
  "                           	AND " & _
" 																																							  PRG.OBRA = ATURMA.OBRA" & _
"                           	AND " & _
" 																																							  PRG.TURMA = ATURMA.TURMA" & _
" 					AND " & _
" 																																							  PRG.OBRA = AFUNCIONARIOPORTURMA.OBRA" & _
" 				AND " & _
" 																																							  PRG.TURMA = AFUNCIONARIOPORTURMA.TURMA " & _
"					AND " & _
 "                      															 PRG.OBRA = AFUNCIONARIOS.OBRA" & _
"                                                  "

            ' Date.MinValue is the sentinel for the open payroll. It adds the same FOLHA_FECHADA
            ' test UpdateFechamentoFolha uses to pick rows, so this shows what the next closing
            ' would cover.
            If ldDataFolha = Date.MinValue Then

                lcSql = lcSql & "    AND " & _
 "     ISNULL(PRG.FOLHA_FECHADA, 0) = 0 " & _
" 																																							 " & _
 "                     "

            Else

                ' The date is written as fixed year-month-day text and compared with
                ' DATA_FECHAMENTO_FOLHA, the value UpdateFechamentoFolha stamps and
                ' GetDataFolhasDeProducao lists.
                lcSql = lcSql & "    AND " & _
" ISNULL(PRG.FOLHA_FECHADA, 0) = 1 " & _
"                                AND" & _
"                                DATA_FECHAMENTO_FOLHA = '" + ldDataFolha.ToString("yyyy-MM-dd") + "'" & _
" 																																							 " & _
 "                     "

            End If

            ' This fragment finishes the inner WHERE with the employee join, then closes the
            ' derived table and groups by FUNCIONARIO and NOME. Any new condition on the inner
            ' rows must be appended before it.
            lcSql = lcSql & "    AND " & _
 "                          " & _
 "     AFUNCIONARIOS.FUNCIONARIO = AFUNCIONARIOPORTURMA.FUNCIONARIO " & _
 "                    " & _
 " ) AS SERVICO_FUNCIONARIO_VALOR    " & _
 "                                                                                   " & _
 "                                                     GROUP BY " & _
 "                                                                                   FUNCIONARIO, " & _
 "                                                                                   NOME" & _
 "                        "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds the same SQL text as GetDataFolhaProducao, so both lists show the same employees and
    ''' a change to one query leaves the other as it was. Nothing is returned on error.
    ''' </summary>
    Public Function GetDataFuncionarios(lnEmpresa As String, lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
"                              " & _
 "                                 AFUNCIONARIOS.*, " & _
 "                               AENGINSUMOSDES.DESCRICAO AS DESCRICAO_INSUMO,   " & _
 "                               AHTABPRECOSERVICO.NOMETABELA  " & _
 "                                                                                     " & _
 "                           FROM 		" & _
 "                                       AFUNCIONARIOS, " & _
 "                                AENGINSUMOSDES, " & _
 "                          AHTABPRECOSERVICO  " & _
 "                                 " & _
 "                         WHERE " & _
 "                                       AFUNCIONARIOS.OBRA = '" + TextoSql(lcObra) + "'   " & _
 "                     AND  " & _
 "                              AFUNCIONARIOS.INSUMO =  AENGINSUMOSDES.INSUMO " & _
 "                   AND " & _
 "                   AFUNCIONARIOS.UNIQUEIDTABPRCSERV =  AHTABPRECOSERVICO.UNIQUEIDTABPRCSERV " & _
 "                     AND " & _
 "                       AFUNCIONARIOS.OBRA =  AHTABPRECOSERVICO.OBRA " & _
"                        " & _
 "                     "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Finds the next UNIQUEIDTURMA of an obra as the largest existing id, cast to int, plus one,
    ''' so ids 1, 2 and 7 give 8. It has no Try, so a query error or a non-numeric id in the column
    ''' reaches the caller. InsertTurma calls it inside its own Try.
    ''' </summary>
    Private Function NovoCodigoTurma(ByVal lcCodObra As String) As Integer

        Dim lnNovoCodigo As Integer
        Dim lcSql As String = "SELECT MAX(CAST(UNIQUEIDTURMA AS int)) AS NOVOCODIGO FROM ATURMA  " & _
                              " WHERE " & _
                                 " OBRA = '" & TextoSql(lcCodObra) & "' "

        Dim loDataTable As DataTable = New DataTable
        loDataTable = api.api_soldelix_query(lcSql)

        If loDataTable.Rows.Count > 0 Then

            If IsDBNull(loDataTable.Rows(0)("NOVOCODIGO")) = False Then

                lnNovoCodigo = loDataTable.Rows(0)("NOVOCODIGO") + 1

            End If

        End If

        ' Comparing an Integer with Nothing tests for 0. When the obra has no turma, MAX returns
        ' NULL, lnNovoCodigo keeps its default 0, and the first id becomes 1.
        If lnNovoCodigo = Nothing Then
            lnNovoCodigo = 1
        End If

        Return lnNovoCodigo

    End Function
    
    ''' <summary>
    ''' Adds one subturma to a turma of the obra with its FATOR written point-separated, e.g. 0,25
    ''' becomes 0.25. UpdateFuncionariosTurma later splits this FATOR among the employees allocated
    ''' to the subturma.
    ''' </summary>
    Public Function InsertSubTurma(lcOBRA As String, lcTURMA As String, lcSUBTURMA As String, lnFATOR As Double) As Boolean

        Try
            
            Dim lcSql As String = "INSERT INTO [ASUBTURMAS] " & _
                                      " ([OBRA]                                           " &
                                      " ,[TURMA]                                          " &
                                      " ,[SUBTURMA]                                       " &
                                      " ,[FATOR])                                     " &
                                      " VALUES                                          " &
                                      "     ('" & TextoSql(lcOBRA) & "',                          " &
                                      "      '" & TextoSql(lcTURMA) & "',                          " &
                                      "      '" & TextoSql(lcSUBTURMA) & "',                              " &
                                      "       " & lnFATOR.ToString.Replace(",", ".") & ")                       "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inserts a turma whose UNIQUEIDTURMA comes from NovoCodigoTurma, read in a separate query
    ''' before the insert. The Double ids are concatenated as their default text, e.g. 8.
    ''' </summary>
    Public Function InsertTurma(lcOBRA As String, lcTURMA As String, lcDESCRICAO As String, lnUNIQUEIDTURMAMAE As Double, lcSERVICO As String, lcSTATUS As String) As Boolean

        Try

            Dim lnUNIQUEID As Double = NovoCodigoTurma(lcOBRA)

            ' An empty service becomes the unquoted word NULL, so SERVICO is stored as SQL NULL.
            ' Any other value is quoted after TextoSql.
            If lcSERVICO = "" Then
                lcSERVICO = "NULL"
            Else
                lcSERVICO = "'" & TextoSql(lcSERVICO) & "'"
            End If

            Dim lcSql As String = "INSERT INTO [ATURMA] " & _
                                      " ([OBRA]                                           " &
                                      " ,[TURMA]                                          " &
                                      " ,[DESCRICAO]                                      " &
                                      " ,[UNIQUEIDTURMA]                                  " &
                                      " ,[UNIQUEIDTURMAMAE]                                  " &
                                      " ,[STATUS]                                           " &
                                      " ,[SERVICO])                                     " &
                                      " VALUES                                          " &
                                      "     ('" & TextoSql(lcOBRA) & "',                          " &
                                      "      '" & TextoSql(lcTURMA) & "',                          " &
                                      "      '" & TextoSql(lcDESCRICAO) & "',                              " &
                                      "      " & lnUNIQUEID & ",                              " &
                                      "      " & lnUNIQUEIDTURMAMAE & ",                              " &
                                      "      '" & TextoSql(lcSTATUS) & "',                              " &
                                      "      " & lcSERVICO & " )                         "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rewrites TURMA, DESCRICAO, UNIQUEIDTURMAMAE and STATUS of the turma found by obra and
    ''' UNIQUEIDTURMA, so the TURMA code itself can change. With no return type declared, it returns
    ''' an Object holding the Boolean.
    ''' </summary>
    Public Function UpdateTurma(lcOBRA As String, lcTURMA As String, lcDESCRICAO As String, lnUNIQUEIDTURMA As Double, lnUNIQUEIDTURMAMAE As Double, lcSERVICO As String, lcSTATUS As String)

        Try

            Dim lcSql As String = "UPDATE [ATURMA] SET  " & _
                                      "                                   [TURMA]  = '" & TextoSql(lcTURMA) & "'  " & _
                                      "                        ,[DESCRICAO]   = '" & TextoSql(lcDESCRICAO) & "' " & _
                                      "                ,[UNIQUEIDTURMAMAE] = " & lnUNIQUEIDTURMAMAE & " "

            ' An empty service leaves SERVICO unchanged, unlike InsertTurma, which stores NULL for
            ' it. The SET list stays valid either way because STATUS is always appended after this
            ' optional part.
            If lcSERVICO <> "" Then
                lcSql = lcSql & _
                                     "     ,[SERVICO] = '" & TextoSql(lcSERVICO) & "' " & _
                                     "                "
            End If

            lcSql = lcSql & "      ,[STATUS] = '" & TextoSql(lcSTATUS) & "'  " & _
                                    "                    WHERE  " & _
                                    "                                                  [OBRA]  = '" & TextoSql(lcOBRA) & "'  " & _
                                    "                          AND  " & _
                                    "                                              [UNIQUEIDTURMA]  = " & lnUNIQUEIDTURMA & "  " & _
                                    "                       "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes one column of the subturma found by obra, turma and subturma. The value is converted
    ''' exactly as in UpdateProgramacaoColumn: Nothing returns False, and a Double or Decimal
    ''' becomes point-separated text that is then quoted, so 0,4 reaches SQL as '0.4'.
    ''' </summary>
    Public Function UpdatesSUBTURMAColumn(lcCodObra As String, lcTURMA As String, lcSUBTURMA As String, lcColuna As String, loValor As Object) As Boolean

        If loValor Is Nothing Then
            Return False
        End If

        If loValor.GetType() = Type.GetType("System.Double") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() = Type.GetType("System.Decimal") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() = Type.GetType("System.String") Then

            loValor = "'" & TextoSql(CStr(loValor)) & "'"

        End If

        Try

            Dim lcSql As String = "    UPDATE   [ASUBTURMAS]  " & _
                                  " " & _
                                  "  SET                                    " &
                                  "   [" & NomeColunaSql(lcColuna) & "] =  " & loValor & "   " &
                                  "  WHERE                                      " &
                                  "   OBRA = '" & TextoSql(lcCodObra) & "'                " &
                                  "  AND                                        " &
                                  "   TURMA  = '" & TextoSql(lcTURMA) & "'                " &
                                  "  AND                                        " &
                                  "   SUBTURMA  = '" & TextoSql(lcSUBTURMA) & "'              "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Recomputes each allocation's FATOR in one turma and version as the subturma's FATOR divided
    ''' by its number of allocations, counted per obra, version, turma and subturma. A subturma with
    ''' FATOR 0.6 and three employees gives each 0.2, and with a fourth employee the next call gives
    ''' 0.15. When no ASUBTURMAS row matches, the left join yields null and ISNULL stores 0.
    ''' </summary>
    Public Function UpdateFuncionariosTurma(lcOBRA As String, lcProgramacao As String, lcTurma As String)
        
        Try

            ' lcProgramacao is matched against AFUNCIONARIOPORTURMA.VERSAO. The derived table
            ' FATOR_POR_FUNCIONARIO is joined back on obra, version, employee, turma and subturma,
            ' so only this turma's rows in this version are updated. NULLIF turns a zero count
            ' into NULL so the division cannot fail.
            Dim lcSql As String = " DECLARE @OBRA AS varchar(50) = '" & TextoSql(lcOBRA) & "'                                                 " &
                                          "DECLARE @PROGRAMACAO AS varchar(50) = '" & TextoSql(lcProgramacao) & "'                                   " &
                                          "DECLARE @TURMA AS varchar(50)  = '" & TextoSql(lcTurma) & "'                                                                                                                                               " &
                                          "UPDATE AFUNCIONARIOPORTURMA                                                                      " &
                                          "   SET                                                                                                " &
                                          "  AFUNCIONARIOPORTURMA.FATOR = FATOR_POR_FUNCIONARIO.FATOR_FUNCIONARIO                         " &
                                          "FROM                                                                                          " &
                                          "(SELECT                                                                                          AFUNCIONARIOPORTURMA.OBRA,                                                                      AFUNCIONARIOPORTURMA.VERSAO,                                                                    AFUNCIONARIOPORTURMA.FUNCIONARIO,                                                               AFUNCIONARIOPORTURMA.TURMA,                                                                     AFUNCIONARIOPORTURMA.SUBTURMA,                                                                  ISNULL((ASUBTURMAS.FATOR/NULLIF(QTDSUBTURMA.QTD_SUBTURMA,0)),0) AS FATOR_FUNCIONARIO                       FROM                                                                                            AFUNCIONARIOPORTURMA                                                                  LEFT OUTER JOIN ( SELECT                                                                      	                   AFUNCIONARIOPORTURMA.OBRA,                                                	                   AFUNCIONARIOPORTURMA.VERSAO,                                              	                   AFUNCIONARIOPORTURMA.TURMA,                                               	                   AFUNCIONARIOPORTURMA.SUBTURMA,                                                                   COUNT(AFUNCIONARIOPORTURMA.SUBTURMA) AS QTD_SUBTURMA                                 FROM                                                                                            AFUNCIONARIOPORTURMA                                                                            GROUP BY                                                                                        AFUNCIONARIOPORTURMA.OBRA,                                                                      AFUNCIONARIOPORTURMA.VERSAO,                                                                    AFUNCIONARIOPORTURMA.TURMA,                                                                     AFUNCIONARIOPORTURMA.SUBTURMA                                                       	                 ) QTDSUBTURMA ON                                                                                              QTDSUBTURMA.TURMA = AFUNCIONARIOPORTURMA.TURMA                						           AND                                                                                             QTDSUBTURMA.OBRA = AFUNCIONARIOPORTURMA.OBRA                  						           AND                                                                                             QTDSUBTURMA.SUBTURMA = AFUNCIONARIOPORTURMA.SUBTURMA          						           AND                                                                                             QTDSUBTURMA.VERSAO = AFUNCIONARIOPORTURMA.VERSAO              	LEFT OUTER JOIN ASUBTURMAS ON ASUBTURMAS.OBRA = AFUNCIONARIOPORTURMA.OBRA                    	                           AND ASUBTURMAS.TURMA = AFUNCIONARIOPORTURMA.TURMA                 							   AND ASUBTURMAS.SUBTURMA = AFUNCIONARIOPORTURMA.SUBTURMA                       WHERE                                                                                AFUNCIONARIOPORTURMA.OBRA = @OBRA                                                              AND                                                                                              AFUNCIONARIOPORTURMA.VERSAO =  @PROGRAMACAO                                                    AND                                                                                              AFUNCIONARIOPORTURMA.TURMA = @TURMA) FATOR_POR_FUNCIONARIO                                                                                                                                                 WHERE                                                                                           AFUNCIONARIOPORTURMA.OBRA = FATOR_POR_FUNCIONARIO.OBRA                                AND                                                                                                       AFUNCIONARIOPORTURMA.VERSAO = FATOR_POR_FUNCIONARIO.VERSAO                            AND                                                                                                       AFUNCIONARIOPORTURMA.FUNCIONARIO = FATOR_POR_FUNCIONARIO.FUNCIONARIO                  AND                                                                                                       AFUNCIONARIOPORTURMA.TURMA = FATOR_POR_FUNCIONARIO.TURMA                              AND                                                                                                       AFUNCIONARIOPORTURMA.SUBTURMA = FATOR_POR_FUNCIONARIO.SUBTURMA                     "

            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function
#Region "Insert Info"

    ''' <summary>
    ''' Adds a version header for the obra; allocations in AFUNCIONARIOPORTURMA refer to it by the
    ''' VERSAO text. VERSAOATIVIDADE, which GetDataProgramacoesVersoes reads, is not written here.
    ''' The method returns an Object holding the Boolean.
    ''' </summary>
    Public Function InsertProgramacaoVersao(lcOBRA As String, lcVERSAO As String, lcDESCRICAO As String)

        Try

            Dim lcSql As String = "INSERT INTO [AVERSOESDAPROGRAMACAO] " & _
                                      " ([OBRA]                                           " &
                                      " ,[VERSAO]                                         " &
                                      " ,[DESCRICAO])                                     " &
                                      " VALUES                                          " &
                                      "     ('" & TextoSql(lcOBRA) & "',                          " &
                                      "      '" & TextoSql(lcVERSAO) & "',                          " &
                                      "      '" & TextoSql(lcDESCRICAO) & "')                           "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The new UNIQUEIDTABPRCSERV is computed in the same batch as the largest existing id of the
    ''' obra plus one, e.g. 1, 2 and 5 give 6, and the obra's first table gets 1. It is held as float.
    ''' </summary>
    Public Function InsertTabelaDePreco(lcOBRA As String, lcNOMETABELA As String, lcOBSERVACAO As String)

        Try

            ' The whole text runs as one command, so the MAX read and the insert travel together.
            ' The new id is not returned; it can only be found by reading the tables again, e.g.
            ' through GetDataTabelasDePrecoServico.
            Dim lcSql As String = " DECLARE @NOVOID as float  " & _
                            "         " & _
" DECLARE @OBRA as VARCHAR(20) = '" + TextoSql(lcOBRA) + "'      " & _
 "   " & _
" DECLARE @NOMETABELA as VARCHAR(100) = '" + TextoSql(lcNOMETABELA) + "'                           " & _
 "   " & _
"DECLARE @OBSERVACAO as VARCHAR(100) = '" + TextoSql(lcOBSERVACAO) + "'                                                   " & _
 " " & _
" SELECT @NOVOID = isnull(MAX(UNIQUEIDTABPRCSERV),0)+1  from AHTABPRECOSERVICO where obra = @OBRA   " & _
 " " & _
"                    INSERT INTO AHTABPRECOSERVICO                                      " & _
 " (OBRA,                                           " & _
"  UNIQUEIDTABPRCSERV,                " & _
"  NOMETABELA,                          " & _
"  OBSERVACAO)                          " & _
"  VALUES                                          " & _
" (@OBRA,                                          " & _
"  @NOVOID,                              " & _
"  @NOMETABELA,                       " & _
"  @OBSERVACAO) " & _
" " & _
 "            "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Adds an employee to the obra with the salary written point-separated. The INSUMO and
    ''' UNIQUEIDTABPRCSERV given must exist in AENGINSUMOSDES and AHTABPRECOSERVICO. Otherwise the
    ''' employee does not show in GetDataFuncionarios, GetDataFolhaProducao or
    ''' GetDataFuncionariosSemTurma, which inner-join on them.
    ''' </summary>
    Public Function InsertFuncionario(lnEMPRESA As Integer, lcOBRA As String, lcINSUMO As String, lcUNIQUEIDTABPRCSERV As String, lcTIPOSALARIO As String, lnSALARIO As Double, lcFUNCIONARIO As String, lcNOME As String)

        Try

            Dim lcSql As String = "INSERT INTO [AFUNCIONARIOS] " & _
                                      " ([OBRA]                                           " &
                                      " ,[INSUMO]                                         " &
                                      " ,[UNIQUEIDTABPRCSERV]                             " &
                                      " ,[TIPOSALARIO]                                    " &
                                      " ,[SALARIO]                                        " &
                                      " ,[FUNCIONARIO]                                    " &
                                      " ,[DESCRICAO])                                  " &
                                      " VALUES                                          " &
                                      "     ('" & TextoSql(lcOBRA) & "',                          " &
                                      "      '" & TextoSql(lcINSUMO) & "',                          " &
                                      "      '" & TextoSql(lcUNIQUEIDTABPRCSERV) & "',                              " &
                                      "      '" & TextoSql(lcTIPOSALARIO) & "',                         " &
                                      "      " & lnSALARIO.ToString.Replace(",", ".") & ",     " &
                                      "      '" & TextoSql(lcFUNCIONARIO) & "',                         " &
                                      "      '" & TextoSql(lcNOME) & "')                           "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

#End Region

#Region "Update Info"

    ''' <summary>
    ''' Finds the employee by obra and current code lcFUNCIONARIO and rewrites every field,
    ''' including the code itself, which becomes lcNovoCODFUNCIONARIO. Pass the same code in both to
    ''' keep it. Only the AFUNCIONARIOS row is written, while AFUNCIONARIOPORTURMA refers to
    ''' employees by FUNCIONARIO.
    ''' </summary>
    Public Function UpdateFuncionario(lnEMPRESA As Integer, lcOBRA As String, lcINSUMO As String, lcUNIQUEIDTABPRCSERV As String, lcTIPOSALARIO As String, lnSALARIO As Double, lcFUNCIONARIO As String, lcNovoCODFUNCIONARIO As String, lcNOME As String) As Boolean

        Try

            Dim lcSql As String = "UPDATE  [AFUNCIONARIOS]  " & _
                                      " SET " &
                                      "[INSUMO] = '" & TextoSql(lcINSUMO) & "'  " &
                                      "," & "[UNIQUEIDTABPRCSERV]  = '" & TextoSql(lcUNIQUEIDTABPRCSERV) & "'         " &
                                      ",[TIPOSALARIO]  = '" & TextoSql(lcTIPOSALARIO) & "'                       " &
                                      ",[SALARIO] = " & lnSALARIO.ToString.Replace(",", ".") & "       " &
                                      ",[FUNCIONARIO] = '" & TextoSql(lcNovoCODFUNCIONARIO) & "'                 " &
                                      ",[DESCRICAO] = '" & TextoSql(lcNOME) & "'      " &
                                      "                       " &
                                      " WHERE  " &
                                      "                               OBRA = '" & TextoSql(lcOBRA) & "'         " &
                                      "                       AND  " &
                                      "                             FUNCIONARIO  = '" & TextoSql(lcFUNCIONARIO) & "'       " &
                                      "      "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes the employee row matched by obra and code. The batch touches no other table, so
    ''' allocation rows in AFUNCIONARIOPORTURMA stay as they are.
    ''' </summary>
    Public Function DeleteFuncionario(lnEMPRESA As Integer, lcOBRA As String, lcFUNCIONARIO As String) As Boolean

        Try

            Dim lcSql As String = "DELETE FROM  [AFUNCIONARIOS] " &
                                      " WHERE  " &
                                      "                               OBRA = '" & TextoSql(lcOBRA) & "'         " &
                                      "                       AND  " &
                                      "                             FUNCIONARIO  = '" & TextoSql(lcFUNCIONARIO) & "'       " &
                                      "      "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes one subturma by obra, turma and subturma. Allocations naming it stay, and
    ''' UpdateFuncionariosTurma then stores 0 for them because its ASUBTURMAS join finds no row.
    ''' </summary>
    Public Function DeleteSubTurma(lcOBRA As String, lcTurma As String, lcSubTurma As String) As Boolean

        Try

            Dim lcSql As String = "DELETE FROM  [ASUBTURMAS] " &
                                      " WHERE  " &
                                      "                               OBRA = '" & TextoSql(lcOBRA) & "'         " &
                                      "                       AND  " &
                                      "                             TURMA  = '" & TextoSql(lcTurma) & "'         " &
                                      "                       AND  " &
                                      "                             SUBTURMA  = '" & TextoSql(lcSubTurma) & "'       " &
                                      "      "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends two DELETE statements in one batch, subturmas first and the turma second. The subturma
    ''' delete matches only obra and turma name, while the turma delete also needs UNIQUEIDTURMA.
    ''' With a wrong id, the subturmas are removed and the turma row stays.
    ''' </summary>
    Public Function DeleteTurma(lcOBRA As String, lcTurma As String, lnUNIQUEIDTURMA As String) As Boolean

        Try

            Dim lcSql As String = "DELETE FROM  [ASUBTURMAS] " &
                                      " WHERE  " &
                                      "                               OBRA = '" & TextoSql(lcOBRA) & "'         " &
                                      "                       AND  " &
                                      "                             TURMA  = '" & TextoSql(lcTurma) & "'       "

            lcSql = lcSql & "     DELETE FROM  [ATURMA] " &
                                      " WHERE  " &
                                      "                               OBRA = '" & TextoSql(lcOBRA) & "'         " &
                                      "                       AND  " &
                                      "                             TURMA  = '" & TextoSql(lcTurma) & "'         " &
                                      "                       AND  " &
                                      "                             UNIQUEIDTURMA  = '" & TextoSql(lnUNIQUEIDTURMA) & "'       "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

#End Region

#Region "Get Info Relacionamentos"

    ''' <summary>
    ''' Lists the obra's version headers with VERSAOATIVIDADE, in the order the server returns them,
    ''' or Nothing on error.
    ''' </summary>
    Public Function GetDataProgramacoesVersoes(lcEmpresa As String, lcOBRA As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = "SELECT " & _
                                       "  [OBRA] " & _
                                       "    ,[VERSAO] " & _
                                       "  ,[DESCRICAO] " & _
                                       " ,[VERSAOATIVIDADE] " & _
                                       "      FROM [AVERSOESDAPROGRAMACAO] " & _
                                       " WHERE " & _
                                       "            OBRA = '" & TextoSql(lcOBRA) & "'  " & _
                                       "    "
            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reads id, name and notes of the obra's price tables. LoadTabelaDePrecos builds its combo
    ''' items from the UNIQUEIDTABPRCSERV and NOMETABELA of these rows.
    ''' </summary>
    Public Function GetDataTabelasDePrecoServico(lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = "SELECT " & _
                                       "  [OBRA] " & _
                                       "    ,[UNIQUEIDTABPRCSERV] " & _
                                       "  ,[NOMETABELA] " & _
                                       " ,[OBSERVACAO] " & _
                                       "      FROM [AHTABPRECOSERVICO] " & _
                                       " WHERE " & _
                                       "                                                           OBRA = '" + TextoSql(lcObra) + "' " & _
                                       "    "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Lists each distinct closing stamp of the obra. UpdateFechamentoFolha writes one GETDATE()
    ''' value per statement, so each closing that updated rows gives one entry here.
    ''' </summary>
    Public Function GetDataFolhasDeProducao(lcObra As String) As DataTable

        Dim loDataTable As DataTable = New DataTable

        Try

            Dim lcSql As String = " SELECT " & _
 "                                  DISTINCT DATA_FECHAMENTO_FOLHA" & _
 "                               FROM " & _
 "                                 ACONFIGURACAOTURMAS " & _
 "                                   " & _
 "                           WHERE " & _
 "                                  OBRA = '" + TextoSql(lcObra) + "'    " & _
 "                     AND " & _
 "                                   FOLHA_FECHADA = 1   " & _
 "                    "

            loDataTable = api.api_soldelix_query(lcSql)
            Return loDataTable
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            Return Nothing
        End Try

    End Function
#Region "Insert Info"

  
    ''' <summary>
    ''' Allocates an employee to a subturma in one version with a starting FATOR.
    ''' UpdateFuncionariosTurma later replaces that FATOR with the subturma share, so the value
    ''' given here lasts only until that recomputation.
    ''' </summary>
    Public Function InsertFuncionarioSubTurma(lcOBRA As String, lcVERSAO As String, lcTURMA As String, lcSUBTURMA As String, lcFUNCIONARIO As String, lnFATOR As Double)

        Try

            Dim lcSql As String = "INSERT INTO [AFUNCIONARIOPORTURMA] " & _
                                      " ([OBRA]                                           " &
                                      " ,[VERSAO]                                         " &
                                      " ,[TURMA]                                          " &
                                      " ,[SUBTURMA]                                       " &
                                      " ,[FUNCIONARIO]                                    " &
                                      " ,[FATOR])                                     " &
                                      " VALUES                                          " &
                                      "     ('" & TextoSql(lcOBRA) & "',                          " &
                                      "      '" & TextoSql(lcVERSAO) & "',                          " &
                                      "      '" & TextoSql(lcTURMA) & "',                              " &
                                      "      '" & TextoSql(lcSUBTURMA) & "',                         " &
                                      "      '" & TextoSql(lcFUNCIONARIO) & "',                         " &
                                      "      " & lnFATOR.ToString.Replace(",", ".") & ")"


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Removes the allocation matching all five keys. The other employees of that subturma keep
    ''' their old FATOR until UpdateFuncionariosTurma runs again: after one of three leaves a 0.6
    ''' subturma, they stay at 0.2 instead of 0.3.
    ''' </summary>
    Public Function DeleteFuncionarioSubTurma(lcOBRA As String, lcVERSAO As String, lcTURMA As String, lcSUBTURMA As String, lcFUNCIONARIO As String)

        Try

            Dim lcSql As String = "DELETE FROM [AFUNCIONARIOPORTURMA] " & _
                                      " WHERE        " & _
                                      "          [OBRA]        = '" & TextoSql(lcOBRA) & "'   " &
                                      "                                " & _
                                      " AND  " & _
                                      "          [VERSAO]      = '" & TextoSql(lcVERSAO) & "'   " &
                                      "                                " & _
                                      " AND  " & _
                                      "          [TURMA]       = '" & TextoSql(lcTURMA) & "'   " &
                                      "                                " & _
                                      " AND  " & _
                                      "          [SUBTURMA]    = '" & TextoSql(lcSUBTURMA) & "'   " &
                                      "                                " & _
                                      " AND  " & _
                                      "          [FUNCIONARIO] = '" & TextoSql(lcFUNCIONARIO) & "'   " &
                                      "                             "


            Dim lnIdNovo As Integer = api.api_soldelix_executequery(lcSql)
            Return True
        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "General Error")
            Return False
        End Try

    End Function
#End Region

#Region "Private Metodos"

    Private Function GetPermissao() As Boolean
        Dim lnRetorno As Boolean = True

        Return lnRetorno

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value stays one T-SQL string literal between the quotes the
    ''' callers add, e.g. a'b becomes a''b. Nothing is returned as Nothing, which VB concatenation
    ''' treats as an empty string, so a null argument ends up as ''.
    ''' </summary>
    Private Function TextoSql(lcValor As String) As String
        If lcValor Is Nothing Then
            Return lcValor
        End If
        Return lcValor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Doubles each closing bracket so the name stays one bracketed identifier, e.g. a]b is written
    ''' as [a]]b]. Nothing is returned as Nothing, which concatenates as an empty name between the
    ''' brackets.
    ''' </summary>
    Private Function NomeColunaSql(lcNome As String) As String
        If lcNome Is Nothing Then
            Return lcNome
        End If
        Return lcNome.Replace("]", "]]")
    End Function
#End Region

End Module
