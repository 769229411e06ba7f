' Holds the app-wide state and database readers for the production-line balance (linha de balanço)
' screens. Because it is a Module, every field, property and form reference is one shared copy
' that any form can read or replace. Each reader builds a T-SQL string, runs every text argument
' through EscapaAspasLB so embedded quotes stay inside their literals, and sends it through
' api.api_soldelix_query, which gives back a DataTable. ProgramacaoIns writes through
' api.api_soldelix_executequery instead. A failed query is reported through
' Geral.TratamentoDeErros where a Catch calls it, and the reader then returns the empty DataTable
' it created before the Try.
Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Holiday dates shared by the module; it starts as an empty list rather than Nothing, so items
    ''' can be added or read without a null check.
    ''' </summary>
    Private loFeriados As List(Of Date) = New List(Of Date)

    Private _lnCodEmpresa As Integer

    ''' <summary>
    ''' Current company code; a plain backing field with no validation, so any integer, including
    ''' zero, is kept exactly as set.
    ''' </summary>
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    Private _lcCodObraSoldeLix As String

    ''' <summary>
    ''' Current construction-site code, kept as text; the readers below take the site as a String
    ''' and escape it before use.
    ''' </summary>
    Public Property CodObraSoldeLix() As String
        Get
            Return _lcCodObraSoldeLix
        End Get
        Set(ByVal value As String)
            _lcCodObraSoldeLix = value
        End Set
    End Property

    Private _lnCodVersao As String

    ''' <summary>
    ''' Current version code, stored as a String even though the histogram readers take the version
    ''' as an Integer, so callers converting between the two must handle non-numeric text.
    ''' </summary>
    Public Property CodVersao() As String
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As String)
            _lnCodVersao = value
        End Set
    End Property

    Private _lnCodPacote As Integer

    ''' <summary>
    ''' Current package code, stored without range checks.
    ''' </summary>
    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    Private _lnNivel As Integer

    ''' <summary>
    ''' Current level value, stored without range checks.
    ''' </summary>
    Public Property Nivel() As Integer
        Get
            Return _lnNivel
        End Get
        Set(ByVal value As Integer)
            _lnNivel = value
        End Set
    End Property


    ''' <summary>
    ''' A BindingList raises ListChanged when tasks are added, removed or reset, so grids bound to
    ''' it refresh without being reloaded by hand.
    ''' </summary>
    Public tasks As System.ComponentModel.BindingList(Of ElreLor.ProjectDataControlLibrarySample.MyTask)
    Public TasksTable As System.Data.DataTable
    Public SelectedGridTask As KS.Gantt.TaskItem

    Private gdDataInicioGrafico As Date
    ''' <summary>
    ''' Input grouping type, "1" until some caller replaces it.
    ''' </summary>
    Public lcTipoAgrupamentoInsumo As String = "1"

    ''' <summary>
    ''' Shared handles to open forms; each stays Nothing until assigned, so code reaching another
    ''' form through these must check for Nothing first.
    ''' </summary>
    Public ofrmGraficoFF As frmGraficoFF
    Public ofrmGraficoHistoMO As frmGraficoHistoMO
    Public ofrmLinhasDeProducao As frmLinhasDeProducao
    Public ofrmServicos As FrmServicos
    Public ofrmPrintPreview As FrmPrintPreview
    Public ofrmOSIF As FrmOSIF
    Public ofrmServicosOrcamento As frmServicosOrcamento
    Public ofrmSelecionaServicos As FrmSelecionaServicos
    Public ofrmProgramacao As FrmProgramacao
    Public ofrmSelecionaTurma As FrmSelecionaTurma2
    Public ofrmObras As frmObras
    Public lnNivelArvoreDeLocal As Integer


    ''' <summary>
    ''' Programação de canteiro de obras
    ''' </summary>
    ''' <param name="lcProgramacao">String com a programação</param>
    ''' <param name="lcTurma">String com a turma</param>
    ''' <param name="lcServico">String com o serviço</param>
    ''' <param name="lcUNIQUEIDLOCAL">Identificador do local</param>
    ''' <param name="ldDataInicio">Data de Inicio</param>
    ''' <param name="ldDataFim">Data de Fim</param>
    ''' <param name="lnQuantidade">Quantidade</param>
    ''' <param name="lnIDTabelaPrecoServico">String com o codigo tabela</param>
    Public Function ProgramacaoIns(ByVal lcObra As String, ByVal lcProgramacao As String, ByVal lcTurma As String, ByVal lcServico As String, _
                                   ByVal lcUNIQUEIDLOCAL As String, ByVal ldDataInicio As Date, ByVal ldDataFim As Date, ByVal lnQuantidade As Double, _
                                   ByVal lnIDTabelaPrecoServico As String) As Boolean

        Try
            Dim lcComando As String

            Dim lnResult As Integer

            ' Builds one T-SQL batch that declares a typed variable for each argument and then
            ' executes the stored procedure PROGRAMACAOIns with them in declaration order. Text
            ' values are escaped and quoted. Dates use the pattern yyyy-MM-dd HH:mm:ss so the
            ' server reads them as datetime literals. The quantity goes in unquoted with the
            ' invariant culture, so a value shown as 12,5 under a comma-decimal culture is written
            ' as 12.5 and is not split at the comma. The local id is quoted text assigned to a
            ' float variable, so the server converts it.
            lcComando = "DECLARE @RC int
                                    DECLARE @OBRA varchar(20) = '" & EscapaAspasLB(lcObra) & "'
                                    DECLARE @PROGRAMACAO varchar(100) = '" & EscapaAspasLB(lcProgramacao) & "'
                                    DECLARE @TURMA varchar(20) = '" & EscapaAspasLB(lcTurma) & "'
                                    DECLARE @SERVICO varchar(20) = '" & EscapaAspasLB(lcServico) & "'
                                    DECLARE @UNIQUEIDLOCAL float = '" & EscapaAspasLB(lcUNIQUEIDLOCAL) & "' 
                                    DECLARE @DATAINICIO datetime = '" & ldDataInicio.ToString("yyyy-MM-dd HH:mm:ss") & "'
                                    DECLARE @DATAFIM datetime = '" & ldDataFim.ToString("yyyy-MM-dd HH:mm:ss") & "'
                                    DECLARE @QUANTIDADE float = " & lnQuantidade.ToString(System.Globalization.CultureInfo.InvariantCulture) & "
                                    DECLARE @UNIQUEIDTABPRCSERV varchar(20) = '" & EscapaAspasLB(lnIDTabelaPrecoServico) & "' 


                                    EXECUTE @RC = [dbo].[PROGRAMACAOIns] 
                                       @OBRA
                                      ,@PROGRAMACAO
                                      ,@TURMA
                                      ,@SERVICO
                                      ,@UNIQUEIDLOCAL
                                      ,@DATAINICIO
                                      ,@DATAFIM
                                      ,@QUANTIDADE
                                      ,@UNIQUEIDTABPRCSERV
                                     "
            ' Runs the batch as a non-query. The method's True result only means that no exception
            ' was raised on this path.
            lnResult = api.api_soldelix_executequery(lcComando)

            Return True

        Catch ex As Exception
            ' Closes the shared progress form before the error handler runs, so no progress window
            ' is left open while the message is shown.
            Genericas.oFrmProcesso.Close()
            Geral.TratamentoDeErros(ex.Message)
            Return True
        Finally

        End Try

    End Function

    Public Function GetDataRelPacotesLinhaDeProducao(ByVal lcEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' The inner query pairs each package (LINHASDEPRODUCAO) of the given company, site and
            ' version that has GRUPO = 0 with its own local in ALOCAIS, giving DESC_LOCAL. The
            ' outer LEFT JOIN then looks up the parent local through UNIQUEIDLOCALMAE, giving
            ' DESC_LOCAL_MAE and the parent's id. A package whose local has no parent still
            ' returns, with those two columns null. Rows are ordered by parent local id, then
            ' parent package code, then package ID, so packages sit under their parent local.
            limga = "              Declare @OBRA     VARCHAR(50) = '" & EscapaAspasLB(lcObra) & "'									
			  Declare @EMPRESA     VARCHAR(50) = '" & EscapaAspasLB(lcEmpresa) & "'									
			  Declare @CODVERSAO     VARCHAR(50) = '" & EscapaAspasLB(lcCodVersao) & "'									
															
              											
          SELECT 
           PACOTE.CODIGO, 											
     	   PACOTE.LINHADEPRODUCAO,
		   ALOCAIS.DESCRICAO AS DESC_LOCAL_MAE,
		   PACOTE.DESC_LOCAL,
		   PACOTE.Data_Inicial,
		   PACOTE.Data_Final,
		   PACOTE.Duracao_Pacote,
		   ALOCAIS.id,
		   PACOTE.ID AS PCT_ID
	   
		   FROM
		  (    												
              SELECT
               PACOTE.CODIGO, 											
			   PACOTE.LINHADEPRODUCAO,
			   ALOCAIS.DESCRICAO AS DESC_LOCAL,   										
			   PACOTE.Data_Inicial,
			   PACOTE.Data_Final,
			   PACOTE.Duracao_Pacote,
			   PACOTE.CODPACOTEMAE,
			   PACOTE.LOCAL,
			   PACOTE.GRUPO,
               ALOCAIS.UNIQUEIDLOCAL,            										
               ALOCAIS.UNIQUEIDLOCALMAE,         										
               ALOCAIS.ID,                       										
               ALOCAIS.NIVEL                    										
               FROM																			
               LINHASDEPRODUCAO PACOTE,												
               ALOCAIS
               WHERE	
                  ALOCAIS.UNIQUEIDLOCAL = PACOTE.LOCAL       									
                 AND                                  										
                 ALOCAIS.OBRA = @OBRA	          									
			   	 AND															
                PACOTE.EMPRESA = @EMPRESA 											
                 And															
                PACOTE.OBRA = @OBRA														
                 And									
                PACOTE.CODVERSAO = @CODVERSAO 
				 And									
                PACOTE.GRUPO = 0
		) PACOTE 
		LEFT OUTER JOIN          					
                  ALOCAIS ON    									
                (                                     										
                  ALOCAIS.UNIQUEIDLOCAL = PACOTE.UNIQUEIDLOCALMAE        									
                 And                                   										
                 ALOCAIS.OBRA = @OBRA 	          									
                )     		
			ORDER BY 
			ALOCAIS.ID, 
			PACOTE.CODPACOTEMAE, 
			PACOTE.ID"

            ' Any exception from the query call leaves ltComando as the empty table created before
            ' the Try, and that empty table is what the Catch returns.
            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            ' The message includes the stack trace as well as the exception text.
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataComposicao(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodPacote As String, ByVal lcLocal As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Reads the table-valued function ComposicaoPacoteLocal with the five escaped
            ' arguments in company, site, version, package, local order. A fixed '1' is passed as
            ' the sixth argument.
            limga = "select * from ComposicaoPacoteLocal('" & EscapaAspasLB(lnEmpresa) & "','" & EscapaAspasLB(lcObra) & "','" & EscapaAspasLB(lcCodVersao) & "','" & EscapaAspasLB(lcCodPacote) & "','" & EscapaAspasLB(lcLocal) & "','1') "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataHistogramaMOSintetico(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer, ByVal lnCodGrupoLB As Integer) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Totals QUANTIDADE per PERIODO across all rows that HistogramaMO returns, giving one
            ' row per period. The integer arguments are joined in as digits, which need no
            ' escaping. Company and version are quoted while the group code is not.
            limga = "SELECT PERIODO,SUM(QUANTIDADE) AS QUANTIDADE FROM HistogramaMO('" & lnEmpresa & "','" & EscapaAspasLB(lcObra) & "','" & lnCodVersao & "'," & lnCodGrupoLB & ") GROUP BY PERIODO"

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function


    Public Function GetDataHistogramaMOAnalitico(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer, ByVal lnCodGrupoLB As Integer) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Builds a pivot whose columns are not known until run time. The first statement
            ' gathers the distinct month/year labels from HistogramaMO and brackets each one with
            ' QUOTENAME. FOR XML PATH('') joins them into one string, and STUFF drops the leading
            ' comma, so months 3 and 4 of a year Y give [3/Y],[4/Y]. That list is pasted into
            ' @query, which pivots the summed QUANTIDADE of each FUNCAO into those month columns.
            ' sp_executesql then runs the query.
            limga = "            Declare @cols AS NVARCHAR(MAX),    " & _
                    "                                                                                              @query  AS NVARCHAR(MAX)    " & _
                    "                                                                                                                                                                                                                          " & _
                    "Select @cols = STUFF((SELECT distinct ',' +     " & _
                    "                                                                                                                QUOTENAME(CAST(DatePart(mm, PERIODO) As VARCHAR) +                                                                                '/'+cast(datepart(yyyy,PERIODO) as varchar))                                                                                       From HistogramaMO('" & lnEmpresa & "','" & EscapaAspasLB(lcObra) & "','" & lnCodVersao & "'," & lnCodGrupoLB & ")                                                                                         " & _
                    "                  For XML PATH(''), TYPE).value('.', 'NVARCHAR(MAX)')    " & _
                    ",1,1,'')    " & _
                    "                                                                                                                                                                                                                                                                                                                                  " & _
                    "Set @query = 'SELECT FUNCAO,' + @cols + '     " & _
                    "                                                                                                                          from     " & _
                    "    " & _
                    "                                                                                                                               (    " & _
                    "                                                                                                                                    Select     " & _
                    "                                                                                                         " & vbTab & vbTab & vbTab & vbTab & "     " & _
                    "                                                                                                                          b.FUNCAO,     " & _
                    "                                                                                                                        (CAST(datePART(mm,PERIODO) AS VARCHAR)+''/''+     " & _
                    "                                                                                                                    cast(DatePart(yyyy,PERIODO) As varchar)) As PERIODO2,     " & _
                    "                                                                                                           ISNULL(b.QUANTIDADE,0) AS QUANTIDADE     " & _
                    "                                                                                                                                                                                                                                                                                                                                    " & _
                    "                                                                                         FROM HistogramaMO(''" & lnEmpresa & "'',''" & EscapaAspasLB(EscapaAspasLB(lcObra)) & "'',''" & lnCodVersao & "''," & lnCodGrupoLB & ") b     " & _
                    "                                                                                                                                                           ) x    " & _
                    "                                                                                                                                 pivot     " & _
                    "                                                                                                                             (     " & _
                    "                                                                                                                                    sum(QUANTIDADE)     " & _
                    "                                                                                                                                  For PERIODO2 in (' + @cols + ')     " & _
                    "                                                                                               ) p '    " & _
                    "                                                                                                                                                                                                                                                  " & _
                    "  execute sp_executesql @query;                                                                                                    "

            ' The batch returns the pivot result set produced by sp_executesql. It has one row per
            ' FUNCAO and one column per month label, and a month with no quantity for that FUNCAO
            ' is null.
            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            ' On failure the empty table is returned and no error message is shown.
            Return ltComando
        End Try

    End Function


    Public Function GetDataPercentualFFMes(ByVal lnEmpresa As Integer, ByVal lcObra As String, ByVal lnCodVersao As Integer, ByVal lnCodGrupoLB As Integer, ByVal ldDataInicial As Date, ByVal ldDataFinal As Date) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Reads PrevistoFFMesLinhaDeBalanco for the company, site and version between the two
            ' dates. The dates are formatted like those in ProgramacaoIns. The result is aliased
            ' FFMES.
            limga = "select * from PrevistoFFMesLinhaDeBalanco('" & lnEmpresa & "','" & EscapaAspasLB(lcObra) & "','" & lnCodVersao & "','" & ldDataInicial.ToString("yyyy-MM-dd HH:mm:ss") & "','" & ldDataFinal.ToString("yyyy-MM-dd HH:mm:ss") & "')  FFMES "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataValoresProramacao(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcProgramacao As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' ValoresProgramacao receives the site before the company, which is not the order of
            ' this method's parameters. Keep the call's argument order when editing, not the
            ' parameter order.
            limga = "SELECT * FROM ValoresProgramacao('" & EscapaAspasLB(lcObra) & "','" & EscapaAspasLB(lnEmpresa) & "','" & EscapaAspasLB(lcCodVersao) & "','" & EscapaAspasLB(lcProgramacao) & "') "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataCodigosOSI(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcCodPacote As String, ByVal lcLocal As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Lists each distinct order code in ORDEMSERVICOINTENSAO for the company, site,
            ' version and local.
            limga = "select DISTINCT CODIGO from ORDEMSERVICOINTENSAO  WHERE                                   EMPRESA = '" & EscapaAspasLB(lnEmpresa) & "'  AND OBRA = '" & EscapaAspasLB(lcObra) & "'  AND CODVERSAO = '" & EscapaAspasLB(lcCodVersao) & "'  AND LOCAL = '" & EscapaAspasLB(lcLocal) & "'"
            ' A package value of -1 means "any package". The comparison converts the string to a
            ' number, so "-1" skips the CODPACOTE filter and any other numeric value adds it.
            If lcCodPacote <> -1 Then
                limga = limga & "  AND CODPACOTE = '" & EscapaAspasLB(lcCodPacote) & "'"
            End If

            ltComando = api.api_soldelix_query(limga)

            Return ltComando


        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataOSsProgramacao(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcProgramacao As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Groups service orders of the given company, site and version, keeping only rows that
            ' have a matching ACONFIGURACAOTURMAS entry with the given programming name, site,
            ' service and local. The comma join to PRG is filtered in WHERE, so it acts as an
            ' inner join. QTD_SERVICO counts the matched service rows per order group. Package
            ' data comes through a LEFT JOIN, so orders without a matching package still appear
            ' with null package columns. DESCLOCALPACOTE here is the description of the order's
            ' own local, found through ALOCAIS2 by OSI.LOCAL. Rows are ordered by package code.
            limga = "SELECT                                                                         OSI.CODIGO,                                                                  	OSI.OBRA,                                                                 	OSI.CODPACOTE,                                                            	OSI.CODVERSAO,                                                            	OSI.TURMA,                                                                	OSI.LOCAL AS UNIQUEIDLOCAL,                                               	PCT.LOCAL AS LOCALPACOTE,                                                 	ALOCAIS2.DESCRICAO AS DESCLOCALPACOTE,                                     	PCT.LINHADEPRODUCAO,                                                      	PCT.DATA_INICIAL,                                                         	PCT.DATA_FINAL,                                                           	COUNT(OSI.SERVICO) AS QTD_SERVICO                                                     FROM                                                                         ORDEMSERVICOINTENSAO OSI                                            LEFT OUTER JOIN LINHASDEPRODUCAO PCT ON                                               PCT.CODIGO = OSI.CODPACOTE                                       									AND                                       									PCT.OBRA = '" & EscapaAspasLB(lcObra) & "'               									AND                                       									PCT.EMPRESA = '" & EscapaAspasLB(lnEmpresa) & "'         									AND                                       									PCT.CODVERSAO = '" & EscapaAspasLB(lcCodVersao) & "'     		LEFT OUTER JOIN (SELECT * FROM ALOCAIS WHERE OBRA = '" & EscapaAspasLB(lcObra) & "') ALOCAIS2 ON                                                        ALOCAIS2.UNIQUEIDLOCAL = OSI.LOCAL                                  ,                                                                                      ACONFIGURACAOTURMAS PRG                                                      WHERE                                                              OSI.OBRA = '" & EscapaAspasLB(lcObra) & "'                                                AND                                                                            OSI.EMPRESA = '" & EscapaAspasLB(lnEmpresa) & "'                                          AND                                                                            OSI.CODVERSAO = '" & EscapaAspasLB(lcCodVersao) & "'                                      AND                                                                            PRG.OBRA = '" & EscapaAspasLB(lcObra) & "'                                                AND                                                                                      PRG.SERVICO = OSI.SERVICO                                        AND                                                                                      PRG.UNIQUEIDLOCAL = OSI.LOCAL                                    AND                                                                            PRG.NOME = '" & EscapaAspasLB(lcProgramacao) & "'                                                     GROUP BY                                                                     OSI.CODIGO,                                                                  OSI.LOCAL,                                                                   OSI.OBRA,                                                                    OSI.CODPACOTE,                                                               OSI.CODVERSAO,                                                               OSI.TURMA,                                                                   PCT.LOCAL,                                                                   ALOCAIS2.DESCRICAO,                                                           PCT.DATA_INICIAL,                                                            PCT.DATA_FINAL,                                                              PCT.LINHADEPRODUCAO                                                          ORDER BY                                                                     OSI.CODPACOTE                                                  "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataOSPavProgramacao(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcLocal As String, ByVal lcProgramacao As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try


            ' Returns the orders whose package lies in the given local. PCT and ALOCAIS are joined
            ' through WHERE, so an order must have both its package and the package's local row to
            ' appear. The PRG subquery counts, per site, local, crew and package, the orders'
            ' services that have a configuration row with the same crew and service. Its
            ' programming-name filter sits in the ON clause, so orders with no such configuration
            ' still appear, with QTD_SERVICO null. DESCLOCALPACOTE is the description of the
            ' package's local.
            limga = " SELECT                                                           DISTINCT OSI.CODIGO,                                           OSI.OBRA,                                                      OSI.CODPACOTE,                                                 OSI.CODVERSAO,                                                 OSI.TURMA,                                                     OSI.LOCAL,                                                     PCT.LOCAL AS LOCALPACOTE,                                      ALOCAIS.DESCRICAO AS DESCLOCALPACOTE,                          PCT.LINHADEPRODUCAO,                                           PCT.DATA_INICIAL,                                              PCT.DATA_FINAL,                                                 PRG.QTD_SERVICO                                                FROM                                                            ORDEMSERVICOINTENSAO OSI                                          LEFT OUTER JOIN (SELECT                                  		                     OSI2.OBRA,                           		                   	 OSI2.LOCAL,                          		                 	 OSI2.TURMA,                          		                 	 OSI2.CODPACOTE,                      		                 	 PRG.NOME,                                                      COUNT(OSI2.SERVICO) AS QTD_SERVICO                                             FROM                                                                   ORDEMSERVICOINTENSAO OSI2,                                                       ACONFIGURACAOTURMAS PRG                                                         WHERE                                                                   OSI2.OBRA = PRG.OBRA                                                     AND OSI2.LOCAL = PRG.UNIQUEIDLOCAL                                                  AND OSI2.TURMA = PRG.TURMA                                                          AND OSI2.SERVICO = PRG.SERVICO                                                        GROUP BY                                    		                            OSI2.OBRA,                           		                          	 OSI2.LOCAL,                          		                        	 OSI2.TURMA,                          		                        	 OSI2.CODPACOTE,                      		                        	 PRG.NOME  ) PRG                                                         ON PRG.OBRA = OSI.OBRA                                                AND PRG.LOCAL = OSI.LOCAL                                             AND PRG.CODPACOTE = OSI.CODPACOTE AND PRG.TURMA = OSI.TURMA                                     AND PRG.NOME = '" & EscapaAspasLB(lcProgramacao) & "'     , LINHASDEPRODUCAO PCT,                                          ALOCAIS                                                       WHERE                                                           OSI.EMPRESA = '" & EscapaAspasLB(lnEmpresa) & "'                              AND                                                            OSI.OBRA = '" & EscapaAspasLB(lcObra) & "'                                    AND                                                            OSI.CODVERSAO = '" & EscapaAspasLB(lcCodVersao) & "'                          AND                                                            PCT.LOCAL = '" & EscapaAspasLB(lcLocal) & "'                                  AND                                                            PCT.EMPRESA = OSI.EMPRESA                                      AND                                                            PCT.OBRA = OSI.OBRA                                            AND                                                            PCT.CODVERSAO = OSI.CODVERSAO                                  AND                                                            PCT.CODIGO = OSI.CODPACOTE                                     AND                                                            ALOCAIS.OBRA = OSI.OBRA                                        AND                                                            ALOCAIS.UNIQUEIDLOCAL = PCT.LOCAL                                    GROUP BY                                                          OSI.CODIGO,                                                     OSI.LOCAL,                                                     OSI.OBRA,                                                       OSI.CODPACOTE,                                                  OSI.CODVERSAO,                                                  OSI.TURMA,                                                      PCT.LOCAL,                                                      ALOCAIS.DESCRICAO,                                              PCT.DATA_INICIAL,                                              PCT.DATA_FINAL,                                                 PRG.QTD_SERVICO,                                                 PCT.LINHADEPRODUCAO                                          "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Public Function GetDataOSporPavimento(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String, ByVal lcLocal As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Same rows as GetDataOSPavProgramacao without the service count. All joins are inner,
            ' so only orders that have a package in the given local and a matching ALOCAIS row are
            ' returned. DISTINCT and GROUP BY both collapse duplicate order rows.
            limga = " SELECT                                              DISTINCT OSI.CODIGO,                              OSI.OBRA,                                         OSI.CODPACOTE,                                    OSI.CODVERSAO,                                    OSI.TURMA,                                        PCT.LOCAL AS LOCALPACOTE,                         ALOCAIS.DESCRICAO AS DESCLOCALPACOTE,             PCT.LINHADEPRODUCAO,                              PCT.DATA_INICIAL,                                 PCT.DATA_FINAL                                   FROM                                               ORDEMSERVICOINTENSAO OSI,                         LINHASDEPRODUCAO PCT,                             ALOCAIS                                          WHERE                                              OSI.EMPRESA = '" & EscapaAspasLB(lnEmpresa) & "'                 AND                                               OSI.OBRA = '" & EscapaAspasLB(lcObra) & "'                       AND                                               OSI.CODVERSAO = '" & EscapaAspasLB(lcCodVersao) & "'             AND                                               PCT.LOCAL = '" & EscapaAspasLB(lcLocal) & "'                     AND                                               PCT.EMPRESA = OSI.EMPRESA                         AND                                               PCT.OBRA = OSI.OBRA                               AND                                               PCT.CODVERSAO = OSI.CODVERSAO                     AND                                               PCT.CODIGO = OSI.CODPACOTE                        AND                                               ALOCAIS.OBRA = OSI.OBRA                           AND                                               ALOCAIS.UNIQUEIDLOCAL = PCT.LOCAL                       GROUP BY                                             OSI.CODIGO,                                        OSI.OBRA,                                          OSI.CODPACOTE,                                     OSI.CODVERSAO,                                     OSI.TURMA,                                         PCT.LOCAL,                                         ALOCAIS.DESCRICAO,                                 PCT.DATA_INICIAL,                                 PCT.DATA_FINAL,                                    PCT.LINHADEPRODUCAO                             "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function


    Public Function GetDataServicosProgramacao(ByVal lnEmpresa As String, ByVal lcObra As String, ByVal lcCodVersao As String,
                                               ByVal lcProgramacao As String) As DataTable

        Dim limga As String
        Dim ltComando As New DataTable

        Try

            ' Reads the configured services of the given programming name on the given site,
            ' including predecessors, quantity and planned start and end dates.
            limga = " SELECT                                                           PRG.PREDECESSORES,                                             PRG.SERVICO,                                                   PRG.UNIQUEID,                                                  PRG.QUANTIDADE,                                                PRG.DATAINICIO,                                                PRG.DATAFIM                                                   FROM                                                                 ACONFIGURACAOTURMAS PRG                                  WHERE                                                            PRG.NOME = '" & EscapaAspasLB(lcProgramacao) & "'                            AND PRG.OBRA = '" & EscapaAspasLB(lcObra) & "'                               "

            ltComando = api.api_soldelix_query(limga)

            Return ltComando

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return ltComando
        End Try

    End Function

    Private Function EscapaAspasLB(ByVal lcValor As String) As String
        ' Doubles every single quote so the value stays inside one T-SQL string literal: D'AGUA
        ' becomes D''AGUA. A value that is placed inside a literal which is itself parsed again
        ' must go through this twice.
        Return Replace(lcValor, "'", "''")
    End Function

    ''' <summary>
    ''' Opens the crews of the current company and site, as FrmProgramacao does.
    ''' </summary>
    Public Sub ShowTurmas()
        ' Each call creates a new crews form, so calling this twice opens two windows.
        Dim loTurmas As New frmTurmas
        ' CInt raises an exception if gcEmpresa is not numeric text, and nothing here catches it.
        loTurmas.CodEmpresa = CInt(gcEmpresa)
        loTurmas.CodObra = gcCodObraSoldeLix
        ' Show opens the form without blocking, so this method returns at once while the form
        ' stays open.
        loTurmas.Show()
    End Sub

End Module
