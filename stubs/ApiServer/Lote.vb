' Stand-in for the data API server: runs one T-SQL batch on PostgreSQL in one transaction. ScriptDom parses it;
' variables, IF, WHILE, cursors, EXEC and table variables are interpreted here, and every other statement is
' re-emitted from its tokens in the form PostgreSQL reads (variables as untyped literals, no brackets, LIMIT...).

Public Class Lote

    Public Resultado As String   ' JSON array of the last result set, Nothing when none
    Public Linhas As Long        ' rows affected by INSERT, UPDATE and DELETE

    Private Class Variavel
        Public Tipo As String = ""   ' int, float, num, bit, date, str or ""
        Public Tamanho As Integer = -1
        Public Valor As Object
    End Class

    Private Class Cursor
        Public Consulta As SelectStatement
        Public Linhas As List(Of Object())
        Public Pos As Integer
    End Class

    Private Tokens As IList(Of TSqlParserToken)
    Private ReadOnly Troca As New Dictionary(Of Integer, KeyValuePair(Of Integer, List(Of Object)))
    Private ReadOnly Apos As New Dictionary(Of Integer, List(Of Object))
    Private ReadOnly Vars As New Dictionary(Of String, Variavel)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Tabelas As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Cursores As New Dictionary(Of String, Cursor)(StringComparer.OrdinalIgnoreCase)
    Private Conn As NpgsqlConnection
    Private Tx As NpgsqlTransaction

    ' Runs the batch; gives Nothing, or the error text on failure (everything is rolled back then).
    Public Function Executa(lcSql As String) As String
        Dim laErros As IList(Of ParseError) = Nothing
        Dim loScript = CType(New TSql160Parser(True).Parse(New IO.StringReader(lcSql), laErros), TSqlScript)
        If laErros.Count > 0 Then Return laErros(0).Message
        Tokens = loScript.ScriptTokenStream
        loScript.Accept(New Marcador(Me))
        Vars("@@FETCH_STATUS") = New Variavel With {.Tipo = "int", .Valor = -1L}
        Try
            Conn = New NpgsqlConnection(Program.ConnString)
            Conn.Open()
            Esquema.Carrega(Conn)
            Tx = Conn.BeginTransaction()
            If Not Pivo(loScript, lcSql) Then
                ' Variables and table variables declared in one batch stay visible in the later
                ' batches here, unlike SQL Server, where each batch after GO starts without the
                ' previous batch's local and table variables.
                For Each loBatch In loScript.Batches
                    For Each loStmt In loBatch.Statements
                        Roda(loStmt)
                    Next
                Next
            End If
            Tx.Commit()
            Return Nothing
        Catch ex As Exception
            Resultado = Nothing
            Try
                ' The statements of all batches are undone together here, unlike SQL Server, which
                ' without an explicit transaction keeps the work of the statements that completed
                ' before the error.
                If Tx IsNot Nothing Then Tx.Rollback()
            Catch
            End Try
            Return If(TypeOf ex Is PostgresException, CType(ex, PostgresException).MessageText, ex.Message)
        Finally
            If Conn IsNot Nothing Then Conn.Dispose()
        End Try
    End Function

