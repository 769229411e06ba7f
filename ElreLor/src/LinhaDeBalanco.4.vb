' Loads production-line tasks into a Gantt chart and builds the SQL text that reads, inserts,
' deletes and copies the services linked to a package, and that maintains the location records.
' InsereLinhaDeProducaoGrid fills the module-level TasksTable through GetDataLinhasDeProducao. It
' creates one task per non-group row inside the row band of that row's location group, then links
' predecessors in a second pass once every task exists. The data functions double single quotes in
' text values and send the statement through api.api_soldelix_query or
' api.api_soldelix_executequery. On failure they report through TratamentoDeErros and return
' Nothing, False or -1, and the location functions also close the shared oFrmProcesso progress
' form.
Imports System.Data.SqlClient
Imports System.Math

Imports System.Drawing.Color
Imports System.Runtime.InteropServices

Imports System.Net.Http
Imports System.Net.Http.Headers

Partial Public Module LinhaDeBalanco

#Region "Insere Linha de Producao no grid"

    ''' <summary>
    ''' Builds one Gantt task per production-line row of the selected group and package, placing
    ''' each task in its location's row band. It copies the row's columns into task properties, keys
    ''' each task by CODIGO and then adds predecessor links. The chart is re-laid out only if both
    ''' loops finish without an exception.
    ''' </summary>
    Public Sub InsereLinhaDeProducaoGrid(ByVal loGantt As KS.Gantt.Gantt,
                                         ByVal lnCodLinhaDeProducao As Integer,
                                         ByVal lnCodPacote As Integer)
        ' Height of each location's row band; it is used both to clamp POSICAO and to compute each
        ' task's row.
        Dim lnQtdLinhas As Integer = loGantt.QtdLinhasPorSecao()
        Dim cont As Integer = 0
        Dim lcEquipe As String = ""

        ' Without a Gantt group code there is nothing to query, so the chart is left untouched.
        If loGantt.CodigoGrupoLB = "" Then Exit Sub

        ' TasksTable is module-level state, so the dependency pass below and any other code
        ' reading TasksTable see this result set.
        TasksTable = GetDataLinhasDeProducao(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, lnCodPacote, lnCodLinhaDeProducao, 0, loGantt.CodigoGrupoLB, "ORDEM_EXECUCAO")

        ' The progress form is opened before the Try so that the Finally block can always close
        ' it, even when a row fails part-way through.
        oFrmProcesso = New frmProcesso
        oFrmProcesso.Show()
        Try
        Dim percentDone As Single = 0
        Genericas.AtualizaBarra(percentDone)
        For Each loDataRow As DataRow In TasksTable.Rows
            ' Group rows (GRUPO = 1) get no task but jump to Proximo, so they still count toward
            ' progress; the dependency pass below still visits them.
            If loDataRow("GRUPO") = 1 Then GoTo Proximo
            Dim loTarefa As KS.Gantt.TaskItem = Nothing
            ' The task is created with the row's start and end dates and its production-line text;
            ' the duration, type and row are adjusted afterwards.
            loTarefa = loGantt.AddTask(loDataRow("DATA_INICIAL"), loDataRow("DATA_FINAL"), loDataRow("LINHADEPRODUCAO"))
            Dim lnBoxId As Integer = loDataRow("UNIQUEIDLOCAL")
            Dim lnPosicao As Integer = loDataRow("POSICAO")

            ' The location's group item supplies the first row of the band this task must sit in;
            ' the task's own row is derived from it below.
            Dim lnGrupo As KS.Gantt.GroupItem = GetGroupFromCodigo(loGantt, lnBoxId)
            Dim lnRow As Integer = lnGrupo.RowIndex

            ' When SEQUENCIA_EQUIPE is null the property is stored as 0, so code reading it later
            ' always gets a number.
            If Not IsDBNull(loDataRow("SEQUENCIA_EQUIPE")) Then
                loTarefa.SetProperty("SEQUENCIA_EQUIPE", loDataRow("SEQUENCIA_EQUIPE"))
                lcEquipe = " (Equipe : " & loDataRow("SEQUENCIA_EQUIPE") & " )"
            Else
                loTarefa.SetProperty("SEQUENCIA_EQUIPE", 0)
            End If

            loTarefa.Text = loDataRow("LINHADEPRODUCAO")

            ' ItemTextDisplay is a chart-wide setting. It is reassigned on every row, always to
            ' the same value, so the last assignment wins.
            If loGantt.ExbirDescricaoPacote = False Then
                loGantt.ItemTextDisplay = KS.Gantt.Gantt.ItemTextDisplayModes.AsTooltip
            Else
                loGantt.ItemTextDisplay = KS.Gantt.Gantt.ItemTextDisplayModes.AsText
            End If

            ' POSICAO is clamped into 1..lnQtdLinhas. With 5 rows per section, 0 becomes 1 and 7
            ' becomes 5, which keeps the computed row inside the band.
            If lnPosicao <= 0 Then lnPosicao = 1
            If lnPosicao > lnQtdLinhas Then lnPosicao = lnQtdLinhas

            If Not IsNothing(loTarefa) Then
                loTarefa.SetProperty("DESCRICAO", loDataRow("LINHADEPRODUCAO"))
                loTarefa.DurationType = KS.Gantt.TaskItem.DurationTypes.Days
                loTarefa.TaskType = KS.Gantt.TaskItem.TaskTypes.FixedDateTask

                ' Position 1 lands on the band's last row and higher positions move up. With lnRow
                ' = 10 and lnQtdLinhas = 5, position 1 gives row 14 and position 5 gives row 10.
                loTarefa.RowIndex = lnRow - lnPosicao + lnQtdLinhas
                ' MINROWINDEX and MAXROWINDEX record the band limits on the task; in the example
                ' above these are 10 and 14.
                loTarefa.SetProperty("MINROWINDEX", lnRow)
                loTarefa.SetProperty("MAXROWINDEX", lnRow + lnQtdLinhas - 1)
                ' Percentual_Realizado is assigned without a null check, so the column must hold a
                ' value for every non-group row.
                loTarefa.PercentDone = loDataRow("Percentual_Realizado")
                loTarefa.SetProperty("CODIGO", loDataRow("CODIGO"))
                loTarefa.SetProperty("LOCAL", loDataRow("UNIQUEIDLOCAL"))
                loTarefa.SetProperty("CODPACOTEMAE", loDataRow("CODPACOTEMAE"))
                loTarefa.SetProperty("POSICAO", loDataRow("POSICAO"))
                loTarefa.SetProperty("PESO_ORCAMENTO", loDataRow("PESO_ORCAMENTO"))
                loTarefa.SetProperty("FATOR_DIFICULDADE", loDataRow("FATOR_DIFICULDADE"))
                loTarefa.SetProperty("QTD_EQUIPES", loDataRow("QTD_EQUIPES"))
                loTarefa.SetProperty("ORDEM_EXECUCAO", loDataRow("ORDEM_EXECUCAO"))
                loTarefa.SetProperty("ATRASO_ENTRE_SEQUENCIA", loDataRow("ATRASO_ENTRE_SEQUENCIA"))
                loTarefa.SetProperty("ATRASO_ENTRE_EQUIPES", loDataRow("ATRASO_ENTRE_EQUIPES"))


                ' ASAP and Key are only assigned when their columns are non-null; otherwise the
                ' values set by AddTask remain.
                If Not IsDBNull(loDataRow("ASAP")) Then
                    loTarefa.ASAP = loDataRow("ASAP")
                End If

                If Not IsDBNull(loDataRow("CODIGO")) Then
                    loTarefa.Key = loDataRow("CODIGO")
                End If

                ' DURACAO_PACOTE counts days and the TimeSpan is built from hours. For example, 3
                ' days becomes TimeSpan(72, 0, 0), which is assigned after the dates and uses the
                ' Days duration type set above.
                Dim ts As TimeSpan = New TimeSpan(loDataRow("DURACAO_PACOTE") * 24, 0, 0)
                loTarefa.Duration = ts
                If Not IsDBNull(loDataRow("ANOTACOES")) Then
                    ' Notes are appended to whatever description the task already has rather than
                    ' replacing it.
                    loTarefa.Description = loTarefa.Description + loDataRow("ANOTACOES")

                End If

                ' COR and FONTCOLOR are stored as OLE color integers. FromOle decodes them, and
                ' FromArgb rebuilds an opaque color from only the red, green and blue parts. The
                ' gloss color gets the same value as the background.
                Dim loCor As System.Drawing.Color = ColorTranslator.FromOle(loDataRow("COR"))
                loTarefa.FormatStyle.BackgroundStyle.Color = Color.FromArgb(loCor.R, loCor.G, loCor.B)
                loTarefa.FormatStyle.BackgroundStyle.GlossColor = Color.FromArgb(loCor.R, loCor.G, loCor.B)

                loCor = ColorTranslator.FromOle(loDataRow("FONTCOLOR"))
                loTarefa.FormatStyle.ForegroundStyle.Color = Color.FromArgb(loCor.R, loCor.G, loCor.B)

                loGantt.Tasks.ChangeItemKey(loTarefa, loDataRow("CODIGO"))

            End If

