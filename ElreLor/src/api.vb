Imports System.Text
Imports System.Net
Imports System.Net.Http
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.IO

Public Module api

    Private API_ACCESS_TOKEN As String
    Private URI_API_SERVER As String = If(Environment.GetEnvironmentVariable("PCP_API_SERVER"), "http://api.lb-service.example")
    Private URI_API_PCP_USERS As String = URI_API_SERVER & "/api_pcp/users"

    Public Function getApiKey() As String

        Dim uri As String = (URI_API_SERVER & "/oauth")

        Dim client As HttpClient = New HttpClient()
        Dim post_data As String = "{""client_id"": ""YOUR_CLIENT_ID"", ""client_secret"": ""YOUR_CLIENT_SECRET"", ""grant_type"": ""client_credentials""}"
        Dim byteArray() As Byte = System.Text.Encoding.ASCII.GetBytes(post_data)
        Dim responseStream As Stream
        Dim response As HttpWebResponse

        Try
            Dim request As HttpWebRequest = WebRequest.Create(uri)
            request.Method = "POST"
            request.Accept = "application/json"
            request.ContentType = "application/json"
            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()

            response = request.GetResponse()
            responseStream = response.GetResponseStream
            Dim reader As StreamReader = New StreamReader(responseStream)

            Dim response_json As String = reader.ReadToEnd
            Dim resp_dic = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(response_json)
            Dim result = resp_dic.Item("access_token")
            Return result
        Catch e As System.Net.Http.HttpRequestException
            MsgBox("Error:" & e.Message)
            Return ""
        Catch e As TaskCanceledException
            MsgBox("Request canceled.")
            Return ""
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        Finally
            If responseStream IsNot Nothing Then responseStream.Close()
            If response IsNot Nothing Then response.Close()
        End Try

    End Function

    Public Function CallApiFunction(uri As String, json_post_data As String) As String

        Dim responseStream As Stream
        Dim response As HttpWebResponse
        Dim reader As StreamReader
        Dim response_json As String
        Dim client As HttpClient = New HttpClient()


        Try
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(json_post_data)

            Dim request As HttpWebRequest = WebRequest.Create(uri)
            request.Method = "POST"
            If API_ACCESS_TOKEN = "" Then API_ACCESS_TOKEN = getApiKey()
            request.Headers.Add("Authorization", "Bearer " & API_ACCESS_TOKEN)
            request.Accept = "application/json"
            request.ContentType = "application/json"
            request.ContentLength = byteArray.Length

            Dim dataStream As Stream = request.GetRequestStream
            dataStream.Write(byteArray, 0, byteArray.Length)


            response = request.GetResponse()
            responseStream = response.GetResponseStream
            reader = New StreamReader(responseStream)

            response_json = reader.ReadToEnd

            Return response_json
        Catch e As System.Net.Http.HttpRequestException
            MsgBox("Error:" & e.Message & " Response:" & response_json)
            Throw
        Catch e As TaskCanceledException
            MsgBox("Request canceled.")
            Throw
        Catch ex As Exception
            MsgBox(ex.Message & " Response:" & response_json)
            Throw
        Finally
            If reader IsNot Nothing Then reader.Close()
            If responseStream IsNot Nothing Then responseStream.Close()
            If response IsNot Nothing Then response.Close()
        End Try

    End Function

    Public Function api_login(lcUsername As String, lcPassword As String) As Boolean

        Dim post_data As String
        post_data = "{""jsonrpc"": ""2.0"", ""method"": ""login"", ""username"": " & JsonConvert.ToString(lcUsername) & " , ""password"": " & JsonConvert.ToString(lcPassword) & "}"
        Dim json As String = CallApiFunction(URI_API_PCP_USERS, post_data)

        Dim result = api_result(json)
        If result <> "0" Then
            gcCodUsuario = result
            SetPermissoes(gcCodUsuario)
            gbAtivo = True
            Return True
        Else
            MsgBox("Login ou Senha Inválidos")
            Return False
        End If

    End Function

    Public Function api_result(json)

        Dim resp_dic = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json)
        Dim result = resp_dic.Item("result")
        Return result

    End Function

    Private Function sqltextprepare(sqlquery)

        sqlquery = sqlquery.Replace("\", "\\")
        sqlquery = sqlquery.Replace(vbLf, String.Empty)
        sqlquery = sqlquery.Replace(vbCr, String.Empty)
        sqlquery = sqlquery.Replace(vbTab, " ")
        sqlquery = sqlquery.Replace(Chr(34), "''")
        Return sqlquery

    End Function

    Public Function api_pcp_query(sqlquery As String) As DataTable

        sqlquery = sqltextprepare(sqlquery)

        Dim post_data As String
        post_data = "{""jsonrpc"": ""2.0"", ""method"": ""sqlquery"", ""query"": """ & sqlquery & """}"

        Dim json As String = CallApiFunction(URI_API_PCP_USERS, post_data)

        Dim result = api_result(json)

        Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result)
        Return dt

    End Function

    Public Function api_pcp_executequery(sqlquery As String) As Integer

        sqlquery = sqltextprepare(sqlquery)

        Dim post_data As String
        post_data = "{""jsonrpc"": ""2.0"", ""method"": ""executequery"", ""query"": """ & sqlquery & """}"

        Dim json As String = CallApiFunction(URI_API_PCP_USERS, post_data)

        Dim result As Integer = api_result(json)
        Return result

    End Function

    Public Function api_soldelix_query(sqlquery As String) As DataTable

        sqlquery = sqltextprepare(sqlquery)

        Dim post_data As String
        post_data = "{""jsonrpc"": ""2.0"", ""method"": ""soldelix_sqlquery""," & _
                    """server"": """ & gcServidorSoldeLix & """, " & _
                    """database"": """ & gcDataBaseName & """, " & _
                    """user"": """ & gcUSUARIOBDGEOBRA & """, " & _
                    """password"": """ & gcSENHABDGEOBRA & """, " & _
                    """query"": """ & sqlquery & """}"


        Dim json As String = CallApiFunction(URI_API_PCP_USERS, post_data)

        Dim result As String = api_result(json)

        If result.Contains("[{") Or result.Contains("[]") Then
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result)
            Return dt
        Else
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)("[]")
            MsgBox(result)
            Return dt
        End If


    End Function

    Public Function api_soldelix_executequery(sqlquery As String) As Integer

        sqlquery = sqltextprepare(sqlquery)

        Dim post_data As String
        post_data = "{""jsonrpc"": ""2.0"", ""method"": ""soldelix_executequery""," & _
                    """server"": """ & gcServidorSoldeLix & """, " & _
                    """database"": """ & gcDataBaseName & """, " & _
                    """user"": """ & gcUSUARIOBDGEOBRA & """, " & _
                    """password"": """ & gcSENHABDGEOBRA & """, " & _
                    """query"": """ & sqlquery & """}"

        Dim json As String = CallApiFunction(URI_API_PCP_USERS, post_data)

        Dim result As Integer = api_result(json)
        Return result

    End Function

End Module
