' Updates production-line packages of a line-of-balance schedule in SQL Server and keeps a
' KS.Gantt chart in step. UpdatePacote saves one package by building a T-SQL batch that calls the
' LINHASDEPRODUCAOUpd procedure. UpdatePacotesLinhaDeProducao2 reconciles a production line's
' packages with a chosen set of locations. It deletes packages whose location was dropped and
' inserts packages for new locations. It then rewrites the packages returned by GetDataPacotes,
' including their predecessor XML, in one batched UPDATE. Both functions send SQL through
' api_soldelix_executequery, report exceptions through TratamentoDeErros, and return -1 on success
' or 0 on failure.
Imports System.Data.SqlClient
Imports System.Globalization
Imports KS.Gantt
Partial Public Module LinhaDeBalanco


    Function UpdatePacote(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodGrupoLB As Integer, ByVal lnCodigo As Integer, ByVal lnCODVERSAO As Integer, ByVal lnCor As Integer, ByVal lnFontColor As Integer, ByVal ldData_Inicial As Date, ByVal lnPosicao As Integer, ByVal lnDuracao_Pacote As Double, ByVal lntDuracaoPacoteEst As Double, ByVal lnPeso_Orcamento As Double, ByVal lnFator_Dificuldade As Integer, ByVal lnQtd_Equipes As Integer, ByVal lnAtraso_Entre_Sequencia As Integer, ByVal lcDescricao As String, ByVal lnPercentual_Realizado As Double, ByVal lnPonto_de_Pedido As Integer, ByVal lnAtraso_Entre_Equipes As Integer, ByVal lnValorRealizado As Double, ByVal lcObservacao As String) As Integer

        Try
            If IsDBNull(lnCor) Then lnCor = 1000
            If IsDBNull(lnFontColor) Then lnFontColor = -16777216

            ' A font color of 0 is replaced by -16777216. Further down, a position, duration or
            ' team count of 0 becomes 1, so the procedure never receives those as 0.
            If lnFontColor = 0 Then lnFontColor = -16777216
            If IsDBNull(ldData_Inicial) Then ldData_Inicial = Now
            If IsDBNull(lnPosicao) Or lnPosicao = 0 Then lnPosicao = 1
            If IsDBNull(lnDuracao_Pacote) Then lnDuracao_Pacote = 1

            If IsDBNull(lntDuracaoPacoteEst) Then lntDuracaoPacoteEst = 0
            If lnDuracao_Pacote = 0 Then lnDuracao_Pacote = 1

            If IsDBNull(lnPeso_Orcamento) Then lnPeso_Orcamento = 0
            If IsDBNull(lnFator_Dificuldade) Then lnFator_Dificuldade = 1
            If IsDBNull(lnQtd_Equipes) Or lnQtd_Equipes = 0 Then lnQtd_Equipes = 1
            If IsDBNull(lnAtraso_Entre_Sequencia) Then lnAtraso_Entre_Sequencia = 0
            If IsDBNull(lcDescricao) Then lcDescricao = "Descrição Linha de Produção ou Pacote"
            If IsDBNull(lnPercentual_Realizado) Then lnPercentual_Realizado = 0
            Dim cmd As New SqlCommand
            Dim lcsql As String
            Dim lnResultado As Integer


            ' Values go straight into the SQL text. Quotes in strings are doubled, and floats use
            ' the invariant culture so the decimal separator is '.'. Data_Final is sent equal to
            ' Data_Inicial, and the link, location, group and crew fields go as NULL.
            lcsql = "
                DECLARE @RC int
                DECLARE @EMPRESA int = " & lnCodEmpresa & "
                DECLARE @OBRA varchar(20) = '" & Replace(lcCodObra, "'", "''") & "'
                DECLARE @USUARIO int  = " & Geral.gcCodUsuario & "
                DECLARE @ANOTACOES varchar(max) = '" & Replace(lcObservacao, "'", "''") & "'
                DECLARE @DATA_INCLUSAO datetime = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'
                DECLARE @CODVERSAO int  = " & lnCODVERSAO & "
                DECLARE @Codigo int  = " & lnCodigo & "
                DECLARE @Cor int  = " & lnCor & "
                DECLARE @FontColor int  = " & lnFontColor & "
                DECLARE @Data_Inicial datetime = '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'
                DECLARE @Posicao int  = " & lnPosicao & "
                DECLARE @Duracao_Pacote float  = " & lnDuracao_Pacote.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @DuracaoPadrao float  = " & lntDuracaoPacoteEst.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @Data_Final datetime = '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'
                DECLARE @Peso_Orcamento numeric(9,4)  = " & lnPeso_Orcamento.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @LinhaDeProducao varchar(max) = '" & Replace(lcDescricao, "'", "''") & "'
                DECLARE @Fator_Dificuldade int  = " & lnFator_Dificuldade & "
                DECLARE @Ponto_de_Pedido int  = " & lnPonto_de_Pedido & "
                DECLARE @Percentual_Realizado numeric(9,4)  = " & lnPercentual_Realizado.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @Qtd_Equipes int  = " & lnQtd_Equipes & "
                DECLARE @Atraso_Entre_Sequencia int  = " & lnAtraso_Entre_Sequencia & "
                DECLARE @Atraso_Entre_Equipes int  = " & lnAtraso_Entre_Equipes & "
                DECLARE @Custo float = " & 0 & "
                DECLARE @CODPACOTEMAE int  = NULL
                DECLARE @LOCAL int  = NULL
                DECLARE @ASAP bit  = NULL
                DECLARE @PREDECESSORES varchar(max) = NULL
                DECLARE @VALORREALIZADO money  = " & lnValorRealizado.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @GRUPO bit  = NULL
                DECLARE @NIVEL int  = NULL
                DECLARE @DATA_PEDIDO date = NULL
                DECLARE @DATA_CONTRATO date = NULL
                DECLARE @DATA_CHEGADA_MATERIAL date = NULL
                DECLARE @SEQUENCIA_EQUIPE int  = NULL
                DECLARE @ORDEM_EXECUCAO int  = " & 0 & "
                DECLARE @VALORPREVISTO money  = " & 0 & "

                EXECUTE @RC = [dbo].[LINHASDEPRODUCAOUpd] 
                   @EMPRESA
                  ,@OBRA
                  ,@USUARIO
                  ,@ANOTACOES
                  ,@DATA_INCLUSAO
                  ,@CODVERSAO
                  ,@Codigo
                  ,@Cor
                  ,@FontColor
                  ,@Data_Inicial
                  ,@Posicao
                  ,@Duracao_Pacote
                  ,@DuracaoPadrao
                  ,@Data_Final
                  ,@Peso_Orcamento
                  ,@LinhaDeProducao
                  ,@Fator_Dificuldade
                  ,@Ponto_de_Pedido
                  ,@Percentual_Realizado
                  ,@Qtd_Equipes
                  ,@Atraso_Entre_Sequencia
                  ,@Atraso_Entre_Equipes
                  ,@Custo
                  ,@CODPACOTEMAE
                  ,@LOCAL
                  ,@ASAP
                  ,@PREDECESSORES
                  ,@VALORREALIZADO
                  ,@GRUPO
                  ,@NIVEL
                  ,@DATA_PEDIDO
                  ,@DATA_CONTRATO
                  ,@DATA_CHEGADA_MATERIAL
                  ,@SEQUENCIA_EQUIPE
                  ,@ORDEM_EXECUCAO
                  ,@VALORPREVISTO
                
                "

            ' Neither the procedure's return code nor lnResultado is examined; the function
            ' reports -1 whenever the call does not throw.
            lnResultado = api_soldelix_executequery(lcsql)
            Return -1
        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            ' False converts to the Integer 0, so callers see 0 for failure and -1 for success.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reconciles a production line with the locations in lnArrayLocais and relinks its packages.
    ''' It first drops packages whose location is no longer selected, then creates packages for
    ''' selected locations that have none. It then builds one batch that loads a table variable with
    ''' a row per package and updates LINHASDEPRODUCAO from it. lnQtd_Equipes spreads packages over
    ''' teams, while lnCodLBLink and lnBuffer tie them to another line's package at the same
    ''' location.
    ''' </summary>
    Function UpdatePacotesLinhaDeProducao2(ByVal loGantt As Gantt,
                                   ByVal lnCodEmpresa As Integer,
                                   ByVal lcCodObra As String,
                                   ByVal lnCodGrupoLB As Integer, ByVal lnCodigoLinhaDeProducao As Integer, ByVal lnCODVERSAO As Integer,
                                   ByVal lnCor As Integer, ByVal lnFontColor As Integer, ByVal ldData_Inicial As Date,
                                   ByVal lnPosicao As Integer, ByVal lnDuracao_Pacote As Double, ByVal lntDuracaoPacoteEst As Double,
                                   ByVal lnPeso_Orcamento As Double, ByVal lnFator_Dificuldade As Integer, ByVal lnQtd_Equipes As Integer,
                                   ByVal lnArrayLocais As Integer(), ByVal lnAtraso_Entre_Sequencia As Integer, ByVal lcDescricao As String,
                                   ByVal lnPercentual_Realizado As Double, ByVal lnPonto_de_Pedido As Integer, ByVal lnAtraso_Entre_Equipes As Integer, ByVal lnValorRealizado As Double, ByVal lcObservacao As String, ByVal lnCodLBLink As Integer, ByVal lnBuffer As Integer, ByVal lbRefazerLink As Boolean) As Integer

        '-----mapea os pacotes da linha de produção baseado no relacionamento linha de produção e locais(Código,Unique ID do local)
        Dim lnCodLocal As Integer 'unique id local
        Dim lcDescLocal As String
        Dim lnCodPac As Integer 'codigo do pacote(task)
        Dim lnCont As Integer
        Dim lnCodPacAnterior As Integer
        Dim lcOrigemGrade As String = ""
        Dim lnArrayCodPac As Integer()
        Dim US As System.Globalization.NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat


        Try
            If IsDBNull(lnCor) Then lnCor = 1000
            If IsDBNull(lnFontColor) Then lnFontColor = -16777216

            ' These are the same zero substitutions as in UpdatePacote. lnQtd_Equipes must end up
            ' positive, because the team-slot array and rotation below index from 1 to
            ' lnQtd_Equipes.
            If lnFontColor = 0 Then lnFontColor = -16777216
            If IsDBNull(ldData_Inicial) Then ldData_Inicial = Now
            If IsDBNull(lnPosicao) Or lnPosicao = 0 Then lnPosicao = 1
            If IsDBNull(lnDuracao_Pacote) Then lnDuracao_Pacote = 1
            If lnDuracao_Pacote = 0 Then lnDuracao_Pacote = 1

            If IsDBNull(lnPeso_Orcamento) Then lnPeso_Orcamento = 0
            If IsDBNull(lnFator_Dificuldade) Then lnFator_Dificuldade = 1
            If IsDBNull(lnQtd_Equipes) Or lnQtd_Equipes = 0 Then lnQtd_Equipes = 1
            If IsDBNull(lnAtraso_Entre_Sequencia) Then lnAtraso_Entre_Sequencia = 0
            If IsDBNull(lcDescricao) Then lcDescricao = "Descrição Linha de Produção ou Pacote"
            If IsDBNull(lnPercentual_Realizado) Then lnPercentual_Realizado = 0
            ' The company, site and version for this read come from module-level fields rather
            ' than from this function's parameters.
            TasksTable = GetDataLinhasDeProducao(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, -1, lnCodigoLinhaDeProducao, -1, -1, "ORDEM_EXECUCAO")

            '------------------------------------------------------------------------
            '---------------------------------------------------------------
            '------------------------------comparar tasks x locais banco de dados
            '---------------------------------------------------------------
            Dim lnArrayLocaisTasks As Integer() = New Integer(TasksTable.Rows.Count) {}
            ' lnArrayLocaisTasks, declared just above, has Rows.Count + 1 slots because VB takes
            ' the upper bound. The last slot stays 0, so a selected location id of 0 counts as
            ' already having a package.
            lnCont = 0

            Dim lnCodLocal1 As Integer
            Dim lnCodPac1 As Integer 'codigo do pacote(task)

            For Each oDRow As DataRow In TasksTable.Rows
                lnCodLocal1 = oDRow("UNIQUEIDLOCAL")
                lnCodPac1 = oDRow("CODIGO")
                lnArrayLocaisTasks(lnCont) = lnCodLocal1


                ' Only packages also found on the chart by CODIGO are deleted. The database delete
                ' runs first, and the chart task is removed only when DeletePacote reports
                ' success.
                If Array.IndexOf(lnArrayLocais, lnCodLocal1) < 0 Then

                    Dim loTaskPacote1 = GetTaskFromProperty(loGantt, "CODIGO", lnCodPac1)
                    If Not IsNothing(loTaskPacote1) Then

                        If DeletePacote(lnCodEmpresa, lcCodObra, lnCODVERSAO, lnCodPac1, "") Then
                            loGantt.Tasks.Remove(loTaskPacote1)
                            loGantt.Tasks.Remove(loTaskPacote1)
                        End If
                    End If
                    ' The chart is repacked and redrawn for each dropped location, even when no
                    ' task was found.
                    loGantt.AutoMoveItems()
                    loGantt.Update()


                End If

                lnCont = lnCont + 1
            Next

            ' In the second pass, each selected location with no existing package gets a new one.
            For i = 0 To lnArrayLocais.Length - 1
                If Array.IndexOf(lnArrayLocaisTasks, lnArrayLocais(i)) < 0 Then

                    ' TasksTable is reused for the location query, so the package list read
                    ' earlier is gone after this point. If the query returns no rows, lcDescLocal
                    ' keeps its value from an earlier iteration.
                    TasksTable = GetDataLOCAIS(lnCodEmpresa, lcCodObra, lnArrayLocais(i), -1, -1, False, False)
                    For Each oDRow As DataRow In TasksTable.Rows
                        lcDescLocal = oDRow("DESCRICAO")
                    Next

                    ' Inserts a package named "<location> - <description>" with font color 0 and
                    ' an empty location array, passing lnArrayLocais(i) and
                    ' lnCodigoLinhaDeProducao. The new code goes into CodPacote and is then added
                    ' to the chart.
                    CodPacote = InsertLinhaDeProducao(lnCodEmpresa, lcCodObra, lnCodGrupoLB, lnCODVERSAO,
                  "-1", lnCor, 0, ldData_Inicial, lnPosicao, lnDuracao_Pacote, lntDuracaoPacoteEst,
                  lnPeso_Orcamento, lnFator_Dificuldade, lnQtd_Equipes, New Integer() {}, lnAtraso_Entre_Sequencia, lcDescLocal & " - " & lcDescricao, lnPercentual_Realizado, lnPonto_de_Pedido, lnAtraso_Entre_Equipes, lnValorRealizado, lcObservacao, 1, lnArrayLocais(i), lnCodigoLinhaDeProducao, 0, 0, "EndStart")

                    InsereLinhaDeProducaoGrid(loGantt, lnCodigoLinhaDeProducao, CodPacote)

                End If
            Next


            'insere todos os pacotes vindos do banco
            Dim lcSql As String
            ' Builds one batch: a table variable filled by SELECTs joined with UNION ALL, followed
            ' by an UPDATE that copies its columns into LINHASDEPRODUCAO. The column order here
            ' must match the value order of the SELECT built in the loop.
            lcSql = " declare @TempTable1 table (Empresa Integer, " _
                    & "  Obra varchar(20), " _
                    & "  CodVersao Integer, " _
                    & "  Codigo Integer, " _
                    & "  Cor Integer, " _
                    & "  FontColor Integer, " _
                    & "  Data_Inicial DateTime, " _
                    & "  Posicao Integer, " _
                    & "  Duracao_Pacote Float, " _
                    & "  Data_Final DateTime, " _
                    & "  LinhaDeProducao Varchar(max), " _
                    & "  PREDECESSORES Varchar(max), " _
                    & "  Fator_Dificuldade Integer, " _
                    & "  SEQUENCIA_EQUIPE Integer, " _
                    & "  ORDEM_EXECUCAO Integer, " _
                    & "  ASAP Integer, " _
                    & "  Ponto_De_Pedido Integer " _
                    & " ) " _
                    & " insert into @TempTable1 "
            Dim lcUnion As String = " union all "
            Dim lcTipo1 As String
            ' lnCont2 is the row count plus one, so a value of 1 after the loop means there were
            ' no rows. lnCont3 is the current team slot.
            Dim lnCont2 As Integer = 1
            Dim lnCont3 As Integer = 1


            ' Holds the last package code per team slot, at indexes 1 to lnQtd_Equipes (index 0 is
            ' unused). A 0 means that team has no package yet.
            lnArrayCodPac = New Integer(lnQtd_Equipes) {}


            ' Rows are handled in the order GetDataPacotes returns them, and that order decides
            ' each package's team slot and the package it follows.
            For Each oDRow As DataRow In GetDataPacotes(lnCodEmpresa, lcCodObra, lnCODVERSAO, lnCodGrupoLB, lnCodigoLinhaDeProducao, lnArrayLocais).Rows

                lnCodLocal = oDRow("UNIQUEIDLOCAL")
                If Not IsDBNull(oDRow("DESCRICAO")) Then lcDescLocal = oDRow("DESCRICAO")


                ' Holds the 1-based position of the location in lnArrayLocais, stored as
                ' ORDEM_EXECUCAO, or 0 if the location is absent. lnProximoLocal, stored in the
                ' ASAP column, is 0 only for the first location.
                Dim lnEquipe As Integer = Array.IndexOf(lnArrayLocais, lnCodLocal) + 1
                Dim lnProximoLocal As Integer
                lnProximoLocal = 1
                If lnEquipe = 1 Then
                    lnProximoLocal = 0
                End If


                lnCodPac = oDRow("CODIGO")
                Dim lnTask As TaskItem = GetTaskFromProperty(loGantt, "CODIGO", lnCodPac)
                ' A code of -1 aborts the whole update through the Catch, so nothing is sent to
                ' the database.
                If lnCodPac = -1 Then Throw New Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                '------------encontra cod pacote do relacionam
                If lnCodLBLink > 0 Then
                    Dim lnCodpacoteRel As Integer = GetCodPacoteLinhaDeProducao(Geral.gcEmpresa, Geral.gcCodObraSoldeLix, Geral.gcLBCODVersao, lnCodLBLink, lnCodLocal)
                    If lnCodpacoteRel <> -1 Then
                        lnCodPacAnterior = lnCodpacoteRel
                        lnArrayCodPac(lnCont3) = lnCodpacoteRel

                        lnAtraso_Entre_Equipes = lnBuffer
                    End If
                Else
                    lnBuffer = 0
                End If

                If lnCont2 = 1 Then
                    lcOrigemGrade = ""
                End If

                lcTipo1 = "EndStart"

                ' With EndStart, the package follows its slot's previous package. Without a link
                ' and with 2 teams, lnAtraso_Entre_Equipes 2 gives a delay of 2. With one team and
                ' lnAtraso_Entre_Sequencia 1, the delay is 1 + 2 = 3. With a link and lnBuffer 3,
                ' the delay is 3 + 3 = 6.
                If lnArrayCodPac(lnCont3) > 0 Then
                    lcTipo1 = "EndStart"
                    Dim lnAtraso As Integer = lnAtraso_Entre_Equipes + lnBuffer
                    If lnQtd_Equipes = 1 Then
                        lnAtraso = lnAtraso_Entre_Sequencia + lnAtraso_Entre_Equipes + lnBuffer
                    End If

                    ' The relation is a one-item TaskRelation array with a fresh 36-character key,
                    ' hard mode and the delay counted in full working days. It is stored in
                    ' PREDECESSORES.
                    lcOrigemGrade = "<?xml version=""1.0""?><ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> " _
                    & "<TaskRelation Key=""" & GenerateRandomString(36) & """> " _
                    & "  <IsCriticalPath>true</IsCriticalPath> " _
                    & "  <Task>" & lnArrayCodPac(lnCont3) & "</Task> " _
                    & "  <DelayDays>" & lnAtraso & "</DelayDays> " _
                    & "  <DelayDurationType>FullWorkingDays</DelayDurationType> " _
                    & "  <TaskRelationMode>Hard</TaskRelationMode> " _
                    & "  <TaskRelationType>" & lcTipo1 & "</TaskRelationType> </TaskRelation></ArrayOfTaskRelation> "

                Else
                    lcOrigemGrade = ""
                End If

                ' After the first row, a slot with no package yet gets a StartStart link to the
                ' previous package, delayed by lnAtraso_Entre_Sequencia + lnBuffer. Example with 2
                ' teams and packages A, B, C, D: A has no link, B starts with A, C follows A, and
                ' D follows B.
                If lnCont2 > 1 And lnArrayCodPac(lnCont3) = 0 Then
                    Dim lnAtraso As Integer = lnAtraso_Entre_Sequencia + lnBuffer
                    lcTipo1 = "StartStart"
                    lcOrigemGrade = "<?xml version=""1.0""?><ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> " _
                    & "<TaskRelation Key=""" & GenerateRandomString(36) & """> " _
                    & "  <IsCriticalPath>true</IsCriticalPath> " _
                    & "  <Task>" & lnCodPacAnterior & "</Task> " _
                    & "  <DelayDays>" & lnAtraso & "</DelayDays> " _
                    & "  <DelayDurationType>FullWorkingDays</DelayDurationType> " _
                    & "  <TaskRelationMode>Hard</TaskRelationMode> " _
                    & "  <TaskRelationType>" & lcTipo1 & "</TaskRelationType> </TaskRelation></ArrayOfTaskRelation> "
                End If

                ' With no previous package, as on the first row without a link, the package gets
                ' no predecessor.
                If lnCodPacAnterior = 0 Then
                    lcOrigemGrade = ""
                End If

                ' When lbRefazerLink is False, a package already on the chart keeps its current
                ' dependencies and the computed XML is discarded.
                If Not lbRefazerLink Then
                    'assumindo o relacionamento encontrado caso ja exista
                    If Not IsNothing(lnTask) Then
                        lcOrigemGrade = lnTask.Dependencies.GetXML
                    End If
                End If


                ' Quotes in text values are doubled, and floats use the invariant culture.
                ' Data_Final is written equal to Data_Inicial. Each SELECT ends with " union all
                ' ", which is trimmed after the loop.
                lcSql = lcSql & " select " & lnCodEmpresa & ",   " _
                    & "'" & Replace(lcCodObra, "'", "''") & "', " & lnCODVERSAO & ", " _
                    & oDRow("CODIGO") & ", " & lnCor & ", " & lnFontColor & ", " _
                    & "  '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "',  " & lnPosicao & ",  " _
                    & lnDuracao_Pacote.ToString(CultureInfo.InvariantCulture) & ", " _
                    & "  '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "',    " _
                    & "  '" & Replace(lcDescLocal, "'", "''") & " - " & Replace(lcDescricao, "'", "''") & "',                   " _
                    & "  '" & Replace(lcOrigemGrade, "'", "''") & "',   " _
                    & lnFator_Dificuldade & ",    " _
                    & lnCont3 & ",    " _
                    & lnEquipe & ",    " _
                    & lnProximoLocal & ",    " _
                    & lnPonto_de_Pedido & "      " & lcUnion
                lnCont2 = lnCont2 + 1

                ' Without a link, this package becomes the previous package for the next row and
                ' for its team slot.
                If Not lnCodLBLink > 0 Then
                    lnCodPacAnterior = lnCodPac
                    lnArrayCodPac(lnCont3) = lnCodPac
                End If

                ' With several teams, slots rotate 1, 2, …, lnQtd_Equipes, then back to 1. With
                ' one team, every package uses slot 1.
                If lnQtd_Equipes > 1 Then
                    lnCont3 = lnCont3 + 1
                End If

                If lnCont3 > lnQtd_Equipes Then
                    lnCont3 = 1
                End If
            Next

            ' With no package rows there is nothing to update, so -1 is returned without sending
            ' any SQL.
            If lnCont2 = 1 Then Return -1
            ' Strips the final " union all " so that the INSERT … SELECT is valid.
            lcSql = lcSql.Remove(lcSql.Length - lcUnion.Length)
            ' Rows match on Codigo, Empresa, Obra and CodVersao, so only packages listed in the
            ' table variable change.
            lcSql = lcSql & " update LINHASDEPRODUCAO set " _
            & "            Data_Inicial = t2.Data_Inicial, " _
            & "        Cor = t2.Cor, " _
            & "                          FontColor = t2.FontColor, " _
            & "              Posicao = t2.Posicao, " _
            & "                   Duracao_Pacote = t2.Duracao_Pacote, " _
            & "      PREDECESSORES = t2.PREDECESSORES, " _
            & "         Fator_Dificuldade = t2.Fator_Dificuldade, " _
            & "  SEQUENCIA_EQUIPE = t2.SEQUENCIA_EQUIPE, " _
            & "    ORDEM_EXECUCAO = t2.ORDEM_EXECUCAO, " _
            & "        ASAP = t2.ASAP, " _
            & "                             LinhaDeProducao = t2.LinhaDeProducao, " _
            & "       Ponto_De_Pedido = t2.Ponto_De_Pedido " _
            & "       from LINHASDEPRODUCAO as t " _
            & "         inner join @TempTable1 as t2 on " _
            & "         t2.Codigo = t.Codigo " _
            & "             and " _
            & "                                t2.Empresa = t.Empresa " _
            & "           and " _
            & "                                t2.Obra = t.Obra " _
            & "                 and " _
            & "                                t2.CodVersao = t.CodVersao "

            Dim lnResultado As Integer



            ' The result is not checked; -1 follows as soon as the batch is sent.
            lnResultado = api_soldelix_executequery(lcSql)

            Return -1
        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            ' False becomes 0 as the Integer result, marking failure.
            Return False
        End Try
    End Function

End Module
