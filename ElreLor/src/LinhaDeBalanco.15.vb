Imports System.Data.SqlClient

Partial Public Module LinhaDeBalanco

    '===============================================================================
    ' 64. Verifica Cadastro de obra no Soldelix   
    '===============================================================================

    Public Function VerificaCadastroDeObraSoldeLix(ByVal lcCodObra As String)


        ' The site name comes from the global gcNomeObra, not from a parameter. It goes into the
        ' price table's NOME and the configuration's DESCRICAO, so it must already hold this
        ' site's name when the function is called.
        Dim dt As New DataTable

        ' Price table '01' is created only when no row has that code, and it records the site that
        ' created it as OBRA; later sites reuse it. The configuration row and the location tree
        ' are inserted together only when the site has no configuration, so a repeat call adds
        ' nothing. Location numbers continue from the highest LOCAL in all of ALOCAIS: if it is
        ' 40, Torre gets 41 at level 1, and Térreo and Pavimento 1 to 4 get 42 to 46 at level 2,
        ' each with parent 41 and ID 1 to 5.
        Try
            ' Apostrophes are doubled so the code and name can sit inside T-SQL string literals.
            ' The whole batch goes to the budgeting database in one call.
            Dim cQuery As String = "
                        DECLARE @OBRA VARCHAR(50) = '" & Replace(lcCodObra, "'", "''") & "',
                        @TABPRECOINSUMO VARCHAR(50) = '01',
                        @NOMEOBRA VARCHAR(150) = '" & Replace(gcNomeObra, "'", "''") & "',
                        @UNIQUEIDLOCAL INTEGER = NULL

                            IF NOT EXISTS (select 1 from [AHTABPRECOINSUMO] WHERE TABPRECOINSUMO = @TABPRECOINSUMO)
                            BEGIN 
                             INSERT INTO [dbo].[AHTABPRECOINSUMO]
                               ([TABPRECOINSUMO]
                               ,[DATA]
                               ,[DATA_BASE]
                               ,[OBRA]
                               ,[DATA_CADASTRO]
                               ,[DATA_ALTERACAO]
                               ,[INVALIDA]
                               ,[USUARIO_ALTEROU]
                               ,[USUARIO_CADASTRO]
                               ,[NOME])
                         VALUES
                               (@TABPRECOINSUMO
                               ,getdate()
                               ,NULL
                               ,@OBRA
                               ,getdate()
                               ,NULL
                               ,'N'
                               ,'User'
                               ,'User'
                               ,@NOMEOBRA)
                            END

                            IF NOT EXISTS (select 1 from ACONFIGURACAODAOBRA WHERE OBRA = @OBRA)
                            BEGIN 
                             INSERT INTO [dbo].[ACONFIGURACAODAOBRA]
                                       ([OBRA]
                                       ,[DESCRICAO]
                                       ,[COMPOSICAO]
                                       ,[MATERIAL]
                                       ,[PERCENTUALBDI]
                                       ,[PERCENTUALENCARGO]
                                       ,[GRUPO1]
                                       ,[GRUPO2]
                                       ,[GRUPO3]
                                       ,[GRUPODEMAODEOBRA]
                                       ,[GRUPODEEQUIPAMENTO]
                                       ,[INSUMOEXCEDENTE]
                                       ,[INSUMOPROVISAO]
                                       ,[UNIQUEIDGRPINMOBRA]
                                       ,[UNIQUEIDGRPINEQUIP]
                                       ,[UNIQUEIDGRPINGRP1]
                                       ,[UNIQUEIDGRPINGRP2]
                                       ,[UNIQUEIDGRPINGRP3]
                                       ,[ADITIVO]
                                       ,[VERSAO]
                                       ,[TURMA]
                                       ,[UNIQUEIDLOCAL]
                                       ,[NOMEORCAMENTO]
                                       ,[ENDERECO]
                                       ,[MUNICIPIO]
                                       ,[CLIENTE]
                                       ,[OBSERVACAO]
                                       ,[UNIDADE]
                                       ,[QUANTIDADE]
                                       ,[TABELAINSUMOS]
                                       ,[UNIQUEIDTURMA]
                                       ,[tipovlrinformado]
                                       ,[DTELABORACAO]
                                       ,[VLRINFORMADO]
                                       ,[TRECHO])
                                 VALUES
                                       (@OBRA
                                       ,'" & Replace(gcNomeObra, "'", "''") & "'
                                       ,NULL
                                       ,'01'
                                       ,0
                                       ,0
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,3
                                       ,4
                                       ,0
                                       ,0
                                       ,0
                                       ,'000001'
                                       ,'Default'
                                       ,'01'
                                       ,1
                                       ,'INICIAL'
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,NULL
                                       ,0
                                       ,'001'
                                       ,1
                                       ,0
                                       ,NULL
                                       ,NULL
                                       ,NULL
		                               )

                                    SET @UNIQUEIDLOCAL = (SELECT (ISNULL(MAX(LOCAL),0)+1) AS NOVOLOCAL FROM ALOCAIS)

		                            INSERT INTO ALOCAIS (OBRA,LOCAL,DESCRICAO,UNIQUEIDLOCAL,UNIQUEIDLOCALMAE,ID,NIVEL) VALUES
		                            (@OBRA,@UNIQUEIDLOCAL,'Torre',@UNIQUEIDLOCAL,NULL,0,1),
		                            (@OBRA,@UNIQUEIDLOCAL+1,'Térreo',@UNIQUEIDLOCAL+1,@UNIQUEIDLOCAL,1,2),
		                            (@OBRA,@UNIQUEIDLOCAL+2,'Pavimento 1',@UNIQUEIDLOCAL+2,@UNIQUEIDLOCAL,2,2),
		                            (@OBRA,@UNIQUEIDLOCAL+3,'Pavimento 2',@UNIQUEIDLOCAL+3,@UNIQUEIDLOCAL,3,2),
		                            (@OBRA,@UNIQUEIDLOCAL+4,'Pavimento 3',@UNIQUEIDLOCAL+4,@UNIQUEIDLOCAL,4,2),
		                            (@OBRA,@UNIQUEIDLOCAL+5,'Pavimento 4',@UNIQUEIDLOCAL+5,@UNIQUEIDLOCAL,5,2)

                            END
                           "


            ' The result is whatever the query call returns. The function has no declared return
            ' type, so callers receive an Object.
            Dim codProc As Integer = api_soldelix_executequery(cQuery)
            Return codProc

        Catch ex As Exception

            ' The stack trace is appended so the report shows where the failure happened. After
            ' reporting, -1 is returned.
            TratamentoDeErros("Erro : " & ControlChars.NewLine & ex.Message & " Linha : " & ex.StackTrace)

            Return -1

        End Try

    End Function

