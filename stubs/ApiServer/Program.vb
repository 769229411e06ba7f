' Stand-in for the data API server that api.vb (URI_API_SERVER) talks to: HTTP on 127.0.0.1, /oauth and
' /api_pcp/users (login, sqlquery, executequery, soldelix_sqlquery, soldelix_executequery) over PostgreSQL.
Public Module Program

    Public ConnString As String

    ' Arguments: [port] [connection string]; otherwise PCP_API_PORT and PCP_PG, then the defaults.
    Public Sub Main(args As String())
        Dim lcPorta As String = If(args.Length > 0, args(0), Environment.GetEnvironmentVariable("PCP_API_PORT"))
        If String.IsNullOrEmpty(lcPorta) Then lcPorta = "5080"
        ConnString = If(args.Length > 1, args(1), Environment.GetEnvironmentVariable("PCP_PG"))
        If String.IsNullOrEmpty(ConnString) Then ConnString = "Host=127.0.0.1;Username=postgres;Password=postgres;Database=pcp"
        ' dbo first in the path, and day-month dates as the client's culture writes them, unless the string says otherwise
        Dim loCs As New NpgsqlConnectionStringBuilder(ConnString)
        If String.IsNullOrEmpty(loCs.SearchPath) Then loCs.SearchPath = "dbo,public"
        If String.IsNullOrEmpty(loCs.Options) Then loCs.Options = "-c DateStyle=ISO,DMY"
        ConnString = loCs.ConnectionString

        Dim loListener As New HttpListener()
        loListener.Prefixes.Add("http://127.0.0.1:" & lcPorta & "/")
        loListener.Start()
        Console.WriteLine("ApiServer listening on http://127.0.0.1:" & lcPorta & "/")
        Do
            Dim loCtx As HttpListenerContext = loListener.GetContext()
            Threading.Tasks.Task.Run(Sub() Atende(loCtx))
        Loop
    End Sub

    Private Sub Atende(loCtx As HttpListenerContext)
        Dim lcResposta As String
        Try
            Dim lcCorpo As String
            Using loLeitor As New IO.StreamReader(loCtx.Request.InputStream, Encoding.UTF8)
                lcCorpo = loLeitor.ReadToEnd()
            End Using
            Dim lcCaminho As String = loCtx.Request.Url.AbsolutePath.TrimEnd("/"c).ToLowerInvariant()
            If lcCaminho = "/oauth" Then
                ' Any request gets this same fixed token, with no check of the credentials in the
                ' body, unlike an OAuth 2.0 token endpoint, which authenticates the client before
                ' it issues a token.
                lcResposta = "{""access_token"":""pcp-local-token"",""token_type"":""Bearer"",""expires_in"":86400}"
            ElseIf lcCaminho = "/api_pcp/users" Then
                ' The request's id is never read and id is always null here, where a JSON-RPC 2.0
                ' server echoes the id of the request it answers.
                lcResposta = "{""jsonrpc"":""2.0"",""result"":" & Metodo(LeJson(lcCorpo)) & ",""id"":null}"
            Else
                loCtx.Response.StatusCode = 404
                lcResposta = "{""error"":""not found""}"
            End If
        Catch ex As Exception
            ' A failure comes back as a plain string in result with HTTP status 200, unlike
            ' JSON-RPC 2.0, which reports failures in an error member with a code.
            lcResposta = "{""jsonrpc"":""2.0"",""result"":" & Newtonsoft.Json.JsonConvert.ToString(ex.Message) & ",""id"":null}"
        End Try
        Dim laBytes As Byte() = Encoding.UTF8.GetBytes(lcResposta)
        loCtx.Response.ContentType = "application/json; charset=utf-8"
        loCtx.Response.ContentLength64 = laBytes.Length
        loCtx.Response.OutputStream.Write(laBytes, 0, laBytes.Length)
        loCtx.Response.Close()
    End Sub

    ' Runs one method and gives the JSON text of its result.
    Private Function Metodo(loReq As Dictionary(Of String, String)) As String
        Dim lcMetodo As String = Nothing
        loReq.TryGetValue("method", lcMetodo)
        Dim lcSql As String = Nothing
        loReq.TryGetValue("query", lcSql)
        Select Case lcMetodo
            Case "login"
                Return Newtonsoft.Json.JsonConvert.ToString(Login(If(loReq.GetValueOrDefault("username"), ""), If(loReq.GetValueOrDefault("password"), "")))
            Case "sqlquery", "soldelix_sqlquery"
                Dim loLote As New Lote()
                Dim lcErro As String = loLote.Executa(If(lcSql, ""))
                Return Newtonsoft.Json.JsonConvert.ToString(If(lcErro, If(loLote.Resultado, "[]")))
            Case "executequery", "soldelix_executequery"
                Dim loLote As New Lote()
                Dim lcErro As String = loLote.Executa(If(lcSql, ""))
                If lcErro IsNot Nothing Then Return Newtonsoft.Json.JsonConvert.ToString(lcErro)
                Return loLote.Linhas.ToString(Globalization.CultureInfo.InvariantCulture)
            Case Else
                ' An unknown method is likewise answered as a result string, where JSON-RPC 2.0
                ' gives an error with code -32601.
                Return Newtonsoft.Json.JsonConvert.ToString("Unknown method: " & lcMetodo)
        End Select
    End Function

    ' The user's code as text, or "0" when the login or the password does not match.
    Private Function Login(lcUsuario As String, lcSenha As String) As String
        Using loConn As New NpgsqlConnection(ConnString)
            loConn.Open()
            Using loCmd As New NpgsqlCommand("SELECT USUARIO FROM USUARIOS WHERE lower(LOGIN) = lower(@login) AND SENHA = @senha", loConn)
                loCmd.Parameters.AddWithValue("login", lcUsuario)
                loCmd.Parameters.AddWithValue("senha", lcSenha)
                Dim loCodigo As Object = loCmd.ExecuteScalar()
                If loCodigo Is Nothing OrElse IsDBNull(loCodigo) Then Return "0"
                Return Convert.ToString(loCodigo, Globalization.CultureInfo.InvariantCulture)
            End Using
        End Using
    End Function

    ' Reads the flat JSON object api.vb builds by concatenation. Its query text is not escaped, so a
    ' backslash that starts no valid escape stays a backslash.
    Private Function LeJson(lcTexto As String) As Dictionary(Of String, String)
        Dim loCampos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i As Integer = lcTexto.IndexOf("{"c) + 1
        Do While i > 0 AndAlso i < lcTexto.Length
            Do While i < lcTexto.Length AndAlso (Char.IsWhiteSpace(lcTexto(i)) OrElse lcTexto(i) = ","c)
                i += 1
            Loop
            If i >= lcTexto.Length OrElse lcTexto(i) <> """"c Then Exit Do
            Dim lcChave As String = LeString(lcTexto, i)
            i = lcTexto.IndexOf(":"c, i) + 1
            If i = 0 Then Exit Do
            Do While i < lcTexto.Length AndAlso Char.IsWhiteSpace(lcTexto(i))
                i += 1
            Loop
            If i < lcTexto.Length AndAlso lcTexto(i) = """"c Then
                loCampos(lcChave) = LeString(lcTexto, i)
            Else
                Dim lnInicio As Integer = i
                Do While i < lcTexto.Length AndAlso lcTexto(i) <> ","c AndAlso lcTexto(i) <> "}"c
                    i += 1
                Loop
                loCampos(lcChave) = lcTexto.Substring(lnInicio, i - lnInicio).Trim()
            End If
        Loop
        Return loCampos
    End Function

    ' Reads a JSON string starting at the quote at i; leaves i after the closing quote.
    Private Function LeString(lcTexto As String, ByRef i As Integer) As String
        Dim loSb As New StringBuilder()
        i += 1
        Do While i < lcTexto.Length AndAlso lcTexto(i) <> """"c
            Dim c As Char = lcTexto(i)
            If c = "\"c AndAlso i + 1 < lcTexto.Length Then
                Dim e As Char = lcTexto(i + 1)
                Dim lnPos As Integer = "\""/bfnrt".IndexOf(e)
                If lnPos >= 0 Then
                    loSb.Append(("\""/" & ChrW(8) & ChrW(12) & vbLf & vbCr & vbTab).Chars(lnPos))
                    i += 2
                    Continue Do
                ElseIf e = "u"c AndAlso i + 5 < lcTexto.Length AndAlso
                       Integer.TryParse(lcTexto.Substring(i + 2, 4), Globalization.NumberStyles.HexNumber, Nothing, 0) Then
                    loSb.Append(ChrW(Convert.ToInt32(lcTexto.Substring(i + 2, 4), 16)))
                    i += 6
                    Continue Do
                End If
            End If
            loSb.Append(c)
            i += 1
        Loop
        i += 1
        Return loSb.ToString()
    End Function

End Module

