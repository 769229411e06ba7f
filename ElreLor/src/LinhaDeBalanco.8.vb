Imports System.Data.SqlClient
Imports System.Globalization


Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Writes one Gantt task back to the database as a single LINHASDEPRODUCAOUpd call. It uses the
    ''' module-level company, work and version values, not anything passed in. Colors, dates,
    ''' duration, progress and the task's custom properties come from the grid item, and fields not
    ''' edited in the grid are sent as NULL or 0.
    ''' </summary>
    Public Sub SaveTask(ByVal loGantt As KS.Gantt.Gantt, ByVal Task As KS.Gantt.TaskItem)
        Try
            Dim relation As String
            If Task.Dependencies.Count > 0 Then
                relation = Task.Dependencies.GetXML()
            Else
                relation = ""
            End If

            loGantt.UseWaitCursor = True
            ' VB's RGB packs the channels as R + G*256 + B*65536, so pure red (255,0,0) gives 255
            ' and pure blue (0,0,255) gives 16711680. Only the three color channels are read, so
            ' any alpha in the grid color is dropped.
            Dim BackColor As Double = RGB(Task.FormatStyle.BackgroundStyle.Color.R, Task.FormatStyle.BackgroundStyle.Color.G, Task.FormatStyle.BackgroundStyle.Color.B)
            Dim ForeColor As Double = RGB(Task.FormatStyle.ForegroundStyle.Color.R, Task.FormatStyle.ForegroundStyle.Color.G, Task.FormatStyle.ForegroundStyle.Color.B)

            ' Black packs to 0 under RGB, so it is swapped for the same black value the insert
            ' code writes as its default font color.
            If ForeColor = 0 Then
                ForeColor = -16777216
            End If
            Dim lcComando As String
            ' The values are declared as T-SQL variables and passed to the procedure by position,
            ' so the EXECUTE list must follow the procedure's parameter order. Text has its single
            ' quotes doubled. The start date uses a fixed yyyy-MM-dd HH:mm:ss pattern, and the
            ' duration uses the invariant culture, so a comma-decimal machine still writes 2.5.
            ' PercentDone is formatted with the current culture and then any comma becomes a dot.
            ' ASAP is written as 1 or 0. Custom properties such as CODIGO and POSICAO are pasted
            ' in as they stand, so each must hold a number.
            lcComando = "

                DECLARE @RC int
                DECLARE @EMPRESA int = " & _lnCodEmpresa & "
                DECLARE @OBRA varchar(20) = '" & Replace(_lcCodObraSoldeLix, "'", "''") & "'
                DECLARE @USUARIO int  = NULL
                DECLARE @ANOTACOES varchar(max) = '" & Replace(Task.Description, "'", "''") & "'
                DECLARE @DATA_INCLUSAO datetime = NULL
                DECLARE @CODVERSAO int  = " & _lnCodVersao & "
                DECLARE @Codigo int  = " & Task.Properties.Item("CODIGO") & "
                DECLARE @Cor int  = " & BackColor & "
                DECLARE @FontColor int  = " & ForeColor & "
                DECLARE @Data_Inicial datetime = '" & Task.StartDate.ToString("yyyy-MM-dd HH:mm:ss") & "'
                DECLARE @Posicao int  = " & Task.Properties.Item("POSICAO") & "
                DECLARE @Duracao_Pacote float  = " & Task.DurationDays.ToString(CultureInfo.InvariantCulture) & "
                DECLARE @DuracaoPadrao float  = " & "NULL" & "
                DECLARE @Data_Final datetime = " & "NULL" & "
                DECLARE @Peso_Orcamento numeric(9,4)  = " & "NULL" & "
                DECLARE @LinhaDeProducao varchar(max) = " & "NULL" & "
                DECLARE @Fator_Dificuldade int  = " & Task.Properties.Item("FATOR_DIFICULDADE") & "
                DECLARE @Ponto_de_Pedido int  = " & "NULL" & "
                DECLARE @Percentual_Realizado numeric(9,4) = " & Replace(Task.PercentDone.ToString(), ",", ".") & "
                DECLARE @Qtd_Equipes int  = " & Task.Properties.Item("QTD_EQUIPES") & "
                DECLARE @Atraso_Entre_Sequencia int  = " & Task.Properties.Item("ATRASO_ENTRE_SEQUENCIA") & "
                DECLARE @Atraso_Entre_Equipes int  = " & Task.Properties.Item("ATRASO_ENTRE_EQUIPES") & "
                DECLARE @Custo float = " & 0 & "
                DECLARE @CODPACOTEMAE int  = " & Task.Properties.Item("CODPACOTEMAE") & "
                DECLARE @LOCAL int  = " & "NULL" & "
                DECLARE @ASAP bit  = " & Convert.ToInt32(Task.ASAP) & "
                DECLARE @PREDECESSORES varchar(max) = '" & Replace(Task.Dependencies.GetXML(), "'", "''") & "'
                DECLARE @VALORREALIZADO money  = " & "NULL" & "
                DECLARE @GRUPO bit  = " & "NULL" & "
                DECLARE @NIVEL int  = " & "NULL" & "
                DECLARE @DATA_PEDIDO date = " & "NULL" & "
                DECLARE @DATA_CONTRATO date = " & "NULL" & "
                DECLARE @DATA_CHEGADA_MATERIAL date = " & "NULL" & "
                DECLARE @SEQUENCIA_EQUIPE int  = " & Task.Properties.Item("SEQUENCIA_EQUIPE") & "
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

            ' The returned count is not inspected, so only an exception reaches the error handler.
            Dim relation2 As Integer = api.api_soldelix_executequery(lcComando)

            loGantt.UseWaitCursor = False
        Catch ex As Exception
            ' The wait cursor is cleared on both paths, so a failed save does not leave the grid
            ' showing busy.
            loGantt.UseWaitCursor = False
            Geral.TratamentoDeErros(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one scheduling task's start, end, ASAP flag and predecessor XML into
    ''' ACONFIGURACAOTURMAS. The row is matched on the task's OBRA, TURMA, SERVICO and PROGRAMACAO
    ''' properties, and only those four columns change.
    ''' </summary>
    Public Sub SaveTaskProgramacao(ByVal loGantt As KS.Gantt.Gantt, ByVal Task As KS.Gantt.TaskItem)


        ' A Nothing task returns at once, before the wait cursor is set.
        If IsNothing(Task) Then
            Exit Sub
        End If


        ' Every field used below is read back through this task's index in the grid's task list.
        Dim i As Integer = loGantt.Tasks.IndexOf(Task)
        Dim lcComando As String

        Try
            Dim relation As String
            If loGantt.Tasks(i).Dependencies.Count > 0 Then
                relation = loGantt.Tasks(i).Dependencies.GetXML()
            Else
                relation = ""
            End If

            loGantt.UseWaitCursor = True
            Dim BackColor As Double = RGB(loGantt.Tasks(i).FormatStyle.BackgroundStyle.Color.R, loGantt.Tasks(i).FormatStyle.BackgroundStyle.Color.G, loGantt.Tasks(i).FormatStyle.BackgroundStyle.Color.B)
            Dim ForeColor As Double = RGB(loGantt.Tasks(i).FormatStyle.ForegroundStyle.Color.R, loGantt.Tasks(i).FormatStyle.ForegroundStyle.Color.G, loGantt.Tasks(i).FormatStyle.ForegroundStyle.Color.B)

            If ForeColor = 0 Then
                ForeColor = -16777216
            End If
            ' Convert.ToString turns a missing or DBNull property into an empty string, so the
            ' WHERE clause still forms. ASAP is concatenated as a Boolean, which gives the text
            ' True or False in quotes. Unlike SalvaProgramacao, the end date is stored exactly as
            ' the grid's EndDate.
            lcComando = "UPDATE ACONFIGURACAOTURMAS SET DATAINICIO =  '" & loGantt.Tasks(i).StartDate.ToString("yyyy-MM-dd HH:mm:ss") & "' ,DATAFIM =  '" & loGantt.Tasks(i).EndDate.ToString("yyyy-MM-dd HH:mm:ss") & "' ,ASAP =  '" & loGantt.Tasks(i).ASAP & "' ,PREDECESSORES =  '" & Replace(loGantt.Tasks(i).Dependencies.GetXML(), "'", "''") & "'  WHERE                                 OBRA = '" & Replace(Convert.ToString(loGantt.Tasks(i).Properties.Item("OBRA")), "'", "''") & "' " _
                      & " AND                           " _
                      & "  TURMA  = '" & Replace(Convert.ToString(loGantt.Tasks(i).Properties.Item("TURMA")), "'", "''") & "'  " _
                      & " AND                           " _
                      & "  SERVICO  = '" & Replace(Convert.ToString(loGantt.Tasks(i).Properties.Item("SERVICO")), "'", "''") & "'  " _
                      & " AND                           " _
                      & "  NOME  = '" & Replace(Convert.ToString(loGantt.Tasks(i).Properties.Item("PROGRAMACAO")), "'", "''") & "'  "

            Dim iRet As Integer = api.api_soldelix_executequery(lcComando)

            loGantt.UseWaitCursor = False
        Catch ex As Exception
            loGantt.UseWaitCursor = False
            Geral.TratamentoDeErros(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves every task of a schedule in one batch. Each task adds an EXEC PROGRAMACAOUpd keyed by
    ''' the work, schedule name, team, service and location, and the whole text goes to the database
    ''' in one call after the loop. A progress form stays open meanwhile and is closed on both
    ''' success and failure.
    ''' </summary>
    Public Sub SalvaProgramacao(ByVal loGantt As KS.Gantt.Gantt, ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As String, ByVal lcProgramacao As String, ByVal _lnUNIQUEIDTABPRCSERV As String)
        Dim lcComando As String = ""
        Dim x As Integer
        Dim datainicial As Date
        Dim datafinal As Date
        Dim servico As String
        Dim turma As String
        Dim local As String
        Dim quantidade As Double
        Dim relation As String
        Dim lacos As Integer

        Try

            Dim qt As Integer = 0
            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()
            Dim percentual As Single = 0
            AtualizaBarra(percentual)


            loGantt.UseWaitCursor = True


            For i As Integer = 0 To loGantt.Tasks.Count - 1

                x = loGantt.Tasks.Item(i).Properties.Item("CODOS")
                turma = loGantt.Tasks.Item(i).Properties.Item("TURMA")
                servico = loGantt.Tasks.Item(i).Properties.Item("SERVICO")
                local = loGantt.Tasks.Item(i).Properties.Item("LOCAL")
                quantidade = loGantt.Tasks.Item(i).Properties.Item("QUANTIDADE")


                If loGantt.Tasks(i).Dependencies.Count > 0 Then
                    relation = loGantt.Tasks(i).Dependencies.GetXML()
                Else
                    relation = ""
                End If


                lacos = CInt(loGantt.Tasks(i).DurationDays)


                datainicial = loGantt.Tasks(i).StartDate
                ' The stored end is one day before the grid's EndDate, so a task whose grid end
                ' falls on the 11th is saved as ending on the 10th.
                datafinal = loGantt.Tasks(i).EndDate.AddDays(-1)


                ' Quantity is formatted with the current culture and then any comma becomes a dot,
                ' so 1,5 is sent as 1.5. The predecessor XML and every text argument have their
                ' single quotes doubled.
                lcComando = lcComando & " " & "EXEC PROGRAMACAOUpd '" & Replace(lcCodObra, "'", "''") & "',   '" & Replace(lcProgramacao, "'", "''") & "',   '" & Replace(turma, "'", "''") & "',   '" & Replace(servico, "'", "''") & "',   '" & Replace(local, "'", "''") & "',   '" & datainicial.ToString("yyyy-MM-dd HH:mm:ss") & "',    '" & datafinal.ToString("yyyy-MM-dd HH:mm:ss") & "',     " & quantidade.ToString.Replace(",", ".") & " ,   '" & Replace(relation, "'", "''") & "',   '" & Replace(_lnUNIQUEIDTABPRCSERV, "'", "''") & "' "

                qt = qt + 1


                ' Progress is the fraction of tasks processed. With 4 tasks, the bar receives
                ' 0.25, 0.5, 0.75 and 1.
                percentual = (qt / loGantt.Tasks.Count)
                AtualizaBarra(percentual)

            Next
            ' Nothing is written until every task has been added, so a failure while reading a
            ' task's properties sends no updates.
            Dim relation2 As Integer = api.api_soldelix_executequery(lcComando)

            loGantt.UseWaitCursor = False
            oFrmProcesso.Close()
        Catch ex As Exception
            oFrmProcesso.Close()
            loGantt.UseWaitCursor = False
            Geral.TratamentoDeErros(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Writes the start date, end date, row position and duration of every production-line package
    ''' in the grid. One LINHASDEPRODUCAOUpd per task is batched into a single call. Colors,
    ''' descriptions, links and the other fields are sent as NULL.
    ''' </summary>
    Public Sub UpdateDatasLB(ByVal loGantt As KS.Gantt.Gantt, ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodVersao As Integer)
        ' lcComando starts as Nothing, which VB's & treats as an empty string on the first
        ' concatenation.
        Dim lcComando As String
        Dim codigo As Integer
        Dim datainicial As Date
        Dim datafinal As Date
        Dim relation As String
        Dim lacos As Integer
        Dim posicao As Integer
        Dim duracao As Double
        Try

            Dim qt As Integer = 0
            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()
            Dim percentual As Single = 0
            AtualizaBarra(percentual)


            loGantt.UseWaitCursor = True


            For i As Integer = 0 To loGantt.Tasks.Count - 1

                codigo = loGantt.Tasks.Item(i).Properties.Item("CODIGO")
                duracao = loGantt.Tasks.Item(i).DurationDays

                Dim nfi As System.Globalization.NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat

                ' The stored position comes from the task's grid row and the grid's
                ' rows-per-section setting. Any result below 1 is saved as 1.
                posicao = GetPosicaoPacote(loGantt.QtdLinhasPorSecao, loGantt.Tasks.Item(i).RowIndex)

                If Not posicao > 0 Then
                    posicao = 1
                End If


                datainicial = loGantt.Tasks(i).StartDate
                datafinal = loGantt.Tasks(i).EndDate

                ' Duration uses en-US "F", e.g. 3 days becomes 3.00. The end date is the grid's
                ' EndDate as is, without the one-day shift that SalvaProgramacao applies.
                ' Parameters are positional, so the count of NULLs must match the procedure's
                ' parameter list.
                lcComando = lcComando & " " & "EXEC LINHASDEPRODUCAOUpd " & lnCodEmpresa & ",   '" & Replace(lcCodObra, "'", "''") & "',   '" & Replace(Convert.ToString(Geral.gcCodUsuario), "'", "''") & "',  NULL,  NULL, " & lnCodVersao & ", " & codigo & ",  NULL,  NULL,   '" & datainicial.ToString("yyyy-MM-dd HH:mm:ss") & "',  " & posicao & ",  " & duracao.ToString("F", nfi) & ",  NULL,   '" & datafinal.ToString("yyyy-MM-dd HH:mm:ss") & "',   NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL,  NULL  "

                qt = qt + 1

                percentual = (qt / loGantt.Tasks.Count)
                AtualizaBarra(percentual)

            Next
            ' As in SalvaProgramacao, a failure before this call leaves the packages unchanged,
            ' because no update has been sent yet.
            Dim relation2 As Integer = api.api_soldelix_executequery(lcComando)

            loGantt.UseWaitCursor = False
            oFrmProcesso.Close()
        Catch ex As Exception
            oFrmProcesso.Close()
            loGantt.UseWaitCursor = False
            Geral.TratamentoDeErros(ex.Message)
        End Try


    End Sub

End Module
