' Saves a production line or package through the LINHASDEPRODUCAOIns stored procedure and, when a
' set of locations is given, saves one child package per location under it. Defaults are filled in
' first. The description is registered through CadastraLinhaDeProducaoPadrao, a code is taken from
' NovoCodigoPacote when the caller passes "-1", and the main row is built as a DECLARE/EXECUTE
' script. With no locations that script runs at once; otherwise each child EXEC is appended to it,
' with task-relation XML chaining it to a predecessor, and the whole text runs as one batch while
' frmProcesso shows progress. The result is the main row's code, or -1 after TratamentoDeErros
' reports a failure.
Imports FastReport
Imports System.Data.SqlClient
Imports Telerik.WinControls
Imports System.Globalization
Imports Telerik.WinControls.UI

Public Module LinhaDeBalanco

    ''' <summary>
    ''' Returns the code of the main row. lnCodigo is a string so that "-1" can ask for a new code;
    ''' any other value must convert with CInt. lcTaskRelationType is only compared with "EndStart"
    ''' and "StartEnd"; any other value leaves every child ASAP and linked end-to-start unless teams
    ''' change it. lnArrayLocais decides the shape: Nothing gives a lone group row, an empty array
    ''' gives a lone non-group row under lnCodLinhaDeProducaoMae, and a non-empty array gives a
    ''' group row plus children.
    ''' </summary>
    Public Function InsertLinhaDeProducao(ByVal lnCodEmpresa As Integer,
                                          ByVal lcCodObra As String,
                                          ByVal lnCodGrupoLB As Integer,
                                          ByVal lnCODVERSAO As Integer,
                                          ByVal lnCodigo As String,
                                          ByVal lnCor As Integer,
                                          ByVal lnFontColor As Integer,
                                          ByVal ldData_Inicial As Date,
                                          ByVal lnPosicao As Integer,
                                          ByVal lnDuracao_Pacote As Double,
                                          ByVal lnDuracaoPacoteEst As Double,
                                          ByVal lnPeso_Orcamento As Double,
                                          ByVal lnFator_Dificuldade As Integer,
                                          ByVal lnQtd_Equipes As Integer,
                                          ByVal lnArrayLocais() As Integer,
                                          ByVal lnAtraso_Entre_Sequencia As Integer,
                                          ByVal lcDescricao As String,
                                          ByVal lnPercentual_Realizado As Double,
                                          ByVal lnPonto_de_Pedido As Integer,
                                          ByVal lnAtraso_Entre_Equipes As Integer,
                                          ByVal lnValorRealizado As Double,
                                          ByVal lcObservacao As String,
                                          ByVal lnNivel As Integer,
                                          ByVal lnCodLocal As Integer,
                                          ByVal lnCodLinhaDeProducaoMae As Integer,
                                          ByVal lnCodLinhaDeProducaoPredecessora As Integer,
                                          ByVal lnBuffer As Integer,
                                          ByVal lcTaskRelationType As String) As Integer


        ' Receives the result of CadastraLinhaDeProducaoPadrao; only its -1 failure value is used.
        Dim lnLookAheadStart As Integer
        Dim lnRetorno As Integer
        Dim lnCodigoPacote As Integer
        ' Fraction of locations written so far, from 0 to 1, passed to AtualizaBarra.
        Dim lnContador As Single
        Dim lnLocalPrincipal As Integer
        Dim lcDescricaoLocalPrincipal As String
        Dim lnContadorPrincipal As Integer
        ' Sent as the ASAP bit; it stays 1 unless a child opens its chain under EndStart or
        ' StartEnd.
        Dim lnASAP As Integer = 1
        Dim lnFlagPai As Integer

        Dim lcTaskRelationATUAL As String
        Dim lnQtdEquipes As Integer

        ' Despite the prefix this holds a package code; -1 means no matching package was found.
        Dim lcPredecessora As Integer
        Dim lcTaskRelationPRED As String

        ' Code written into the Task element of the next child's relation; 0 means that child gets
        ' no predecessor.
        Dim lnMaiorOrdem As Integer

        ' The en-US number format makes durations use "." as the decimal separator in the SQL,
        ' whatever the machine culture is. With "F", 2.5 is written as "2.50".
        Dim loFormatoNumero As Globalization.NumberFormatInfo = New Globalization.CultureInfo("en-US", False).NumberFormat

        Dim lcSql As String

        Try

            If IsDBNull(lnCor) Then
                lnCor = 1000
            End If
            If IsDBNull(lnFontColor) Then
                lnFontColor = -16777216 ' Black 0xFF000000
            End If
            ' A zero colour is treated like a missing one and replaced by opaque black.
            If lnFontColor = 0 Then
                lnFontColor = -16777216 ' Black 0xFF000000
            End If

            If IsDBNull(ldData_Inicial) Then
                ldData_Inicial = Now()
            End If
            ' A zero position is raised to 1, so passing 0 gives the same result as a default.
            If IsDBNull(lnPosicao) Or lnPosicao = 0 Then
                lnPosicao = 1
            End If
            If IsDBNull(lnDuracao_Pacote) Then
                lnDuracao_Pacote = 1
            End If
            If IsDBNull(lnDuracaoPacoteEst) Then
                lnDuracaoPacoteEst = 0
            End If
            ' A zero duration becomes 1, while the estimated duration may stay 0.
            If lnDuracao_Pacote = 0 Then
                lnDuracao_Pacote = 1
            End If
            If IsDBNull(lnPeso_Orcamento) Then
                lnPeso_Orcamento = 0
            End If
            If IsDBNull(lnFator_Dificuldade) Then
                lnFator_Dificuldade = 1
            End If
            ' At least one team is kept, because the team cycle in the location loop compares
            ' against this count.
            If IsDBNull(lnQtd_Equipes) Or lnQtd_Equipes = 0 Then
                lnQtd_Equipes = 1
            End If
            If IsDBNull(lnAtraso_Entre_Sequencia) Then
                lnAtraso_Entre_Sequencia = 0
            End If
            If IsDBNull(lcDescricao) Then
                lcDescricao = "Descrição Linha de Produção ou Pacote"
            End If
            If IsDBNull(lnPercentual_Realizado) Then
                lnPercentual_Realizado = 0
            End If


            'AQUI NÓS Sempre cadastramos a Linha de Produção ou pacote como Descrição padrão.
            '###################################################################################
            If lcDescricao <> "" Then

                ' Registers the description as a reusable default entry, with this row's colours,
                ' duration and team settings, before the row itself is written; an empty
                ' description skips this step. A return of -1 jumps to the Catch block, so nothing
                ' is inserted.
                lnLookAheadStart = CadastraLinhaDeProducaoPadrao(Geral.gcCodUsuario,
                                                                 "",
                                                                 Now(),
                                                                 lnCor,
                                                                 lnFontColor,
                                                                 lnDuracao_Pacote,
                                                                 lcDescricao,
                                                                 lnFator_Dificuldade,
                                                                 lnPonto_de_Pedido,
                                                                 lnQtd_Equipes,
                                                                 lnAtraso_Entre_Sequencia,
                                                                 lnAtraso_Entre_Equipes)

                If lnLookAheadStart = -1 Then
                    Throw New Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                End If

            End If

            'Caso eu esteja trabalhando com um pacote eu preciso encontrar o próximo
            '************************************************************************
            If lnCodigo = "-1" Then
                ' A "-1" code is replaced by the next free package code for this company, work and
                ' version; this code becomes the main row's Codigo and the CODPACOTEMAE of every
                ' child.
                lnCodigo = NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO)
            End If

            lnFlagPai = 0

            ' Decides whether the main row is a group. With locations, or with Nothing, it becomes
            ' a root group (GRUPO 1, mother 0) placed on lnCodGrupoLB. With an empty array it is a
            ' plain row on lnCodLocal that keeps the mother code passed in.
            If Not IsNothing(lnArrayLocais) Then
                If lnArrayLocais.Length > 0 Then
                    lnCodLinhaDeProducaoMae = 0 ' Zero quer dizer que não tem pai ou que é pai, e as filhas vão ser atualizadas depois 
                    lnFlagPai = 1
                    lnLocalPrincipal = lnCodGrupoLB
                Else
                    lnLocalPrincipal = lnCodLocal
                End If
            Else
                lnCodLinhaDeProducaoMae = 0 ' Zero quer dizer que não tem pai ou que é pai, e as filhas vão ser atualizadas depois 
                lnFlagPai = 1
                lnLocalPrincipal = lnCodGrupoLB
            End If

            lnASAP = 1
            ' Script for the main row. Text values have single quotes doubled, dates use
            ' yyyy-MM-dd HH:mm:ss, and decimals use the invariant culture so a comma never appears
            ' inside the SQL. The final date equals the initial date, and cost, predecessors, team
            ' sequence, execution order and planned value start at zero or empty. With locations
            ' this script is not run here; it becomes the head of the batch sent after the loop.
            lcSql = "
                            DECLARE @RC int
                            DECLARE @EMPRESA int  = " & lnCodEmpresa & "
                            DECLARE @OBRA varchar(20)  = '" & Replace(lcCodObra, "'", "''") & "'
                            DECLARE @USUARIO int  = " & Geral.gcCodUsuario & "
                            DECLARE @ANOTACOES varchar(max)  = '" & Replace(lcObservacao, "'", "''") & "'
                            DECLARE @DATA_INCLUSAO datetime  = '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'
                            DECLARE @CODVERSAO int  = " & lnCODVERSAO & "
                            DECLARE @Codigo int  = " & CInt(lnCodigo) & "
                            DECLARE @Cor int  = " & lnCor & "
                            DECLARE @FontColor int  = " & lnFontColor & "
                            DECLARE @Data_Inicial datetime  = '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'
                            DECLARE @Posicao int  = " & lnPosicao & "
                            DECLARE @Duracao_Pacote float  = " & lnDuracao_Pacote.ToString(CultureInfo.InvariantCulture) & "
                            DECLARE @DuracaoPadrao float  = " & lnDuracaoPacoteEst.ToString(CultureInfo.InvariantCulture) & "
                            DECLARE @Data_Final datetime  = '" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'
                            DECLARE @Peso_Orcamento numeric(9,4)  = " & lnPeso_Orcamento.ToString(CultureInfo.InvariantCulture) & "
                            DECLARE @LinhaDeProducao varchar(max)  = '" & Replace(lcDescricao, "'", "''") & "'
                            DECLARE @Fator_Dificuldade int  = " & lnFator_Dificuldade & "
                            DECLARE @Ponto_de_Pedido int  = " & lnPonto_de_Pedido & "
                            DECLARE @Percentual_Realizado numeric(9,4)  = " & lnPercentual_Realizado.ToString(CultureInfo.InvariantCulture) & "
                            DECLARE @Qtd_Equipes int  = " & lnQtd_Equipes & "
                            DECLARE @Atraso_Entre_Sequencia int  = " & lnAtraso_Entre_Sequencia & "
                            DECLARE @Atraso_Entre_Equipes int  = " & lnAtraso_Entre_Equipes & "
                            DECLARE @Custo float  = " & 0 & "
                            DECLARE @CODPACOTEMAE int  = " & lnCodLinhaDeProducaoMae & "
                            DECLARE @LOCAL int  = " & lnLocalPrincipal & "
                            DECLARE @ASAP bit  = " & lnASAP & "
                            DECLARE @PREDECESSORES varchar(max)  = '" & "" & "'
                            DECLARE @VALORREALIZADO money  = " & lnValorRealizado.ToString(CultureInfo.InvariantCulture) & "
                            DECLARE @GRUPO bit  = " & lnFlagPai & "
                            DECLARE @NIVEL int  = " & lnNivel & "
                            DECLARE @DATA_PEDIDO date  = NULL
                            DECLARE @DATA_CONTRATO date  = NULL
                            DECLARE @DATA_CHEGADA_MATERIAL date  = NULL
                            DECLARE @SEQUENCIA_EQUIPE int  = " & 0 & "
                            DECLARE @ORDEM_EXECUCAO int  = " & 0 & "
                            DECLARE @VALORPREVISTO money  = " & 0 & "

                            EXECUTE @RC = [dbo].[LINHASDEPRODUCAOIns] 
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

            ' Neste momento ja temos o pai, e ja temos sequencia de equipes, restrições de data, e tudo mais
            If IsNothing(lnArrayLocais) OrElse lnArrayLocais.Length = 0 Then api_soldelix_executequery(lcSql)
            If IsNothing(lnArrayLocais) Then
                ' Without locations the row is sent alone and its code returned here, before the
                ' progress form is opened.
                InsertLinhaDeProducao = CInt(lnCodigo)
                Exit Function
            ElseIf lnArrayLocais.Length = 0 Then
                InsertLinhaDeProducao = CInt(lnCodigo)
                Exit Function

            End If

            ' comeca o processamento, primeiro vamos guardar o código da linha de produção principal
            ' olhando para o array recebido, este arry identifica uma série de locais selecionos em um dos cenários

            lnContadorPrincipal = 1
            ' Position of the current child inside the team cycle; it starts at 1 and is reset
            ' when the cycle passes lnQtd_Equipes.
            lnQtdEquipes = 1

            lnMaiorOrdem = CInt(lnCodigo)
            lcPredecessora = -1  'Manda ele buscar a predecessora 

            Dim lnFlagFilho As Integer = 0
            Dim lnValorRealizadoPred As Double = 0
            Dim lnPercentualRealizadoPred As Double = 0

            ' Starting from 0 means the first child has no predecessor, unless a related line's
            ' package is found for its location.
            lnMaiorOrdem = 0

            If lnArrayLocais.Length > 0 Then

                ' Guardo dos dados de todos os pacotes a serem gerados a partir das linhas de balanço dentro de um data table

                Dim dtLocaisSequencia As DataTable = GetDataLocaisFromArray(lnCodEmpresa, lcCodObra, lnArrayLocais)

                ' The code is incremented before each use, and the main row of this batch is not saved yet. If
                ' NovoCodigoPacote returns 50 and the main row takes 50, three locations get codes 51, 52 and 53.
                lnCodigoPacote = Math.Max(NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO) - 1, CInt(lnCodigo))
                ' The progress form is kept in the shared oFrmProcesso so that both the normal
                ' path and the Catch block close it.
                oFrmProcesso = New frmProcesso
                oFrmProcesso.Show()
                lnContador = 0

                AtualizaBarra(lnContador)

                ' Se somente entrar com no SigaGIS precisa guardar tudo que esta contido dentro dele
                ' fazer o paralelo para verificar a questao da arvore

                Dim lnCount As Integer = 0

                ' Rows are taken in the order GetDataLocaisFromArray gives them. That order fixes
                ' each child's code, its ORDEM_EXECUCAO and which sibling it is chained to.
                For Each loRow As DataRow In dtLocaisSequencia.Rows

                    Dim indiceLocalSoldelix As Integer
                    Dim indiceLocalSigaGis As Integer
                    Dim lcVirgula As String

                    indiceLocalSoldelix = loRow.Item("ID")
                    indiceLocalSigaGis = loRow.Item("UNIQUEIDLOCAL")

                    lcDescricaoLocalPrincipal = loRow.Item("DESCRICAO")
                    ' Each child takes the next consecutive code, so the children of one call get
                    ' a gap-free run of codes.
                    lnCodigoPacote = lnCodigoPacote + 1 ' ja que o lnCodigo original retorna o código da pasta principal

                    If lnCodigoPacote = -1 Then
                        Throw New Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                    End If

                    lnASAP = 1

                    ' With EndStart only the first child gets ASAP 0, because it opens the chain.
                    ' With StartEnd only the last child does, because that chain runs backwards.
                    If lcTaskRelationType = "EndStart" Then
                        If lnContadorPrincipal = 1 Then
                            lnASAP = 0
                        Else
                            lnASAP = 1
                        End If
                    End If

                    If lcTaskRelationType = "StartEnd" Then
                        If lnContadorPrincipal = lnArrayLocais.Length Then
                            lnASAP = 0
                        Else
                            lnASAP = 1
                        End If
                    End If

                    ' Resgatando o código local especifico vindo do SigaGis
                    ' buscando esta informação da linha de produção de origem ja sincronizada
                    ' temos o código geo geoObra, então serão qual sera o novo código que vai corresponder geo Soldelix

                    If lnCodLinhaDeProducaoPredecessora > 0 Then

                        ' Looks up the package that the predecessor line has at the same SigaGis
                        ' location, using the company, work and version held in Geral rather than
                        ' the parameters. When one is found it becomes this child's predecessor
                        ' and lnBuffer replaces the delay between teams. That replacement stays in
                        ' lnAtraso_Entre_Equipes for every later child and is also saved in their
                        ' delay column.
                        lcPredecessora = GetCodPacoteLinhaDeProducao(CInt(Geral.gcEmpresa), Geral.gcCodObraSoldeLix, CInt(Geral.gcLBCODVersao), lnCodLinhaDeProducaoPredecessora, indiceLocalSigaGis)

                        If lcPredecessora <> -1 Then
                            lnMaiorOrdem = lcPredecessora
                            lnAtraso_Entre_Equipes = lnBuffer
                        End If

                    End If

                    lcTaskRelationATUAL = "EndStart"

                    ' For StartEnd each child points forward to the code the next child will take,
                    ' and the last child points to nothing. Example with children coded 51, 52 and
                    ' 53: 51 links to 52, 52 links to 53, and 53 has no relation. This overrides a
                    ' predecessor found by the lookup above.
                    If lcTaskRelationType = "StartEnd" Then
                        lcTaskRelationATUAL = lcTaskRelationType
                        If lnContadorPrincipal < dtLocaisSequencia.Rows.Count Then
                            lnMaiorOrdem = lnCodigoPacote + 1
                        Else
                            lnMaiorOrdem = 0
                        End If
                    End If

                    ' With more than one team the relation type cycles. While the position is
                    ' within lnQtd_Equipes, children start together (StartStart); the first child
                    ' past the limit links end-to-start and restarts the count. With 2 teams the
                    ' positions run 1, 2, 1, 2, 1 and the types StartStart, StartStart, EndStart,
                    ' StartStart, EndStart. This runs after the StartEnd branch and replaces its
                    ' relation type.
                    If lnQtd_Equipes > 1 Then
                        If lnQtdEquipes <= lnQtd_Equipes Then
                            lcTaskRelationATUAL = "StartStart"
                        Else
                            lcTaskRelationATUAL = "EndStart"
                            lnQtdEquipes = 1
                        End If
                    End If

                    ' Task relation XML for the predecessor, with a random 36-character key. The
                    ' namespace attributes use doubled apostrophes because this text is placed
                    ' inside a single-quoted SQL literal, where each pair reads back as one
                    ' apostrophe.
                    lcTaskRelationPRED = "<?xml version=""1.0""?>" &
                             "<ArrayOfTaskRelation xmlns:xsi=''http://www.w3.org/2001/XMLSchema-instance''" &
                                 " xmlns:xsd=''http://www.w3.org/2001/XMLSchema''> " &
                                 "<TaskRelation Key=""" & Geral.GenerateRandomString(36) & """> " &
                                    "<IsCriticalPath>true</IsCriticalPath> " &
                                    "<Task>" & lnMaiorOrdem & "</Task> " &
                                    "<DelayDays>" & lnAtraso_Entre_Equipes & "</DelayDays> " &
                                    "<DelayDurationType>FullWorkingDays</DelayDurationType> " &
                                    "<TaskRelationMode>Hard</TaskRelationMode> " &
                                    "<TaskRelationType>" & lcTaskRelationATUAL & "</TaskRelationType> " &
                             "</TaskRelation></ArrayOfTaskRelation> "

                    ' When there is no predecessor code, an empty string is stored instead of XML.
                    If lnMaiorOrdem = 0 Then
                        lcTaskRelationPRED = ""
                    End If

                    If lnContadorPrincipal = (dtLocaisSequencia.Rows.Count) Then
                        lcVirgula = "" 'Última linha
                    End If

                    ' Appends one positional call per child to the same script, in the procedure's
                    ' parameter order. Compared with the main row, the code is the running package
                    ' code and the description is prefixed with the location's name. The mother is
                    ' the main row's code, the location is the SigaGis identifier, GRUPO is 0 and
                    ' the level is one deeper. Team sequence and execution order take the cycle
                    ' position and the loop counter. The cost and planned-value slots receive
                    ' variables that stay 0, and durations use the en-US "F" format.
                    lcSql &= " EXEC LINHASDEPRODUCAOIns             " &
                                CStr(lnCodEmpresa) &
                              "                                                   ,'" & Replace(lcCodObra, "'", "''") & "'" &
                              "                                                   ," & Geral.gcCodUsuario &
                              "                                                ,'" & Replace(lcObservacao, "'", "''") & "'" &
                              "                                               ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'" &
                              "                        ,'" & lnCODVERSAO & "'" &
                              "                                                 ," & lnCodigoPacote &
                              "                                                     ," & lnCor &
                              "                                                        ," & lnFontColor &
                              "                                                 ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" &
                              "              ," & lnPosicao &
                              "                                                    ," & lnDuracao_Pacote.ToString("F", loFormatoNumero) &
                              "                          ," & lnDuracaoPacoteEst.ToString("F", loFormatoNumero) &
                              "                       ,'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" &
                              "              ," & lnPeso_Orcamento.ToString(CultureInfo.InvariantCulture) &
                              "                                            ,'" & Replace(lcDescricaoLocalPrincipal, "'", "''") & " - " & Replace(lcDescricao, "'", "''") & "'" &
                              "                           ," & lnFator_Dificuldade &
                              "                                          ," & lnPonto_de_Pedido &
                              "                                            ," & lnPercentual_Realizado.ToString(CultureInfo.InvariantCulture) &
                              "                                       ," & lnQtd_Equipes &
                              "                                                ," & lnAtraso_Entre_Sequencia &
                              "                                     ," & lnAtraso_Entre_Equipes &
                              "                                       ," & lnValorRealizadoPred &
                              "                                                      ," & CInt(lnCodigo) &
                              "                                                     ," & indiceLocalSigaGis &
                              "                                                    ," & lnASAP &
                              "                                                           ,'" & lcTaskRelationPRED & "'" &
                              "                                              ," & lnValorRealizado.ToString(CultureInfo.InvariantCulture) &
                              "                                             ," & lnFlagFilho &
                              "                                                            ," & lnNivel + 1 &
                              "                                                 ,NULL" &
                              "             ,NULL" &
                              "             ,NULL" &
                              "              ," & lnQtdEquipes &
                              "                                                     ," & lnContadorPrincipal &
                              "                                                     ," & lnPercentualRealizadoPred &
                              "                                         "

                    ' The child just written becomes the predecessor of the next one, which builds
                    ' the EndStart chain; the lookup or the StartEnd branch may replace it on the
                    ' next pass.
                    lnMaiorOrdem = lnCodigoPacote
                    lnContadorPrincipal = lnContadorPrincipal + 1

                    If lnQtd_Equipes > 1 Then
                        lnQtdEquipes = lnQtdEquipes + 1
                    End If

                    ' The counter has already been advanced, so this is rows done over rows total:
                    ' after the first of four children it is 0.25, and after the last it is 1.
                    lnContador = (lnContadorPrincipal - 1) / dtLocaisSequencia.Rows.Count

                    If lnContador <= 1 Then
                        AtualizaBarra(lnContador)
                    End If

                    lnCount = lnCount + 1

                Next

                ' The main row and all its children go to the database in a single call, so on
                ' this path the main row is created only here, together with its children.
                lnRetorno = api_soldelix_executequery(lcSql)

            End If

            ' Only the path with locations reaches this line, so the form closed here is the one
            ' opened before the loop.
            oFrmProcesso.Close()

            InsertLinhaDeProducao = CInt(lnCodigo)

        Catch oErro As Exception

            ' Any failure, including a -1 from CadastraLinhaDeProducaoPadrao, closes the progress
            ' form, hands the message to TratamentoDeErros and returns -1 instead of raising the
            ' error.
            oFrmProcesso.Close()
            Call TratamentoDeErros(oErro.Message)
            InsertLinhaDeProducao = -1
        End Try

    End Function

End Module