#Region "Statements"

    Private Sub Roda(loStmt As TSqlStatement)
        Select Case True
            Case TypeOf loStmt Is DeclareVariableStatement
                For Each loDecl In CType(loStmt, DeclareVariableStatement).Declarations
                    Dim loVar = NovaVariavel(loDecl.DataType)
                    Vars(loDecl.VariableName.Value) = loVar
                    If loDecl.Value IsNot Nothing Then loVar.Valor = Converte(loVar, Avalia(loDecl.Value))
                Next
            Case TypeOf loStmt Is DeclareTableVariableStatement
                Dim loCorpo = CType(loStmt, DeclareTableVariableStatement).Body
                Dim lcNome = "tv_" & loCorpo.VariableName.Value.TrimStart("@"c).ToLowerInvariant()
                Tabelas(loCorpo.VariableName.Value) = lcNome
                Comando("CREATE TEMP TABLE " & lcNome & " (" &
                        String.Join(", ", loCorpo.Definition.ColumnDefinitions.Select(Function(c) Texto(c))) & ") ON COMMIT DROP")
            Case TypeOf loStmt Is SetVariableStatement
                Dim loSet = CType(loStmt, SetVariableStatement)
                Atribui(loSet.Variable.Name, Avalia(loSet.Expression))
            Case TypeOf loStmt Is SelectStatement
                Dim loSel = CType(loStmt, SelectStatement)
                Dim loEsp = TryCast(loSel.QueryExpression, QuerySpecification)
                If loEsp IsNot Nothing AndAlso loEsp.SelectElements.All(Function(e) TypeOf e Is SelectSetVariable) Then
                    ' SELECT @v = expr ...: the last row sets the variables; no row leaves them as they were.
                    Dim laLinhas = Consulta(Texto(loSel))
                    If laLinhas.Count > 0 Then
                        For k = 0 To loEsp.SelectElements.Count - 1
                            Atribui(CType(loEsp.SelectElements(k), SelectSetVariable).Variable.Name, laLinhas.Last()(k))
                        Next
                    End If
                Else
                    Dim laNomes As New List(Of String), laTabelas As New List(Of String)
                    Dim laLinhas = Consulta(Texto(loSel), laNomes, laTabelas)
                    Resultado = Json(NomesOriginais(loSel, laNomes, laTabelas), laLinhas)
                End If
            Case TypeOf loStmt Is InsertStatement, TypeOf loStmt Is UpdateStatement, TypeOf loStmt Is DeleteStatement
                Linhas += Math.Max(0, Comando(Texto(loStmt)))
            Case TypeOf loStmt Is IfStatement
                Dim loIf = CType(loStmt, IfStatement)
                If Condicao(loIf.Predicate) Then
                    Roda(loIf.ThenStatement)
                ElseIf loIf.ElseStatement IsNot Nothing Then
                    Roda(loIf.ElseStatement)
                End If
            Case TypeOf loStmt Is WhileStatement
                Dim loWhile = CType(loStmt, WhileStatement)
                Do While Condicao(loWhile.Predicate)
                    Roda(loWhile.Statement)
                Loop
            Case TypeOf loStmt Is BeginEndBlockStatement
                For Each loFilho In CType(loStmt, BeginEndBlockStatement).StatementList.Statements
                    Roda(loFilho)
                Next
            Case TypeOf loStmt Is ExecuteStatement
                Procedimento(CType(loStmt, ExecuteStatement).ExecuteSpecification)
            Case TypeOf loStmt Is DeclareCursorStatement
                Dim loDc = CType(loStmt, DeclareCursorStatement)
                Cursores(loDc.Name.Value) = New Cursor With {.Consulta = loDc.CursorDefinition.Select}
            Case TypeOf loStmt Is OpenCursorStatement
                Dim loCur = AchaCursor(CType(loStmt, OpenCursorStatement).Cursor)
                loCur.Linhas = Consulta(Texto(loCur.Consulta))
                loCur.Pos = 0
            Case TypeOf loStmt Is FetchCursorStatement
                Dim loFetch = CType(loStmt, FetchCursorStatement)
                Dim loCur = AchaCursor(loFetch.Cursor)
                ' A FETCH from a cursor that was declared but not opened, or was already closed,
                ' only sets @@FETCH_STATUS to -1 here, unlike SQL Server, which raises an error
                ' that the cursor is not open.
                If loCur.Linhas IsNot Nothing AndAlso loCur.Pos < loCur.Linhas.Count Then
                    For k = 0 To loFetch.IntoVariables.Count - 1
                        Atribui(loFetch.IntoVariables(k).Name, loCur.Linhas(loCur.Pos)(k))
                    Next
                    loCur.Pos += 1
                    Vars("@@FETCH_STATUS").Valor = 0L
                Else
                    Vars("@@FETCH_STATUS").Valor = -1L
                End If
            Case TypeOf loStmt Is CloseCursorStatement
                AchaCursor(CType(loStmt, CloseCursorStatement).Cursor).Linhas = Nothing
            Case TypeOf loStmt Is DeallocateCursorStatement
                Cursores.Remove(CType(loStmt, DeallocateCursorStatement).Cursor.Name.Value)
            Case TypeOf loStmt Is SetCommandStatement, TypeOf loStmt Is SetIdentityInsertStatement, TypeOf loStmt Is SetOnOffStatement
                ' SET DATEFORMAT, IDENTITY_INSERT, NOCOUNT...: nothing to do on PostgreSQL
            Case Else
                Comando(Texto(loStmt))
        End Select
    End Sub

    Private Function AchaCursor(loId As CursorId) As Cursor
        Dim loCur As Cursor = Nothing
        If Not Cursores.TryGetValue(loId.Name.Value, loCur) Then Throw New Exception("A cursor with the name '" & loId.Name.Value & "' does not exist.")
        Return loCur
    End Function

    ' EXEC[UTE] [@rc =] proc args: a PostgreSQL procedure is CALLed, a function SELECTed.
    Private Sub Procedimento(loSpec As ExecuteSpecification)
        Dim loRef = TryCast(loSpec.ExecutableEntity, ExecutableProcedureReference)
        If loRef Is Nothing OrElse loRef.ProcedureReference.ProcedureReference Is Nothing Then Throw New Exception("EXECUTE of a string is not supported.")
        Dim loNome = loRef.ProcedureReference.ProcedureReference.Name
        Dim lcTipo As Object
        Using loCmd As New NpgsqlCommand("SELECT prokind FROM pg_proc WHERE lower(proname) = lower(@nome) LIMIT 1", Conn, Tx)
            loCmd.Parameters.AddWithValue("nome", loNome.BaseIdentifier.Value)
            lcTipo = loCmd.ExecuteScalar()
        End Using
        If lcTipo Is Nothing Then Throw New Exception("Could not find stored procedure '" & loNome.BaseIdentifier.Value & "'.")
        Dim laArgs = loRef.Parameters.Select(Function(p) If(p.Variable IsNot Nothing, p.Variable.Name.TrimStart("@"c) & " => ", "") & Texto(p.ParameterValue))
        Dim lcSql = If(CStr(lcTipo) = "p", "CALL ", "SELECT ") &
                    If(loNome.SchemaIdentifier IsNot Nothing, loNome.SchemaIdentifier.Value & ".", "") &
                    loNome.BaseIdentifier.Value & "(" & String.Join(", ", laArgs) & ")"
        Dim loRetorno = Escalar(lcSql)
        If loSpec.Variable IsNot Nothing Then
            ' The return code here is the scalar that the CALL or SELECT gives when it is
            ' integral, else 0, unlike SQL Server, where it is the value of the procedure's RETURN
            ' statement.
            Atribui(loSpec.Variable.Name, If(TypeOf loRetorno Is Integer OrElse TypeOf loRetorno Is Long OrElse TypeOf loRetorno Is Short, loRetorno, 0))
        End If
    End Sub

    ' The dynamic PIVOT of GetDataHistogramaMOAnalitico: FUNCAO by "month/year" of HistogramaMO, the period
    ' columns in text order, an empty answer when there is no period (as sp_executesql of a NULL query).
    Private Function Pivo(loScript As TSqlScript, lcLote As String) As Boolean
        If Not RegularExpressions.Regex.IsMatch(lcLote, "FOR\s+XML\s+PATH", RegularExpressions.RegexOptions.IgnoreCase) Then Return False
        Dim loFuncao As SchemaObjectFunctionTableReference = Nothing
        loScript.Accept(New Achador(Sub(f) If loFuncao Is Nothing AndAlso f.SchemaObject.BaseIdentifier.Value.Equals("HistogramaMO", StringComparison.OrdinalIgnoreCase) Then loFuncao = f))
        If loFuncao Is Nothing Then Return False
        Dim lcSql = "SELECT FUNCAO, date_part('month', PERIODO)::int::text || '/' || date_part('year', PERIODO)::int::text, " &
                    "SUM(COALESCE(QUANTIDADE, 0)) FROM HistogramaMO(" &
                    String.Join(", ", loFuncao.Parameters.Select(Function(p, i) "@p" & i)) & ") GROUP BY 1, 2"
        Dim laDados As New List(Of Object())
        Using loCmd As New NpgsqlCommand(lcSql, Conn, Tx)
            For i = 0 To loFuncao.Parameters.Count - 1
                Dim loValor = Avalia(loFuncao.Parameters(i))
                loCmd.Parameters.Add(New NpgsqlParameter("p" & i, NpgsqlTypes.NpgsqlDbType.Unknown) With {
                    .Value = If(loValor Is Nothing, CObj(DBNull.Value), Convert.ToString(loValor, Globalization.CultureInfo.InvariantCulture))})
            Next
            Using loLeitor = loCmd.ExecuteReader()
                Do While loLeitor.Read()
                    laDados.Add({loLeitor.GetValue(0), loLeitor.GetValue(1), loLeitor.GetValue(2)})
                Loop
            End Using
        End Using
        Dim laPeriodos = laDados.Select(Function(r) r(1)).OfType(Of String).Distinct().OrderBy(Function(s) s, StringComparer.Ordinal).ToList()
        If laPeriodos.Count = 0 Then Return True
        Dim laNomes As New List(Of String) From {"FUNCAO"}
        laNomes.AddRange(laPeriodos)
        Dim laLinhas As New List(Of Object())
        For Each loGrupo In laDados.GroupBy(Function(r) If(IsDBNull(r(0)), Nothing, CStr(r(0)))).OrderBy(Function(g) g.Key, StringComparer.Ordinal)
            Dim laLinha(laNomes.Count - 1) As Object
            laLinha(0) = loGrupo.Key
            For Each r In loGrupo
                If TypeOf r(1) Is String Then laLinha(laPeriodos.IndexOf(CStr(r(1))) + 1) = r(2)
            Next
            laLinhas.Add(laLinha)
        Next
        Resultado = Json(laNomes, laLinhas)
        Return True
    End Function

