Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco
Imports ElreLor.ModuleDataGeral

' The data API as the program calls it: the protocol's rules, then the interpreter's branches,
' each through a program function that sends that construct.
Public Class ApiTests

    ' A site with its starter locations and one production line over its five floors, written in one batch by
    ' InsertLinhaDeProducao3; gives the site's packages ordered by code, the group first.
    Private Shared Function LinhaNosPavimentos(ByRef lcObra As String) As DataTable
        api.api_login("admin", "admin")
        lcObra = RegrasTests.ObraComLocais()
        Dim loLocais = GetDataLOCAIS(1, lcObra, -1, -1, -1, False, False)
        Dim lnTorre As Integer = loLocais.Rows(0)("UNIQUEIDLOCAL")
        Dim lnPavimentos = loLocais.Select("NIVEL = 2").Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).ToArray()
        InsertLinhaDeProducao3(1, lcObra, lnTorre, 1, 1000, 0, #6/2/2031 8:00:00 AM#, 1, 2, 12.5, 1, 1, lnPavimentos, 0, "Alvenaria", 0, 0, 0, 0, "", 1, lnTorre, 0, 0, 0)
        Return GetDataLinhasDeProducao(1, lcObra, 1, -1, -1, -1, -1, "CODIGO")
    End Function

#Region "Protocolo"

    ' Logged in, rows written and read back; a date without zone comes back as a Date, a backslash as itself.
    <Fact>
    Public Sub Protocolo_GravaELeDatas()
        Using d As New Dialogs()
            Assert.True(api.api_login("admin", "admin"))
            Dim lcObra = RegrasTests.ObraComLocais()
            AtualizaFeriado(lcObra, -1, #11/15/2031 10:20:30 AM#, "Proclamação\nacional")
            Dim loDt = GetDataFeriados(lcObra)
            Assert.Single(loDt.Rows)
            Assert.Equal(GetType(Date), loDt.Columns("DATA").DataType)
            Assert.Equal(#11/15/2031 10:20:30 AM#, loDt.Rows(0)("DATA"))
            Assert.Equal("Proclamação\nacional", loDt.Rows(0)("DESCRICAO"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' A whole number in a float column keeps its fraction, so the column is Double and 2.5 after 2 isn't rounded.
    <Fact>
    Public Sub Protocolo_NumerosComFracao()
        Using d As New Dialogs()
            Dim lcObra As String = Nothing
            Dim loPacotes = LinhaNosPavimentos(lcObra)
            Dim loFilho As DataRow = loPacotes.Rows(1)
            UpdatePacote(1, lcObra, loFilho("LOCAL"), loFilho("Codigo"), 1, 1000, 0, #6/2/2031 8:00:00 AM#, 1, 2.5, 0, 0, 1, 1, 0, "Alvenaria", 0, 0, 0, 0, "")
            loPacotes = GetDataLinhasDeProducao(1, lcObra, 1, -1, -1, -1, -1, "CODIGO")
            Assert.Equal(GetType(Double), loPacotes.Columns("Duracao_Pacote").DataType)
            Assert.Equal(2.0, loPacotes.Rows(0)("Duracao_Pacote"))
            Assert.Equal(2.5, loPacotes.Rows(1)("Duracao_Pacote"))
            ' A child written through the batch's table variable keeps the weight's fraction.
            Assert.Equal(12.5, CDbl(loPacotes.Rows(2)("Peso_Orcamento")))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' Bits go out as 0/1, which the code compares with "= 1" and "= 0".
    <Fact>
    Public Sub Protocolo_BitsComo01()
        Using d As New Dialogs()
            Dim loPacotes = LinhaNosPavimentos(Nothing)
            Assert.True(loPacotes.Rows(0)("GRUPO") = 1)
            Assert.True(loPacotes.Rows(1)("GRUPO") = 0)
            Assert.True(loPacotes.Rows(1)("ASAP") = 0)
            Assert.True(loPacotes.Rows(2)("ASAP") = 1)
        End Using
    End Sub

    ' Repeated column names come in order, so the last one's value is the one read.
    <Fact>
    Public Sub Protocolo_ColunasRepetidas()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = RegrasTests.ObraComLocais()
            Dim loDt = api.api_soldelix_query("SELECT L.*, M.* FROM ALOCAIS L INNER JOIN ALOCAIS M ON M.OBRA = L.OBRA AND M.UNIQUEIDLOCAL = L.UNIQUEIDLOCALMAE" &
                                              " WHERE L.OBRA = '" & lcObra & "' AND L.ID = 2")
            Assert.Equal("Torre", loDt.Rows(0)("DESCRICAO"))
            Assert.Equal(1, CInt(loDt.Rows(0)("NIVEL")))
        End Using
    End Sub

    ' Column names come in the case of the select list or of the table's definition.
    <Fact>
    Public Sub Protocolo_NomesDeColunaNoCasoOriginal()
        Using d As New Dialogs()
            Dim loNomes = LinhaNosPavimentos(Nothing).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList()
            Assert.Contains("Data_Inicial", loNomes)
            Assert.Contains("Codigo", loNomes)
            Assert.Contains("LinhaDeProducao", loNomes)
            Assert.Contains("DESC_LOCAL", loNomes)
        End Using
    End Sub

    ' An execute answers the rows its statements touched, summed: one site registration adds
    ' ACONFIGURACAODAOBRA's row and six locations; registering it again adds nothing.
    <Fact>
    Public Sub Protocolo_ContagemSomadaDoExecute()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            RegrasTests.ObraComLocais()
            Dim lcObra As String = "R" & GenerateRandomString(10)
            Assert.Equal(7, VerificaCadastroDeObraSoldeLix(lcObra))
            Assert.Equal(0, VerificaCadastroDeObraSoldeLix(lcObra))
        End Using
    End Sub

    ' An error comes back as its text in result: api_soldelix_query shows it and gives an empty table.
    <Fact>
    Public Sub Protocolo_ErroComoTexto()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim loDt = api.api_soldelix_query("SELECT * FROM TABELA_QUE_NAO_EXISTE")
            Assert.Empty(loDt.Rows)
            Assert.Single(d.Messages)
            Assert.Contains("tabela_que_nao_existe", d.Messages(0).ToLower)
        End Using
    End Sub

    ' A call that reaches no server shows its error and raises it, instead of handing on the text False.
    <Fact>
    Public Sub Protocolo_FalhaDeRede()
        Using d As New Dialogs()
            Assert.Throws(Of System.Net.WebException)(Function() api.CallApiFunction("http://127.0.0.1:9/api_pcp/users", "{}"))
            Assert.Single(d.Messages)
        End Using
    End Sub

#End Region

#Region "Interpretador"

    ' IF NOT EXISTS ... BEGIN DECLARE/SET ... END ELSE BEGIN UPDATE END: a new holiday takes the next code, a known one is updated.
    <Fact>
    Public Sub Interpretador_VariaveisEIfNotExistsElse()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = RegrasTests.ObraComLocais()
            AtualizaFeriado(lcObra, -1, #1/1/2032#, "Ano Novo")
            AtualizaFeriado(lcObra, -1, #12/25/2032#, "Natal")
            AtualizaFeriado(lcObra, 1, #1/1/2032#, "Confraternizacao")
            Dim loDt = GetDataFeriados(lcObra)
            Assert.Equal({1, 2}, loDt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("CODIGO"))).ToArray())
            Assert.Equal("Confraternizacao", loDt.Rows(0)("DESCRICAO"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' SELECT @v = MAX(...)+1: the second price table takes the next id.
    <Fact>
    Public Sub Interpretador_SelectDeAtribuicao()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = RegrasTests.ObraComLocais()
            InsertTabelaDePreco(lcObra, "Tabela A", "")
            InsertTabelaDePreco(lcObra, "Tabela B", "")
            Dim loDt = GetDataTabelasDePrecoServico(lcObra)
            Assert.Equal(2.0, loDt.Select("NOMETABELA = 'Tabela B'")(0)("UNIQUEIDTABPRCSERV"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' EXEC LINHASDEPRODUCAOUpd with NULLs, one per task in one batch (saving a chart): the dates change, a NULL keeps the column.
    <Fact>
    Public Sub Interpretador_ExecDoProcedimento()
        Using d As New Dialogs()
            Dim lcObra As String = Nothing
            Dim loPacotes = LinhaNosPavimentos(lcObra)
            Dim loGantt As New KS.Gantt.Gantt With {.QtdLinhasPorSecao = 1}
            For Each i In {1, 2}
                loGantt.AddTask(#7/1/2031#.AddDays(i), #7/4/2031#.AddDays(i), "").Properties("CODIGO") = loPacotes.Rows(i)("Codigo")
            Next
            UpdateDatasLB(loGantt, 1, lcObra, 1)
            loPacotes = GetDataLinhasDeProducao(1, lcObra, 1, -1, -1, -1, -1, "CODIGO")
            Assert.Equal(#7/2/2031#, loPacotes.Rows(1)("Data_Inicial"))
            Assert.Equal(#7/6/2031#, loPacotes.Rows(2)("Data_Final"))
            Assert.Equal(3.0, loPacotes.Rows(2)("Duracao_Pacote"))
            Assert.Equal(#6/2/2031 8:00:00 AM#, loPacotes.Rows(3)("Data_Inicial"))
            Assert.EndsWith("Alvenaria", loPacotes.Rows(1)("LinhaDeProducao").ToString)
            Assert.Equal(1000, CInt(loPacotes.Rows(1)("Cor")))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' A table variable filled by INSERT ... SELECT ... UNION ALL and copied into the table: one package per floor,
    ' starting when its line does.
    <Fact>
    Public Sub Interpretador_VariavelDeTabelaEUnionAll()
        Using d As New Dialogs()
            Dim lcObra As String = Nothing
            Dim loPacotes = LinhaNosPavimentos(lcObra)
            Assert.Equal(6, loPacotes.Rows.Count)
            For i = 1 To 5
                Assert.Equal(CInt(loPacotes.Rows(0)("Codigo")), CInt(loPacotes.Rows(i)("CODPACOTEMAE")))
            Next
            Assert.Equal(#6/2/2031 8:00:00 AM#, loPacotes.Rows(0)("Data_Inicial"))
            Assert.Equal(#6/2/2031 8:00:00 AM#, loPacotes.Rows(5)("Data_Inicial"))
            Assert.Equal("Pavimento 4 - Alvenaria", loPacotes.Rows(5)("LinhaDeProducao"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' UPDATE ... FROM LINHASDEPRODUCAO AS t JOIN @TempTable1 AS t2: only the packages of the chart's tasks change.
    <Fact>
    Public Sub Interpretador_UpdateFromVariavelDeTabela()
        Using d As New Dialogs()
            Dim lcObra As String = Nothing
            Dim loPacotes = LinhaNosPavimentos(lcObra)
            Dim loGantt As New KS.Gantt.Gantt With {.QtdLinhasPorSecao = 1}
            loGantt.AddTask(#8/4/2031#, #8/6/2031#, "").Properties("CODIGO") = loPacotes.Rows(2)("Codigo")
            CodEmpresa = 1
            CodObraSoldeLix = lcObra
            CodVersao = "1"
            UpdateDatasLB2(loGantt, 1, lcObra, 1)
            loPacotes = GetDataLinhasDeProducao(1, lcObra, 1, -1, -1, -1, -1, "CODIGO")
            Assert.Equal(#8/4/2031#, loPacotes.Rows(2)("Data_Inicial"))
            Assert.Equal(2.0, loPacotes.Rows(2)("Duracao_Pacote"))
            Assert.Equal(#6/2/2031 8:00:00 AM#, loPacotes.Rows(1)("Data_Inicial"))
            Assert.Equal(#6/2/2031 8:00:00 AM#, loPacotes.Rows(3)("Data_Inicial"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' TOP n (no program function shows it: InsertObra's TOP 1 reads cities no screen writes).
    <Fact>
    Public Sub Interpretador_Top()
        Using d As New Dialogs()
            api.api_login("admin", "admin")
            Dim lcObra = RegrasTests.ObraComLocais()
            Dim loDt = api.api_soldelix_query("SELECT TOP 2 DESCRICAO FROM ALOCAIS WHERE OBRA = '" & lcObra & "' ORDER BY ID DESC")
            Assert.Equal({"Pavimento 4", "Pavimento 3"}, loDt.Rows.Cast(Of DataRow).Select(Function(r) r("DESCRICAO").ToString).ToArray())
        End Using
    End Sub

#End Region

End Class