Proximo:
            ' Clearing the reference also covers rows that jumped here, so every iteration leaves
            ' loTarefa reset.
            loTarefa = Nothing

            cont += 1
            ' In VB, "/" on two Integers gives a floating result, so after 3 of 10 rows
            ' percentDone is 0.3, not 0.
            percentDone = cont / TasksTable.Rows.Count
            Genericas.AtualizaBarra(percentDone)
        Next

        ' Dependencies are added in a separate pass so that every predecessor task already exists,
        ' whatever order the rows arrive in.
        For Each loDataRow As DataRow In TasksTable.Rows
            If Not IsDBNull(loDataRow("PREDECESSORES")) Then
                AdicionaDependencias(loGantt, loDataRow("CODIGO"), loDataRow("PREDECESSORES"))
            End If
        Next

        Finally
            ' Closing happens on both success and failure; an exception still propagates after
            ' this, so the layout calls below are skipped.
            oFrmProcesso.Close()
        End Try

        ' After all tasks and links exist, the chart moves items, resumes its item layout and
        ' repaints.
        loGantt.AutoMoveItems()
        loGantt.ResumeItemLayout()
        loGantt.Update()

    End Sub

#End Region

#Region "servicos Pacote"

    ''' <summary>
    ''' Returns the services of one package at one location for the given version. Each row is
    ''' left-joined to the ServicosPorLocal table function for the work and location, matched on the
    ''' given ADITIVO. VALOR_MAODEOBRA is the result of dbo.ComposicaoServicoLocalMaoDeObra for that
    ''' service and location, multiplied by QTDLOCAL. Because the join is an outer join, a service
    ''' with no match still comes back, with null SERVICOS columns.
    ''' </summary>
    Function GetDataServicosPacote(lnCodEmpresa As Integer, lcCodObra As String, lnCodVersao As Integer, lnCodPacote As Integer, lnLocal As Integer, lcAditivo As String) As DataTable

        Dim laDados As New DataTable
        Try

            Dim cSQL As String =
            " SELECT " &
            "                                                                   " &
            " LINHADEPRODUCAOSERVICO.*, " &
            "                                               " &
            " SERVICOS.*, " &
            "                                                                " &
            " dbo.ComposicaoServicoLocalMaoDeObra(1,LINHADEPRODUCAOSERVICO.OBRA,LINHADEPRODUCAOSERVICO.SERVICO,LINHADEPRODUCAOSERVICO.UNIQUEIDLOCAL,1)*QTDLOCAL AS VALOR_MAODEOBRA " &
            "                                        " &
            " FROM " &
            "                                                                   " &
            " LINHADEPRODUCAOSERVICO " &
            "                                        " &
            " LEFT OUTER JOIN " &
            "                                                          " &
            " ServicosPorLocal('" & Replace(lcCodObra, "'", "''") & "'," & lnLocal & ") SERVICOS " &
            "          ON " &
            "                                                                              " &
            " SERVICOS.OBRA = LINHADEPRODUCAOSERVICO.OBRA " &
            "                    AND " &
            "                                                                             " &
            " SERVICOS.ADITIVO = '" & Replace(lcAditivo, "'", "''") & "' " &
            "                         AND " &
            "                                                                             " &
            " SERVICOS.LOCAL = LINHADEPRODUCAOSERVICO.UNIQUEIDLOCAL " &
            "           AND " &
            "                                                                            " &
            " SERVICOS.CONTAID = LINHADEPRODUCAOSERVICO.UNIQUEID " &
            "                     " &
            " WHERE " &
            "                                                           " &
            " LINHADEPRODUCAOSERVICO.OBRA = '" & Replace(lcCodObra, "'", "''") & "' " &
            "                   	AND " &
            "                                                                            " &
            " LINHADEPRODUCAOSERVICO.UNIQUEIDLOCAL = " & lnLocal & "      " &
            "	AND " &
            "                                                                 " &
            "	LINHADEPRODUCAOSERVICO.CODVERSAO = '" & lnCodVersao & "'            " &
            "	AND " &
            "                                                                 " &
            "	LINHADEPRODUCAOSERVICO.CODPACOTE = '" & lnCodPacote & "'           "
            ' On an exception, the handler below reports it and Exit Try falls through to End
            ' Function. The function then returns Nothing instead of a table, so callers must
            ' allow for Nothing.
            laDados = api.api_soldelix_query(cSQL)
            Return laDados
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Exit Try
        End Try


    End Function

    ''' <summary>
    ''' Same package, location and version filter and the same ServicosPorLocal join as
    ''' GetDataServicosPacote, but with all columns and no labor value. Services whose SERVICO
    ''' already appears in ORDEMSERVICOINTENSAO for the same work, location, version and package are
    ''' excluded, so only services not yet listed there are returned.
    ''' </summary>
    Function GetDataSaldoServicosPacote(lnCodEmpresa As Integer, lcCodObra As String, lnCodVersao As Integer, lnCodPacote As Integer, lnLocal As Integer, lcAditivo As String) As DataTable

        Dim laDados As New DataTable
        Try
            Dim cSQL As String =
       " SELECT " &
            "                                                                   " &
            " * " &
            "                                               " &
            "                                                  " &
            " FROM " &
            "                                                                   " &
            " LINHADEPRODUCAOSERVICO " &
            "                                        " &
            " LEFT OUTER JOIN " &
            "                                                          " &
            " ServicosPorLocal('" & Replace(lcCodObra, "'", "''") & "'," & lnLocal & ") SERVICOS " &
            "          ON " &
            "                                                                              " &
            " SERVICOS.OBRA = LINHADEPRODUCAOSERVICO.OBRA " &
            "                    AND " &
            "                                                                              " &
            " SERVICOS.ADITIVO = '" & Replace(lcAditivo, "'", "''") & "' " &
            "                          AND " &
            "                                                                             " &
            " SERVICOS.LOCAL = LINHADEPRODUCAOSERVICO.UNIQUEIDLOCAL " &
            "           AND " &
            "                                                                             " &
            " SERVICOS.CONTAID = LINHADEPRODUCAOSERVICO.UNIQUEID " &
            "                " &
            " WHERE " &
            "                                                             " &
            " LINHADEPRODUCAOSERVICO.OBRA = '" & Replace(lcCodObra, "'", "''") & "' " &
            "                   	AND " &
            "                                                                       " &
            " LINHADEPRODUCAOSERVICO.UNIQUEIDLOCAL = " & lnLocal & "      " &
            "	AND " &
            "                                                                       " &
            " LINHADEPRODUCAOSERVICO.CODVERSAO = '" & lnCodVersao & "'            " &
            "	AND " &
            "                                                                 " &
            "	  LINHADEPRODUCAOSERVICO.CODPACOTE = '" & lnCodPacote & "'            " &
            "	AND " &
            "                                                                 " &
            "	  LINHADEPRODUCAOSERVICO.SERVICO NOT IN (SELECT SERVICO FROM ORDEMSERVICOINTENSAO " &
            "         WHERE " &
            "                                                               " &
            " ORDEMSERVICOINTENSAO.OBRA = '" & Replace(lcCodObra, "'", "''") & "' " &
            "                   	    AND " &
            "                                                                         " &
            " ORDEMSERVICOINTENSAO.LOCAL = " & lnLocal & "                      " &
            "	    AND " &
            "                                                                         " &
            " ORDEMSERVICOINTENSAO.CODVERSAO = '" & lnCodVersao & "'            " &
            "	    AND " &
            "                                                                 " &
            "	     ORDEMSERVICOINTENSAO.CODPACOTE = '" & lnCodPacote & "'                    )" &
            "                                                                 "
            ' As in GetDataServicosPacote, a failure is reported and the function ends without a
            ' Return, giving Nothing.
            laDados = api.api_soldelix_query(cSQL)
            Return laDados
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Exit Try
        End Try


    End Function

    ''' <summary>
    ''' Removes one service from a package at a location through the LINHADEPRODUCAOSERVICODel
    ''' stored procedure. The arguments are first declared as T-SQL variables inside the same batch,
    ''' with text values quote-doubled.
    ''' </summary>
    Function DeleteServicoPacote(lnCodEmpresa As Integer, lcCodObra As String, lnCodVersao As Integer, lnCodPacote As Integer, lnCodLocal As Integer, lnUNIQUEID As Integer, lcSERVICO As String) As Boolean

        Try
            Dim cSQL As String = "                                 " & vbCrLf &
                                 "                                    DECLARE @RC int" & vbCrLf &
                                 "                                    DECLARE @EMPRESA int = " & lnCodEmpresa & vbCrLf &
                                 "                                    DECLARE @OBRA varchar(20) = '" & Replace(lcCodObra, "'", "''") & "' " & vbCrLf &
                                 "                                    DECLARE @CODVERSAO int = " & lnCodVersao & vbCrLf &
                                 "                                    DECLARE @CODPACOTE int = " & lnCodPacote & vbCrLf &
                                 "                                    DECLARE @UNIQUEIDLOCAL int = " & lnCodLocal & vbCrLf &
                                 "                                    DECLARE @SERVICO varchar(20) = '" & Replace(lcSERVICO, "'", "''") & "'" & vbCrLf &
                                 vbCrLf &
                                 vbCrLf &
                                 "                                    EXECUTE @RC = [dbo].[LINHADEPRODUCAOSERVICODel] " & vbCrLf &
                                 "                                       @EMPRESA" & vbCrLf &
                                 "                                      ,@OBRA" & vbCrLf &
                                 "                                      ,@CODVERSAO" & vbCrLf &
                                 "                                      ,@CODPACOTE" & vbCrLf &
                                 "                                      ,@UNIQUEIDLOCAL" & vbCrLf &
                                 "                                      ,@SERVICO                                   " & vbCrLf &
                                 "" & vbCrLf &
                                 "            "
            ' The affected-row count is not checked, so True means only that no exception was
            ' raised, not that a row was deleted.
            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)

            Return True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Adds a service to a package at a location through the LINHADEPRODUCAOSERVICOIns stored
    ''' procedure. The company, version, package and location arrive as strings and are converted
    ''' with CInt. A non-numeric value raises an exception inside the Try, so the call returns
    ''' False.
    ''' </summary>
    Function InsertServicoOrcadoPacote(lcCodEmpresa As String, lcCodObra As String, lcCodVersao As String, lcCodPacote As String, lcCodLocal As String, lnUNIQUEID As Integer, lcSERVICO As String,
                                       lnValorRealizado As Double, lbOrcado As Boolean, lcAnotacoes As String) As Boolean

        Try

            ' The user comes from the global gcCodUsuario and the inclusion date is the current
            ' local time in yyyy-MM-dd HH:mm:ss form. The value is formatted with the invariant
            ' culture, so 1234.5 is always written with a dot whatever the Windows locale. The
            ' Boolean becomes 1 or 0 for the bit parameter. PERCENTUAL_REALIZADO is always sent as
            ' 0.
            Dim cSQL As String = "
                                    DECLARE @RC int
                                    DECLARE @EMPRESA int = " & CInt(lcCodEmpresa) & "
                                    DECLARE @OBRA varchar(20) = '" & Replace(lcCodObra, "'", "''") & "'
                                    DECLARE @USUARIO int = " & gcCodUsuario & "
                                    DECLARE @ANOTACOES varchar(max) = '" & Replace(lcAnotacoes, "'", "''") & "'
                                    DECLARE @DATA_INCLUSAO datetime = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'
                                    DECLARE @CODVERSAO int = " & CInt(lcCodVersao) & "
                                    DECLARE @CODPACOTE int = " & CInt(lcCodPacote) & "
                                    DECLARE @UNIQUEIDLOCAL int = " & CInt(lcCodLocal) & "
                                    DECLARE @UNIQUEID int = " & lnUNIQUEID & "
                                    DECLARE @SERVICO varchar(20) = '" & Replace(lcSERVICO, "'", "''") & "'
                                    DECLARE @VALORREALIZADO money = " & lnValorRealizado.ToString(Globalization.CultureInfo.InvariantCulture) & "
                                    DECLARE @ORCADO bit = " & Convert.ToInt32(lbOrcado) & "
                                    DECLARE @PERCENTUAL_REALIZADO numeric(9,4) = " & 0 & "

                                    EXECUTE @RC = [dbo].[LINHADEPRODUCAOSERVICOIns] 
                                       @EMPRESA
                                      ,@OBRA
                                      ,@USUARIO
                                      ,@ANOTACOES
                                      ,@DATA_INCLUSAO
                                      ,@CODVERSAO
                                      ,@CODPACOTE
                                      ,@UNIQUEIDLOCAL
                                      ,@UNIQUEID
                                      ,@SERVICO
                                      ,@VALORREALIZADO
                                      ,@ORCADO
                                      ,@PERCENTUAL_REALIZADO                                    
            "
            ' As with the delete, True is returned whenever execution does not throw; the returned
            ' count is ignored.
            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)
            Return True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Copies every service row of version lnCodigoOrigem, for the origin company and work, into
    ''' the destination company and work under version lnCODDestino, in a single INSERT ... SELECT.
    ''' Package, location, service, value, budget flag, user, notes and inclusion date are copied
    ''' unchanged. Nothing here checks whether rows already exist at the destination.
    ''' </summary>
    Public Function CopiaServicosPacotes(lnCodigoOrigem As Integer,
                                        lnEmpresaOrigem As Integer,
                                        lcCodObraOrigem As String,
                                        lnCODDestino As Integer,
                                        lnCodEmpresaDestino As Integer,
                                        lcCodObraDestino As String) As Boolean
        Try

            Dim cSQL As String = " INSERT INTO [dbo].[LINHADEPRODUCAOSERVICO] "
            cSQL = cSQL & "                  ([EMPRESA] " &
                          "                                                         " &
                          " ,[OBRA] " &
                          "                                                            " &
                          " ,[USUARIO] " &
                          "                                                         " &
                          " ,[ANOTACOES] " &
                          "                                                       " &
                          " ,[DATA_INCLUSAO] " &
                          "                                                   " &
                          " ,[CODVERSAO] " &
                          "                                                       " &
                          " ,[CODPACOTE] " &
                          "                                                       " &
                          " ,[UNIQUEIDLOCAL] " &
                          "                                                   " &
                          " ,[UNIQUEID] " &
                          "                                                        " &
                          " ,[SERVICO] " &
                          "                                                         " &
                          " ,[VALORREALIZADO] " &
                          "                                                  " &
                          " ,[ORCADO])" &
                          "                                                           " &
                          "SELECT " &
                          "                                                             " & lnCodEmpresaDestino & "                                        " &
                          ",'" & Replace(lcCodObraDestino, "'", "''") & "'                                           " &
                          ",[USUARIO] " &
                          "                                                         " &
                          ",[ANOTACOES] " &
                          "                                                       " &
                          ",[DATA_INCLUSAO] " &
                          "                                                   " &
                          "," & lnCODDestino & "                                               " &
                          ",[CODPACOTE] " &
                          "                                                       " &
                          ",[UNIQUEIDLOCAL] " &
                          "                                                   " &
                          ",[UNIQUEID] " &
                          "                                                        " &
                          ",[SERVICO] " &
                          "                                                         " &
                          ",[VALORREALIZADO] " &
                          "                                                  " &
                          ",[ORCADO] " &
                          "                                                   " &
                          "FROM " &
                          "                                           " &
                          " LINHADEPRODUCAOSERVICO " &
                          "                               " &
                          "WHERE " &
                          "                                         " &
                          "OBRA = '" & Replace(lcCodObraOrigem.ToString, "'", "''") & "' " &
                          "                      " &
                          " AND " &
                          "                                           " &
                          "EMPRESA = '" & lnEmpresaOrigem.ToString & "' " &
                          "                   " &
                          " AND " &
                          "                                           " &
                          "CODVERSAO = '" & lnCodigoOrigem.ToString & "'           "


            ' The number of copied rows is not inspected; zero matching origin rows still returns
            ' True.
            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)

            Return True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            Return False

        End Try
    End Function

