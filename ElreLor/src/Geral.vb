''' <summary>
''' Globals of the session (company, site, version, user, budget connection, Excel workbook) and the
''' shared helpers the forms and LinhaDeBalanco call. Data functions build SQL and go through api;
''' errors are reported by TratamentoDeErros and callers get False, -1, Nothing or an empty table.
''' </summary>
Public Module Geral

    ' Session: "" means nothing is selected.
    Public gcEmpresa As String = ""
    Public gcNomeEmpresa As String
    Public gcCodObra As String = ""
    Public gcNomeObra As String
    Public gcCodObraSoldeLix As String = ""
    Public gcLBCODVersao As String = ""
    Public gcCodLBBase As String
    Public gcLBDescricaoVersao As String
    Public gcNivelLB As Integer
    Public gcCodUsuario As String
    Public gcUsuario As String
    Public gbAtivo As Boolean

    ' Budget (SoldeLix) database of the site, from its OBRAS row.
    Public gcServidorSoldeLix As String = ""
    Public gcDataBaseName As String = ""
    Public gcUSUARIOBDGEOBRA As String = ""
    Public gcSENHABDGEOBRA As String = ""
    Public gcStrConnSoldeLixADO As String
    Public gbConnSoldeLixConnected As Boolean
    Public gcValorTotalOrcadoSoldeLix As Double
    Public gcValorTotalOrcadoDD As Double
    Public gcValorTotalOrcadoDI As Double

    ' Excel workbook being computed (late-bound) and its sheets, set by SetConfigExcel.
    Public ActiveWorkBook As Object
    Public gcExcelStrConn As String
    Public gcSheetLinhasDeBalanco As String
    Public gcSheetLinhasDeProducao As String
    Public gcSheetLocais As String
    Public LcSheetLinhasDeProducao As String
    Public LcSheetRELACIONAMENTO_PACOTES As String
    Public LcSheetTABELA_LOCAIS_ORCAMENTO As String
    Public LcShetOrcamento As String
    Public LcSheetCad_Locais As String
    Public dtsBDTemp As New DataSet
    Public oFrmProgressoPrimavera As frmProgressoPrimavera

    Public loSiLBPropriedades As New SiLBPropriedades

    Private loAleatorio As New Random

    ''' <summary>Combo item: DisplayMember "Description", ValueMember "Value".</summary>
    Public Class ListBoxItem
        Public Property Value As Object
        Public Property Description As String
        Public Sub New(ByVal loValue As Object, ByVal lcDescription As String)
            Value = loValue
            Description = lcDescription
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>Shows the message and never throws, so callers can go on to return their failure value.</summary>
    Public Sub TratamentoDeErros(ByVal lcMensagem As String)
        Try
            MsgBox(lcMensagem, MsgBoxStyle.Critical)
        Catch ex As Exception
            Console.Error.WriteLine(lcMensagem)
        End Try
    End Sub

    ''' <summary>Doubles single quotes so a value stays inside its '...' literal; a'b becomes a''b.</summary>
    Private Function TextoSql(ByVal lcValor As String) As String
        Return Replace("" & lcValor, "'", "''")
    End Function

    ''' <summary>Runs a query on the PCP (lbPcp) or the budget database; an error is reported and gives an empty table.</summary>
    Private Function Consulta(ByVal lcSql As String, Optional ByVal lbPcp As Boolean = False) As DataTable
        Try
            Return If(lbPcp, api_pcp_query(lcSql), api_soldelix_query(lcSql))
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
            Return New DataTable
        End Try
    End Function

