Option Strict Off
Imports Telerik.WinControls
Imports System.Data.SqlClient
Imports FastReport



Partial Public Module LinhaDeBalanco

    '//GRID ENVOLVIDOS


    Public Function DeleteLocal_PCP(ByVal lnEMPRESA As Integer, ByVal lcCODOBRA As String, ByVal lnLOCAL As Integer, ByVal loTreeNode As TreeNode) As Integer


        Try
            Dim lcCommand As String = ""
            Dim lcQuery As String

            ' The IN list starts with the local itself, so the node passed in is deleted together
            ' with everything collected under it.
            lcCommand = lnLOCAL.ToString

            Dim ltNodes As List(Of TreeNode) = New List(Of TreeNode)()
            ' Geral.GetAllChildren fills ltNodes from loTreeNode. Each collected node's Tag is
            ' then treated as a local code and appended, so lnLOCAL 5 with child tags 7 and 9
            ' gives lcCommand "5,7,9".
            Geral.GetAllChildren(loTreeNode, ltNodes)

            For Each lNode As TreeNode In ltNodes
                lcCommand &= "," & lNode.Tag
            Next


            ' The whole subtree goes in one DELETE. The obra and empresa filters come from the
            ' globals Geral.gcCodObra and Geral.gcEmpresa, not from lnEMPRESA and lcCODOBRA, so
            ' those globals must already point at the current work.
            lcQuery = " DELETE FROM [dbo].[LOCAIS] " & _
                      "                       WHERE " & _
                      "                               OBRA = '" & Geral.gcCodObra & "' AND " & _
                      "                           EMPRESA  = " & Geral.gcEmpresa & "  AND " & _
                      "                           LOCAL IN  (" & lcCommand & ")  "


            Dim lnRetorno As Integer
            ' The count returned by api_soldelix_executequery is kept in lnRetorno but does not
            ' change the result. Success is reported whenever no exception is raised.
            lnRetorno = api_soldelix_executequery(lcQuery)

            ' On success the function returns the local code that was passed in.
            DeleteLocal_PCP = lnLOCAL

        Catch ex As Exception

            ' The progress form oFrmProcesso is closed before the error is reported. The -1 lets
            ' the caller tell a failed delete from the lnLOCAL it gets on success.
            oFrmProcesso.Close()
            TratamentoDeErros(ex.Message)
            DeleteLocal_PCP = -1
            Exit Function

        End Try

    End Function


    ''' <summary>
    ''' AtualizaLocais fills the Gantt with one block of group rows per local found under the
    ''' current LB group. It also lists the same locais in lstviewSecoes, one item per block, so the
    ''' list view serves as the row header. It returns True when at least one local was loaded.
    ''' </summary>
    Public Function AtualizaLocais(ByVal loGantt As KS.Gantt.Gantt,
                                   ByVal lstviewSecoes As Telerik.WinControls.UI.RadListView,
                                   ByVal lnNivel As Integer) As Boolean

        ' The list is cleared first, so even the early exit below leaves no stale sections in it.
        lstviewSecoes.Items.Clear()
        lstviewSecoes.Refresh()

        Dim ltGroupItem As KS.Gantt.GroupItem
        Dim ltCodigoGrupoLB As KS.Gantt.BaseItemTextProperties
        Dim ltCodigoLinhaLB As KS.Gantt.BaseItemTextProperties
        Dim lnRowIndex As Integer

        Dim lcKey As String
        Dim lnCodigoLocalLBMae As Integer
        Dim lnCodigoLocalLB As Integer


        Dim lrRandom As Random = New Random()
        ' This is the number of Gantt rows that make up one local. Each local takes this many
        ' consecutive group rows.
        Dim lnQtdLinhas As Integer = loGantt.QtdLinhasPorSecao

        ' Without a group code there is nothing to load. The function then returns False, its
        ' default, with the list already emptied.
        If loGantt.CodigoGrupoLB = "" Then
            Exit Function

        End If

        ' The locais are the children of the group code at level lnNivel + 1. TasksTable is not
        ' declared here, so the loaded table stays in shared state after the call.
        TasksTable = Geral.GetDataLOCAIS(_lnCodEmpresa, _lcCodObraSoldeLix, -1, loGantt.CodigoGrupoLB, lnNivel + 1, False, False)

        lstviewSecoes.Items.Clear()

        '////////////////---ALTERA O TAMANHO DA LINHA EDE ACORDO  A QUANTIDADE DE LINHAS POR GRUPO
        lstviewSecoes.ItemSize = New Size(50, loGantt.RowHeight * lnQtdLinhas - 1)


        ' lnRowIndex starts at 0 and grows by one per group added, so 2 locais with
        ' QtdLinhasPorSecao 3 fill rows 0-2 and 3-5. The item height set above is RowHeight * 3 -
        ' 1, so 20 px rows give 59 px items, which keeps each list item level with its block of
        ' rows.
        For Each ltRow As DataRow In TasksTable.Rows


            For i As Integer = 1 To lnQtdLinhas


                ' Only the first row of a block carries the local's description and its
                ' UNIQUEIDLOCAL under "CODIGO". Filler rows get a blank title and CODIGO -1, so
                ' code reading CODIGO can tell a real local row from padding.
                If i = 1 Then

                    ltGroupItem = loGantt.AddGroup(ltRow("DESCRICAO").ToString, lnRowIndex)
                    ' Keys combine a random string, the loop counter with "G" and a random
                    ' integer. They are unique only with high likelihood, not by construction.
                    ltGroupItem.Key = GenerateRandomString(10) & (CStr(i) & "G") & lrRandom.Next()
                    ltGroupItem.SetProperty("CODIGO", ltRow("UNIQUEIDLOCAL"))


                Else

                    '//O TITULO ESTRA COMO VAZIO POIS NÃO INTERESSA
                    ltGroupItem = loGantt.AddGroup(" ", lnRowIndex)
                    ltGroupItem.Key = GenerateRandomString(11) & lrRandom.Next()
                    ltGroupItem.SetProperty("CODIGO", -1)

                End If

                lnRowIndex += 1

            Next


            '''''''''''----INCLUI NA LISTBOX os locais a quee ser arão atribuidas asss actividades/ tarefas
            lstviewSecoes.Items.Add(ltRow("DESCRICAO").ToString)
            ' The item just added is always the last one, so Count - 1 addresses it.
            lstviewSecoes.Items(lstviewSecoes.Items.Count - 1).TextAlignment = ContentAlignment.MiddleCenter
            lstviewSecoes.Items(lstviewSecoes.Items.Count - 1).BackColor = Color.AliceBlue

        Next

        lstviewSecoes.SelectedIndex = 0


        ' True means at least one local was loaded. False is also what the early exit above
        ' returns.
        If TasksTable.Rows.Count = 0 Then
            AtualizaLocais = False
        Else
            AtualizaLocais = True
        End If


    End Function

    '---------------------------CONSTULTAS DE CODIGOS NOVOS-------------------------------

    Private Function NovoCodigoPacote(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer) As Integer
        ' The next package code is MAX(CODIGO) + 1 within the given obra, empresa and version, so
        ' a max of 41 gives 42. An empty table or a NULL max leaves the result at 0, which is
        ' turned into 1 below, so the first package of a version gets 1.
        Dim lcQuerySoldeLix As String = "SELECT MAX(CODIGO) AS NOVOCODIGO FROM LINHASDEPRODUCAO " & _
                        "  WHERE   " & _
                        "                                 OBRA = '" & lcObra & "' " & _
                        "   AND  " & _
                        "                           EMPRESA  = '" & lnEmpresa & "'  " & _
                        "    AND   " & _
                        "                            CODVERSAO  = '" & lnCodVersao & "'  "

        Dim ltDTResult As New DataTable
        ltDTResult = api_soldelix_query(lcQuerySoldeLix)

        If ltDTResult.Rows.Count > 0 Then

            If Not IsDBNull(ltDTResult.Rows(0)("NOVOCODIGO")) Then
                NovoCodigoPacote = ltDTResult.Rows(0)("NOVOCODIGO") + 1
            End If

        End If

        ' This also covers a stored max of -1, whose successor 0 becomes 1.
        If NovoCodigoPacote = 0 Then
            NovoCodigoPacote = 1
        End If

    End Function


    Private Function NovoCodigoLocal(ByVal lcCodObra As String) As Integer
        ' The next local code is MAX + 1 over ALOCAIS, filtered by obra only, with no empresa
        ' filter. The CAST makes MAX compare numerically, so if the column holds text, '10' still
        ' beats '9'.
        Dim lcQuery As String = "SELECT MAX(CAST(UNIQUEIDLOCAL AS int)) AS NOVOCODIGO FROM ALOCAIS " & _
                                "  WHERE   " & _
                                "                                 OBRA = '" & lcCodObra & "' "

        Dim ltDTResult As New DataTable
        ltDTResult = api_soldelix_query(lcQuery)

        If ltDTResult.Rows.Count > 0 Then

            If Not IsDBNull(ltDTResult.Rows(0)("NOVOCODIGO")) Then
                NovoCodigoLocal = ltDTResult.Rows(0)("NOVOCODIGO") + 1
            End If

        End If

        ' With no locais yet, or a NULL max, the result is 1.
        If NovoCodigoLocal = 0 Then
            NovoCodigoLocal = 1
        End If

    End Function

    Private Function NovoCodigoLocal_PCP() As Integer
        ' The same MAX + 1 rule applies to the LOCAIS table, scoped by the globals gcCodObra and
        ' gcEmpresa. It is read through api_pcp_query rather than api_soldelix_query.
        Dim lcQuery As String = "SELECT MAX(LOCAL) AS NOVOCODIGO FROM LOCAIS " & _
                               "  WHERE   " & _
                                "                                 OBRA = '" & gcCodObra & "'  " & _
                                "  AND  " & _
                                "                           EMPRESA  = " & gcEmpresa & "  "

        Dim ltDTResult As New DataTable
        ltDTResult = api_pcp_query(lcQuery)

        If ltDTResult.Rows.Count > 0 Then

            If Not IsDBNull(ltDTResult.Rows(0)("NOVOCODIGO")) Then
                NovoCodigoLocal_PCP = ltDTResult.Rows(0)("NOVOCODIGO") + 1
            End If

        End If

        If NovoCodigoLocal_PCP = 0 Then
            NovoCodigoLocal_PCP = 1
        End If

    End Function

    '-------------------------------PACOTE

    Function GetListIntervaloLocais(ByVal lnCodEmpresa,
                                    ByVal lcCodObra,
                                    ByVal lnLCodGrupoLB,
                                    ByVal _lnNivel,
                                    ByVal lnCodLocal_Inicial,
                                    ByVal lnCodLocal_Final) As List(Of Integer)

        ' The function returns the UNIQUEIDLOCAL of every local under lnLCodGrupoLB at level
        ' gcNivelLB + 1, in the order GetDataLOCAIS gives them. The parameters are untyped, so
        ' under Option Strict Off they are Object and are converted where used.
        Dim ltDT As New DataTable

        Try

            Dim lnCodigoLocalLB As Integer
            Dim ltIntervaloLocais As New List(Of Integer)

            ltDT = GetDataLOCAIS(lnCodEmpresa, lcCodObra, -1, lnLCodGrupoLB, gcNivelLB + 1, False, False)


            For Each ltRow As DataRow In ltDT.Rows

                ' Each UNIQUEIDLOCAL is converted to Integer on assignment. A NULL or non-numeric
                ' value raises an exception and sends the function to the Catch.
                lnCodigoLocalLB = ltRow("UNIQUEIDLOCAL")
                ltIntervaloLocais.Add(lnCodigoLocalLB)

            Next

            GetListIntervaloLocais = ltIntervaloLocais


        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            ' On error the caller gets Nothing, not an empty list, and has to check for it.
            GetListIntervaloLocais = Nothing
        End Try

    End Function

    ''' <summary>
    ''' AlterarPacote opens frmPacote modally to edit package lnCodigo and returns the form's
    ''' DialogResult. All saving is left to the form.
    ''' </summary>
    Public Function AlterarPacote(ByVal loGantt As KS.Gantt.Gantt,
                                    ByVal lnEmpresa As Integer,
                                    ByVal lcCodObra As String,
                                    ByVal lnCodVersao As Integer,
                                   ByVal lnCodigo As Integer,
                                    ByVal lcCodLinhaDeProducao As String) As DialogResult

        Dim lnRetorno As Integer
        Dim lnNivel As Integer
        Dim lnExitGrupo As Boolean = False
        Dim lcCodLBLocalGrupo As String

        Dim lnCodPrdGrupoLBPai As Integer

        Dim lnCodPrdLBLocalGrupo As Integer
        Dim lnCodLBLocalGrupo As Integer

        Dim lnCodPrdLocalPai As Integer

        '      nível de desesrutura
        lnNivel = 2

        ' The LB group comes from the Gantt's current CodigoGrupoLB, not from a parameter.
        Dim lcCodLB As String = loGantt.CodigoGrupoLB

        Dim loFrmPacote As frmPacote = New frmPacote()

        loFrmPacote.loGantt = loGantt

        loFrmPacote.CodEmpresa = lnEmpresa
        loFrmPacote.CodObra = lcCodObra
        loFrmPacote.CodPacote = lnCodigo

        loFrmPacote.Nivel = lnNivel
        loFrmPacote.CodGrupoLB = lcCodLB

        ' Grupo False marks the record as a package rather than a group, matching the GRUPO = 0
        ' rows that GetDataPacotes lists.
        loFrmPacote.Grupo = False
        loFrmPacote.CodVersao = lnCodVersao
        loFrmPacote.CodLinhaDeProducao = lcCodLinhaDeProducao

        '  > -1 , Alterar 

        loFrmPacote.ModoUpdate = -1

        ' ShowDialog blocks until the form closes. The result is captured before Dispose, so it
        ' stays valid after the form is released.
        Dim lnRetornoFrmPacote = loFrmPacote.ShowDialog()
        loFrmPacote.Dispose()
        AlterarPacote = lnRetornoFrmPacote

    End Function

    Function GetDataPacote(ByVal pnCodigo As Integer) As DataTable

        Dim ltDTResult As New DataTable
        Try

            ' The query reads every column of one package, chosen by CODIGO. Obra, empresa and
            ' version come from the globals gcCodObraSoldeLix, gcEmpresa and gcLBCODVersao, so
            ' these must be set before calling. On error the message is shown and the function
            ' returns Nothing.
            Dim lcQuerySoldeLix As String = "SELECT  " & _
                                            "  * " & _
                                          "  FROM " & _
                                             "   LINHASDEPRODUCAO " & _
                                              " WHERE" & _
                                              "  OBRA = '" & Geral.gcCodObraSoldeLix & "' " & _
                                              "  AND " & _
                                              "  EMPRESA = '" & gcEmpresa & "' " & _
                                              "   AND " & _
                                              "   CODVERSAO = '" & gcLBCODVersao & "' " & _
                                             " AND " & _
                                             " CODIGO    =  " & pnCodigo & "  " & _
                                             "                                                              "

            ltDTResult = api_soldelix_query(lcQuerySoldeLix)

            GetDataPacote = ltDTResult

        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Function


    Function GetCodPacoteLinhaDeProducao(ByVal lnCodEmpresa As Integer,
                                         ByVal lcCodObra As String,
                                         ByVal lnCodVersao As Integer,
                                         ByVal lnCodLinhaDeProducaoPredecessora As Integer,
                                         ByVal lnLocal As Integer) As Integer

        Dim ltDT As New DataTable
        Try

            ' This finds the package created under predecessor lnCodLinhaDeProducaoPredecessora at
            ' local lnLocal. It returns -1 when no row matches and the first row's CODIGO when
            ' rows match. It returns 0, the Integer default, when that CODIGO is NULL or the query
            ' throws. The query has no ORDER BY, so with several matches the row taken is not
            ' fixed.
            Dim lcQuerySoldeLix As String = "SELECT  " & _
                                            "  CODIGO " & _
                                          "  FROM " & _
                                             "   LINHASDEPRODUCAO " & _
                                              " WHERE" & _
                                              "  OBRA = '" & lcCodObra & "' " & _
                                              "  AND " & _
                                              "  EMPRESA = " & lnCodEmpresa & " " & _
                                              "   AND " & _
                                              "   CODVERSAO = " & lnCodVersao & " " & _
                                             " AND " & _
                                             " CODPACOTEMAE    =  " & lnCodLinhaDeProducaoPredecessora & "  " & _
                                             " AND " & _
                                             " LOCAL    =  " & lnLocal & "  " & _
                                               "                                                              "

            ltDT = api_soldelix_query(lcQuerySoldeLix)

            If ltDT.Rows.Count > 0 Then
                If Not IsDBNull(ltDT.Rows(0)("CODIGO")) Then
                    GetCodPacoteLinhaDeProducao = ltDT.Rows(0)("CODIGO")
                    Exit Function
                End If
            Else
                GetCodPacoteLinhaDeProducao = -1
                Exit Function
            End If

        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Function

    Function GetDataPacotes(ByVal lnEmpresa As Integer,
                            ByVal lcObra As String,
                            ByVal lnLBCODVersao As Integer,
                            ByVal lnCodGrupoLB As Integer,
                            ByVal lnCodPacoteMae As Integer,
                            ByVal ParamArray lnArrayLocaias As Integer()) As DataTable


        Dim ltDTResult As New DataTable
        Try


            ' The query lists the non-group packages (GRUPO = 0) under lnCodPacoteMae for the
            ' obra, empresa and version, each joined with its local from ALOCAIS. The join only
            ' considers children of lnCodGrupoLB. Because it is a LEFT OUTER JOIN, packages whose
            ' local is outside that group are still returned, with NULL ALOCAIS columns.
            Dim lcQuerySoldeLix As String = "SELECT " & _
                                         "  PACOTES.*, ALOCAIS.* " & _
                                          "  FROM " & _
                                             "   LINHASDEPRODUCAO PACOTES" & _
                                            " LEFT OUTER JOIN" & _
                                                " (SELECT " & _
                                                     "             OBRA, " & _
                                                      "        UNIQUEIDLOCAL, " & _
                                             "              UNIQUEIDLOCALMAE,  " & _
                                              "            DESCRICAO, " & _
                                              "               ID, " & _
                                              "               NIVEL " & _
                                              "            FROM ALOCAIS  " & _
                                              "                WHERE " & _
                                              "              OBRA = '" & lcObra & "' " & _
                                              "               AND     " & _
                                              "            UNIQUEIDLOCALMAE = " & lnCodGrupoLB & ")" & _
                                              "  ALOCAIS ON " & _
                                            "               (  " & _
                                             "                   ALOCAIS.UNIQUEIDLOCAL = PACOTES.LOCAL" & _
                                             "                    AND " & _
                                             "                    ALOCAIS.OBRA = PACOTES.OBRA" & _
                                             "               )" & _
                                             "               WHERE" & _
                                            "  PACOTES.OBRA = '" & lcObra & "' " & _
                                              "  AND " & _
                                              "  PACOTES.EMPRESA = '" & lnEmpresa & "' " & _
                                              "   AND " & _
                                              "   PACOTES.CODVERSAO = '" & lnLBCODVersao & "'  " & _
                                              " AND PACOTES.GRUPO = 0" & _
                                              "   AND PACOTES.CODPACOTEMAE = " & lnCodPacoteMae


            ' When locais are passed, rows follow the order of the array instead of
            ' ORDEM_EXECUCAO.
            If lnArrayLocaias.Length > 0 Then
                Dim lcWhenThen As String = ""

                ' For locais {12, 7, 30} this builds " when 12 then 1 when 7 then 2 when 30 then
                ' 3", so packages at local 12 come first and those at 30 last. A package whose
                ' local is not in the array gets NULL from the CASE, and SQL Server sorts NULL
                ' before numbers in ascending order.
                For i As Integer = 0 To lnArrayLocaias.Length - 1
                    lcWhenThen = lcWhenThen & " when " & lnArrayLocaias(i) & " then " & (i + 1)
                Next

                lcQuerySoldeLix = lcQuerySoldeLix & "  ORDER BY  " & _
                                              " ( case ALOCAIS.UNIQUEIDLOCAL " & lcWhenThen & " end )"

            Else

                ' Without locais, rows follow ORDEM_EXECUCAO.
                lcQuerySoldeLix += "    ORDER BY PACOTES.ORDEM_EXECUCAO "
            End If




            ltDTResult = api_soldelix_query(lcQuerySoldeLix)

            GetDataPacotes = ltDTResult

        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Concatenating with "" turns Nothing into an empty string. Each single quote is doubled so
    ''' the text can sit inside a '...' SQL literal, so d'agua becomes d''agua. Callers still add
    ''' the surrounding quotes themselves.
    ''' </summary>
    Private Function TextoSql(ByVal loValor As Object) As String
        Return ("" & loValor).Replace("'", "''")
    End Function

    Public Function UpdateLOCALColumn(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnLOCAL As Integer, ByVal lcColuna As String, ByVal loValor As Object) As Boolean
        ' Nothing is rejected with False before any query is built.
        If loValor Is Nothing Then
            Return False
        End If

        ' ToString on Double and Decimal follows the current culture, which may use a comma as the
        ' decimal separator. Replacing it gives the dot SQL expects, so 3,5 becomes "3.5". After
        ' this step a Double or Decimal value is a String.
        If loValor.GetType() Is Type.GetType("System.Double") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() Is Type.GetType("System.Decimal") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        Try

            ' Every value, numbers included, is written as a quoted literal. The column name goes
            ' in brackets with any ] doubled. Rows are matched by OBRA and UNIQUEIDLOCAL only, and
            ' lnCodEmpresa plays no part.
            Dim lcQuery As String = "    UPDATE   [dbo].[ALOCAIS]   " & _
                                          "SET                " &
                                          "[" & lcColuna.Replace("]", "]]") & "] =  '" & TextoSql(loValor) & "'   " & _
                                          "  WHERE                                      " &
                                          "   OBRA = '" & TextoSql(lcCodObra) & "'                " & _
                                          "  AND                                        " &
                                          "   UNIQUEIDLOCAL  = '" & lnLOCAL & "'                "

            ' True means only that no exception was raised. The returned count is not checked, so
            ' an UPDATE that touches no row still returns True.
            Dim lcRetorno As Integer = api_soldelix_executequery(lcQuery)
            UpdateLOCALColumn = True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            UpdateLOCALColumn = False
            Exit Function

        End Try

    End Function


    Public Function UpdateValoresPacote(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCODVERSAO As String, ByVal lnCODPACOTE As String) As Boolean

        Dim lcComando As New SqlCommand

        Try

            ' The stored procedure dbo.UpdateValoresPacote runs for one package in a single batch.
            ' Empresa is passed as an int variable; obra, version and package are passed as
            ' varchar(20) variables. What the procedure changes is decided on the server, and this
            ' side only reports whether execution raised an exception.
            Dim lcQuery As String = "
                                        DECLARE @RC int
                                        DECLARE @EMPRESA int = " & lnCodEmpresa & "
                                        DECLARE @OBRA varchar(20) = '" & lcCodObra & "'
                                        DECLARE @CODVERSAO varchar(20) = '" & lnCODVERSAO & "'
                                        DECLARE @CODPACOTE varchar(20) = '" & lnCODPACOTE & "'

                                        EXECUTE @RC = [dbo].[UpdateValoresPacote] 
                                           @EMPRESA
                                          ,@OBRA
                                          ,@CODVERSAO
                                          ,@CODPACOTE
                                        "
            api_soldelix_executequery(lcQuery)
            UpdateValoresPacote = True
        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            UpdateValoresPacote = False
            Exit Function

        End Try

    End Function

    Public Function UpdateEstimativaMO(ByVal lnCodEmpresa As Integer,
                                       ByVal lcCodObra As String,
                                       ByVal lnCodigoPacote As Integer,
                                       ByVal lnCODVERSAO As Integer,
                                       ByVal lcCodUsuario As String,
                                       ByVal lcCodFuncao As String,
                                       ByVal loQuantidade As Double,
                                       ByVal lcAnotacoes As String) As Boolean

        Try

            ' The estimated quantity of one function (CODFUNCAO) for one package is written as an
            ' upsert in one batch. If no row exists for that empresa, obra, version, package code
            ' and function, one is inserted and stamped with the user and getdate(). Otherwise
            ' only QUANTIDADE and ANOTACOES are updated, leaving the stored user and inclusion
            ' date as they were. The quantity goes in unquoted with its comma turned into a dot,
            ' so 2,5 is written as 2.5.
            Dim lcQuery As String = "    If Not EXISTS(SELECT 1 FROM EQUIPEESTIMATIVA WHERE " &
                                           "EMPRESA = '" & lnCodEmpresa & "' " &
                                               "          And OBRA = '" & TextoSql(lcCodObra) & "' " &
                                           "          And CodVersao = '" & lnCODVERSAO & "' " &
                                           "          And Codigo = '" & lnCodigoPacote & "' " &
                                           "          And CODFUNCAO = '" & TextoSql(lcCodFuncao) & "')  " &
                                           "        BEGIN                                           " &
                                           "        " &
                                           "                                                  INSERT INTO EQUIPEESTIMATIVA " &
                                           "                                           ([EMPRESA] " &
                                           "                                          ,[OBRA] " &
                                           "                                          ,[USUARIO] " &
                                           "                                          ,[ANOTACOES] " &
                                           "                                          ,[DATA_INCLUSAO] " &
                                           "                                          ,[CODVERSAO] " &
                                           "                                          ,[Codigo] " &
                                           "                                          ,[CODFUNCAO] " &
                                           "                                          ,[QUANTIDADE]) " &
                                           "                                    VALUES " &
                                           "                                                  ('" & lnCodEmpresa & "' " &
                                           "                                          ,'" & TextoSql(lcCodObra) & "' " &
                                           "                                          ,'" & TextoSql(lcCodUsuario) & "' " &
                                           "                                          ,'" & TextoSql(lcAnotacoes) & "' " &
                                           "                                          ,getdate() " &
                                           "                                           ,'" & lnCODVERSAO & "' " &
                                           "                                           ,'" & lnCodigoPacote & "' " &
                                           "                                           ,'" & TextoSql(lcCodFuncao) & "' " &
                                           "                                          ," & Replace(loQuantidade.ToString, ",", ".") & ")" &
                                           "                   END " &
                                           "                      ELSE" &
                                           "                       BEGIN" &
                                           "    " &
                                           "                                             UPDATE [dbo].[EQUIPEESTIMATIVA] " &
                                           "          SET " &
                                           "                [QUANTIDADE] = " & Replace(loQuantidade.ToString, ",", ".") & " " &
                                           "                          ,[ANOTACOES] = '" & TextoSql(lcAnotacoes) & "' " &
                                           "            WHERE " &
                                           " EMPRESA = '" & lnCodEmpresa & "' " &
                                           "          And OBRA = '" & TextoSql(lcCodObra) & "' " &
                                           "          And CodVersao = '" & lnCODVERSAO & "' " &
                                           "          And Codigo = '" & lnCodigoPacote & "' " &
                                           "          And CODFUNCAO = '" & TextoSql(lcCodFuncao) & "' " &
                                           "" &
                                           "                    END " &
                                           "            "

            ' As in the other update methods, True means the batch ran without raising, and rows
            ' affected are not checked.
            Dim lcRetorno As Integer = api_soldelix_executequery(lcQuery)
            UpdateEstimativaMO = True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            UpdateEstimativaMO = False
            Exit Function

        End Try

    End Function


    Public Function UpdatePacoteColumn(ByVal lnCodEmpresa As Integer, ByVal lcCodObra As String, ByVal lnCodigo As Integer, ByVal lnCODVERSAO As Integer, ByVal lcColuna As String, ByVal loValor As Object) As Boolean
        ' Nothing returns False without touching the database.
        If loValor Is Nothing Then
            Return False
        End If
        ' Unlike UpdateLOCALColumn, each value here becomes a ready SQL literal: strings are
        ' quoted with their quotes doubled, and dates become 'yyyy-MM-dd HH:mm:ss'. Double and
        ' Decimal stay unquoted with a dot, so 12,75 gives 12.75, and other types such as Integer
        ' are concatenated as they are. Once a value has become a String, the later type checks no
        ' longer match it, so at most one conversion applies.
        If TypeOf loValor Is String Then loValor = "'" & Replace(loValor, "'", "''") & "'"
        If TypeOf loValor Is Date Then loValor = "'" & CDate(loValor).ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If loValor.GetType() Is Type.GetType("System.Double") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        If loValor.GetType() Is Type.GetType("System.Decimal") Then

            loValor = Replace(loValor.ToString, ",", ".")

        End If

        Try

            ' The literal prepared above is inserted without further quoting. The row is matched
            ' by obra, empresa, package code and version.
            Dim lcQuery As String = "    UPDATE   [dbo].[LINHASDEPRODUCAO]   " & _
                                          "Set       [" & lcColuna & "] =  " & loValor & "   " & _
                                          "  WHERE                                      " &
                                          "   OBRA = '" & lcCodObra & "'                " & _
                                          "  AND                                        " &
                                          "   EMPRESA  = '" & lnCodEmpresa & "'         " & _
                                          "  AND                                        " &
                                          "   CODIGO  = '" & lnCodigo & "'              " & _
                                          "  AND                                        " &
                                          "  CODVERSAO  = '" & lnCODVERSAO & "'         "

            Dim lcRetorno As Integer = api_soldelix_executequery(lcQuery)
            UpdatePacoteColumn = True

        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            UpdatePacoteColumn = False
            Exit Function

        End Try

    End Function

End Module