#End Region

#Region "Locais"


    ''' <summary>
    ''' Rewrites the description, parent, level and ID of one location in ALOCAIS, identified by
    ''' work and UNIQUEIDLOCAL. The ordering value lnORDEM is written to the ID column. Returns the
    ''' location code on success or -1 on failure.
    ''' </summary>
    Public Function UpdateLocal(lnEMPRESA As Integer, lcCODOBRA As String, lnLOCAL As Integer, lcDESCRICAO As String, lnLOCALMAE As Integer, lnNIVEL As Integer, lnORDEM As Integer) As Integer


        Try


            Dim cSQL As String = " UPDATE ALOCAIS  SET "
            cSQL = cSQL & " " &
                "                                                 " &
                " [DESCRICAO] = '" & Replace(lcDESCRICAO, "'", "''") & "' " &
            "                                           "

            ' A parent code of 0 means no parent and is stored as NULL; any other value is written
            ' as the parent's UNIQUEIDLOCAL.
            If lnLOCALMAE <> 0 Then
                cSQL = cSQL & " " &
                    "           " &
                    " ,[UNIQUEIDLOCALMAE] = " & lnLOCALMAE & "                                    " &
                    " "
            Else
                cSQL = cSQL & " " &
                    "           " &
                    " ,[UNIQUEIDLOCALMAE] = NULL  " &
                    "                                  " &
                    ""
            End If

            cSQL = cSQL & " " &
                "           " &
                " ,[NIVEL]  = " & lnNIVEL & "                               " &
                "                            " &
                " ,[ID]  = " & lnORDEM & "                                         " &
                "               " &
                " WHERE " &
                "                                                                   " &
                " OBRA = '" & Replace(lcCODOBRA, "'", "''") & "' " &
                "                                           " &
                " AND " &
                "  " &
                " UNIQUEIDLOCAL = " & lnLOCAL & " " &
                "                                       " &
                "                                                            "

            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)
            Return lnLOCAL

        Catch ex As Exception
            ' On failure the shared progress form is closed before the error is reported, and -1
            ' signals the failure to the caller.
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Creates a location in ALOCAIS under a new code from NovoCodigoLocal, which is written to
    ''' both LOCAL and UNIQUEIDLOCAL. The work code goes through a T-SQL variable, and a parent of 0
    ''' is stored as NULL. Only work, description, parent, level and ordering are written. Returns
    ''' the new code, or -1 on failure.
    ''' </summary>
    Public Function InsertLocal(lnEMPRESA As String, lcCODOBRA As String, lcDESCRICAO As String, lnLOCALMAE As Integer, lnNIVEL As Integer, lnORDEM As Integer, lcANOTACOES As String, lnUSUARIO As Integer, ldDTINC As Date, lCEXTERNO As String) As Integer


        Try

            Dim lnUniqueId As Integer = NovoCodigoLocal(lcCODOBRA)
            Dim cSQL As String = " declare @OBRA as Varchar(20) = '" & Replace(lcCODOBRA, "'", "''") & "' " &
                                 "                                                                         INSERT INTO ALOCAIS " &
                                 "                                              " &
                                 "([OBRA] " &
                                 "                                                       " &
                                 ",[LOCAL] " &
                                 "                                                            " &
                                 ",[UNIQUEIDLOCAL] " &
                                 "                                                   " &
                                 ",[DESCRICAO] " &
                                 "                                                       " &
                                 ",[UNIQUEIDLOCALMAE] " &
                                 "                                                " &
                                 ",[NIVEL] " &
                                 "                                                           " &
                                 ",[ID])" &
                                 "                                                        " &
                                 "VALUES " &
                                 "                                                                   " &
                                 "(@OBRA " &
                                 "                                                              " &
                                 "," & lnUniqueId & "                                                   " &
                                 "," & lnUniqueId & "                                                  " &
                                 ",'" & Replace(lcDESCRICAO, "'", "''") & "'                                              " &
                                 "," & If(lnLOCALMAE <> 0, lnLOCALMAE.ToString, "NULL") & "                                                " &
                                 "," & lnNIVEL & "                                                   " &
                                 "," & lnORDEM & ")                                       "

            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)
            ' The returned code is the one generated before the insert, so callers can use it
            ' immediately, for example as a tree node tag.
            Return lnUniqueId

        Catch ex As Exception
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Creates a location in the LOCAIS table with every field supplied, again taking the code from
    ''' NovoCodigoLocal. IDENTITY_INSERT is switched on for the batch so the explicit code can be
    ''' written instead of one generated by the table, then switched off at the end of the same
    ''' batch. Unlike InsertLocal, a parent of 0 is written as 0, not NULL. The date is written as
    ''' yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Public Function InsertLocal_PCP(lnEMPRESA As Integer, lcCODOBRA As String, lcDESCRICAO As String, lnLOCALMAE As Integer, lnNIVEL As Integer, lnORDEM As Integer, lcANOTACOES As String, lnUSUARIO As Integer, ldDTINC As Date, lCEXTERNO As String) As Integer


        Try

            Dim lnUniqueId As Integer = NovoCodigoLocal(lcCODOBRA)

            Dim cSQL As String = "SET IDENTITY_INSERT [dbo].[LOCAIS] ON " &
                                 "              INSERT INTO [dbo].[LOCAIS] " &
                                 "                                          " &
                                 "([EMPRESA] " &
                                 "                                                  " &
                                 ",[OBRA] " &
                                 "                                                    " &
                                 ",[LOCAL] " &
                                 "                                                  " &
                                 ",[DESCRICAO] " &
                                 "                                              " &
                                 ",[LOCALMAE] " &
                                 "                                                " &
                                 ",[NIVEL] " &
                                 "                                                  " &
                                 ",[ORDEM] " &
                                 "                                                    " &
                                 ",[ANOTACOES] " &
                                 "                                                " &
                                 ",[USUARIO] " &
                                 "                                                  " &
                                 ",[DTINC] " &
                                 "                                                    " &
                                 ",[EXTERNO])" &
                                 "                                          " &
                                 "VALUES " &
                                 "                                                           " &
                                 "( " & lnEMPRESA & "                                                " &
                                 ",'" & Replace(lcCODOBRA, "'", "''") & "'                                              " &
                                 "," & lnUniqueId & "                                                 " &
                                 ",'" & Replace(lcDESCRICAO, "'", "''") & "'                                              " &
                                 "," & lnLOCALMAE & "                                                " &
                                 "," & lnNIVEL & "                                                   " &
                                 "," & lnORDEM & "                                                  " &
                                 ",'" & Replace(lcANOTACOES, "'", "''") & "'                                                " &
                                 "," & lnUSUARIO & "                                                " &
                                 ",'" & ldDTINC.ToString("yyyy-MM-dd HH:mm:ss") & "'                 " &
                                 ",'" & Replace(lCEXTERNO, "'", "''") & "')                                             " &
                                 "" &
                                 "SET IDENTITY_INSERT [dbo].[LOCAIS] OFF             "

            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)
            Return lnUniqueId

        Catch ex As Exception
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Deletes a location and the locations below it in the tree in one statement, then returns the
    ''' location code, or -1 on failure. The filter uses the global gcCodObraSoldeLix for the work,
    ''' not the lcCODOBRA argument.
    ''' </summary>
    Public Function DeleteLocal(lnEMPRESA As Integer, lcCODOBRA As String, lnLOCAL As Integer, loTreeNode As TreeNode) As Integer

        Dim laFilhos As List(Of TreeNode)
        Dim lcLista As String = ""

        Try

            ' The id list starts with the location itself and gets each child node's Tag appended.
            ' For example, location 7 with children tagged 8 and 12 gives "7,8,12" for the IN
            ' clause.
            lcLista = lnLOCAL.ToString
            laFilhos = New List(Of TreeNode)
            ' GetAllChildren fills laFilhos from loTreeNode; each node's Tag must hold a numeric
            ' location code, because it is pasted into the IN list unquoted.
            Geral.GetAllChildren(loTreeNode, laFilhos)

            For Each loNo As TreeNode In laFilhos
                lcLista = lcLista & "," & loNo.Tag
            Next

            Dim cSQL As String = " DELETE FROM ALOCAIS " &
                                 "              " &
                                 " WHERE " &
                                 "                                " &
                                 " OBRA = '" & Replace(gcCodObraSoldeLix, "'", "''") & "'           " &
                                 " AND " &
                                 "                                  " &
                                 " UNIQUEIDLOCAL IN  (" & lcLista & ")     " &
                                 " " &
                                 ""
            ' The deleted-row count is ignored; the requested code is returned even if no row
            ' matched.
            Dim lnLinhas As Integer = api.api_soldelix_executequery(cSQL)
            Return lnLOCAL


        Catch ex As Exception
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            Return -1
        End Try

    End Function

#End Region

End Module