#Region "Configuração"

    ''' <summary>Before the login: forget the previous session's selections.</summary>
    Public Sub SetConfig()
        gcEmpresa = ""
        gcCodObra = ""
        gcCodObraSoldeLix = ""
        gcLBCODVersao = ""
        gbConnSoldeLixConnected = False
    End Sub

    ''' <summary>
    ''' Runs after api_login: keeps the user code as gcUsuario (the code part 2 filters companies and
    ''' sites by) and loads the user's rights: the four 0/1 columns of the user's USUARIOS row.
    ''' </summary>
    Public Sub SetPermissoes(ByVal lcCodUsuario As String)
        gcUsuario = lcCodUsuario
        Dim loDt As DataTable = Consulta("SELECT ALTERALINHADEBASE, ALTERATABELADEPRECOSERVICOS, EXECUTA_MEDICAO_OS, EXECUTA_FOLHADEPAGAMENTO FROM USUARIOS WHERE USUARIO = '" & TextoSql(lcCodUsuario) & "'", True)
        Dim Permitido = Function(lcColuna As String) loDt.Rows.Count > 0 AndAlso Val("" & loDt.Rows(0)(lcColuna)) = 1
        With loSiLBPropriedades
            .AlteraLinhaDeBase = Permitido("ALTERALINHADEBASE")
            .AlteraTabelaDePrecoServicos = Permitido("ALTERATABELADEPRECOSERVICOS")
            .Executa_Medicao_OS = Permitido("EXECUTA_MEDICAO_OS")
            .Executa_FolhaDePagamento = Permitido("EXECUTA_FOLHADEPAGAMENTO")
        End With
    End Sub

    ''' <summary>
    ''' After a site is chosen: reads its OBRAS row (budget code and database), makes sure the budget
    ''' side is registered (VerificaCadastroDeObraSoldeLix, which also proves the connection), then
    ''' loads the default addendum and the budget totals (GetValorTotalOrcado) under both names.
    ''' </summary>
    Public Sub SetConfigObra(ByVal lcEmpresa As String, ByVal lcCodObra As String)
        gcCodObraSoldeLix = ""
        gbConnSoldeLixConnected = False
        Dim laTotais As Double() = {0, 0, 0}
        loSiLBPropriedades.AditivoPadrao = ""
        Try
            Dim loDt As DataTable = api_pcp_query("SELECT * FROM OBRAS WHERE EMPRESA = '" & TextoSql(lcEmpresa) & "' AND OBRA = '" & TextoSql(lcCodObra) & "'")
            If loDt.Rows.Count > 0 Then
                Dim loRw As DataRow = loDt.Rows(0)
                gcCodObraSoldeLix = loRw("CODOBRA_SOLDELIX").ToString.Trim
                gcServidorSoldeLix = loRw("SERVIDOR").ToString
                gcDataBaseName = loRw("BDGEOBRA").ToString
                gcUSUARIOBDGEOBRA = loRw("USUARIOBDGEOBRA").ToString
                gcSENHABDGEOBRA = loRw("SENHABDGEOBRA").ToString
                gcStrConnSoldeLixADO = "Provider=SQLOLEDB;Data Source=" & gcServidorSoldeLix & ";Initial Catalog=" & gcDataBaseName &
                                       ";User ID=" & gcUSUARIOBDGEOBRA & ";Password=" & gcSENHABDGEOBRA
            End If
            If gcCodObraSoldeLix <> "" Then
                gbConnSoldeLixConnected = (CInt(VerificaCadastroDeObraSoldeLix(gcCodObraSoldeLix)) <> -1)
            End If
            If gbConnSoldeLixConnected Then
                Dim loConf As DataTable = api_soldelix_query("SELECT ADITIVO FROM ACONFIGURACAODAOBRA WHERE OBRA = '" & TextoSql(gcCodObraSoldeLix) & "'")
                If loConf.Rows.Count > 0 Then loSiLBPropriedades.AditivoPadrao = loConf.Rows(0)("ADITIVO").ToString
                Dim laValores As Double() = GetValorTotalOrcado(CInt(lcEmpresa), gcCodObraSoldeLix, "")
                If laValores IsNot Nothing Then laTotais = laValores
            End If
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
        End Try
        gcValorTotalOrcadoSoldeLix = laTotais(0)
        gcValorTotalOrcadoDD = laTotais(1)
        gcValorTotalOrcadoDI = laTotais(2)
        loSiLBPropriedades.ValorTotalOrcadoSoldeLix = laTotais(0)
        loSiLBPropriedades.ValorTotalOrcadoDD = laTotais(1)
    End Sub

    ''' <summary>After the workbook opens: the sheet names and the ODBC string that reads [Sheet$].</summary>
    Public Sub SetConfigExcel()
        gcSheetLinhasDeBalanco = "LinhaDeBalanco"
        gcSheetLinhasDeProducao = "LinhasDeProducao"
        LcSheetLinhasDeProducao = "LinhasDeProducao"
        gcSheetLocais = "Locais"
        LcSheetRELACIONAMENTO_PACOTES = "RELACIONAMENTO_PACOTES"
        LcSheetTABELA_LOCAIS_ORCAMENTO = "TABELA_LOCAIS_ORCAMENTO"
        LcShetOrcamento = "Orçamento"
        LcSheetCad_Locais = "Cad_Locais"
        gcExcelStrConn = "Driver={Microsoft Excel Driver (*.xls, *.xlsx, *.xlsm, *.xlsb)};DBQ=" & ActiveWorkBook.FullName
    End Sub

    ''' <summary>Runs the SILB script with that CODIGO (table SCRIPTS) on the database. True when it ran.</summary>
    Public Function ExecutaScript(ByVal lnCodigo As Integer) As Boolean
        Try
            Dim loDt As DataTable = api_pcp_query("SELECT SCRIPT FROM SCRIPTS WHERE SISTEMA = 'SILB' AND CODIGO = " & lnCodigo)
            If loDt.Rows.Count = 0 OrElse IsDBNull(loDt.Rows(0)("SCRIPT")) Then Return False
            api_soldelix_executequery(loDt.Rows(0)("SCRIPT"))
            Return True
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Empresas, obras e versões"

    ''' <summary>Companies of the user (EMPRESASUSUARIO); lbTodas lists every company.</summary>
    Public Function GetDataEMPRESAS(ByVal lcUsuario As String, ByVal lbTodas As Boolean) As DataTable
        Dim lcSql As String = "SELECT EMPRESAS.EMPRESA, EMPRESAS.FANTASIA FROM EMPRESAS"
        If Not lbTodas Then
            lcSql &= " INNER JOIN EMPRESASUSUARIO ON EMPRESASUSUARIO.EMPRESA = EMPRESAS.EMPRESA WHERE EMPRESASUSUARIO.USUARIO = '" & TextoSql(lcUsuario) & "'"
        End If
        Return Consulta(lcSql & " ORDER BY EMPRESAS.FANTASIA", True)
    End Function

    ''' <summary>
    ''' Sites of the company the user is linked to (OBRASUSUARIO), as GetDataObras2 with the user; a
    ''' filter text keeps the descriptions that contain it.
    ''' </summary>
    Public Function GetDataOBRAS(ByVal lcUsuario As String, ByVal lcEmpresa As String, ByVal lcFiltro As String) As DataTable
        Dim lcSql As String = "SELECT OBRAS.* FROM OBRAS INNER JOIN OBRASUSUARIO ON OBRASUSUARIO.EMPRESA = OBRAS.EMPRESA AND OBRASUSUARIO.OBRA = OBRAS.OBRA" &
                              " WHERE OBRAS.EMPRESA = '" & TextoSql(lcEmpresa) & "' AND OBRASUSUARIO.USUARIO = '" & TextoSql(lcUsuario) & "'"
        If lcFiltro <> "" Then lcSql &= " AND OBRAS.DESCRICAO LIKE '%" & TextoSql(lcFiltro) & "%'"
        Return Consulta(lcSql & " ORDER BY OBRAS.DESCRICAO", True)
    End Function

    ''' <summary>The CODIGO of that version as text, or "" when the site has no such version.</summary>
    Public Function GetCodLB(ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodigo As String) As String
        Dim loRw As DataRow = GetVersao(lcEmpresa, lcObra, lcCodigo)
        Return If(loRw Is Nothing, "", loRw("CODIGO").ToString)
    End Function

    ''' <summary>NIVELLB of that version: the tree level of the location groups (1 when not set).</summary>
    Public Function GetNivelLB(ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodigo As String) As Integer
        Dim loRw As DataRow = GetVersao(lcEmpresa, lcObra, lcCodigo)
        Return If(loRw Is Nothing OrElse IsDBNull(loRw("NIVELLB")), 1, loRw("NIVELLB"))
    End Function

    Private Function GetVersao(ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodigo As String) As DataRow
        Dim loDt As DataTable = GetDataLINHASDEBALANCO(CInt(lcEmpresa), lcObra, CInt(lcCodigo))
        Return If(loDt Is Nothing OrElse loDt.Rows.Count = 0, Nothing, loDt.Rows(0))
    End Function

    ''' <summary>Next numeric budget site code ("01", "02", ...) not used in OBRAS nor in the budget database.</summary>
    Public Function GetNewCodObraSoldeLix() As String
        Dim lnMaior As Integer = 0
        For Each loDt As DataTable In {Consulta("SELECT CODOBRA_SOLDELIX AS OBRA FROM OBRAS", True), Consulta("SELECT OBRA FROM ACONFIGURACAODAOBRA")}
            For Each loRw As DataRow In loDt.Rows
                If IsNumeric(loRw("OBRA")) Then lnMaior = Math.Max(lnMaior, CInt(loRw("OBRA")))
            Next
        Next
        Return Format(lnMaior + 1, "00")
    End Function

