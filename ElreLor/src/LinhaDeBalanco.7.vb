' Keeps the packages of one production line in a line-of-balance schedule in step with a chosen
' set of locations, both in the database and in a KS.Gantt chart, and deletes packages or service
' schedules through stored procedures. UpdatePacotesLinhaDeProducao first removes packages whose
' location left the set and inserts packages for new locations. It then re-reads every package of
' the line and queues one update per package with its dates, execution order, team slot and
' predecessor XML. SQL is built as text with single quotes doubled, and errors in every method are
' passed to Geral.TratamentoDeErros rather than thrown.
Imports System.Globalization
Imports Newtonsoft.Json
Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports KS.Gantt

Partial Public Module LinhaDeBalanco


#Region "INSERTS"

#Region "Insert LinhaDeProducao"
    ''' <summary>
    ''' Rebuilds the packages of production line lnCodigoLinhaDeProducao so that there is one per
    ''' location in lnArrayLocais, then rewrites their links and dates in one batch. Returns -1 when
    ''' the batch is sent; on an exception the False return converts to 0 for the Integer result.
    ''' </summary>
    Public Function UpdatePacotesLinhaDeProducao(loGantt As Gantt, lnCodEmpresa As Integer, lcCodObra As String, lnCodGrupoLB As Integer, lnCodigoLinhaDeProducao As Integer, lnCODVERSAO As Integer, lnCor As Integer, lnFontColor As Integer, ldData_Inicial As Date, lnPosicao As Integer, lnDuracao_Pacote As Double, lnDuracaoPacoteEst As Double, lnPeso_Orcamento As Double, lnFator_Dificuldade As Integer, lnQtd_Equipes As Integer, lnArrayLocais() As Integer, lnAtraso_Entre_Sequencia As Integer, lcDescricao As String, lnPercentual_Realizado As Double, lnPonto_de_Pedido As Integer, lnAtraso_Entre_Equipes As Integer, lnValorRealizado As Double, lcObservacao As String, lnCodLBLink As Integer, lnBuffer As Integer, lbRefazerLink As Boolean, lbNaoAlterarDuracao As Boolean, lcTaskRelationType As String) As Integer
        Try

            Dim lcSql As String
            ' The en-US number format keeps a dot as the decimal separator in durations written
            ' into the SQL text, whatever the current culture is.
            Dim nfi As System.Globalization.NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat
            Dim lnUNIQUEIDLOCAL As Integer
            Dim lnCodPacote As Integer
            Dim lnCodSequenciaLink As Integer
            Dim lcDescricaoLocal As String

            ' A font colour of 0 becomes opaque black, and a position or team count of 0 becomes
            ' 1. A team count of at least 1 matters later because it sizes the team-slot array and
            ' bounds the slot rotation.
            If IsDBNull(lnCor) = True Then lnCor = 1000
            If IsDBNull(lnFontColor) = True Then lnFontColor = -16777216 ' Black 0xFF000000
            If lnFontColor = 0 Then lnFontColor = -16777216 ' Black 0xFF000000
            If IsDBNull(ldData_Inicial) = True Then ldData_Inicial = Now
            If IsDBNull(lnPosicao) = True Or lnPosicao = 0 Then lnPosicao = 1
            If IsDBNull(lnDuracao_Pacote) = True Then lnDuracao_Pacote = 1
            If IsDBNull(lnDuracaoPacoteEst) = True Then lnDuracaoPacoteEst = 1
            If lnDuracao_Pacote = 0 Then lnDuracao_Pacote = 1
            If IsDBNull(lnPeso_Orcamento) = True Then lnPeso_Orcamento = 0
            If IsDBNull(lnFator_Dificuldade) = True Then lnFator_Dificuldade = 1
            If IsDBNull(lnQtd_Equipes) = True Or lnQtd_Equipes = 0 Then lnQtd_Equipes = 1
            If IsDBNull(lnAtraso_Entre_Sequencia) = True Then lnAtraso_Entre_Sequencia = 0
            If IsDBNull(lcDescricao) = True Then lcDescricao = "Descrição Linha de Produção ou Pacote"
            If IsDBNull(lnPercentual_Realizado) = True Then lnPercentual_Realizado = 0
            ' Reads the line's existing packages, ordered by ORDEM_EXECUCAO, using the
            ' module-level company, obra and version values; the result also replaces the shared
            ' TasksTable.
            TasksTable = GetDataLinhasDeProducao(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, -1, lnCodigoLinhaDeProducao, -1, -1, "ORDEM_EXECUCAO")

            Dim lnUNIQUEIDLOCALARRAY(TasksTable.Rows.Count) As Integer

            Dim lnOrdemDeExecucao As Integer


            Dim lnIndex As Integer = 0

            '' Obtem Codigo Pacotes que foram remvidos e faz o Delete no Banco
            For Each Tabela As DataRow In TasksTable.Rows

                lnUNIQUEIDLOCAL = Tabela.Item("UNIQUEIDLOCAL")
                lnCodPacote = Tabela.Item("CODIGO")
                lnUNIQUEIDLOCALARRAY(lnIndex) = lnUNIQUEIDLOCAL

                ' A package whose location is no longer requested is deleted in the database
                ' first, and it leaves the chart only if that delete reports success.
                If Array.IndexOf(lnArrayLocais, lnUNIQUEIDLOCAL) < 0 Then
                    ''then Local a ser deletado
                    'Verifica se existe Pacote no grid
                    Dim pacote As TaskItem = GetTaskFromProperty(loGantt, "CODIGO", lnCodPacote)
                    If Not (IsNothing(pacote)) Then
                        If DeletePacote(lnCodEmpresa, lcCodObra, lnCODVERSAO, lnCodPacote, "") = True Then
                            loGantt.Tasks.Remove(pacote)
                            loGantt.Tasks.Remove(pacote)
                        End If
                    End If
                    ' The chart is re-laid out and refreshed for every location that was dropped,
                    ' even when no matching task was found in it.
                    loGantt.AutoMoveItems()
                    loGantt.Update()
                End If
                lnIndex += 1
            Next

            Dim nTotalLocais = lnArrayLocais.Length - 1
            lnIndex = 0

            While (lnIndex <= nTotalLocais)

                ' A requested location with no existing package gets a new one;
                ' lnUNIQUEIDLOCALARRAY holds the locations collected in the loop above.
                If Array.IndexOf(lnUNIQUEIDLOCALARRAY, lnArrayLocais(lnIndex)) < 0 Then
                    ' The location description is taken from the last row returned; with no rows,
                    ' the previous value of lcDescricaoLocal is kept.
                    TasksTable = Geral.GetDataLOCAIS(lnCodEmpresa, lcCodObra, lnArrayLocais(lnIndex), -1, -1, False, False)
                    For Each Tabela As DataRow In TasksTable.Rows
                        lcDescricaoLocal = Tabela.Item("DESCRICAO")
                    Next

                    ' The new package is created without predecessors, because the update pass
                    ' below rewrites the links, dates and order of every package of the line,
                    ' including the ones just inserted.
                    CodPacote = InsertLinhaDeProducao(lnCodEmpresa, lcCodObra, lnCodGrupoLB, _lnCodVersao, "-1", lnCor, 0, ldData_Inicial, lnPosicao, lnDuracao_Pacote, lnDuracaoPacoteEst, lnPeso_Orcamento, lnFator_Dificuldade, lnQtd_Equipes, {}, lnAtraso_Entre_Sequencia, lcDescricaoLocal & " - " & lcDescricao, lnPercentual_Realizado, lnPonto_de_Pedido, lnAtraso_Entre_Equipes, lnValorRealizado, lcObservacao, 1, lnArrayLocais(lnIndex), lnCodigoLinhaDeProducao, 0, 0, lcTaskRelationType)
                    'Executa comando no Grid
                    InsereLinhaDeProducaoGrid(loGantt, lnCodigoLinhaDeProducao, CodPacote)

                End If
                lnIndex += 1

            End While
            ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *

            Dim lnLocalFamilia As Integer
            Dim lcTaskRelationTypeDefault As String
            Dim lcPredecessor As String
            Dim lnDelayDays As Integer
            Dim lnNewData As DateTime
            Dim lcDuracaoPacote As String
            Dim lcDataInicial As String
            Dim lcDataFinal As String


            ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
            'Obtem Dados Atualizado no Banco 
            'tem que acontecer depois do Insert 
            ' * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * 

            If lcTaskRelationType = "StartEnd" Then
                'No caso dos Pacotes de ordem Inversa, tem que inverter o array de Locais
                System.Array.Reverse(lnArrayLocais)
            End If

            ' For StartEnd the location array has just been reversed in place, so the caller's
            ' array is reversed too, and both this query and the execution order below follow the
            ' reversed order.
            Dim TabelaPacotes As DataTable = GetDataPacotes(lnCodEmpresa, lcCodObra, lnCODVERSAO, lnCodGrupoLB, lnCodigoLinhaDeProducao, lnArrayLocais)

            Dim lcUnion As String
            lcUnion = " union all "

            Dim lnCodPacotePredecessora As Integer = 0
            Dim lnPosicaoSeq As Integer = 1
            Dim lnPosicaoLinkFam As Integer = 1
            ' Slots 1 to lnQtd_Equipes each hold the code of the last package given to that team;
            ' slot 0 is not used by the rotation.
            Dim lnCodPredecessor(lnQtd_Equipes) As Integer


            For Each rw As DataRow In TabelaPacotes.Rows
                lnUNIQUEIDLOCAL = rw("UNIQUEIDLOCAL")
                If Not IsDBNull(rw("DESCRICAO")) Then
                    lcDescricaoLocal = rw("DESCRICAO")
                End If

                ' The execution order is the 1-based position of the package's location in the
                ' (possibly reversed) array; only the first location gets family flag 0.
                lnOrdemDeExecucao = Array.IndexOf(lnArrayLocais, lnUNIQUEIDLOCAL) + 1
                lnLocalFamilia = 1
                If lnOrdemDeExecucao = 1 Then
                    lnLocalFamilia = 0
                End If

                lnCodPacote = rw("CODIGO")

                Dim pacote As TaskItem = GetTaskFromProperty(loGantt, "CODIGO", lnCodPacote)

                If lnCodPacote = -1 Then
                    Throw New System.Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                End If


                ' When linked to another line, the predecessor is that line's package at the same
                ' location, and the inter-team delay is replaced by the buffer. For example, with
                ' a buffer of 3 the delay becomes 3 + 3 = 6 days, plus the sequence delay when
                ' there is one team.
                If lnCodLBLink > 0 Then
                    'Verificar qual o codPacote Referente ao ArraylnPosicaoLinkFam 

                    lnCodSequenciaLink = GetCodPacoteLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, lnCodLBLink, lnUNIQUEIDLOCAL)
                    If lnCodSequenciaLink <> -1 Then
                        lnCodPacotePredecessora = lnCodSequenciaLink
                        lnCodPredecessor(lnPosicaoLinkFam) = lnCodSequenciaLink
                        lnAtraso_Entre_Equipes = lnBuffer
                    End If
                Else
                    ' Without a link, the buffer plays no part in any delay.
                    lnBuffer = 0
                End If

                If lnPosicaoSeq = 1 Then
                    lcPredecessor = ""
                End If
                lcTaskRelationTypeDefault = lcTaskRelationType

                ' A package follows the previous package of its own team slot. For example, with 3
                ' teams and locations A, B, C, D, package D (slot 1 again) links to A using
                ' lcTaskRelationType and the inter-team delay.
                If lnCodPredecessor(lnPosicaoLinkFam) > 0 Then
                    lcTaskRelationTypeDefault = lcTaskRelationType
                    lnDelayDays = lnAtraso_Entre_Equipes + lnBuffer
                    ' With a single team, every package is in slot 1, so the sequence delay is
                    ' added to the chain as well.
                    If lnQtd_Equipes = 1 Then
                        lnDelayDays = lnAtraso_Entre_Sequencia + lnAtraso_Entre_Equipes + lnBuffer
                    End If


                    lcPredecessor = "<?xml version=""1.0""?><ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> " &
                    "<TaskRelation Key=""" & GenerateRandomString(36) & """> " &
                    "  <IsCriticalPath>true</IsCriticalPath> " &
                    "  <Task>" & lnCodPredecessor(lnPosicaoLinkFam) & "</Task> " &
                    "  <DelayDays>" & lnDelayDays & "</DelayDays> " &
                    "  <DelayDurationType>FullWorkingDays</DelayDurationType> " &
                    "  <TaskRelationMode>Hard</TaskRelationMode> " &
                    "  <TaskRelationType>" & lcTaskRelationTypeDefault & "</TaskRelationType> " &
                    "</TaskRelation></ArrayOfTaskRelation> "
                Else
                    lcPredecessor = ""

                End If

                ' On the first pass through the slots there is no earlier package in the slot, so
                ' the package starts with the previous package instead. In the example, B links
                ' StartStart to A and C links StartStart to B, each with the sequence delay plus
                ' buffer.
                If lnPosicaoSeq > 1 And lnCodPredecessor(lnPosicaoLinkFam) = 0 Then

                    lnDelayDays = lnAtraso_Entre_Sequencia + lnBuffer

                    lcTaskRelationTypeDefault = "StartStart"
                    lcPredecessor = "<?xml version=""1.0""?><ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> " &
                    "<TaskRelation Key=""" & GenerateRandomString(36) & """> " &
                    "  <IsCriticalPath>true</IsCriticalPath> " &
                    "  <Task>" & lnCodPacotePredecessora & "</Task> " &
                    "  <DelayDays>" & lnDelayDays & "</DelayDays> " &
                    "  <DelayDurationType>FullWorkingDays</DelayDurationType> " &
                    "  <TaskRelationMode>Hard</TaskRelationMode> " &
                    "  <TaskRelationType>" & lcTaskRelationTypeDefault & "</TaskRelationType> " &
                    "</TaskRelation></ArrayOfTaskRelation> "

                End If
                ' The first package, or a linked package whose lookup found nothing yet, gets no
                ' predecessor.
                If lnCodPacotePredecessora = 0 Then
                    lcPredecessor = ""
                End If

                ' Unless links are to be rebuilt, a package already in the chart keeps its current
                ' dependency XML, which overrides everything computed above.
                If lbRefazerLink = False Then
                    If IsNothing(pacote) = False Then
                        lcPredecessor = pacote.Dependencies.GetXML
                    End If
                End If


                ' NULL leaves duration, start and end as they are in the database.
                If lbNaoAlterarDuracao = True Then
                    lcDuracaoPacote = " NULL "
                    lcDataInicial = " NULL "
                    lcDataFinal = " NULL "

                Else

                    ' Every package gets the same start date, and its end is that start plus the
                    ' package duration in days.
                    lnNewData = DateAdd(DateInterval.Day, lnDuracao_Pacote, ldData_Inicial)
                    lcDataInicial = "  '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "' "
                    lcDataFinal = "  '" & lnNewData.ToString("yyyy-MM-dd HH:mm:ss") & "' "
                    ' en-US "F" gives a dot decimal with two places, e.g. 5 becomes "5.00".
                    lcDuracaoPacote = lnDuracao_Pacote.ToString("F", nfi)

                End If


                ' Each package appends one EXEC statement to a single batch. The description is
                ' stored as "location - description", with quotes doubled in each part.
                lcSql = lcSql & " EXEC LINHASDEPRODUCAOUpd " & lnCodEmpresa & ",   '" & Replace(lcCodObra, "'", "''") & "',   '" & Replace(gcCodUsuario, "'", "''") & "',  NULL,  NULL, " & lnCODVERSAO & ", " & rw("CODIGO") & ", " & lnCor & ", " & lnFontColor & ", " & lcDataInicial & ", " & lnPosicao & ",  " & lcDuracaoPacote &
                        ", " & lnDuracaoPacoteEst.ToString("F", nfi) &
                        ", " & lcDataFinal & ",  " & " NULL, " & "  '" & Replace(lcDescricaoLocal, "'", "''") & " - " & Replace(lcDescricao, "'", "''") & "',                   " &
                        lnFator_Dificuldade & ",    " & lnPonto_de_Pedido & ",      " &
                         " NULL, " & " NULL, " & " NULL, " & " NULL, " & " NULL, " & " NULL, " & " NULL, " & lnLocalFamilia & ",    " & "  '" & Replace(lcPredecessor, "'", "''") & "',   " &
                         " NULL, " & " NULL, " & " NULL, " & " NULL, " & " NULL, " & " NULL, " & lnPosicaoLinkFam & ",    " & lnOrdemDeExecucao & ",    " & " NULL                   "


                lnPosicaoSeq = lnPosicaoSeq + 1

                ' Without a link, this package becomes the predecessor both for the next package
                ' and for the next package that reuses its team slot.
                If Not (lnCodLBLink > 0) Then
                    lnCodPacotePredecessora = lnCodPacote
                    lnCodPredecessor(lnPosicaoLinkFam) = lnCodPacote
                End If

                ' Slots rotate 1, 2, ..., lnQtd_Equipes and then back to 1. With 3 teams this
                ' gives 1, 2, 3, 1 for four locations; with one team the slot stays 1.
                If lnQtd_Equipes > 1 Then
                    lnPosicaoLinkFam = lnPosicaoLinkFam + 1

                End If
                If lnPosicaoLinkFam > lnQtd_Equipes Then
                    lnPosicaoLinkFam = 1
                End If
            Next

            Dim gdgx As Integer
            ' All queued updates go in one call, and the value it returns is not checked.
            gdgx = api.api_soldelix_executequery(lcSql)
            Return -1

        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try

    End Function

#End Region

#End Region

#Region "Deletes"

    ''' <summary>
    ''' Deletes one service schedule entry through PROGRAMACAODel, identified by obra, programacao,
    ''' turma, service and location id.
    ''' </summary>
    Public Function DeleteProgramacaoServico(lcCodObra As String, lcProgramacao As String, lcTuma As String, lcServico As String, lcLocal As String) As Boolean
        Try
            Dim lcSql As String
            Dim gdgx As Integer
            ' Values are inlined as T-SQL variable declarations with single quotes doubled. The
            ' location id is sent as quoted text into a float variable, so SQL Server has to
            ' convert it.
            lcSql = "
                                    DECLARE @RC int
                                    DECLARE @OBRA varchar(20)  = '" & Replace(lcCodObra, "'", "''") & "'
                                    DECLARE @PROGRAMACAO varchar(100) = '" & Replace(lcProgramacao, "'", "''") & "'
                                    DECLARE @TURMA varchar(20) = '" & Replace(lcTuma, "'", "''") & "'
                                    DECLARE @SERVICO varchar(20) = '" & Replace(lcServico, "'", "''") & "'
                                    DECLARE @UNIQUEIDLOCAL float = '" & Replace(lcLocal, "'", "''") & "'

                                
                                    EXECUTE @RC = [dbo].[PROGRAMACAODel] 
                                       @OBRA
                                      ,@PROGRAMACAO
                                      ,@TURMA
                                      ,@SERVICO
                                      ,@UNIQUEIDLOCAL                                    
                                    "

            ' The method returns True whenever the call does not throw; the returned count is
            ' ignored.
            gdgx = api.api_soldelix_executequery(lcSql)
            Return True

        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes one package row through LINHASDEPRODUCAO_PACOTEDel, keyed by company, obra, version
    ''' and package code. UpdatePacotesLinhaDeProducao removes a chart task only after this returns
    ''' True.
    ''' </summary>
    Public Function DeletePacote(lnCodEmpresa As Integer, lcCodObra As String, lnCodVersao As Integer, lnCodigoPacote As Integer, lcLocal As String) As Boolean
        Try

            Dim gdgx As Integer
            ' Numeric keys are inlined as they are, while the obra text has its single quotes
            ' doubled.
            Dim lcSql As String = " 
                                    DECLARE @RC int
                                    DECLARE @EMPRESA int = " & lnCodEmpresa & "
                                    DECLARE @OBRA varchar(20)  = '" & Replace(lcCodObra, "'", "''") & "'
                                    DECLARE @CODVERSAO int = " & lnCodVersao & "
                                    DECLARE @Codigo int = " & lnCodigoPacote & "

                                    EXECUTE @RC = [dbo].[LINHASDEPRODUCAO_PACOTEDel] 
                                       @EMPRESA
                                      ,@OBRA
                                      ,@CODVERSAO
                                      ,@Codigo                                  
                                    "

            ' True means the call completed without an exception, not that a row was deleted.
            gdgx = api.api_soldelix_executequery(lcSql)
            Return True

        Catch ex As Exception
            Geral.TratamentoDeErros(ex.Message)
            Return False
        End Try

    End Function
#End Region

End Module