#Region "OBRAS"

    ''' <summary>
    ''' Val turns the code into a number before it enters the query. Val("12abc") gives 12, and text
    ''' with no leading digits gives 0.
    ''' </summary>
    Public Function GetDataEMPRESA(ByVal lcEmpresa As String)

        ' dt starts as an empty table and is then replaced by whatever api_pcp_query returns.
        Dim dt As New DataTable

        Try
            ' EMPRESA is compared as a number, so "007" and "7" find the same company. Every
            ' column of the matching row is returned.
            Dim cQuery As String = " select * from [EMPRESAS]
                        where
                         empresa = " & Val(lcEmpresa)

            ' On an exception the error is reported and the function ends without a Return, so the
            ' caller receives Nothing.
            dt = api_pcp_query(cQuery)

            ' No return type is declared, so the table goes back as an Object. InsertObra assigns
            ' it straight to a DataTable variable.
            Return dt

        Catch ex As Exception

            ' This report carries the stack trace as well as the message. InsertObra, DeleteObra
            ' and UpdateObra report only the message.
            TratamentoDeErros("Erro : " & ControlChars.NewLine & ex.Message & " Linha : " & ex.StackTrace)

        End Try

    End Function

    ''' <summary>
    ''' The row is filed under lcCodEmpresa, but the database settings copied into it come from the
    ''' current company in gcEmpresa.
    ''' </summary>
    Public Function InsertObra(ByVal lcCodEmpresa As String, ByVal lcDescricao As String) As Boolean

        Dim code As Integer
        Dim query As String
        ' These four values come from the current company's EMPRESAS row. They are written into
        ' the new site's BDGEOBRA, SERVIDOR, USUARIOBDGEOBRA and SENHABDGEOBRA columns, so each
        ' site row holds its own copy of them.
        Dim lcBanco As String = ""
        Dim lcServidor As String = ""
        Dim lcUsuario As String = ""
        Dim lcSenha As String = ""

        ' The order is: company lookup, then budgeting code, then insert. If either of the first
        ' two raises an exception, no OBRAS row is written.
        Try

            ' If the company has no row, or the lookup returned Nothing, reading row 0 throws. The
            ' Catch then reports the error and returns False.
            Dim dt As DataTable = GetDataEMPRESA(gcEmpresa)

            ' A NULL column leaves its setting as an empty string rather than failing the insert.
            If Not IsDBNull(dt.Rows.Item(0)("BANCODEDADOS")) Then
                lcBanco = dt.Rows.Item(0)("BANCODEDADOS")
            End If

            If Not IsDBNull(dt.Rows.Item(0)("SERVIDOR")) Then
                lcServidor = dt.Rows.Item(0)("SERVIDOR")
            End If

            If Not IsDBNull(dt.Rows.Item(0)("LOGIN")) Then
                lcUsuario = dt.Rows.Item(0)("LOGIN")
            End If

            If Not IsDBNull(dt.Rows.Item(0)("SENHA")) Then
                lcSenha = dt.Rows.Item(0)("SENHA")
            End If

            ' The budgeting code is fetched before the insert because it is stored in
            ' CODOBRA_SOLDELIX.
            Dim lcCodObra As String = GetNewCodObraSoldeLix()

            ' The new site gets placeholder address text and '000' for CEP, phone and fax. PRAZO,
            ' DIASPULMAO, UNIDADES and ORCAMENTO are 100, ATIVA is 1, ORCAMENTO_CONTRATO is
            ' 'EXECUTIVO', and the start, end and production dates are all the moment of
            ' insertion. The user code is written to RESPONSAVEL and USUARIO followed by five
            ' spaces. OBRA is not in the column list.
            Dim cmd As New SqlCommand

            ' @CODCIDADE takes the first city found for the company, and stays NULL when the
            ' company has none.
            query = " DECLARE @CODCIDADE AS INTEGER " & _
                    " SET @CODCIDADE = (SELECT TOP 1 [CIDADE] FROM [CIDADES] WHERE EMPRESA = " & Val(lcCodEmpresa) & ")" & _
                    "                                                                              INSERT INTO OBRAS" & _
                    "                              ([EMPRESA]" & _
                    "                                          ,[DESCRICAO]" & _
                    "                                         ,[ENDERECO]" & _
                    "                                            ,[NUMERO]" & _
                    "                                       ,[COMPLEMENTO]" & _
                    "                                       ,[BAIRRO]" & _
                    "                                         ,[CEP]" & _
                    "                                           ,[CIDADE]" & _
                    "                                           ,[FONE]" & _
                    "                                          ,[FAX]" & _
                    "                                          ,[RESPONSAVEL]" & _
                    "                                      ,[DATAINICIO]" & _
                    "                                      ,[PRAZO]" & _
                    "                                      ,[DIASPULMAO]" & _
                    "                                      ,[UNIDADES]" & _
                    "                                      ,[ORCAMENTO]" & _
                    "                                      ,[ESTOQUE]" & _
                    "                                      ,[ATIVA]" & _
                    "                                      ,[USUARIO]" & _
                    "                                      ,[DTINC]" & _
                    "                                      ,[DATAFIM]" & _
                    "                                      ,[AREACONSTRUIDA]" & _
                    "                                      ,[DATAPRODUCAO]" & _
                    "                                      ,[BDGEOBRA]" & _
                    "                                      ,[CODOBRA_SOLDELIX]" & _
                    "                                      ,[ORCAMENTO_CONTRATO]" & _
                    "                                      ,[SERVIDOR]" & _
                    "                                      ,[USUARIOBDGEOBRA]" & _
                    "                                      ,[SENHABDGEOBRA])" & _
                    "                              VALUES" & _
                    "                                                   (" & _
                    "                                   " & Val(lcCodEmpresa) & _
                    "                                   ,'" & Replace(lcDescricao, "'", "''") & "'" & _
                    "                              ,'ENDERECO'" & _
                    "                              ,'NUMERO'" & _
                    "                              ,'COMPLEMENTO'" & _
                    "                              ,'BAIRRO'" & _
                    "                              ,'000'" & _
                    "                              ,@CODCIDADE" & _
                    "                              ,'000'" & _
                    "                              ,'000'" & _
                    "                              ,'" & Replace(gcCodUsuario, "'", "''") & "     '" & _
                    "                              ,getdate()" & _
                    "                              ,100" & _
                    "                              ,100" & _
                    "                              ,100" & _
                    "                              ,100" & _
                    "                              ,0" & _
                    "                              ,1" & _
                    "                              ,'" & Replace(gcCodUsuario, "'", "''") & "     '" & _
                    "                              ,getdate() " & _
                    "                              ,getdate() " & _
                    "                              ,0" & _
                    "                              ,getdate()" & _
                    "                             ,'" & Replace(lcBanco, "'", "''") & "'" & _
                    "                              ,'" & Replace(lcCodObra, "'", "''") & "'" & _
                    "                             ,'EXECUTIVO'" & _
                    "                              ,'" & Replace(lcServidor, "'", "''") & "'" & _
                    "                             ,'" & Replace(lcUsuario, "'", "''") & "'" & _
                    "                              ,'" & Replace(lcSenha, "'", "''") & "')" & _
                    "                "

            ' True is returned whenever no exception is raised, whatever code the call returns.
            code = api_pcp_executequery(query)

            ' The new site's number is not read back, so the caller learns only that no exception
            ' occurred.
            Return True

        Catch ex As Exception

            ' Only the message is reported here, without the stack trace.
            TratamentoDeErros(ex.Message)

            ' False covers an exception from any step: the company lookup, reading row 0, fetching
            ' the budgeting code, or the insert itself.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Only the sites register is touched. The site's configuration and locations in the budgeting
    ''' database are left as they are.
    ''' </summary>
    Public Function DeleteObra(ByVal lcObra As String) As Boolean

        ' Both deletes run in one batch. The site's OBRASUSUARIO rows go first, so no link row is
        ' left for a site that has been removed.
        Try

            Dim code As Integer
            Dim query As String

            Dim cmd As New SqlCommand

            ' The company comes from gcEmpresa, not from a parameter. A non-numeric site code
            ' becomes 0 through Val.
            query = " DECLARE @OBRA AS INTEGER = " & Val(lcObra) & "
                DECLARE @EMPRESA AS INTEGER = " & Val(gcEmpresa) & "

                DELETE FROM OBRASUSUARIO WHERE EMPRESA = @EMPRESA AND OBRA = @OBRA

                DELETE FROM OBRAS WHERE EMPRESA = @EMPRESA AND OBRA = @OBRA"

            ' Deleting a site that does not exist still returns True.
            code = api_pcp_executequery(query)

            Return True

        Catch ex As Exception

            ' As in InsertObra, only the message is reported.
            TratamentoDeErros(ex.Message)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Only DESCRICAO changes. If no row matches, nothing is updated and True is still returned.
    ''' </summary>
    Public Function UpdateObra(ByVal lcCodEmpresa As String, ByVal lcCodObra As String, ByVal lcDescricao As String) As Boolean

        ' Unlike DeleteObra, the company comes from the lcCodEmpresa parameter rather than from
        ' gcEmpresa.
        Try

            Dim code As Integer
            Dim query As String

            Dim cmd As New SqlCommand

            ' Quotes in the description are doubled. The company and site codes pass through Val,
            ' so non-numeric text becomes 0.
            query = " 
                    UPDATE OBRAS SET
                     DESCRICAO = '" & Replace(lcDescricao, "'", "''") & "'
                    WHERE
                     EMPRESA = " & Val(lcCodEmpresa) & "
                    AND
                     OBRA = " & Val(lcCodObra) & "
                "

            ' The number of updated rows is not checked. A code that Val turns into 0 matches only
            ' a row whose EMPRESA or OBRA is 0.
            code = api_pcp_executequery(query)

            Return True

        Catch ex As Exception

            TratamentoDeErros(ex.Message)

            Return False

        End Try

    End Function

#End Region

End Module
