Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports SS = KS.ScheduleGrid
Imports KS.ScheduleGrid
Imports System.Globalization
Imports System.Xml

Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Creates one production line row in LINHASDEPRODUCAO. Inside the location branch it also
    ''' creates one package row per section of the group, chained to the line and to each other
    ''' through predecessor links. Returns the code of the production line row, or -1 after any
    ''' error.
    ''' </summary>
    Public Function InsertLinhaDeProducao2( _
                    lnCodEmpresa As Integer, lcCodObra As String, lnCodGrupoLB As Integer, lnCODVERSAO As Integer, lnCor As Integer, lnFontColor As Integer, ldData_Inicial As Date,
                    lnPosicao As Integer, lnDuracao_Pacote As Double, lnPeso_Orcamento As Double, lnFator_Dificuldade As Integer, lnQtd_Equipes As Integer,
                    lnAtraso_Entre_Sequencia As Integer, lcDescricao As String, lnPercentual_Realizado As Double, lnPonto_de_Pedido As Integer,
                    lnAtraso_Entre_Equipes As Integer, lnValorRealizado As Double,
                    lcObservacao As String, lnNivel As Integer, lnCodLinhaDeProducaoPredecessora As Integer, lnBuffer As Integer) As Integer

        Dim lcSQL As String
        Dim lnCodPacote_HOLD As Integer
        Dim lnCODPACOTEMAE As Integer
        Dim lnPAI As Integer
        Dim lnCodUniqueIDLocalLBGrupo As Integer

        Dim lnValueASAP As Integer

        Dim lcPredecessoresXML As String
        Dim lnQtdEquipesAtuais As Integer
        Dim lcTaskRelationTypeForASAP As String
        Dim ValRet As Integer

        Dim myCIinfo As NumberFormatInfo = New CultureInfo("en-US", False).NumberFormat
        Dim lnLocal As Integer
        Dim lcLocal As String
        Dim ldrLocal As DataRow
        Dim dtLocais As DataTable
        Dim lnAddLBOrder As Integer
        Dim lnCodLinhaDeProducao As Integer
        Dim lnCodPacoteInserido As Integer

        Dim lnProgress As Single

        Try
            ' The progress form opened here is closed on both the success path and the error path
            ' below.
            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()
            lnProgress = 0.0!
            AtualizaBarra(lnProgress)

            If IsDBNull(lnCor) Then lnCor = 1000
            If IsDBNull(lnFontColor) Then lnFontColor = -16777216
            ' A font colour of 0 is replaced by the same fixed default that the DBNull check
            ' assigns.
            If lnFontColor = 0 Then lnFontColor = -16777216

            If IsDBNull(ldData_Inicial) Then ldData_Inicial = Now
            ' Position, team count and package duration all treat 0 as unset and fall back to 1,
            ' so a package never gets a zero duration.
            If IsDBNull(lnPosicao) Or lnPosicao = 0 Then lnPosicao = 1
            If IsDBNull(lnDuracao_Pacote) Then lnDuracao_Pacote = 1.0
            If lnDuracao_Pacote = 0 Then lnDuracao_Pacote = 1.0


            If IsDBNull(lnPeso_Orcamento) Then lnPeso_Orcamento = 0

            If IsDBNull(lnFator_Dificuldade) Then lnFator_Dificuldade = 1
            If IsDBNull(lnQtd_Equipes) Or lnQtd_Equipes = 0 Then lnQtd_Equipes = 1
            If IsDBNull(lnAtraso_Entre_Sequencia) Then lnAtraso_Entre_Sequencia = 0
            If IsDBNull(lcDescricao) Then lcDescricao = "Descrição Linha de Produção ou Pacote"
            If IsDBNull(lnPercentual_Realizado) Then lnPercentual_Realizado = 0.0

            ' An empty description skips registering a standard line. Because
            ' CadastraLinhaDeProducaoPadrao returns the existing code when the name is already
            ' registered, reusing a description does not create a duplicate standard row.
            If lcDescricao <> "" Then
                lnCodLinhaDeProducao = CadastraLinhaDeProducaoPadrao(gcCodUsuario, "", Now, lnCor, lnFontColor, lnDuracao_Pacote, lcDescricao, lnFator_Dificuldade, lnPonto_de_Pedido, lnQtd_Equipes, lnAtraso_Entre_Sequencia, lnAtraso_Entre_Equipes)
                ' A -1 from the registration throws before any row reaches LINHASDEPRODUCAO, so
                ' the caller receives -1 and nothing is inserted.
                If lnCodLinhaDeProducao = -1 Then
                    Throw New Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                End If
            End If

            ' This code identifies the production line row, and every package inserted below
            ' stores it as its CODPACOTEMAE.
            lnCodPacoteInserido = NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO)

            lnLocal = 0

            ' Values are matched to columns by position. CODPACOTEMAE gets 0, GRUPO gets lnLocal
            ' (0 here), NIVEL gets lnNivel and LOCAL gets lnCodGrupoLB. Data_Final is written with
            ' the start date. Doubles use en-US formatting so the decimal separator is a period,
            ' and "F" writes the duration with two decimals, e.g. 1.5 becomes 1.50.
            lcSQL = " INSERT INTO [dbo].[LINHASDEPRODUCAO]" & _
                          "([EMPRESA]" & _
                          ",[OBRA]" & _
                          ",[USUARIO]" & _
                          ",[ANOTACOES]" & _
                          ",[DATA_INCLUSAO]" & _
                          ",[CODVERSAO]" & _
                          ",[Codigo]" & _
                          ",[Cor]" & _
                          ",[FontColor]" & _
                          ",[Data_Inicial]" & _
                          ",[Posicao]" & _
                          ",[Duracao_Pacote]" & _
                          ",[Data_Final]" & _
                          ",[Peso_Orcamento]" & _
                          ",[LinhaDeProducao]" & _
                          ",[Fator_Dificuldade]" & _
                          ",[Ponto_De_Pedido]" & _
                          ",[Percentual_Realizado]" & _
                          ",[Qtd_Equipes]" & _
                          ",[VALORREALIZADO]" & _
                          ",[CODPACOTEMAE]" & _
                          ",[GRUPO]" & _
                          ",[NIVEL]" & _
                          ",[LOCAL]" & _
                          ",[Atraso_Entre_Sequencia]" & _
                          ",[Atraso_Entre_Equipes])" & _
                      "VALUES" & _
                      "(" & lnCodEmpresa & _
                      ",'" & Replace(lcCodObra, "'", "''") & "'" & _
                      "," & gcCodUsuario & _
                      ",'" & Replace(lcObservacao, "'", "''") & "'" & _
                      ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                      ",'" & lnCODVERSAO & "'" & _
                      "," & lnCodPacoteInserido & _
                      "," & lnCor & _
                      "," & lnFontColor & _
                      ",'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                      "," & lnPosicao & _
                      "," & lnDuracao_Pacote.ToString("F", myCIinfo) & _
                      ",'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                      "," & lnPeso_Orcamento.ToString(myCIinfo) & _
                      ",'" & Replace(lcDescricao, "'", "''") & "'" & _
                      "," & lnFator_Dificuldade & _
                      "," & lnPonto_de_Pedido & _
                      "," & lnPercentual_Realizado.ToString(myCIinfo) & _
                      "," & lnQtd_Equipes & _
                      "," & lnValorRealizado.ToString(myCIinfo) & _
                      "," & 0 & _
                      "," & lnLocal & _
                      "," & lnNivel & _
                      "," & lnCodGrupoLB & _
                      "," & lnAtraso_Entre_Sequencia & _
                      "," & lnAtraso_Entre_Equipes & _
                      " ) "

            ValRet = api_soldelix_executequery(lcSQL)
            ' lnPAI is the number of packages inserted so far plus one. It decides which package
            ' is flagged ASAP and feeds the progress fraction.
            lnPAI = 1
            ' Counts the packages placed in the current run of parallel teams. It is only advanced
            ' when there is more than one team.
            lnQtdEquipesAtuais = 1

            ' Until a predecessor package is found, the first package's link target is the
            ' production line row itself.
            lnCODPACOTEMAE = lnCodPacoteInserido

            'Define o primeiro relacionamento se existir linha de produção predecessora
            lnAddLBOrder = -1

            lnValueASAP = 1


            If lnLocal = 1 Then
                ' Reads the sections of group lnCodGrupoLB one level below gcNivelLB. Each row
                ' yields a package, in the order the rows come back.
                dtLocais = GetDataLOCAIS(lnCodEmpresa, lcCodObra, -1, lnCodGrupoLB, gcNivelLB + 1, False, False)


                For Each ldrLocal In dtLocais.Rows

                    lnLocal = CInt(ldrLocal("ID"))
                    lnCodUniqueIDLocalLBGrupo = CInt(ldrLocal("UNIQUEIDLOCAL"))
                    lcLocal = CStr(ldrLocal("DESCRICAO"))

                    ' A new code is requested on every pass, so each section's package gets its
                    ' own code. A -1 stops the loop through the Catch, and any packages already
                    ' inserted remain.
                    lnCodPacote_HOLD = NovoCodigoPacote(lnCodEmpresa, lcCodObra, lnCODVERSAO)


                    If lnCodPacote_HOLD = -1 Then
                        Throw New Exception("Erro ao obter código Linha de Produção. Função : CadastraLinhaDeProducaoPadrao")
                    End If

                    ' Only the first package is stored with ASAP 0; every later one gets 1.
                    If lnPAI = 1 Then
                        lnValueASAP = 0
                    Else
                        lnValueASAP = 1
                    End If

                    If lnCodLinhaDeProducaoPredecessora > 0 Then
                        ' Looks up the predecessor line's package at the same section
                        ' (UNIQUEIDLOCAL). The lookup uses the global company, site and version
                        ' rather than this function's arguments. When it is found, that package
                        ' replaces the previous package in this chain as the link target.
                        lnAddLBOrder = GetCodPacoteLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, lnCodLinhaDeProducaoPredecessora, lnCodUniqueIDLocalLBGrupo)
                        If lnAddLBOrder <> -1 Then
                            lnCODPACOTEMAE = lnAddLBOrder

                            ' The buffer overwrites the delay between teams. The new value stays
                            ' for all later passes and is also written to the Atraso_Entre_Equipes
                            ' column.
                            lnAtraso_Entre_Equipes = lnBuffer

                        End If
                    End If

                    lcTaskRelationTypeForASAP = "EndStart"

                    ' With two teams, the counter runs 1, 2, 3: the first two packages get
                    ' StartStart, and the third gets EndStart while the counter resets. After
                    ' that, EndStart and StartStart alternate. With one team, every link is
                    ' EndStart.
                    If lnQtd_Equipes > 1 Then
                        If lnQtdEquipesAtuais <= lnQtd_Equipes Then
                            lcTaskRelationTypeForASAP = "StartStart"
                        Else
                            lcTaskRelationTypeForASAP = "EndStart"
                            lnQtdEquipesAtuais = 1
                        End If
                    End If


                    ' Builds a single relation to lnCODPACOTEMAE, with a 36-character random key
                    ' and a delay equal to the current delay between teams. The text holds only
                    ' digits, fixed words and the generated key, so it is embedded in the SQL
                    ' literal as is.
                    lcPredecessoresXML = "<?xml version=""1.0""?>" & _
                            "<ArrayOfTaskRelation xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""> " & _
                              "<TaskRelation Key=""" & GenerateRandomString(36) & """> " & _
                                "<IsCriticalPath>true</IsCriticalPath> " & _
                                "<Task>" & lnCODPACOTEMAE & "</Task> " & _
                                "<DelayDays>" & lnAtraso_Entre_Equipes & "</DelayDays> " & _
                                "<DelayDurationType>FullWorkingDays</DelayDurationType> " & _
                                "<TaskRelationMode>Hard</TaskRelationMode> " & _
                                "<TaskRelationType>" & lcTaskRelationTypeForASAP & "</TaskRelationType> " & _
                              "</TaskRelation></ArrayOfTaskRelation> "


                    ' Each package row stores the section's unique ID in LOCAL and a name of the
                    ' form "section - description". It is written with GRUPO 0 and one level below
                    ' lnNivel. Its CODPACOTEMAE always points at the production line row, even
                    ' when the predecessor link points elsewhere.
                    lcSQL = " INSERT INTO [dbo].[LINHASDEPRODUCAO] " & _
                                            "([EMPRESA] " & _
                                            ",[OBRA] " & _
                                            ",[LOCAL] " & _
                                            ",[USUARIO] " & _
                                            ",[ANOTACOES] " & _
                                            ",[DATA_INCLUSAO] " & _
                                            ",[CODVERSAO] " & _
                                            ",[Codigo] " & _
                                            ",[Cor] " & _
                                            ",[FontColor] " & _
                                            ",[Data_Inicial] " & _
                                            ",[Posicao] " & _
                                            ",[Duracao_Pacote] " & _
                                            ",[Data_Final] " & _
                                            ",[Peso_Orcamento] " & _
                                            ",[LinhaDeProducao] " & _
                                            ",[Fator_Dificuldade] " & _
                                            ",[Ponto_De_Pedido] " & _
                                            ",[Percentual_Realizado] " & _
                                            ",[Qtd_Equipes] " & _
                                            ",[ASAP] " & _
                                            ",[VALORREALIZADO] " & _
                                            ",[GRUPO] " & _
                                            ",[NIVEL] " & _
                                            ",[CODPACOTEMAE] " & _
                                            ",[PREDECESSORES] " & _
                                            ",[Atraso_Entre_Sequencia] " & _
                                            ",[Atraso_Entre_Equipes]) " & _
                                      "VALUES " & _
                                      "(" & lnCodEmpresa & _
                                      ",'" & Replace(lcCodObra, "'", "''") & "' " & _
                                      "," & lnCodUniqueIDLocalLBGrupo & _
                                      "," & gcCodUsuario & _
                                      ",'" & Replace(lcObservacao, "'", "''") & "'" & _
                                      ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                                      ",'" & lnCODVERSAO & "' " & _
                                      "," & lnCodPacote_HOLD & _
                                      "," & lnCor & _
                                      "," & lnFontColor & _
                                      ",'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                                      "," & lnPosicao & _
                                      "," & lnDuracao_Pacote & _
                                      ",'" & ldData_Inicial.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                                      "," & lnPeso_Orcamento & _
                                      ",'" & Replace(lcLocal, "'", "''") & " - " & Replace(lcDescricao, "'", "''") & "' " & _
                                      "," & lnFator_Dificuldade & _
                                      "," & lnPonto_de_Pedido & _
                                      "," & lnPercentual_Realizado & _
                                      "," & lnQtd_Equipes & _
                                      "," & lnValueASAP & _
                                      "," & lnValorRealizado & _
                                      "," & 0 & _
                                      "," & lnNivel + 1 & _
                                      "," & lnCodPacoteInserido & _
                                      ",'" & lcPredecessoresXML & "' " & _
                                      "," & lnAtraso_Entre_Sequencia & _
                                      "," & lnAtraso_Entre_Equipes & _
                                      " ) "

                    ValRet = api_soldelix_executequery(lcSQL)
                    ' The next package links to the one just inserted, which chains the sections
                    ' in row order unless a predecessor package overrides the target.
                    lnCODPACOTEMAE = lnCodPacote_HOLD

                    lnPAI = lnPAI + 1
                    If lnQtd_Equipes > 1 Then lnQtdEquipesAtuais = lnQtdEquipesAtuais + 1

                    ' After each insert, lnPAI - 1 equals the packages done. With four sections
                    ' the bar reads 0.25, 0.5, 0.75 and 1; the check keeps values above 1 off the
                    ' bar.
                    lnProgress = CSng((lnPAI - 1) / dtLocais.Rows.Count)
                    If lnProgress <= 1.0 Then
                        AtualizaBarra(lnProgress)
                    End If

                Next
            End If
            oFrmProcesso.Close()
            ' The caller gets the production line row's code, not the code of any package.
            Return lnCodPacoteInserido

        Catch ex As Exception
            ' Nothing is rolled back, so rows inserted before the failure stay in the table.
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Reads every column of OBRAS for one company through the api_pcp connection rather than
    ''' api_soldelix.
    ''' </summary>
    Public Function GetDataObras2(lnEmpresa As Integer) As DataTable
        Dim dt As New DataTable
        Dim lcSQL As String

        Try
            lcSQL = " SELECT * FROM OBRAS WHERE EMPRESA = " & lnEmpresa
            dt = api_pcp_query(lcSQL)
            Return dt
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & " Linha : " & ex.StackTrace)
            ' Exit Function leaves the return value at its default, so the caller receives Nothing
            ' after an error and must check for it.
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Returns the planned-versus-realized rows produced by the database function
    ''' LinhasDeProducaoPrevistoRealizado for one company, site, version and location group on a
    ''' reference date.
    ''' </summary>
    Public Function GetDataLinhasDeProducaoPrevistoRealizado(lnEmpresa As Integer, lcObra As String, lnLBCODVersao As Integer, lnCodGrupoLB As Integer, ldDataReferencia As Date) As DataTable
        Dim dt As New DataTable
        Dim lcSQL As String

        Try
            ' Every argument is sent as a quoted literal and converted by SQL Server. The date
            ' uses yyyy-MM-dd HH:mm:ss on a 24-hour clock, so it is read the same whatever the
            ' client culture.
            lcSQL = " SELECT * FROM dbo.LinhasDeProducaoPrevistoRealizado( '" & lnEmpresa & "','" & Replace(lcObra, "'", "''") & "','" & lnLBCODVersao & "','" & lnCodGrupoLB & "','" & ldDataReferencia.ToString("yyyy-MM-dd HH:mm:ss") & "') "
            dt = api_soldelix_query(lcSQL)
            Return dt
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & " Linha : " & ex.StackTrace)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Lists the production lines (GRUPO 1) of one site version located on group lnCodGrupoLB. Each
    ''' line carries its location columns, its package count and its realized percentage weighted by
    ''' budget.
    ''' </summary>
    Public Function GetDataLinhasDeProducao(lnEmpresa As Integer, lcObra As String, lnLBCODVersao As Integer, lnCodGrupoLB As Integer, lcORDER_BY As String) As DataTable
        Dim dt As New DataTable
        Dim lcSQL As String

        Try
            ' The inner query groups all rows by mother code, and only GRUPO 0 groups are joined.
            ' Example: two packages weighing 100 and 300, realized at 50% and 10%, give 50 + 30 =
            ' 80 realized out of 400, i.e. 20%. NULLIF makes a zero total weight yield NULL
            ' instead of a division error. Because ALOCAIS is tested in the WHERE clause, lines
            ' with no matching location are dropped.
            lcSQL = " SELECT " & _
                                        " LINHASDEPRODUCAO.CODIGO," & _
                                        " LINHASDEPRODUCAO.LINHADEPRODUCAO," & _
                                        " ALOCAIS.LOCAL, ALOCAIS.UNIQUEIDLOCAL, " & _
                                      "	ALOCAIS.UNIQUEIDLOCALMAE," & _
                                      "	ALOCAIS.ID," & _
                                      "	ALOCAIS.NIVEL," & _
                                      "	ALOCAIS.CCUSTO," & _
                                      "	ALOCAIS.DESCRICAO AS DESC_LOCAL," & _
                                      "	PCTS2.QTD_PACOTES," & _
                                      "	PCTS2.PERCENTUAL_REALIZADO_PACOTES," & _
                                      "	PCTS2.PESO_FINANCEIRO_LINHADEPRODUCAO," & _
                                      "	PCTS2.PERCENTUAL_REALIZADO_LINHADEPRODUCAO" & _
                                      "	 FROM" & _
                                      "	LINHASDEPRODUCAO LINHASDEPRODUCAO" & _
                                      "	  LEFT OUTER JOIN ALOCAIS ON" & _
                                      "	   ( ALOCAIS.UNIQUEIDLOCAL = LINHASDEPRODUCAO.LOCAL" & _
                                      "	      AND" & _
                                      "	     ALOCAIS.OBRA = LINHASDEPRODUCAO.OBRA" & _
                                      "	       )" & _
                                      "	  LEFT OUTER JOIN" & _
                                      "	  	 (SELECT" & _
                                      "        PCTS.*," & _
                                      "		   (PERCENTUAL_REALIZADO_PACOTES / NULLIF(PESO_FINANCEIRO_LINHADEPRODUCAO,0))*100 AS PERCENTUAL_REALIZADO_LINHADEPRODUCAO" & _
                                      "	   FROM" & _
                                      "		   	(SELECT" & _
                                      "          OBRA," & _
                                      "          EMPRESA," & _
                                      "          CODVERSAO," & _
                                      "          GRUPO," & _
                                      "          CODPACOTEMAE," & _
                                      "          COUNT(*) QTD_PACOTES," & _
                                      "          SUM(PESO_ORCAMENTO) AS PESO_FINANCEIRO_LINHADEPRODUCAO," & _
                                      "          SUM((PERCENTUAL_REALIZADO/100) * PESO_ORCAMENTO) AS PERCENTUAL_REALIZADO_PACOTES" & _
                                      "	          FROM" & _
                                      "		             LINHASDEPRODUCAO PACOTES" & _
                                      "          GROUP BY" & _
                                      "             OBRA," & _
                                      "             EMPRESA," & _
                                      "             CODVERSAO," & _
                                      "             GRUPO," & _
                                      "             CODPACOTEMAE ) PCTS) PCTS2 ON" & _
                                      "   (PCTS2.OBRA = LINHASDEPRODUCAO.OBRA" & _
                                      "   AND" & _
                                      "   PCTS2.EMPRESA = LINHASDEPRODUCAO.EMPRESA" & _
                                      "   AND" & _
                                      "   PCTS2.CODVERSAO = LINHASDEPRODUCAO.CODVERSAO" & _
                                      "   AND" & _
                                      "   PCTS2.GRUPO = 0" & _
                                      "   AND" & _
                                      "   PCTS2.CODPACOTEMAE = LINHASDEPRODUCAO.CODIGO)" & _
                                      "  WHERE" & _
                                      "	     LINHASDEPRODUCAO.OBRA = '" & Replace(lcObra, "'", "''") & "'" & _
                                      "	   AND" & _
                                      "	 LINHASDEPRODUCAO.EMPRESA = " & lnEmpresa & _
                                      "	   AND" & _
                                      "	 LINHASDEPRODUCAO.CODVERSAO = '" & lnLBCODVersao & "'" & _
                                      "	   AND" & _
                                      "	 LINHASDEPRODUCAO.GRUPO = 1" & _
                                      "	   AND" & _
                                      "	 ALOCAIS.UNIQUEIDLOCAL = " & lnCodGrupoLB & _
                                      "	   "

            ' lcORDER_BY is appended verbatim after the WHERE clause, so it must be a valid ORDER
            ' BY expression over the selected columns.
            If lcORDER_BY <> "" Then
                lcSQL = lcSQL & "  ORDER BY " & lcORDER_BY
            End If
            dt = api_soldelix_query(lcSQL)
            Return dt
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & " Linha : " & ex.StackTrace)
            ' On error the caller receives Nothing, as in GetDataObras2.
            Exit Function
        End Try
    End Function
End Module