#End Region

#Region "Locais"

    ''' <summary>
    ''' Locations (ALOCAIS) of the site, parents before children (NIVEL, ID). -1 means no filter on the
    ''' location itself, its mother or its level. lbDescendentes widens the mother filter to every
    ''' location below it. lbReservado is False at every caller and is not used.
    ''' </summary>
    Public Function GetDataLOCAIS(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnUniqueIdLocal As Integer, ByVal lnUniqueIdLocalMae As Integer,
                                  ByVal lnNivel As Integer, ByVal lbDescendentes As Boolean, ByVal lbReservado As Boolean) As DataTable
        Dim lcObraSql As String = "'" & TextoSql(lcObra) & "'"
        Dim lcSql As String = "SELECT * FROM ALOCAIS WHERE OBRA = " & lcObraSql
        If lnUniqueIdLocal <> -1 Then lcSql &= " AND UNIQUEIDLOCAL = " & lnUniqueIdLocal
        If lnNivel <> -1 Then lcSql &= " AND NIVEL = " & lnNivel
        If lnUniqueIdLocalMae <> -1 And Not lbDescendentes Then lcSql &= " AND UNIQUEIDLOCALMAE = " & lnUniqueIdLocalMae
        Dim loDt As DataTable = Consulta(lcSql & " ORDER BY NIVEL, ID, UNIQUEIDLOCAL")
        If lnUniqueIdLocalMae = -1 Or Not lbDescendentes Or loDt.Rows.Count = 0 Then Return loDt

        ' Descendants: climb each row's mothers over the whole tree until the given one is met.
        Dim loMaes As New Dictionary(Of String, String)
        For Each loRw As DataRow In Consulta("SELECT UNIQUEIDLOCAL, UNIQUEIDLOCALMAE FROM ALOCAIS WHERE OBRA = " & lcObraSql).Rows
            loMaes(loRw("UNIQUEIDLOCAL").ToString) = loRw("UNIQUEIDLOCALMAE").ToString
        Next
        For Each loRw As DataRow In loDt.Select()
            Dim lcMae As String = loRw("UNIQUEIDLOCALMAE").ToString
            Dim lnPassos As Integer = 0
            Do While lcMae <> lnUniqueIdLocalMae.ToString And loMaes.ContainsKey(lcMae) And lnPassos < loMaes.Count
                lcMae = loMaes(lcMae)
                lnPassos += 1
            Loop
            If lcMae <> lnUniqueIdLocalMae.ToString Then loRw.Delete()
        Next
        loDt.AcceptChanges()
        Return loDt
    End Function

    ''' <summary>The ALOCAIS rows of the given locations, in the order of the array.</summary>
    Public Function GetDataLocaisFromArray(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnLocais As Integer()) As DataTable
        If lnLocais Is Nothing OrElse lnLocais.Length = 0 Then Return New DataTable
        Dim lcOrdem As String = ""
        For i As Integer = 0 To lnLocais.Length - 1
            lcOrdem &= " WHEN " & lnLocais(i) & " THEN " & i
        Next
        Return Consulta("SELECT * FROM ALOCAIS WHERE OBRA = '" & TextoSql(lcObra) & "' AND UNIQUEIDLOCAL IN (" & String.Join(",", lnLocais) & ")" &
                        " ORDER BY CASE UNIQUEIDLOCAL" & lcOrdem & " END")
    End Function

    Public Sub GetAllChildren(ByVal loNo As TreeNode, ByVal loLista As List(Of TreeNode))
        For Each loFilho As TreeNode In loNo.Nodes
            loLista.Add(loFilho)
            GetAllChildren(loFilho, loLista)
        Next
    End Sub

    ''' <summary>The node whose Tag, compared as text, equals loTag; Nothing when none.</summary>
    Public Function GetNodeByTag(ByVal loArvore As TreeView, ByVal loTag As Object) As TreeNode
        Return BuscaNoPorTag(loArvore.Nodes, loTag.ToString)
    End Function

    Public Function GetNodeByTag(ByVal loArvore As Telerik.WinControls.UI.RadTreeView, ByVal loTag As Object) As Telerik.WinControls.UI.RadTreeNode
        Return BuscaNoPorTag(loArvore.Nodes, loTag.ToString)
    End Function

    ' Late-bound so that both trees' node collections go through it.
    Private Function BuscaNoPorTag(ByVal loNos As Object, ByVal lcTag As String) As Object
        For Each loNo As Object In loNos
            If loNo.Tag IsNot Nothing AndAlso loNo.Tag.ToString = lcTag Then Return loNo
            Dim loAchado As Object = BuscaNoPorTag(loNo.Nodes, lcTag)
            If loAchado IsNot Nothing Then Return loAchado
        Next
        Return Nothing
    End Function

    Public Sub MoveNodeUp(ByVal loNo As TreeNode)
        If loNo Is Nothing OrElse loNo.PrevNode Is Nothing Then Exit Sub
        MoveNo(loNo, IrmaosDe(loNo), loNo.Index - 1)
    End Sub

    Public Sub MoveNodeDown(ByVal loNo As TreeNode)
        If loNo Is Nothing OrElse loNo.NextNode Is Nothing Then Exit Sub
        MoveNo(loNo, IrmaosDe(loNo), loNo.Index + 1)
    End Sub

    ''' <summary>Indents: the node becomes the last child of the sibling above it.</summary>
    Public Sub MoveNodeRight(ByVal loNo As TreeNode)
        If loNo Is Nothing OrElse loNo.PrevNode Is Nothing Then Exit Sub
        MoveNo(loNo, loNo.PrevNode.Nodes, loNo.PrevNode.Nodes.Count)
    End Sub

    ''' <summary>Outdents: the node goes right after its mother, and is saved with its subtree.</summary>
    Public Sub MoveNodeLeft(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal loArvore As TreeView, ByVal loNo As TreeNode)
        If loNo Is Nothing OrElse loNo.Parent Is Nothing Then Exit Sub
        Dim loMae As TreeNode = loNo.Parent
        MoveNo(loNo, If(loMae.Parent Is Nothing, loArvore.Nodes, loMae.Parent.Nodes), loMae.Index + 1)
        SalvaNo(lnEmpresa, lcObra, loNo)
    End Sub

    ''' <summary>Saves description, mother, level and order of every node of the tree (UpdateLocal).</summary>
    Public Sub SalvarLocais(ByVal loArvore As TreeView)
        For Each loNo As TreeNode In loArvore.Nodes
            SalvaNo(CInt(gcEmpresa), gcCodObraSoldeLix, loNo)
        Next
    End Sub

    Private Sub SalvaNo(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal loNo As TreeNode)
        UpdateLocal(lnEmpresa, lcObra, CInt(loNo.Tag), loNo.Text, If(loNo.Parent Is Nothing, 0, CInt(loNo.Parent.Tag)), loNo.Level + 1, loNo.Index)
        For Each loFilho As TreeNode In loNo.Nodes
            SalvaNo(lnEmpresa, lcObra, loFilho)
        Next
    End Sub

    Private Function IrmaosDe(ByVal loNo As TreeNode) As TreeNodeCollection
        Return If(loNo.Parent Is Nothing, loNo.TreeView.Nodes, loNo.Parent.Nodes)
    End Function

    Private Sub MoveNo(ByVal loNo As TreeNode, ByVal loDestino As TreeNodeCollection, ByVal lnIndice As Integer)
        Dim loArvore As TreeView = loNo.TreeView
        loNo.Remove()
        loDestino.Insert(lnIndice, loNo)
        If loArvore IsNot Nothing Then loArvore.SelectedNode = loNo
    End Sub