#End Region

#Region "Variables"

    Private Function NovaVariavel(loTipo As DataTypeReference) As Variavel
        Dim loVar As New Variavel
        Dim loSql = TryCast(loTipo, SqlDataTypeReference)
        Dim lcNome = If(loSql IsNot Nothing, loSql.SqlDataTypeOption.ToString(), If(loTipo IsNot Nothing, loTipo.Name.BaseIdentifier.Value, "")).ToLowerInvariant()
        Select Case lcNome
            Case "int", "integer", "bigint", "smallint", "tinyint" : loVar.Tipo = "int"
            Case "float", "real" : loVar.Tipo = "float"
            Case "money", "smallmoney", "decimal", "numeric" : loVar.Tipo = "num"
            Case "bit" : loVar.Tipo = "bit"
            Case "datetime", "datetime2", "smalldatetime", "date", "time", "datetimeoffset" : loVar.Tipo = "date"
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext"
                loVar.Tipo = "str"
                If loSql IsNot Nothing AndAlso lcNome.Contains("char") Then
                    loVar.Tamanho = 1    ' T-SQL: a declaration without a length holds one character
                    If loSql.Parameters.Count > 0 Then loVar.Tamanho = If(TypeOf loSql.Parameters(0) Is MaxLiteral, -1, CInt(loSql.Parameters(0).Value))
                End If
        End Select
        Return loVar
    End Function

    Private Sub Atribui(lcNome As String, loValor As Object)
        Dim loVar As Variavel = Nothing
        If Not Vars.TryGetValue(lcNome, loVar) Then Throw New Exception("Must declare the scalar variable """ & lcNome & """.")
        loVar.Valor = Converte(loVar, loValor)
    End Sub

    ' The conversion T-SQL makes when a value is stored in a variable of that type.
    Private Function Converte(loVar As Variavel, loValor As Object) As Object
        If loValor Is Nothing OrElse IsDBNull(loValor) Then Return Nothing
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Try
            Select Case loVar.Tipo
                Case "int", "float", "num", "bit"
                    If TypeOf loValor Is Boolean Then loValor = If(CBool(loValor), 1, 0)
                    If TypeOf loValor Is String Then
                        Dim lcTexto = CStr(loValor).Trim()
                        If loVar.Tipo = "bit" AndAlso lcTexto.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                        If loVar.Tipo = "bit" AndAlso lcTexto.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                        loValor = If(lcTexto = "", 0D, CObj(Double.Parse(lcTexto, Globalization.NumberStyles.Float, inv)))
                    End If
                    Select Case loVar.Tipo
                        ' A string such as '12.5' is parsed as a number and truncated to 12 here,
                        ' and the value is kept as a 64-bit integer whatever size was declared,
                        ' unlike SQL Server, which fails to convert '12.5' to int and raises an
                        ' overflow when a value exceeds int, smallint or tinyint.
                        Case "int" : Return CLng(Math.Truncate(Convert.ToDouble(loValor, inv)))
                        Case "float" : Return Convert.ToDouble(loValor, inv)
                        Case "num" : Return Convert.ToDecimal(loValor, inv)
                        Case Else : Return If(Convert.ToDouble(loValor, inv) <> 0, 1L, 0L)
                    End Select
                Case "date"
                    ' Strings are kept as written and are not checked here, unlike SQL Server,
                    ' which converts them to the date type on assignment and fails on text that is
                    ' not a valid date.
                    Return If(TypeOf loValor Is String, CStr(loValor).Trim(), loValor)
                Case "str"
                    ' Dates become yyyy-MM-dd HH:mm:ss here, unlike SQL Server, whose implicit
                    ' conversion of datetime to varchar uses its default style of month name, day,
                    ' year and a 12-hour time with AM or PM.
                    Dim lcTexto = If(TypeOf loValor Is DateTime, CDate(loValor).ToString("yyyy-MM-dd HH:mm:ss", inv), Convert.ToString(loValor, inv))
                    Return If(loVar.Tamanho > 0 AndAlso lcTexto.Length > loVar.Tamanho, lcTexto.Substring(0, loVar.Tamanho), lcTexto)
            End Select
        Catch ex As FormatException
            Throw New Exception("Conversion failed when converting the varchar value '" & Convert.ToString(loValor, inv) & "' to data type " & loVar.Tipo & ".")
        End Try
        Return loValor
    End Function

    ' The value of an expression: literals and variables directly, anything else through PostgreSQL.
    Private Function Avalia(loExpr As ScalarExpression) As Object
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case True
            Case TypeOf loExpr Is NullLiteral : Return Nothing
            Case TypeOf loExpr Is StringLiteral : Return CType(loExpr, StringLiteral).Value
            Case TypeOf loExpr Is IntegerLiteral, TypeOf loExpr Is NumericLiteral, TypeOf loExpr Is MoneyLiteral
                Return Decimal.Parse(CType(loExpr, Literal).Value, Globalization.NumberStyles.Float, inv)
            Case TypeOf loExpr Is RealLiteral : Return Double.Parse(CType(loExpr, Literal).Value, inv)
            Case TypeOf loExpr Is VariableReference
                Dim loVar As Variavel = Nothing
                If Not Vars.TryGetValue(CType(loExpr, VariableReference).Name, loVar) Then Exit Select
                Return loVar.Valor
        End Select
        Return Escalar("SELECT " & Texto(loExpr))
    End Function

    Private Function Condicao(loPred As BooleanExpression) As Boolean
        Return Convert.ToInt32(Escalar("SELECT CASE WHEN " & Texto(loPred) & " THEN 1 ELSE 0 END")) = 1
    End Function

    ' A variable's value as SQL text: an untyped literal ('12', 'abc', NULL), so PostgreSQL converts it the
    ' way SQL Server converted the typed variable; a number beside an arithmetic operator goes bare.
    Private Function Literal(loValor As Object, lbAritmetica As Boolean) As String
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case True
            Case loValor Is Nothing : Return "NULL"
            Case TypeOf loValor Is String : Return "'" & CStr(loValor).Replace("'", "''") & "'"
            Case TypeOf loValor Is DateTime : Return "'" & CDate(loValor).ToString("yyyy-MM-dd HH:mm:ss.fff", inv) & "'"
            Case TypeOf loValor Is Boolean : Return If(CBool(loValor), "'1'", "'0'")
            Case TypeOf loValor Is Double
                Dim lcNum = CDbl(loValor).ToString("R", inv)
                Return If(lbAritmetica, "(" & lcNum & ")", "'" & lcNum & "'")
            Case IsNumeric(loValor)
                Dim lcNum = Convert.ToString(loValor, inv)
                Return If(lbAritmetica, "(" & lcNum & ")", "'" & lcNum & "'")
        End Select
        Return "'" & Convert.ToString(loValor, inv).Replace("'", "''") & "'"
    End Function

#End Region

#Region "Emitting PostgreSQL text"

    Private Function Texto(loFrag As TSqlFragment) As String
        Dim loSb As New StringBuilder()
        Emite(loSb, loFrag.FirstTokenIndex, loFrag.LastTokenIndex)
        Return loSb.ToString().Trim()
    End Function

    ' A replacement applies when its whole range is being emitted, and neither it nor an addition is
    ' expanded again inside itself (their pieces may lie in the range they replace).
    Private ReadOnly EmCurso As New HashSet(Of Integer)

    Private Sub Emite(loSb As StringBuilder, lnIni As Integer, lnFim As Integer)
        Dim i = lnIni
        Do While i <= lnFim
            Dim j = i
            Dim loTroca As KeyValuePair(Of Integer, List(Of Object)) = Nothing
            If Troca.TryGetValue(i, loTroca) AndAlso loTroca.Key <= lnFim AndAlso EmCurso.Add(i) Then
                Pedacos(loSb, loTroca.Value)
                EmCurso.Remove(i)
                j = loTroca.Key
            Else
                Token(loSb, i)
            End If
            Dim laApos As List(Of Object) = Nothing
            If Apos.TryGetValue(j, laApos) AndAlso EmCurso.Add(-1 - j) Then
                Pedacos(loSb, laApos)
                EmCurso.Remove(-1 - j)
            End If
            i = j + 1
        Loop
    End Sub

    Private Sub Pedacos(loSb As StringBuilder, laPedacos As List(Of Object))
        For Each loPedaco In laPedacos
            loSb.Append(" "c)
            If TypeOf loPedaco Is TSqlFragment Then
                Emite(loSb, CType(loPedaco, TSqlFragment).FirstTokenIndex, CType(loPedaco, TSqlFragment).LastTokenIndex)
            Else
                loSb.Append(CStr(loPedaco))
            End If
            loSb.Append(" "c)
        Next
    End Sub

    Private Sub Token(loSb As StringBuilder, i As Integer)
        Dim loTok = Tokens(i)
        Select Case loTok.TokenType
            Case TSqlTokenType.WhiteSpace, TSqlTokenType.SingleLineComment, TSqlTokenType.MultilineComment
                loSb.Append(" "c)
            Case TSqlTokenType.Semicolon
            Case TSqlTokenType.Variable
                Dim lcTabela As String = Nothing
                Dim loVar As Variavel = Nothing
                If Tabelas.TryGetValue(loTok.Text, lcTabela) Then
                    loSb.Append(lcTabela)
                ElseIf Vars.TryGetValue(loTok.Text, loVar) Then
                    loSb.Append(Literal(loVar.Valor, Operador(i, -1) OrElse Operador(i, 1)))
                Else
                    Throw New Exception("Must declare the scalar variable """ & loTok.Text & """.")
                End If
            Case TSqlTokenType.QuotedIdentifier
                ' [name]: plain names go unquoted, so PostgreSQL folds them like every other name
                Dim lcNome = loTok.Text.Substring(1, loTok.Text.Length - 2).Replace("]]", "]")
                If RegularExpressions.Regex.IsMatch(lcNome, "^[A-Za-z_][A-Za-z0-9_]*$") Then
                    loSb.Append(lcNome)
                Else
                    loSb.Append(""""c).Append(lcNome.ToLowerInvariant().Replace("""", """""")).Append(""""c)
                End If
            Case TSqlTokenType.UnicodeStringLiteral
                loSb.Append(loTok.Text.Substring(1))
            Case Else
                loSb.Append(loTok.Text)
        End Select
    End Sub

    ' Whether the nearest token on that side (-1 before, 1 after) is an arithmetic operator.
    Private Function Operador(i As Integer, lnLado As Integer) As Boolean
        Dim j = i + lnLado
        Do While j >= 0 AndAlso j < Tokens.Count AndAlso Tokens(j).TokenType = TSqlTokenType.WhiteSpace
            j += lnLado
        Loop
        If j < 0 OrElse j >= Tokens.Count Then Return False
        Select Case Tokens(j).TokenType
            Case TSqlTokenType.Plus, TSqlTokenType.Minus, TSqlTokenType.Star, TSqlTokenType.Divide, TSqlTokenType.PercentSign
                Return True
        End Select
        Return False
    End Function

    ' Marks the token ranges PostgreSQL must read differently, before anything runs.
    Private Class Marcador
        Inherits TSqlFragmentVisitor
        Private ReadOnly L As Lote
        Public Sub New(loLote As Lote)
            L = loLote
        End Sub

        Private Sub Troca(loIni As Integer, lnFim As Integer, ParamArray laPedacos As Object())
            L.Troca(loIni) = New KeyValuePair(Of Integer, List(Of Object))(lnFim, laPedacos.ToList())
        End Sub

        Private Sub Apos(lnPos As Integer, ParamArray laPedacos As Object())
            If Not L.Apos.ContainsKey(lnPos) Then L.Apos(lnPos) = New List(Of Object)
            L.Apos(lnPos).AddRange(laPedacos)
        End Sub

        ' TOP n -> LIMIT n
        Public Overrides Sub Visit(node As QuerySpecification)
            If node.TopRowFilter Is Nothing Then Return
            Troca(node.TopRowFilter.FirstTokenIndex, node.TopRowFilter.LastTokenIndex)
            Apos(node.LastTokenIndex, "LIMIT", node.TopRowFilter.Expression)
        End Sub

        ' SELECT @v = expr -> SELECT expr
        Public Overrides Sub Visit(node As SelectSetVariable)
            Troca(node.FirstTokenIndex, node.Expression.FirstTokenIndex - 1)
        End Sub

        Public Overrides Sub Visit(node As SqlDataTypeReference)
            Troca(node.FirstTokenIndex, node.LastTokenIndex, TipoPg(node))
        End Sub

        ' INSERT ... SELECT literals UNION ALL SELECT literals -> INSERT ... VALUES (...), (...), so that each
        ' value takes the type of its target column.
        Public Overrides Sub Visit(node As InsertSpecification)
            Dim loFonte = TryCast(node.InsertSource, SelectInsertSource)
            Dim laFolhas As New List(Of QuerySpecification)
            If loFonte Is Nothing OrElse Not Folhas(loFonte.Select, laFolhas) Then Return
            Dim laPedacos As New List(Of Object) From {"VALUES"}
            For n = 0 To laFolhas.Count - 1
                laPedacos.Add(If(n = 0, "(", ", ("))
                For m = 0 To laFolhas(n).SelectElements.Count - 1
                    If m > 0 Then laPedacos.Add(",")
                    laPedacos.Add(CType(laFolhas(n).SelectElements(m), SelectScalarExpression).Expression)
                Next
                laPedacos.Add(")")
            Next
            Troca(loFonte.FirstTokenIndex, loFonte.LastTokenIndex, laPedacos.ToArray())
        End Sub

        Private Function Folhas(loExpr As QueryExpression, laFolhas As List(Of QuerySpecification)) As Boolean
            Dim loBin = TryCast(loExpr, BinaryQueryExpression)
            If loBin IsNot Nothing Then
                Return loBin.BinaryQueryExpressionType = BinaryQueryExpressionType.Union AndAlso loBin.All AndAlso
                       Folhas(loBin.FirstQueryExpression, laFolhas) AndAlso Folhas(loBin.SecondQueryExpression, laFolhas)
            End If
            Dim loEsp = TryCast(loExpr, QuerySpecification)
            If loEsp Is Nothing OrElse loEsp.FromClause IsNot Nothing OrElse loEsp.WhereClause IsNot Nothing OrElse loEsp.TopRowFilter IsNot Nothing OrElse
               Not loEsp.SelectElements.All(Function(e) TypeOf e Is SelectScalarExpression) Then Return False
            laFolhas.Add(loEsp)
            Return True
        End Function

        ' SET t.col = ... -> SET col = ...; UPDATE T SET ... FROM T AS t JOIN x ON c -> UPDATE T AS t SET ... FROM x WHERE c
        ' (as sent, PostgreSQL would join a second copy of T and update every row).
        Public Overrides Sub Visit(node As UpdateSpecification)
            For Each loSet In node.SetClauses.OfType(Of AssignmentSetClause)()
                If loSet.Column IsNot Nothing AndAlso loSet.Column.MultiPartIdentifier.Count > 1 Then
                    Troca(loSet.Column.FirstTokenIndex, loSet.Column.MultiPartIdentifier.Identifiers.Last().FirstTokenIndex - 1)
                End If
            Next
            Dim loAlvo = TryCast(node.Target, NamedTableReference)
            If loAlvo Is Nothing OrElse node.FromClause Is Nothing Then Return
            Dim lcAlvo = loAlvo.SchemaObject.BaseIdentifier.Value
            Dim laRefs = node.FromClause.TableReferences
            For k = 0 To laRefs.Count - 1
                Dim loJoin = TryCast(laRefs(k), QualifiedJoin)
                Dim loTab = TryCast(If(loJoin IsNot Nothing, loJoin.FirstTableReference, laRefs(k)), NamedTableReference)
                If loTab Is Nothing OrElse Not (loTab.SchemaObject.BaseIdentifier.Value.Equals(lcAlvo, StringComparison.OrdinalIgnoreCase) OrElse
                       (loTab.Alias IsNot Nothing AndAlso loTab.Alias.Value.Equals(lcAlvo, StringComparison.OrdinalIgnoreCase))) Then Continue For
                Dim loCond As BooleanExpression = Nothing
                If loJoin IsNot Nothing Then
                    If loJoin.QualifiedJoinType <> QualifiedJoinType.Inner Then Return
                    Troca(loJoin.FirstTokenIndex, loJoin.LastTokenIndex, loJoin.SecondTableReference)
                    loCond = loJoin.SearchCondition
                ElseIf laRefs.Count = 1 Then
                    Troca(node.FromClause.FirstTokenIndex, node.FromClause.LastTokenIndex)
                ElseIf k < laRefs.Count - 1 Then
                    Troca(laRefs(k).FirstTokenIndex, laRefs(k + 1).FirstTokenIndex - 1)
                Else
                    Troca(laRefs(k - 1).LastTokenIndex + 1, laRefs(k).LastTokenIndex)
                End If
                Troca(loAlvo.FirstTokenIndex, loAlvo.LastTokenIndex, loTab.SchemaObject, If(loTab.Alias IsNot Nothing, "AS " & loTab.Alias.Value, ""))
                If loCond Is Nothing Then Return
                If node.WhereClause Is Nothing Then
                    Apos(node.FromClause.LastTokenIndex, "WHERE", loCond)
                Else
                    Troca(node.WhereClause.FirstTokenIndex, node.WhereClause.FirstTokenIndex, "WHERE (")
                    Apos(node.WhereClause.LastTokenIndex, ") AND (", loCond, ")")
                End If
                Return
            Next
        End Sub

        Private Shared Function TipoPg(node As SqlDataTypeReference) As String
            Dim laPar = node.Parameters.Select(Function(p) p.Value).ToList()
            Dim lcPar = If(laPar.Count > 0, "(" & String.Join(",", laPar) & ")", "")
            Select Case node.SqlDataTypeOption
                Case SqlDataTypeOption.Int : Return "integer"
                Case SqlDataTypeOption.BigInt : Return "bigint"
                Case SqlDataTypeOption.SmallInt, SqlDataTypeOption.TinyInt, SqlDataTypeOption.Bit : Return "smallint"
                Case SqlDataTypeOption.Float : Return "double precision"
                Case SqlDataTypeOption.Real : Return "real"
                Case SqlDataTypeOption.Money, SqlDataTypeOption.SmallMoney : Return "numeric(19,4)"
                Case SqlDataTypeOption.Decimal, SqlDataTypeOption.Numeric : Return "numeric" & lcPar
                Case SqlDataTypeOption.DateTime, SqlDataTypeOption.DateTime2, SqlDataTypeOption.SmallDateTime : Return "timestamp(3)"
                Case SqlDataTypeOption.Date : Return "date"
                Case SqlDataTypeOption.Time : Return "time"
                Case SqlDataTypeOption.Char, SqlDataTypeOption.NChar : Return "char" & lcPar
                Case SqlDataTypeOption.VarChar, SqlDataTypeOption.NVarChar
                    Return If(node.Parameters.Any(Function(p) TypeOf p Is MaxLiteral), "text", "varchar" & lcPar)
                Case SqlDataTypeOption.Text, SqlDataTypeOption.NText : Return "text"
                Case SqlDataTypeOption.UniqueIdentifier : Return "uuid"
            End Select
            Return node.Name.BaseIdentifier.Value
        End Function
    End Class

    Private Class Achador
        Inherits TSqlFragmentVisitor
        Private ReadOnly Acao As Action(Of SchemaObjectFunctionTableReference)
        Public Sub New(loAcao As Action(Of SchemaObjectFunctionTableReference))
            Acao = loAcao
        End Sub
        Public Overrides Sub Visit(node As SchemaObjectFunctionTableReference)
            Acao(node)
        End Sub
    End Class

#End Region

#Region "Running and encoding"

    Private Function Comando(lcSql As String) As Integer
        Using loCmd As New NpgsqlCommand(lcSql, Conn, Tx)
            Return loCmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Escalar(lcSql As String) As Object
        Using loCmd As New NpgsqlCommand(lcSql, Conn, Tx)
            Dim loValor = loCmd.ExecuteScalar()
            Return If(IsDBNull(loValor), Nothing, loValor)
        End Using
    End Function

    ' Runs a query; with lists, also gives each column's name and base table (Nothing for an expression).
    Private Function Consulta(lcSql As String, Optional laNomes As List(Of String) = Nothing, Optional laTabelas As List(Of String) = Nothing) As List(Of Object())
        Dim laLinhas As New List(Of Object())
        Using loCmd As New NpgsqlCommand(lcSql, Conn, Tx)
            ' KeyInfo makes Npgsql look up each column's base table
            Dim lbTabelas = laNomes IsNot Nothing AndAlso Esquema.TemGrafia()
            Using loLeitor = loCmd.ExecuteReader(If(lbTabelas, Data.CommandBehavior.KeyInfo, Data.CommandBehavior.Default))
                If laNomes IsNot Nothing Then
                    Dim laEsquema = If(lbTabelas, loLeitor.GetColumnSchema(), Nothing)
                    For k = 0 To loLeitor.FieldCount - 1
                        laNomes.Add(loLeitor.GetName(k))
                        laTabelas.Add(If(laEsquema IsNot Nothing, laEsquema(k).BaseTableName, Nothing))
                    Next
                End If
                Do While loLeitor.Read()
                    Dim laLinha(loLeitor.FieldCount - 1) As Object
                    loLeitor.GetValues(laLinha)
                    laLinhas.Add(laLinha)
                Loop
            End Using
        End Using
        Return laLinhas
    End Function

    ' PostgreSQL folds unquoted names to lower case: give back the spelling of the select list (alias or
    ' column as written), else the schema's (of the column's table, or of the table functions read).
    Private Function NomesOriginais(loSel As SelectStatement, laNomes As List(Of String), laTabelas As List(Of String)) As List(Of String)
        Dim laFuncoes As New List(Of String)
        loSel.Accept(New Achador(Sub(f) laFuncoes.Add(f.SchemaObject.BaseIdentifier.Value)))
        Dim Grafia = Function(k As Integer) Esquema.Nome(laNomes(k), If(laTabelas(k) IsNot Nothing, {laTabelas(k)}, laFuncoes.ToArray()))
        Dim loExpr = loSel.QueryExpression
        Do While TypeOf loExpr Is BinaryQueryExpression OrElse TypeOf loExpr Is QueryParenthesisExpression
            loExpr = If(TypeOf loExpr Is BinaryQueryExpression, CType(loExpr, BinaryQueryExpression).FirstQueryExpression,
                        CType(loExpr, QueryParenthesisExpression).QueryExpression)
        Loop
        Dim loEsp = TryCast(loExpr, QuerySpecification)
        If loEsp Is Nothing Then Return Enumerable.Range(0, laNomes.Count).Select(Grafia).ToList()
        Dim laElem = loEsp.SelectElements
        If laElem.OfType(Of SelectStarExpression).Count() <= 1 Then
            ' by position: a single * stands for the columns the others leave; an unnamed expression has no name
            Dim laRet As New List(Of String)
            For Each loElem In laElem
                If TypeOf loElem Is SelectStarExpression Then
                    For w = 1 To laNomes.Count - (laElem.Count - 1)
                        laRet.Add(Grafia(laRet.Count))
                    Next
                Else
                    laRet.Add(If(NomeElemento(loElem), ""))
                End If
            Next
            If laRet.Count = laNomes.Count Then Return laRet
        End If
        Dim loMapa As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each loElem In laElem
            Dim lcNome = NomeElemento(loElem)
            If lcNome IsNot Nothing AndAlso Not loMapa.ContainsKey(lcNome) Then loMapa(lcNome) = lcNome
        Next
        Return Enumerable.Range(0, laNomes.Count).Select(Function(k) If(loMapa.ContainsKey(laNomes(k)), loMapa(laNomes(k)), Grafia(k))).ToList()
    End Function

    ' The alias, or the column name as written; Nothing for * and unnamed expressions.
    Private Shared Function NomeElemento(loElem As SelectElement) As String
        Dim loEsc = TryCast(loElem, SelectScalarExpression)
        If loEsc Is Nothing Then Return Nothing
        If loEsc.ColumnName IsNot Nothing Then Return loEsc.ColumnName.Value
        Dim loCol = TryCast(loEsc.Expression, ColumnReferenceExpression)
        If loCol Is Nothing OrElse loCol.MultiPartIdentifier Is Nothing Then Return Nothing
        Return loCol.MultiPartIdentifier.Identifiers.Last().Value
    End Function

    ' The rows as sql.md 1.3 asks: dates yyyy-MM-ddTHH:mm:ss, numbers of fractional types with a fraction,
    ' booleans 0/1, repeated column names kept in order.
    Private Shared Function Json(laNomes As List(Of String), laLinhas As List(Of Object())) As String
        Dim loSb As New StringBuilder("[")
        For Each laLinha In laLinhas
            If loSb.Length > 1 Then loSb.Append(","c)
            loSb.Append("{"c)
            For k = 0 To laNomes.Count - 1
                If k > 0 Then loSb.Append(","c)
                loSb.Append(Newtonsoft.Json.JsonConvert.ToString(laNomes(k))).Append(":"c).Append(ValorJson(laLinha(k)))
            Next
            loSb.Append("}"c)
        Next
        Return loSb.Append("]"c).ToString()
    End Function

    Private Shared Function ValorJson(o As Object) As String
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case True
            Case o Is Nothing OrElse IsDBNull(o) : Return "null"
            Case TypeOf o Is String : Return Newtonsoft.Json.JsonConvert.ToString(CStr(o))
            Case TypeOf o Is Boolean : Return If(CBool(o), "1", "0")
            Case TypeOf o Is Double OrElse TypeOf o Is Single OrElse TypeOf o Is Decimal
                Dim d = Convert.ToDouble(o, inv)
                If Double.IsNaN(d) OrElse Double.IsInfinity(d) Then Return "null"
                Dim lcNum = If(TypeOf o Is Decimal, CDec(o).ToString(inv), d.ToString("R", inv))
                Return If(lcNum.Contains("."c) OrElse lcNum.Contains("E"c), lcNum, lcNum & ".0")
            Case TypeOf o Is Short OrElse TypeOf o Is Integer OrElse TypeOf o Is Long OrElse TypeOf o Is Byte
                Return Convert.ToString(o, inv)
            Case TypeOf o Is DateTime OrElse TypeOf o Is DateTimeOffset OrElse TypeOf o Is DateOnly
                Dim dt As DateTime = If(TypeOf o Is DateTimeOffset, CType(o, DateTimeOffset).DateTime,
                                        If(TypeOf o Is DateOnly, CType(o, DateOnly).ToDateTime(TimeOnly.MinValue), CDate(o)))
                Return """" & dt.ToString("yyyy-MM-dd'T'HH:mm:ss.FFF", inv) & """"
            Case TypeOf o Is Byte() : Return """" & Convert.ToBase64String(CType(o, Byte())) & """"
        End Select
        Return Newtonsoft.Json.JsonConvert.ToString(Convert.ToString(o, inv))
    End Function

#End Region

End Class
