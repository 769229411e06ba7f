' Stand-in for the data API server: the spelling SQL Server would give a column of the schema. The schema's names are
' upper case except those its view GRAFIA_COLUNAS (TABELA, COLUNA) lists, TABELA being a lower-case table or function.
Public Module Esquema

    Private Grafia As Dictionary(Of String, String)   ' "tabela.coluna" in lower case -> spelling

    ' Reads the view once; until it can be read every name is given in upper case.
    Public Sub Carrega(loConn As NpgsqlConnection)
        If Grafia IsNot Nothing Then Return
        Try
            Dim loMapa As New Dictionary(Of String, String)
            Using loCmd As New NpgsqlCommand("SELECT TABELA, COLUNA FROM GRAFIA_COLUNAS", loConn)
                Using loLeitor = loCmd.ExecuteReader()
                    Do While loLeitor.Read()
                        loMapa(loLeitor.GetString(0).ToLowerInvariant() & "." & loLeitor.GetString(1).ToLowerInvariant()) = loLeitor.GetString(1)
                    Loop
                End Using
            End Using
            Grafia = loMapa
        Catch ex As PostgresException
        End Try
    End Sub

    Public Function TemGrafia() As Boolean
        Return Grafia IsNot Nothing AndAlso Grafia.Count > 0
    End Function

    ' The spelling of column lcNome of the first of laTabelas that lists it, else upper case.
    Public Function Nome(lcNome As String, laTabelas As IEnumerable(Of String)) As String
        Dim lcGrafia As String = Nothing
        If Grafia IsNot Nothing Then
            For Each lcTabela In laTabelas
                If Grafia.TryGetValue(lcTabela.ToLowerInvariant() & "." & lcNome.ToLowerInvariant(), lcGrafia) Then Return lcGrafia
            Next
        End If
        Return lcNome.ToUpperInvariant()
    End Function

End Module