#End Region

#Region "Pacotes e serviços"

    ''' <summary>Labour estimate of a package: every trade (FUNCOESOBRA) with its EQUIPEESTIMATIVA quantity, 0 when none.</summary>
    Public Function GetDataEquipePacote(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer, ByVal lnCodPacote As Integer) As DataTable
        Return Consulta("SELECT FUNCOESOBRA.*, ISNULL(QTDPACOTE.QUANTIDADE,0) AS QUANTIDADE FROM FUNCOESOBRA LEFT OUTER JOIN" &
                        " (SELECT CODFUNCAO, QUANTIDADE FROM EQUIPEESTIMATIVA WHERE EMPRESA = " & lnEmpresa & " AND OBRA = '" & TextoSql(lcObra) & "'" &
                        " AND CODVERSAO = " & lnCodVersao & " AND CODIGO = " & lnCodPacote & ") QTDPACOTE ON QTDPACOTE.CODFUNCAO = FUNCOESOBRA.CODIGO" &
                        " ORDER BY FUNCOESOBRA.CODIGO")
    End Function

    ''' <summary>
    ''' Budget services of one location for the addendum (ServicosPorLocal); lbSemPacote leaves out
    ''' those already attached to a package of the version.
    ''' </summary>
    Public Function GetDataServicosPorLocal(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer, ByVal lnLocal As Integer,
                                            ByVal lbSemPacote As Boolean, ByVal lcAditivo As String) As DataTable
        Dim lcObraSql As String = "'" & TextoSql(lcObra) & "'"
        Dim lcSql As String = "SELECT * FROM ServicosPorLocal(" & lcObraSql & "," & lnLocal & ") SERVICOS WHERE SERVICOS.ADITIVO = '" & TextoSql(lcAditivo) & "'"
        If lbSemPacote Then
            lcSql &= " AND SERVICOS.CONTAID NOT IN (SELECT UNIQUEID FROM LINHADEPRODUCAOSERVICO WHERE EMPRESA = " & lnEmpresa &
                     " AND OBRA = " & lcObraSql & " AND CODVERSAO = " & lnCodVersao & " AND UNIQUEIDLOCAL = " & lnLocal & ")"
        End If
        Return Consulta(lcSql)
    End Function

#End Region

    Public Function GenerateRandomString(ByVal lnTamanho As Integer) As String
        Const lcLetras As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
        Dim loTexto As New System.Text.StringBuilder
        For i As Integer = 1 To lnTamanho
            loTexto.Append(lcLetras(loAleatorio.Next(lcLetras.Length)))
        Next
        Return loTexto.ToString
    End Function

End Module

''' <summary>Rights of the user (SetPermissoes) and settings of the site (SetConfigObra).</summary>
Public Class SiLBPropriedades
    Public Property AditivoPadrao As String = ""
    Public Property AlteraLinhaDeBase As Boolean
    Public Property LinhaDeBaseSelecionda As Boolean
    Public Property AlteraTabelaDePrecoServicos As Boolean
    Public Property Executa_Medicao_OS As Boolean
    Public Property Executa_FolhaDePagamento As Boolean
    Public Property ValorTotalOrcadoSoldeLix As Double
    Public Property ValorTotalOrcadoDD As Double
End Class
