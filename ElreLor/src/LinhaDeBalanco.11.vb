' Writes a production-line package into the LINHASDEPRODUCAO table and, when locations are
' supplied, one child package per location chained into a sequence. InsertLinhaDeProducao3 first
' normalises its inputs, registers a standard line through CadastraLinhaDeProducaoPadrao when a
' description is given, and inserts the parent row under a code from NovoCodigoPacote. For the
' location case it reads the locations through GetDataLocaisFromArray and builds one SQL batch.
' That batch fills a table variable with a union of selects, one per location, and copies it into
' LINHASDEPRODUCAO in a single call to api_soldelix_executequery. Each child carries an XML
' predecessor list pointing at the previous child, the parent, or a package found by
' GetCodPacoteLinhaDeProducao, while the module's oFrmProcesso form shows progress.
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI

Imports System.Xml
Imports System.Xml.Serialization

Imports KS

Partial Public Module LinhaDeBalanco

#Region "Inserção Linha de Producao Padrao Batch"
    ''' <summary>
    ''' Returns the code of the parent package, or -1 after any exception, which is reported through
    ''' TratamentoDeErros rather than rethrown. When lnArrayLocais is non-empty the parent becomes a
    ''' group (GRUPO 1) located at lnCodGrupoLB, and lnCodLinhaDeProducaoMae is replaced by 0. With
    ''' an empty array the single row keeps lnCodLocal and the given parent code.
    ''' lnCodLinhaDeProducaoPredecessora and lnBuffer only affect the children. A Nothing array
    ''' fails on its Length, lands in the Catch and returns -1.
    ''' </summary>
    Public Function InsertLinhaDeProducao3(ByVal lnCodEmpresa As Integer, _
                                  ByVal lcCodObra As String, _
                                  ByVal lnCodGrupoLB As Integer, _
                                  ByVal lnCODVERSAO As Integer, _
                                  ByVal lnCor As Integer, _
                                  ByVal lnFontColor As Integer, _
                                  ByVal ldData_Inicial As DateTime, _
                                  ByVal lnPosicao As Integer, _
                                  ByVal lnDuracao_Pacote As Double, _
                                  ByVal lnPeso_Orcamento As Double, _
                                  ByVal lnFator_Dificuldade As Integer, _
                                  ByVal lnQtd_Equipes As Integer, _
                                  ByVal lnArrayLocais() As Integer, _
                                  ByVal lnAtraso_Entre_Sequencia As Integer, _
                                  ByVal lcDescricao As String, _
                                  ByVal lnPercentual_Realizado As Double, _
                                  ByVal lnPonto_de_Pedido As Integer, _
                                  ByVal lnAtraso_Entre_Equipes As Integer, _
                                  ByVal lnValorRealizado As Double, _
                                  ByVal lcObservacao As String, _
                                  ByVal lnNivel As Integer, _
                                  ByVal lnCodLocal As Integer, _
                                  ByVal lnCodLinhaDeProducaoMae As Integer, _
                                  ByVal lnCodLinhaDeProducaoPredecessora As Integer, _
                                  ByVal lnBuffer As Integer) As Integer

        Dim lnCodPacote As Integer
        Dim lcSql As String
        Dim lnResultado As Integer
        Dim lnCodLinhaDeProducaoPadrao As Integer
        ' ASAP flag written to the rows: 1 for the parent and for every child after the first, 0
        ' for the first child.
        Dim lnASAP As Integer = 1

        Dim lnStart As Integer

        Dim lnGrupo As Integer
        ' Location stored on the parent row: the group location when children are created,
        ' otherwise lnCodLocal.
        Dim lnCodLocalPacoteMae As Integer

        ' Values read from each row of dtLocais for the child being built.
        Dim lnSequenciaLocalOT As Integer
        Dim lnUniqueIdLocalOT As Integer
        Dim lcDescricaLocal As String
        Dim lcPredecessores As String
        ' 1-based position of the current child, written to ORDEM_EXECUCAO and used to recognise
        ' the last row and compute progress.
        Dim lnOrdemExecucao As Integer

        Dim lcTipoRelacionamento As String
        ' When lnQtd_Equipes is above 1, counts children in the current team cycle and decides
        ' between StartStart and EndStart links.
        Dim lnEquipes As Integer
        ' Code of the child being built; it is pre-set one below the first free code so the loop's
        ' increment lands on it.
        Dim lnCodLinhaDeProducao As Integer

        ' Package found on the predecessor line for the current location, or -1 when none was
        ' found.
        Dim lnCodPrimeiroLocalAntecessor As Integer

        ' Fixed culture for the numbers written into SQL text, independent of the machine's
        ' regional settings.
        Dim myNFI As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo("en-US", False).NumberFormat

        Try

            If IsDBNull(lnCor) Then lnCor = 1000
            If IsDBNull(lnFontColor) Then lnFontColor = System.Drawing.Color.Black.ToArgb

            ' A zero font colour falls back to opaque black as an ARGB integer, so rows never
            ' store a transparent text colour.
            If lnFontColor = 0 Then lnFontColor = System.Drawing.Color.Black.ToArgb


            If IsDBNull(ldData_Inicial) Then ldData_Inicial = Now
            ' A zero position is stored as 1.
            If IsDBNull(lnPosicao) Or lnPosicao = 0 Then lnPosicao = 1
            If IsDBNull(lnDuracao_Pacote) Then lnDuracao_Pacote = 1
            ' A zero duration becomes 1, so no package is written with no length.
            If lnDuracao_Pacote = 0 Then lnDuracao_Pacote = 1
            If IsDBNull(lnPeso_Orcamento) Then lnPeso_Orcamento = 0
            If IsDBNull(lnFator_Dificuldade) Then lnFator_Dificuldade = 1
            ' A zero team count becomes 1; with one team every child link below stays EndStart.
            If IsDBNull(lnQtd_Equipes) Or lnQtd_Equipes = 0 Then lnQtd_Equipes = 1
            If IsDBNull(lnAtraso_Entre_Sequencia) Then lnAtraso_Entre_Sequencia = 0
            If IsDBNull(lcDescricao) Then lcDescricao = "Descrição Linha de Produção ou Pacote"
            If IsDBNull(lnPercentual_Realizado) Then lnPercentual_Realizado = 0

            '   Cadastra linha de producao padrao
            If lcDescricao <> "" Then

                ' A -1 result aborts the whole insert through the Catch before any row is written.
                lnCodLinhaDeProducaoPadrao = CadastraLinhaDeProducaoPadrao(gcCodUsuario, "", Now, lnCor, lnFontColor, lnDuracao_Pacote, lcDescricao, lnFator_Dificuldade, lnPonto_de_Pedido, lnQtd_Equipes, lnAtraso_Entre_Sequencia, lnAtraso_Entre_Equipes)

                If lnCodLinhaDeProducaoPadrao = -1 Then
                    Throw New System.Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                End If

            End If

            ' Code for the parent package, requested for this company, work and version before the
            ' parent row exists.
            lnCodPacote = NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO)

            lnGrupo = 0

            ' With locations, the parent becomes a top-level group: CODPACOTEMAE 0, GRUPO 1 and
            ' LOCAL set to lnCodGrupoLB.
            If lnArrayLocais.Length > 0 Then
                lnCodLinhaDeProducaoMae = 0
                lnGrupo = 1
                lnCodLocalPacoteMae = lnCodGrupoLB
            Else
                lnCodLocalPacoteMae = lnCodLocal
            End If

            lnASAP = 1

            ' Text values have single quotes doubled, dates use the yyyy-MM-dd HH:mm:ss format and
            ' decimals use the fixed culture, so the literal reads the same on any machine.
            ' Data_Final is given the start date, and CODVERSAO is quoted while the other integers
            ' are not.
            lcSql = " INSERT INTO [dbo].[LINHASDEPRODUCAO]                          ([EMPRESA]                                                          ,[OBRA]                                                             ,[USUARIO]                                                          ,[ANOTACOES]                                                        ,[DATA_INCLUSAO]                                                    ,[CODVERSAO]                                                        ,[Codigo]                                                           ,[Cor]                                                              ,[FontColor]                                                        ,[Data_Inicial]                                                     ,[Posicao]                                                          ,[Duracao_Pacote]                                                   ,[Data_Final]                                                       ,[Peso_Orcamento]                                                   ,[LinhaDeProducao]                                                  ,[Fator_Dificuldade]                                                ,[Ponto_De_Pedido]                                                  ,[Percentual_Realizado]                                             ,[Qtd_Equipes]                                                      ,[ASAP]                                                             ,[VALORREALIZADO]                                                   ,[CODPACOTEMAE]                                                     ,[GRUPO]                                                             ,[NIVEL]                                                             ,[LOCAL]                                                             ,[Atraso_Entre_Sequencia]                                            ,[Atraso_Entre_Equipes])                                       VALUES                                                                      (" & lnCodEmpresa & "                                                 ,'" & Replace(lcCodObra, "'", "''") & "'                                                     ," & gcCodUsuario & "                                                 ,'" & Replace(lcObservacao, "'", "''") & "'                                                ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'                         ,'" & lnCODVERSAO & "'                                                  ," & lnCodPacote & "                                                      ," & lnCor & "                                                         ," & lnFontColor & "                                                  ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'               ," & lnPosicao & "                                                     ," & lnDuracao_Pacote.ToString(myNFI) & "                                             ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'               ," & lnPeso_Orcamento.ToString(myNFI) & "                                             ,'" & Replace(lcDescricao, "'", "''") & "'                                                  ," & lnFator_Dificuldade & "                                           ," & lnPonto_de_Pedido & "                                             ," & lnPercentual_Realizado.ToString(myNFI) & "                                        ," & lnQtd_Equipes & "                                                 ," & lnASAP & "                                                 ," & lnValorRealizado.ToString(myNFI) & "                                              ," & lnCodLinhaDeProducaoMae & "                                       ," & lnGrupo & "                                                       ," & lnNivel & "                                                       ," & lnCodLocalPacoteMae & "                                                  ," & lnAtraso_Entre_Sequencia & "                                      ," & lnAtraso_Entre_Equipes & "                            )"


            ' The parent insert runs on its own, before the children are built, so the parent row
            ' is already in place when NovoCodigoPacote is called again below.
            lnResultado = api_soldelix_executequery(lcSql)

            '   Apenas uma locação uma barra
            If lnArrayLocais.Length = 0 Then
                ' The single-location case returns here, before the progress form is created, so
                ' it does not reach the Close call at the end.
                Return lnCodPacote
            Else

                lnOrdemExecucao = 1
                lnEquipes = 1

                ' The first child links to the parent package.
                lnStart = lnCodPacote
                lnCodPrimeiroLocalAntecessor = -1

                '  Verifica se o objeto predecessor está entre os objetos a serem inclusos no plano,
                '  caso esteja, utiliza este valor como ponto de partida para inserir as relações

                If lnArrayLocais.Length > 0 Then

                    ' Gives one row per requested location with the ID, UNIQUEIDLOCAL and
                    ' DESCRICAO columns read in the loop. Its row count marks where the union ends
                    ' and scales the progress fraction.
                    Dim dtLocais As DataTable = GetDataLocaisFromArray(lnCodEmpresa, lcCodObra, lnArrayLocais)

                    ' Column order here must match the select list built in the loop and the final
                    ' INSERT ... SELECT, since rows are inserted by position. Values pass through
                    ' these column types on the way in, so the dates keep their time of day and
                    ' the weight and percentage their fractions, as in the parent row.
                    lcSql = " declare @TempTable1 table  (EMPRESA Integer, OBRA varchar(20),  LOCAL Integer,  USUARIO Integer, ANOTACOES Varchar(max), DATA_INCLUSAO DateTime, CODVERSAO Integer, CODIGO Integer, COR Integer, FontColor Integer, Data_Inicial DateTime, Posicao Integer, Duracao_Pacote Float, Data_Final DateTime, Peso_Orcamento Float, LinhaDeProducao Varchar(max), Fator_Dificuldade Integer, Ponto_De_Pedido Integer, Percentual_Realizado Float, Qtd_Equipes Integer, ASAP bit, VALORREALIZADO money, GRUPO Integer, NIVEL Integer, CODPACOTEMAE Integer, ORDEM_EXECUCAO Integer, PREDECESSORES Varchar(max), Atraso_Entre_Sequencia Integer, Atraso_Entre_Equipes Integer) insert into @TempTable1 "


                    ' Children take consecutive codes starting from what NovoCodigoPacote returns
                    ' now that the parent row exists. For example, if it returns 101 for three
                    ' locations, the children get 101, 102 and 103.
                    lnCodLinhaDeProducao = NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO) - 1

                    ' The progress form is kept in the module-level oFrmProcesso so that both the
                    ' success path and the Catch can close it.
                    oFrmProcesso = New frmProcesso
                    oFrmProcesso.Show()
                    Dim lnFatorIndicador As Single = 0

                    ' Starts the bar at zero before any location is processed.
                    AtualizaBarra(lnFatorIndicador)

                    Dim lcUnion As String

                    ' Builds one select per location; nothing is written to the database inside
                    ' this loop.
                    For Each ldRow As System.Data.DataRow In dtLocais.Rows

                        lnSequenciaLocalOT = ldRow("ID")
                        lnUniqueIdLocalOT = ldRow("UNIQUEIDLOCAL")
                        lcDescricaLocal = ldRow("DESCRICAO")

                        lnCodLinhaDeProducao = lnCodLinhaDeProducao + 1

                        ' Reached when the running code equals -1, as on the first row when
                        ' NovoCodigoPacote returned -1. The Catch then closes the progress form
                        ' and returns -1.
                        If lnCodLinhaDeProducao = -1 Then
                            Throw New System.Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                        End If

                        ' Only the first child, with execution order 1, gets ASAP 0.
                        If lnOrdemExecucao = 1 Then
                            lnASAP = 0
                        Else
                            lnASAP = 1
                        End If

                        ' Verifica o local predecessor dentro do array de locais
                        If lnCodLinhaDeProducaoPredecessora > 0 Then

                            ' The predecessor line's package is looked up at the same location by
                            ' its unique id, using gcEmpresa, gcCodObraSoldeLix and gcLBCODVersao
                            ' rather than the parameters. When it is found, this row links to it
                            ' instead of to the previous child. lnBuffer then replaces the delay
                            ' for this and every later row, including the stored
                            ' Atraso_Entre_Equipes.
                            lnCodPrimeiroLocalAntecessor = GetCodPacoteLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, lnCodLinhaDeProducaoPredecessora, lnUniqueIdLocalOT)

                            ' When the lookup returns -1, lnStart keeps pointing at the previous
                            ' child, or at the parent for the first row, and the delay is left as
                            ' it was.
                            If lnCodPrimeiroLocalAntecessor <> -1 Then
                                lnStart = lnCodPrimeiroLocalAntecessor
                                lnAtraso_Entre_Equipes = lnBuffer
                            End If

                        End If

                        ' With one team every link is EndStart. With several, the link is
                        ' StartStart while lnEquipes is at most lnQtd_Equipes. Once lnEquipes
                        ' exceeds it, the link is EndStart and the counter restarts at 1 before
                        ' the increment below. For lnQtd_Equipes = 2 this gives StartStart,
                        ' StartStart, EndStart, StartStart, EndStart, and so on.
                        lcTipoRelacionamento = "EndStart"

                        If lnQtd_Equipes > 1 Then

                            If lnEquipes <= lnQtd_Equipes Then
                                lcTipoRelacionamento = "StartStart"
                            Else
                                lcTipoRelacionamento = "EndStart"
                                lnEquipes = 1
                            End If

                        End If

                        ' One-element XML list of task relations with a random 36-character key.
                        ' It points at lnStart, uses lnAtraso_Entre_Equipes as delay days and the
                        ' relation type chosen above, and is stored as text in PREDECESSORES.
                        lcPredecessores = "<?xml version=""1.0""?><ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> <TaskRelation Key=""" & GenerateRandomString(36) & """> <IsCriticalPath>true</IsCriticalPath> <Task>" & lnStart & "</Task> <DelayDays>" & lnAtraso_Entre_Equipes & "</DelayDays> <DelayDurationType>FullWorkingDays</DelayDurationType> <TaskRelationMode>Hard</TaskRelationMode> <TaskRelationType>" & lcTipoRelacionamento & "</TaskRelationType> </TaskRelation></ArrayOfTaskRelation> "

                        ' Selects are joined with union all so that the whole set feeds the single
                        ' insert into @TempTable1.
                        lcUnion = " union all "

                        ' The row whose position equals the row count gets no suffix, so the last
                        ' select ends cleanly before the final INSERT is appended.
                        If lnOrdemExecucao = dtLocais.Rows.Count Then
                            lcUnion = ""
                        End If

                        ' Values follow the column order of @TempTable1. The child's description
                        ' is the location description, a dash and the line description, and LOCAL
                        ' is the location's unique id. The row sits at level lnNivel + 1 with
                        ' GRUPO 0 and CODPACOTEMAE set to the parent code. Its duration uses the
                        ' "F" format, two decimals in en-US, so 1.5 becomes 1.50.
                        lcSql = lcSql & " select             " & lnCodEmpresa & "                                                   ,'" & Replace(lcCodObra, "'", "''") & "'                                                   ," & lnUniqueIdLocalOT & "                                                    ," & gcCodUsuario & "                                                ,'" & Replace(lcObservacao, "'", "''") & "'                                               ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'                        ,'" & lnCODVERSAO & "'                                                 ," & lnCodLinhaDeProducao & "                                                     ," & lnCor & "                                                        ," & lnFontColor & "                                                 ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'              ," & lnPosicao & "                                                    ," & lnDuracao_Pacote.ToString("F", myNFI) & "                                            ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'              ," & lnPeso_Orcamento.ToString(myNFI) & "                                            ,'" & Replace(lcDescricaLocal, "'", "''") & " - " & Replace(lcDescricao, "'", "''") & "'                                     ," & lnFator_Dificuldade & "                                          ," & lnPonto_de_Pedido & "                                            ," & lnPercentual_Realizado.ToString(myNFI) & "                                       ," & lnQtd_Equipes & "                                                ," & lnASAP & "                                                            ," & lnValorRealizado.ToString(myNFI) & "                                             ," & 0 & "                                                            ," & (lnNivel + 1) & "                                                  ," & lnCodPacote & "                                                     ," & lnOrdemExecucao & "                                                    ,'" & lcPredecessores & "'                                              ," & lnAtraso_Entre_Sequencia & "                                     ," & lnAtraso_Entre_Equipes & "                           " & lcUnion

                        ' The next child chains to this one, unless a predecessor package is found
                        ' for its location.
                        lnStart = lnCodLinhaDeProducao

                        lnOrdemExecucao = lnOrdemExecucao + 1
                        ' The team counter only advances when there are several teams.
                        If lnQtd_Equipes > 1 Then lnEquipes = lnEquipes + 1


                        ' After row k of n the fraction is k/n, for example 0.25, 0.5, 0.75 and 1
                        ' for four locations. The check keeps the value passed to AtualizaBarra
                        ' within 1.
                        lnFatorIndicador = (((lnOrdemExecucao - 1) / dtLocais.Rows.Count))
                        If lnFatorIndicador <= 1 Then AtualizaBarra(lnFatorIndicador)
                    Next

                    ' The table variable exists only within one batch, so the declare, the union
                    ' of selects and this copy must all run in the same call to
                    ' api_soldelix_executequery.
                    lcSql = lcSql & " INSERT INTO LINHASDEPRODUCAO                ([EMPRESA]                                                            ,[OBRA]                                                               ,[LOCAL]                                                               ,[USUARIO]                                                            ,[ANOTACOES]                                                          ,[DATA_INCLUSAO]                                                      ,[CODVERSAO]                                                          ,[Codigo]                                                             ,[Cor]                                                                ,[FontColor]                                                          ,[Data_Inicial]                                                       ,[Posicao]                                                            ,[Duracao_Pacote]                                                     ,[Data_Final]                                                         ,[Peso_Orcamento]                                                     ,[LinhaDeProducao]                                                    ,[Fator_Dificuldade]                                                  ,[Ponto_De_Pedido]                                                    ,[Percentual_Realizado]                                               ,[Qtd_Equipes]                                                        ,[ASAP]                                                               ,[VALORREALIZADO]                                                     ,[GRUPO]                                                              ,[NIVEL]                                                              ,[CODPACOTEMAE]                                                       ,[ORDEM_EXECUCAO]                                                      ,[PREDECESSORES]                                                       ,[Atraso_Entre_Sequencia]                                             ,[Atraso_Entre_Equipes])                                    SELECT                                                                           [EMPRESA]                                                            ,[OBRA]                                                               ,[LOCAL]                                                               ,[USUARIO]                                                            ,[ANOTACOES]                                                          ,[DATA_INCLUSAO]                                                      ,[CODVERSAO]                                                          ,[Codigo]                                                             ,[Cor]                                                                ,[FontColor]                                                          ,[Data_Inicial]                                                       ,[Posicao]                                                            ,[Duracao_Pacote]                                                     ,[Data_Final]                                                         ,[Peso_Orcamento]                                                     ,[LinhaDeProducao]                                                    ,[Fator_Dificuldade]                                                  ,[Ponto_De_Pedido]                                                    ,[Percentual_Realizado]                                               ,[Qtd_Equipes]                                                        ,[ASAP]                                                               ,[VALORREALIZADO]                                                     ,[GRUPO]                                                              ,[NIVEL]                                                              ,[CODPACOTEMAE]                                                       ,[ORDEM_EXECUCAO]                                                       ,[PREDECESSORES]                                                       ,[Atraso_Entre_Sequencia]                                             ,[Atraso_Entre_Equipes]                                    FROM  @TempTable1                                                    "

                    ' All children are written by this one batch after the loop, in a separate
                    ' call from the parent insert.
                    lnResultado = api_soldelix_executequery(lcSql)

                End If

            End If

            ' Closes the progress form opened for the location case before returning the parent
            ' code.
            oFrmProcesso.Close()
            Return lnCodPacote


        Catch ex As Exception
            ' Closes the progress form, then reports the message through TratamentoDeErros instead
            ' of rethrowing.
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            ' -1 is the failure signal, distinct from any package code this function returns.
            Return -1
        End Try


    End Function

#End Region

End Module
