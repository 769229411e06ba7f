' Saves line-of-balance schedule data to the database by building T-SQL batches as text and
' handing each one to api_soldelix_executequery. UpdateDatasLB2 reads every task of a Gantt chart
' into a table variable and updates the matching LINHASDEPRODUCAO rows in one batch. The other
' routines update a scheduling record, set one column of a package service row, copy packages
' between works, versions or locals, and delete a package with its child packages and their
' dependent rows. Text values are embedded with single quotes doubled, and dates are written
' year-month-day with a 24-hour time. Each routine catches any exception and passes its message to
' Geral.TratamentoDeErros; the Boolean ones then return False.
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Xml.Serialization
Imports ElreLor.LinhaDeBalanco
Imports System.Globalization
Imports System.Threading
Imports KS.Gantt
Imports System.Drawing.Imaging
Imports System.Reflection
Imports FastReport
Imports FastReport.Utils
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Module LinhaDeBalanco

    ''' <summary>
    ''' Pushes the current position, duration and dates of every Gantt task back to
    ''' LINHASDEPRODUCAO. The whole chart becomes one batch: a table variable filled by a single
    ''' INSERT ... SELECT chain, then one UPDATE joined on package code, company, work and version.
    ''' Rows with no matching task are left as they are. A progress window is shown and the wait
    ''' cursor is set while the text is built, and both are undone on success and on failure.
    ''' </summary>
    Public Sub UpdateDatasLB2(ByVal loGantt As KS.Gantt.Gantt, ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer)

        ' Any exception from here on, including one raised inside the task loop, goes to the Catch
        ' block, which closes the progress form and resets the cursor.
        Try

            ' lcApendaUnion holds the separator appended after each task's SELECT, and lnContagem
            ' counts processed tasks for the progress bar.
            Dim lcSql As String,
                lnContPacotes As Integer,
                ldDtaInicio As Date,
                ldDtaFim As Date,
                lcApendaUnion As String,
                lnPosicaoPacote As Integer,
                lnDuracaoPacote As Double,
                lnContagem As Integer = 0,
                lnAPI_Execute As Integer

            ' Fraction of tasks processed, from 0 to 1, passed to GENERICAS.AtualizaBarra after
            ' each task.
            Dim lnPercentualDistribuido As Single

            ' Package code read from the task's CODIGO property; it fills the Codigo column that
            ' the UPDATE joins on.
            Dim lnCodLp As Integer

            ' A new progress form is created on each call and kept in the module field
            ' oFrmProcesso, so the Catch block can close the same instance.
            oFrmProcesso = New frmProcesso()
            oFrmProcesso.Show()


            ' en-US makes the decimal separator a point whatever the machine culture. "F2" gives
            ' two decimals and no group separator, so 12.5 days becomes "12.50".
            Dim culture = New System.Globalization.CultureInfo("en-US", False).NumberFormat

            ' The bar starts at zero before any task is read.
            lnPercentualDistribuido = 0

            GENERICAS.AtualizaBarra(lnPercentualDistribuido)

            ' The wait cursor stays on until the batch has been sent or an exception has been
            ' caught.
            loGantt.UseWaitCursor = True

            Dim lcScript As String
            ' A table variable exists only inside the batch that declares it, so the declaration,
            ' the inserts and the UPDATE must all be sent together in this one string.
            lcScript = " declare @TempTable1 table (" & _
                      "Empresa Integer," & _
                      "Obra varchar(20), " & _
                      "CodVersao Integer, " & _
                      "Codigo Integer, " & _
                      "Posicao Integer, " & _
                      "Duracao_Pacote Float, " & _
                      "Data_Final DateTime, " & _
                      " Data_Inicial DateTime)"
            ' With no tasks the INSERT keyword is left out and only the declaration remains; the
            ' UPDATE then joins an empty table and changes no rows.
            If loGantt.Tasks.Count > 0 Then lcScript &= " insert into @TempTable1 "

            ' Every task adds one SELECT of literal values. With three tasks the text reads insert
            ' into @TempTable1 select ... union all select ... union all select ..., a single
            ' statement carrying all rows.
            For lnContPacotes = 0 To loGantt.Tasks.Count - 1

                ' The property value is converted implicitly to Integer when assigned.
                lnCodLp = loGantt.Tasks(lnContPacotes).Properties("CODIGO")
                ' DurationDays is written with two decimals by the F2 format, so 3.456 days is
                ' stored as 3.46.
                lnDuracaoPacote = (loGantt.Tasks(lnContPacotes).DurationDays)
                ' GetPosicaoPacote derives the stored POSICAO from the task's chart row and the
                ' chart's rows-per-section count.
                lnPosicaoPacote = GetPosicaoPacote(loGantt.QtdLinhasPorSecao, loGantt.Tasks(lnContPacotes).RowIndex)

                ' Positions are kept at 1 or more: a computed 0 or a negative value is saved as 1.
                If lnPosicaoPacote <= 0 Then lnPosicaoPacote = 1

                ' Start and end are saved with their time of day, not only the calendar date.
                ldDtaInicio = loGantt.Tasks(lnContPacotes).StartDate
                ldDtaFim = loGantt.Tasks(lnContPacotes).EndDate

                ' Every SELECT except the last is followed by union all; leaving the separator on
                ' the final one would put union all straight before the UPDATE text and the batch
                ' would not parse.
                lcApendaUnion = " union all "
                If lnContPacotes = loGantt.Tasks.Count - 1 Then lcApendaUnion = ""

                ' Company, work and version in every row come from the module fields
                ' _lnCodEmpresa, _lcCodObraSoldeLix and _lnCodVersao, not from this method's
                ' parameters, so those fields must hold the target keys before this runs. The
                ' insert has no column list, so values must follow the table's column order, which
                ' puts the end date before the start date.
                lcScript &= " select " & _lnCodEmpresa & ", '" & _
                    Replace(_lcCodObraSoldeLix, "'", "''") & "', " & _
                    _lnCodVersao & ", " & _
                    lnCodLp & ", " & _
                    lnPosicaoPacote & ", " & _
                    lnDuracaoPacote.ToString("F2", culture) & ", " & _
                    "'" & ldDtaFim.ToString("yyyy-MM-dd HH:mm:ss") & "'," & _
                    "'" & ldDtaInicio.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                    lcApendaUnion

                ' lnContagem drives the bar; it reflects only how much of the text has been built,
                ' not the database work, which happens after the loop.
                lnContagem = lnContagem + 1

                ' The / operator divides as floating point, so with 4 tasks the bar reads 0.25,
                ' 0.5, 0.75 and 1.
                lnPercentualDistribuido = lnContagem / loGantt.Tasks.Count
                GENERICAS.AtualizaBarra(lnPercentualDistribuido)

            Next

            ' Only POSICAO, Duracao_Pacote, Data_Final and Data_Inicial are changed. The join uses
            ' all four keys, so a row with the same package code under another company, work or
            ' version is not touched.
            lcSql = lcScript & _
                  " update LINHASDEPRODUCAO set" & _
                  "           POSICAO = t2.POSICAO," & _
                  "                 Duracao_Pacote = t2.Duracao_Pacote," & _
                  "   Data_Final = t2.Data_Final," & _
                  "           Data_Inicial = t2.Data_Inicial" & _
                  "        from LINHASDEPRODUCAO as t" & _
                  "             inner join @TempTable1 as t2 on" & _
                  "             t2.Codigo = t.Codigo" & _
                  "                 and" & _
                  "                                    t2.Empresa = t.Empresa" & _
                  "               and" & _
                  "                                    t2.Obra = t.Obra" & _
                  "                     and" & _
                  "                                   t2.CodVersao = t.CodVersao "

            ' The whole batch goes out in a single call; an exception raised here skips the
            ' cleanup lines below and reaches the Catch block instead.
            lnAPI_Execute = api_soldelix_executequery(lcSql)

            ' On the success path the cursor is reset here and the form closed below; the Catch
            ' block repeats both for the failure path.
            loGantt.UseWaitCursor = False


            oFrmProcesso.Close()

        Catch loExc As Exception

            ' The form is closed and the cursor reset before the message is passed on, so the
            ' cleanup happens whatever TratamentoDeErros does.
            oFrmProcesso.Close()
            loGantt.UseWaitCursor = False

            ' Errors end here and the Sub returns normally, so callers cannot tell from the call
            ' itself whether the update happened.
            Geral.TratamentoDeErros(loExc.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Forwards to UpdateValoresPacote and returns its result unchanged. Version and package code
    ''' are turned into strings, and they are passed with the version before the package, the
    ''' reverse of this function's own parameter order.
    ''' </summary>
    Public Function AutalizaValoresPacote(lnCodEmpresa As Integer, _
                                         lcCodObra As String, _
                                         lnCodPacote As Integer, _
                                         lnCODVERSAO As Integer) As Boolean

        Return UpdateValoresPacote(lnCodEmpresa, _
                            lcCodObra, _
                            CStr(lnCODVERSAO), _
                            CStr(lnCodPacote))

    End Function
    ''' <summary>
    ''' Records measured quantity, realised start and end, and who released and inspected the work
    ''' on ACONFIGURACAOTURMAS. The target rows are identified by work, schedule name (NOME), crew
    ''' (TURMA) and service, and every row matching all four is updated. Returns True once the
    ''' statement has been sent without an exception, False after the error has been reported.
    ''' </summary>
    Public Function UpdateProgramacao(ByVal lcCodObra As String, _
                                      ByVal lcProgramacao As String, _
                                      ByVal lcTURMA As String, _
                                      ByVal lcServico As String, _
                                      ByVal lnQtdMedida As Double, _
                                      ByVal ldDataInicioRealizada As Date, _
                                      ByVal ldDataFimRealizada As Date, _
                                      lcLiberadoPor As String, _
                                      lcInpecionadoPor As String) As Boolean

        Try

            ' lnRetorno receives the value that api_soldelix_executequery returns.
            Dim lcSql As String,
                lnRetorno As Integer


            ' The quantity is formatted in the machine culture and then any comma becomes a point,
            ' so on a comma-decimal machine 12,5 is written as 12.5. DATA_MEDIDO takes the
            ' database server's clock through GetDate(), not a value from this machine.
            lcSql = "" & _
                "    UPDATE   " & _
                "ACONFIGURACAOTURMAS   " & _
                "SET                                                                   " & _
                " QTDE_MEDIDA =  " & Replace(lnQtdMedida.ToString(), ",", ".") & ",  " & _
                "   DATA_MEDIDO =  GetDate(),                                                                           " & _
                "   DATAINICIOREALIZADA =  '" & ldDataInicioRealizada.ToString("yyyy-MM-dd HH:mm:ss") & "',             " & _
                "   DATAFIMREALIZADA =  '" & ldDataFimRealizada.ToString("yyyy-MM-dd HH:mm:ss") & "',                   " & _
                "   LIBERADOPOR =  '" & Replace(lcLiberadoPor, "'", "''") & "',                                                             " & _
                "   INSPECIONADOPOR =  '" & Replace(lcInpecionadoPor, "'", "''") & "'                                                    " & _
                " WHERE                                                                                                " & _
                "   OBRA = '" & Replace(lcCodObra, "'", "''") & "'                                                                         " & _
                " AND                                                                                                  " & _
                "   NOME  = '" & Replace(lcProgramacao, "'", "''") & "'                                                                    " & _
                " AND                                                                                                  " & _
                "   TURMA  = '" & Replace(lcTURMA, "'", "''") & "'                                                                         " & _
                " AND                                                                                                  " & _
                "   SERVICO  = '" & Replace(lcServico, "'", "''") & "'                                                                   "
            ' One statement is sent; an exception from the call goes to the Catch block and the
            ' function returns False.
            lnRetorno = api_soldelix_executequery(lcSql)

            Return True
        Catch loExc As Exception
            Geral.TratamentoDeErros(loExc.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sets one named column of LINHADEPRODUCAOSERVICO to loValor for the service rows keyed by
    ''' work, company, package, UNIQUEID and version. Nothing returns False at once without touching
    ''' the database, while DBNull.Value is written as NULL. The literal for the value comes from
    ''' FormataValorSql.
    ''' </summary>
    Public Function UpdateServicoPacoteColumn(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCODVERSAO As Integer, ByVal lnCodPacote As Integer, ByVal lnUNIQUEID As Integer, ByVal lcColuna As String, ByVal loValor As Object) As Boolean

        ' Nothing is filtered out here because FormataValorSql would call ToString on it.
        If loValor Is Nothing Then Return False

        Try

            Dim lnRetorno As Integer
            ' The column name is wrapped in brackets with each ] doubled, so a name like a]b
            ' becomes [a]]b] and stays one identifier. The numeric keys are written as quoted
            ' text, for example EMPRESA = '3'.
            Dim lcSql As String = "" & _
                "    UPDATE   " & _
                "[dbo].[LINHADEPRODUCAOSERVICO]   " & _
                "SET       " & _
                "[" & Replace(lcColuna, "]", "]]") & "] =  " & FormataValorSql(loValor) & "   " & _
                "  WHERE                                      " & _
                "   OBRA = '" & Replace(lcCodObra, "'", "''") & "'                " & _
                "  AND                                        " & _
                "   EMPRESA  = '" & lnCodEmpresa & "'         " & _
                "  AND                                        " & _
                "   CODPACOTE  = '" & lnCodPacote & "'         " & _
                "  AND                                        " & _
                "   UNIQUEID  = '" & lnUNIQUEID & "'         " & _
                "  AND                                        " & _
                "  CODVERSAO  = '" & lnCODVERSAO & "'         "

            ' On success the function returns True; an exception from the call is reported and
            ' turns the result into False.
            lnRetorno = api_soldelix_executequery(lcSql)

            Return True
        Catch loExc As Exception
            Geral.TratamentoDeErros(loExc.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Turns a value into a T-SQL literal for UpdateServicoPacoteColumn. The checks run in this
    ''' order: DBNull, the numeric types, Date, and finally anything else as quoted text. Callers
    ''' must not pass Nothing, because it would reach the last branch and ToString would be called
    ''' on it.
    ''' </summary>
    Private Function FormataValorSql(ByVal loValor As Object) As String
        ' DBNull becomes the bare keyword NULL, with no quotes, so the column is cleared.
        If loValor Is DBNull.Value Then Return "NULL"
        If TypeOf loValor Is Double OrElse TypeOf loValor Is Decimal OrElse TypeOf loValor Is Single OrElse _
           TypeOf loValor Is Integer OrElse TypeOf loValor Is Long OrElse TypeOf loValor Is Short OrElse TypeOf loValor Is Byte Then
            ' Invariant culture gives a point as the decimal separator and no grouping, so 1234.5
            ' is written as 1234.5 unquoted whatever the machine culture.
            Return Convert.ToString(loValor, CultureInfo.InvariantCulture)
        End If
        ' Dates become quoted year-month-day text with a 24-hour time.
        If TypeOf loValor Is Date Then Return "'" & CDate(loValor).ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Everything else, Boolean included, goes through ToString with single quotes doubled, so
        ' it's becomes 'it''s' and True becomes 'True'.
        Return "'" & Replace(loValor.ToString(), "'", "''") & "'"
    End Function
    ''' <summary>
    ''' Copies package rows of LINHASDEPRODUCAO from one company, work and version into another with
    ''' a single INSERT ... SELECT. Every column is copied as stored except EMPRESA, OBRA and
    ''' CODVERSAO, which take the destination values, and LOCAL, which is kept or replaced. Codigo
    ''' is copied unchanged, so the copies keep their source codes. A local of "-1" means no local
    ''' filter on the origin side and keep each row's own local on the destination side.
    ''' </summary>
    Public Function CopiaPacotes(lnCodVersaoOrigem As Integer,
                                 lnEmpresaOrigem As Integer,
                                 lcCodObraOrigem As String,
                                 lcCodLocalOrigem As String,
                                 lnCodVersaoDestino As Integer,
                                 lnCodEmpresaDestino As Integer,
                                 lcCodObraDestino As String,
                                 lcCodLocalDestino As String) As Boolean

        Try

            Dim lcSql As String, lnRetorno As Integer

            ' The column list and the SELECT list are matched by position, so they must stay in
            ' the same order; a column added to only one of them shifts every later value or makes
            ' the statement fail.
            lcSql = _
                " INSERT INTO [dbo].[LINHASDEPRODUCAO] " & _
                "                  ([EMPRESA]                                                           " & _
                "                  ,[OBRA]                                                              " & _
                "                  ,[USUARIO]                                                           " & _
                "                  ,[ANOTACOES]                                                         " & _
                "                  ,[DATA_INCLUSAO]                                                     " & _
                "                  ,[CODVERSAO]                                                         " & _
                "                  ,[Codigo]                                                            " & _
                "                  ,[Cor]                                                               " & _
                "                  ,[FontColor]                                                         " & _
                "                  ,[Data_Inicial]                                                      " & _
                "                  ,[Posicao]                                                           " & _
                "                  ,[Duracao_Pacote]                                                    " & _
                "                  ,[Data_Final]                                                        " & _
                "                  ,[Peso_Orcamento]                                                    " & _
                "                  ,[LinhaDeProducao]                                                   " & _
                "                  ,[Fator_Dificuldade]                                                 " & _
                "                  ,[Ponto_De_Pedido]                                                   " & _
                "                  ,[Percentual_Realizado]                                              " & _
                "                  ,[Qtd_Equipes]                                                       " & _
                "                  ,[VALORREALIZADO]                                                    " & _
                "                  ,[CODPACOTEMAE]                                                      " & _
                "                  ,[PREDECESSORES]                                                     " & _
                "                  ,[GRUPO]                                                             " & _
                "                  ,[NIVEL]                                                             " & _
                "                  ,[ASAP]                                                              " & _
                "                  ,[LOCAL]                                                             " & _
                "                  ,[Atraso_Entre_Sequencia]                                            " & _
                "                  ,[Atraso_Entre_Equipes])                                             " & _
                "              SELECT                                                                   " & _
                "                  " & lnCodEmpresaDestino & "                                          " & _
                "                  ,'" & Replace(lcCodObraDestino, "'", "''") & "'                                          " & _
                "                  ,[USUARIO]                                                           " & _
                "                  ,[ANOTACOES]                                                         " & _
                "                  ,[DATA_INCLUSAO]                                                     " & _
                "                  ," & lnCodVersaoDestino & "                                          " & _
                "                  ,[Codigo]                                                            " & _
                "                  ,[Cor]                                                               " & _
                "                  ,[FontColor]                                                         " & _
                "                  ,[Data_Inicial]                                                      " & _
                "                  ,[Posicao]                                                           " & _
                "                  ,[Duracao_Pacote]                                                    " & _
                "                  ,[Data_Final]                                                        " & _
                "                  ,[Peso_Orcamento]                                                    " & _
                "                  ,[LinhaDeProducao]                                                   " & _
                "                  ,[Fator_Dificuldade]                                                 " & _
                "                  ,[Ponto_De_Pedido]                                                   " & _
                "                  ,[Percentual_Realizado]                                              " & _
                "                  ,[Qtd_Equipes]                                                       " & _
                "                  ,[VALORREALIZADO]                                                    " & _
                "                  ,[CODPACOTEMAE]                                                      " & _
                "                  ,[PREDECESSORES]                                                     " & _
                "                  ,[GRUPO]                                                             " & _
                "                  ,[NIVEL]                                                             " & _
                "                  ,[ASAP]                                                             "
            '(para copiar entre locais de uma obra, o local será copiado para o mesmo local de origem)
            If lcCodLocalDestino = "-1" Then
                ' LOCAL is read from each source row, so every package lands in the same local it
                ' had.
                lcSql = lcSql & _
                  "            ,[LOCAL]                                                 "
            Else
                ' Every copied row gets the destination local instead of its own.
                lcSql = lcSql + _
                    "            ,'" & Replace(lcCodLocalDestino, "'", "''") & "'                              "
            End If
            ' The origin filter is always on work, company and version; company and version are
            ' compared as quoted text.
            lcSql = lcSql & _
                    "            ,[Atraso_Entre_Sequencia]                                            " & _
                    "            ,[Atraso_Entre_Equipes]                                     " & _
                    "        FROM                                             " & _
                    "            LINHASDEPRODUCAO " & _
                    "        WHERE                                           " & _
                    "            OBRA = '" & Replace(lcCodObraOrigem.ToString(), "'", "''") & "'                        " & _
                    "        AND                                             " & _
                    "            EMPRESA = '" & lnEmpresaOrigem.ToString() & "'                     " & _
                    "        AND                                             " & _
                    "            CODVERSAO = '" & lnCodVersaoOrigem.ToString() & "'                   "

            ' With origin "-1" rows from every local of the source version are copied, otherwise
            ' only that local's. For example origin "2" with destination "5" copies the packages
            ' of local 2 and stores them under local 5.
            If lcCodLocalOrigem <> "-1" Then
                lcSql = lcSql + _
                            " AND LOCAL = '" & Replace(lcCodLocalOrigem, "'", "''") & "'             "
            End If

            ' The copy is a single statement, so it inserts all selected rows or raises an
            ' exception that the Catch block reports.
            lnRetorno = api_soldelix_executequery(lcSql)


            ' True means the statement was sent without an exception.
            Return True

        Catch loExc As Exception

            Geral.TratamentoDeErros(loExc.Message)

            Return False

        End Try


    End Function
    ''' <summary>
    ''' Deletes a package and the packages whose CODPACOTEMAE points to it, all in one batch. First
    ''' AATIVIDADESDel runs for the work, version and package. Then the order-service and service
    ''' rows of the child packages are removed, then the child package rows, and last the package
    ''' itself in lcCodLocal.
    ''' </summary>
    Public Function DeleteLinhaDeProducao(lnCodEmpresa As Integer, _
                                          lcCodObra As String, _
                                         lnCodVersao As Integer, _
                                         lnCodigoLP As Integer, _
                                         lcCodLocal As String) As Boolean

        Try

            Dim lcSql As String, lnRetorno As Integer

            ' All keys are declared as varchar(20); @VERSAO gets the version as an unquoted number
            ' converted to text, and @CODVERSAO gets the same value quoted. The two detail deletes
            ' find the child packages through a subquery on LINHASDEPRODUCAO, so they must run
            ' before the child rows are deleted; in the other order the subquery would find no
            ' children and those detail rows would stay. Only the final statement filters by
            ' @CODLOCAL; the child deletion accepts any local that some child of the package uses.
            lcSql = "" & _
                "   Declare                                                                                               " & _
                "                 @VERSAO    Varchar(20) = " & lnCodVersao.ToString() & ",                                                      " & _
                "                 @EMPRESA   Varchar(20) = '" & lnCodEmpresa.ToString() & "',                                                     " & _
                "                 @OBRA      varchar(20) = '" & Replace(lcCodObra, "'", "''") & "',                                                        " & _
                "                 @CODVERSAO Varchar(20) = '" & lnCodVersao.ToString() & "',                                                      " & _
                "                 @CodLocal  Varchar(20) = '" & Replace(lcCodLocal.ToString(), "'", "''") & "',                                                       " & _
                "                 @CODPACOTEMAE    Varchar(20) = '" & lnCodigoLP.ToString() & "'                                                                                                                                                                                                                                                                    " & _
                "                                                                                                                   " & _
                "   EXEC AATIVIDADESDel @Obra,                                                                                     " & _
                "                       @Versao,                                                                                             " & _
                "                       @CODPACOTEMAE;                                                                                                                                                                                             " & _
                "   DELETE FROM                                                                                                     " & _
                "       [dbo].[ORDEMSERVICOINTENSAO]                                                                         " & _
                "   WHERE                                                                                                " & _
                "                 EMPRESA = @EMPRESA                                                                       " & _
                "      	And                                                                                                           OBRA = @OBRA                                                                             " & _
                "      	And                                                                                                           CodVersao = @CODVERSAO                                                                   " & _
                "      	And                                                                                                           CodPacote In (Select CODIGO FROM LINHASDEPRODUCAO WHERE EMPRESA = @EMPRESA AND OBRA = @OBRA AND CodVersao = @CODVERSAO AND CODPACOTEMAE = @CODPACOTEMAE);                                                                                                                   " & _
                "   DELETE FROM                                                                                                     " & _
                "       [dbo].[LINHADEPRODUCAOSERVICO]                                                                       " & _
                "   WHERE                                                                                                " & _
                "                 EMPRESA = @EMPRESA                                                                       " & _
                "      	And                                                                                                           OBRA = @OBRA                                                                             " & _
                "      	And                                                                                                           CodVersao = @CODVERSAO                                                                   " & _
                "      	And                                                                                                           CodPacote In (Select CODIGO FROM LINHASDEPRODUCAO WHERE EMPRESA = @EMPRESA AND OBRA = @OBRA AND CodVersao = @CODVERSAO AND CODPACOTEMAE = @CODPACOTEMAE);                                                                                                                   " & _
                "                                                                                                                   " & _
                "   DELETE FROM                                                                                                     " & _
                "       [dbo].[LINHASDEPRODUCAO]                                                                             " & _
                "   WHERE                                                                                                " & _
                "                 EMPRESA = @EMPRESA                                                                       " & _
                "      	         AND                                                                                                    OBRA = @OBRA                                                                           " & _
                "      	         AND                                                                                                    CodVersao = @CODVERSAO                                                                   " & _
                "      	         AND                                                                                                    LOCAL IN (                                                                                             " & _
                "               SELECT LOCAL FROM [LINHASDEPRODUCAO]                                                             " & _
                "   WHERE                                                                                                  " & _
                "           EMPRESA = @EMPRESA                                                                                   And                                                                                                  OBRA = @OBRA                                                                                        And                                                                                                  CodVersao = @CODVERSAO                                                                               And                                                                                                  CODPACOTEMAE = @CODPACOTEMAE                                                                      )                                                                                         " & _
                "      	         And                                                                                                    CODPACOTEMAE = @CODPACOTEMAE;                                                                                                                                                                                                                                                                 " & _
                "                                                                                                                  " & _
                "      DELETE FROM                                                                                                     " & _
                "       [dbo].[LINHASDEPRODUCAO]                                                                               " & _
                "                                                                                                                   " & _
                "   WHERE                                                                                                 " & _
                "                 EMPRESA = @EMPRESA                                                                       " & _
                "      	          AND                                                                                                    OBRA = @OBRA                                                                             " & _
                "      	          AND                                                                                                    LOCAL = @CODLOCAL                                                                        " & _
                "      	          AND                                                                                                    CodVersao = @CODVERSAO                                                                   " & _
                "      	          AND                                                                                                    CODIGO = @CODPACOTEMAE;                                                                  "

            ' The whole batch is sent in one call; an exception from it goes to the Catch block.
            lnRetorno = api_soldelix_executequery(lcSql)

            ' True means the batch was sent without an exception.
            Return True

        Catch loExc As Exception
            ' Failures are reported through Geral.TratamentoDeErros and the function then returns
            ' False.
            Geral.TratamentoDeErros(loExc.Message)
            Return False
        End Try

    End Function

End Module
