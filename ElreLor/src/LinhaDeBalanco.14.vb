' Stores and reads line-of-balance versions, the holidays of each site, per-location line counts
' and budget totals, and imports production lines from an Excel sheet. SoldeLix SQL runs through
' api_soldelix_executequery and api_soldelix_query, the script table is read through
' api_pcp_query, and any caught exception is passed to TratamentoDeErros. LoadFeriados fills the
' shared loFeriados list, and Feriado reads that list, so LoadFeriados must run first for Feriado
' to return True. UpdateDataBase and ImportaLBExcel both report progress with AtualizaBarra.
' ImportaLBExcel also closes the shared oFrmProcesso form when the user cancels.
Imports ADODB
Imports Telerik.WinControls.UI
Imports KS.Gantt.v8
Imports FastReport
Imports FastReport.Utils
Imports FastReport.Data
Imports Newtonsoft.Json.Linq


Partial Public Module LinhaDeBalanco


#Region "PCP"

#Region "LinhasDeBalanco"
    ''' <summary>
    ''' Adds one version row to LINHASDEBALANCO with all of its display settings. It returns True
    ''' once the INSERT has run without an exception, and False after the error has been reported.
    ''' The USUARIO column is filled from gcCodUsuario.
    ''' </summary>
    Function InsertLinhaDeBalanco(ByVal lnEMPRESA As Integer _
                                  , ByVal lcOBRA As String _
                                  , ByVal lcANOTACOES As String _
                                  , ByVal ldDATA_INCLUSAO As DateTime _
                                  , ByVal lcVersaoDescricao As String _
                                  , ByVal lbLINHA_DE_BASE As Boolean _
                                  , ByVal lnCODVERSAO As String _
                                  , ByVal lcCodUsuario As String _
                                  , ByVal lnQTD_LINHASPORSECAO As Integer _
                                  , ByVal lnDATA_INICIOGRAFICO As DateTime _
                                  , ByVal lbMARCAR_PACOTES_CONCLUIDOS As Boolean _
                                  , ByVal lbAUTO_POSICAO As Boolean _
                                  , ByVal lbOCULTAR_PACOTES_CONCLUIDOS As Boolean _
                                  , ByVal lbEXIBIR_PERCENTUAL_REALIZADO As Boolean _
                                  , ByVal lbEXIBIR_DESCPACOTE As Boolean _
                                  , ByVal lbEXIBIR_PERCENTDIA As Boolean _
                                  , ByVal lbEXIBIR_PESO_FF As Boolean _
                                  , ByVal lnCOR_SABDOMFER As Integer _
                                  , ByVal lnPOSICAO_DESCPACOTE As Integer _
                                  , ByVal lnTabelaPrecoServico As Double,
                                  ByVal lnAlturaDaLinha As Integer,
                                  ByVal lnAlturaDaBarra As Integer,
                                  ByVal lnEspessuraLinhaSecao As Integer,
                                  ByVal lnNivelLB As Integer,
                                  ByVal lbDUASCOLUNASPORDIA As Boolean)

        Try
            ' GetCodigoLinhaBase returning anything other than -1 means the site already has a
            ' baseline version, so the new version is always stored as a non-baseline one. The
            ' caller's flag counts only for the first baseline of a site.
            If GetCodigoLinhaBase(lnEMPRESA, lcOBRA) <> -1 Then
                lbLINHA_DE_BASE = False
            End If
            ' SET DATEFORMAT yMd makes SQL Server read the 'yyyy-MM-dd HH:mm:ss' literals as
            ' year-month-day whatever the session language is. Text values are quoted with their
            ' single quotes doubled, so O'Neil is sent as 'O''Neil'. Booleans go in as 0 or 1
            ' through Convert.ToInt32. lnCODVERSAO is a String placed without quotes into Codigo,
            ' so it has to hold a plain number.
            Dim lcQuery As String = "SET DATEFORMAT yMd " _
            & "INSERT INTO LINHASDEBALANCO " _
            & "      ([EMPRESA] " _
            & "      ,[OBRA] " _
            & "      ,[ANOTACOES] " _
            & "      ,[DATA_INCLUSAO] " _
            & "      ,[VERSAO] " _
            & "      ,[LINHA_DE_BASE] " _
            & "      ,[Codigo] " _
            & "      ,[QTD_LINHASPORSECAO] " _
            & "      ,[DATA_INICIOGRAFICO] " _
            & "      ,[AUTO_POSICAO] " _
            & "      ,[MARCAR_PACOTES_CONCLUIDOS] " _
            & "      ,[OCULTAR_PACOTES_CONCLUIDOS] " _
            & "      ,[EXIBIR_PERCENTUAL_REALIZADO] " _
            & "      ,[EXIBIR_DESCPACOTE] " _
            & "      ,[EXIBIR_PERCENTDIA] " _
            & "      ,[EXIBIR_PESO_FF] " _
            & "      ,[COR_SABDOMFER] " _
            & "      ,[POSICAO_DESCPACOTE] " _
            & "      ,[UNIQUEIDTABPRECOSERVICO_PADRAO] " _
            & "      ,[USUARIO] " _
            & "      ,[ALTURALINHA] " _
            & "      ,[ALTURABARRA] " _
            & "      ,[NIVELLB] " _
            & "      ,[DUASCOLUNASPORDIA] " _
            & "      ,[ESPESSURALINHASECAO]) " _
            & "VALUES " _
            & "      (" & lnEMPRESA _
            & "      , '" & lcOBRA.Replace("'", "''") & "' " _
            & "      ,   '" & lcANOTACOES.Replace("'", "''") & "' " _
                    & ", '" & ldDATA_INCLUSAO.ToString("yyyy-MM-dd HH:mm:ss") & "' " _
            & "      , '" & lcVersaoDescricao.Replace("'", "''") & "' " _
            & "      ,  " & Convert.ToInt32(lbLINHA_DE_BASE) _
            & "      ,  " & lnCODVERSAO _
            & "      , " & lnQTD_LINHASPORSECAO _
            & "      , '" & lnDATA_INICIOGRAFICO.ToString("yyyy-MM-dd HH:mm:ss") & "' " _
                & "      ,  " & Convert.ToInt32(lbAUTO_POSICAO) _
                    & "      , " & Convert.ToInt32(lbMARCAR_PACOTES_CONCLUIDOS) _
            & "      , " & Convert.ToInt32(lbOCULTAR_PACOTES_CONCLUIDOS) _
            & "      , " & Convert.ToInt32(lbEXIBIR_PERCENTUAL_REALIZADO) _
            & "      , " & Convert.ToInt32(lbEXIBIR_DESCPACOTE) _
            & "      , " & Convert.ToInt32(lbEXIBIR_PERCENTDIA) _
            & "      , " & Convert.ToInt32(lbEXIBIR_PESO_FF) _
            & "      , " & lnCOR_SABDOMFER _
            & "      , " & lnPOSICAO_DESCPACOTE _
            & "      , " & lnTabelaPrecoServico _
            & "      , " & gcCodUsuario _
            & "      , " & lnAlturaDaLinha _
            & "      , " & lnAlturaDaBarra _
            & "      , " & lnNivelLB _
            & "      , " & Convert.ToInt32(lbDUASCOLUNASPORDIA) _
            & "      , " & lnEspessuraLinhaSecao & ")        "

            ' The count returned by the call is not checked, so True only means the statement ran
            ' without throwing.
            Dim I As Integer = api_soldelix_executequery(lcQuery)

            Return True
        Catch LcEx As Exception
            ' Only the message text is passed on here, unlike the holiday methods, which also send
            ' the stack trace.
            TratamentoDeErros(LcEx.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Saves the settings of an existing version (the row EMPRESA, OBRA, CODIGO) with the same
    ''' fields InsertLinhaDeBalanco writes; DATA_INCLUSAO and USUARIO stay as inserted. The baseline
    ''' flag is forced off when another version of the site is already the baseline.
    ''' </summary>
    Function UpdateLinhaDeBalanco(ByVal lnEMPRESA As Integer _
                                  , ByVal lcOBRA As String _
                                  , ByVal lnCODVERSAO As Integer _
                                  , ByVal lcANOTACOES As String _
                                  , ByVal lcVersaoDescricao As String _
                                  , ByVal lbLINHA_DE_BASE As Boolean _
                                  , ByVal lnQTD_LINHASPORSECAO As Integer _
                                  , ByVal lnDATA_INICIOGRAFICO As DateTime _
                                  , ByVal lbMARCAR_PACOTES_CONCLUIDOS As Boolean _
                                  , ByVal lbAUTO_POSICAO As Boolean _
                                  , ByVal lbOCULTAR_PACOTES_CONCLUIDOS As Boolean _
                                  , ByVal lbEXIBIR_PERCENTUAL_REALIZADO As Boolean _
                                  , ByVal lbEXIBIR_DESCPACOTE As Boolean _
                                  , ByVal lbEXIBIR_PERCENTDIA As Boolean _
                                  , ByVal lbEXIBIR_PESO_FF As Boolean _
                                  , ByVal lnCOR_SABDOMFER As Integer _
                                  , ByVal lnPOSICAO_DESCPACOTE As Integer _
                                  , ByVal lnTabelaPrecoServico As Double,
                                  ByVal lnAlturaDaLinha As Integer,
                                  ByVal lnAlturaDaBarra As Integer,
                                  ByVal lnEspessuraLinhaSecao As Integer,
                                  ByVal lnNivelLB As Integer,
                                  ByVal lbDUASCOLUNASPORDIA As Boolean) As Boolean

        ' Fields are written in the same 0/1 and quoted-text form as in InsertLinhaDeBalanco. This
        ' keeps a row written by either method in the same shape.
        Try
            Dim lnCodBase As Integer = GetCodigoLinhaBase(lnEMPRESA, lcOBRA)
            ' The version that is already the baseline can keep its flag, and any other version
            ' asking for it is stored as 0. For example, if version 2 is the baseline, updating
            ' version 2 with True writes 1, while updating version 3 with True writes 0. If there
            ' is no baseline yet, the caller's flag is written unchanged.
            If lnCodBase <> -1 And lnCodBase <> lnCODVERSAO Then
                lbLINHA_DE_BASE = False
            End If
            ' The WHERE on EMPRESA, OBRA and CODIGO selects the single version. If no row matches,
            ' nothing changes and the method still returns True.
            Dim lcQuery As String = "SET DATEFORMAT yMd " _
            & "UPDATE LINHASDEBALANCO SET " _
            & "       [ANOTACOES] = '" & lcANOTACOES.Replace("'", "''") & "' " _
            & "      ,[VERSAO] = '" & lcVersaoDescricao.Replace("'", "''") & "' " _
            & "      ,[LINHA_DE_BASE] = " & Convert.ToInt32(lbLINHA_DE_BASE) _
            & "      ,[QTD_LINHASPORSECAO] = " & lnQTD_LINHASPORSECAO _
            & "      ,[DATA_INICIOGRAFICO] = '" & lnDATA_INICIOGRAFICO.ToString("yyyy-MM-dd HH:mm:ss") & "' " _
            & "      ,[AUTO_POSICAO] = " & Convert.ToInt32(lbAUTO_POSICAO) _
            & "      ,[MARCAR_PACOTES_CONCLUIDOS] = " & Convert.ToInt32(lbMARCAR_PACOTES_CONCLUIDOS) _
            & "      ,[OCULTAR_PACOTES_CONCLUIDOS] = " & Convert.ToInt32(lbOCULTAR_PACOTES_CONCLUIDOS) _
            & "      ,[EXIBIR_PERCENTUAL_REALIZADO] = " & Convert.ToInt32(lbEXIBIR_PERCENTUAL_REALIZADO) _
            & "      ,[EXIBIR_DESCPACOTE] = " & Convert.ToInt32(lbEXIBIR_DESCPACOTE) _
            & "      ,[EXIBIR_PERCENTDIA] = " & Convert.ToInt32(lbEXIBIR_PERCENTDIA) _
            & "      ,[EXIBIR_PESO_FF] = " & Convert.ToInt32(lbEXIBIR_PESO_FF) _
            & "      ,[COR_SABDOMFER] = " & lnCOR_SABDOMFER _
            & "      ,[POSICAO_DESCPACOTE] = " & lnPOSICAO_DESCPACOTE _
            & "      ,[UNIQUEIDTABPRECOSERVICO_PADRAO] = " & lnTabelaPrecoServico _
            & "      ,[ALTURALINHA] = " & lnAlturaDaLinha _
            & "      ,[ALTURABARRA] = " & lnAlturaDaBarra _
            & "      ,[NIVELLB] = " & lnNivelLB _
            & "      ,[DUASCOLUNASPORDIA] = " & Convert.ToInt32(lbDUASCOLUNASPORDIA) _
            & "      ,[ESPESSURALINHASECAO] = " & lnEspessuraLinhaSecao _
            & " WHERE EMPRESA = " & lnEMPRESA _
            & "   AND OBRA = '" & lcOBRA.Replace("'", "''") & "' " _
            & "   AND CODIGO = " & lnCODVERSAO

            Dim I As Integer = api_soldelix_executequery(lcQuery)

            Return True
        Catch LcEx As Exception
            TratamentoDeErros(LcEx.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the result of api_soldelix_executequery, or -1 after an error has been reported.
    ''' </summary>
    Function DeleteFeriado(lccODObra As String _
                                   , ByVal lnCodigo As Integer)

        Dim loDt As New DataTable
        Try
            ' The holiday is found by site and code. The remaining codes are not renumbered, so
            ' gaps can appear. AtualizaFeriado gives each new holiday MAX(CODIGO)+1, so a new code
            ' never reuses one below the current highest.
            Dim lcQuery As String = _
            " DELETE " _
            & "   FROM   FERIADOS " _
            & "   WHERE  OBRA = '" & lccODObra.Replace("'", "''") & "'" _
            & "   AND CODIGO = " & lnCodigo.ToString & " " _
            & "         "

            Dim I As Integer = api_soldelix_executequery(lcQuery)


            Return I
        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message & " Linha : " & LcEx.StackTrace)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Inserts or updates one holiday of a site in a single batch. It returns the result of
    ''' api_soldelix_executequery, or -1 after the error has been reported.
    ''' </summary>
    Function AtualizaFeriado(lccODObra As String _
                                           , ByVal lnCodigo As Integer _
                                           , ByVal ldData As DateTime _
                                           , ByVal lcDescricao As String)

        Dim loDt As New DataTable
        Try
            ' When no row has this site and lnCodigo, the insert branch ignores lnCodigo and uses
            ' MAX(CODIGO)+1 for the site, or 1 for a site with no holidays. For example, with
            ' codes 1, 2 and 5, a call with an unknown code inserts code 6. When the row does
            ' exist, only DATA and DESCRICAO are overwritten.
            Dim lcQuery As String = _
            " IF NOT EXISTS(SELECT 1 " _
            & "   FROM   FERIADOS " _
            & "   WHERE  OBRA = '" & lccODObra.Replace("'", "''") & "'" _
            & "   AND CODIGO = " & lnCodigo.ToString & " ) " _
            & "        BEGIN " _
            & "            DECLARE @NEWCOD  INT" _
            & "            SET @NEWCOD = (SELECT ISNULL(MAX(CODIGO),0)+1 AS NEWCOD FROM " _
            & "                   FERIADOS WHERE OBRA = '" & lccODObra.Replace("'", "''") & "')" _
            & "                                           " _
            & "                  INSERT INTO FERIADOS( " _
            & "                   [OBRA],	[CODIGO],[DATA],[DESCRICAO]) " _
            & "            VALUES ('" & lccODObra.Replace("'", "''") & "',@NEWCOD " _
            & "            ,'" & ldData.ToString("yyyy-MM-dd HH:mm:ss") & "'     " _
                 & "           , '" & lcDescricao.Replace("'", "''") & "')     " _
            & "        END ELSE BEGIN  " _
            & "           " _
            & "            UPDATE FERIADOS " _
            & "            SET DATA = '" & ldData.ToString("yyyy-MM-dd HH:mm:ss") & "'  " _
                               & "       , DESCRICAO = '" & lcDescricao.Replace("'", "''") & "' " _
                & "WHERE   " _
            & "   OBRA = '" & lccODObra.Replace("'", "''") & "' " _
            & "   AND CODIGO = " & lnCodigo.ToString & " " _
            & "         " _
            & "       END " _
            & "         "

            Dim I As Integer = api_soldelix_executequery(lcQuery)


            Return I
        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message & " Linha : " & LcEx.StackTrace)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Saves how many lines a location of a site gets in CONFIGLOCAISLB. It inserts the row when
    ''' the site and location pair is missing and updates QUANTIDADELINHAS otherwise. Errors are
    ''' reported but not returned to the caller, and the function returns no value on either path.
    ''' </summary>
    Function AtualizaQtdLinhasLocal(ByVal lccODObra As String _
                                    , ByVal lnCodLocal As Integer _
                                    , ByVal lnQtdLinhas As Integer)

        Dim loDT As New DataTable
        Try

            Dim lcQuery As String = " IF NOT EXISTS(SELECT 1 " _
            & "   FROM   CONFIGLOCAISLB " _
            & "   WHERE  OBRA = '" & lccODObra.Replace("'", "''") & "' " _
            & " AND LOCAL = " & lnCodLocal.ToString & " ) " _
            & " BEGIN " _
            & "               INSERT INTO CONFIGLOCAISLB(" _
            & "                [OBRA],	[LOCAL],[QUANTIDADELINHAS]) " _
            & "        VALUES ('" & lccODObra.Replace("'", "''") & "'," & lnCodLocal.ToString & "," & lnQtdLinhas.ToString & ")" _
            & "       END ELSE BEGIN " _
            & "              " _
            & "        UPDATE CONFIGLOCAISLB " _
            & "        SET QUANTIDADELINHAS = " & lnQtdLinhas.ToString & " WHERE    " _
            & "   OBRA = '" & lccODObra.Replace("'", "''") & "' " _
            & "   AND LOCAL = " & lnCodLocal.ToString & " " _
            & "        END" _
            & "         "
            api_soldelix_executequery(lcQuery)

        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message & " Linha : " & LcEx.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Reads the line count set for one location through AtualizaQtdLinhasLocal. A missing row, a
    ''' null value and 0 are all returned as -1. After an error the value is returned as it stood,
    ''' which is 0 when the query itself failed, so callers can tell an error (0) from "not
    ''' configured" (-1).
    ''' </summary>
    Function GetQtdLinhasLocal(ByVal lccODObra As String _
                               , ByVal lnCodLocal As Integer)

        Dim loDT As New DataTable
        Dim lcQuery As String
        Dim lnQtdLinhas As Double = 0
        Try
            lcQuery = "select QUANTIDADELINHAS from CONFIGLOCAISLB WHERE OBRA = '" & lccODObra.Replace("'", "''") _
            & "'AND LOCAL = " & lnCodLocal.ToString

            Dim loDT3 As New DataTable
            loDT3 = api_soldelix_query(lcQuery)

            If loDT3.Rows.Count > 0 Then
                If Not IsDBNull(loDT3.Rows.Item(0).Item("QUANTIDADELINHAS")) Then
                    ' Only the first matching row is read. The value is held in a Double, so the
                    ' returned number is a Double, not an Integer.
                    lnQtdLinhas = loDT3.Rows.Item(0).Item("QUANTIDADELINHAS")
                End If
            End If

            If lnQtdLinhas = 0 Then lnQtdLinhas = -1

            Return lnQtdLinhas

        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message & " Linha : " & LcEx.StackTrace)
            Return lnQtdLinhas
        End Try

    End Function
    ''' <summary>
    ''' Returns the versions of a site, each with the name of its default service price table. The
    ''' LEFT OUTER JOIN keeps a version whose UNIQUEIDTABPRECOSERVICO_PADRAO matches no table, with
    ''' NOMETABELAPRECOSERVICO_PADRAO set to null. After an error the function returns Nothing.
    ''' </summary>
    Function GetDataLINHASDEBALANCO(ByVal lnEmpresa As Integer, lcObra As String, ByVal lnCodVersao As Integer) As DataTable

        Dim loDt As New DataTable
        Try
            Dim lcQuery As String = _
            "SELECT " _
           & "                                                                                                   LINHASDEBALANCO.*, " _
           & "                                                                                                     TB_SERVICO.NOMETABELA AS NOMETABELAPRECOSERVICO_PADRAO " _
           & "                                                                                                 FROM LINHASDEBALANCO " _
           & "                                                                                                        LEFT OUTER JOIN AHTABPRECOSERVICO TB_SERVICO " _
           & "                                                                                               ON LINHASDEBALANCO.OBRA =  TB_SERVICO.OBRA" _
           & "                                                                                               AND LINHASDEBALANCO.UNIQUEIDTABPRECOSERVICO_PADRAO =  TB_SERVICO.UNIQUEIDTABPRCSERV " _
           & "                                                                                WHERE " _
           & "                                                                                                       LINHASDEBALANCO.EMPRESA = '" & lnEmpresa & "' " _
           & "                                                                                                        AND " _
           & "                                                                                                         LINHASDEBALANCO.OBRA = '" & lcObra.Replace("'", "''") & "' " _
           & "                                                                                 "

            ' Passing -1 (or any negative code) returns every version of the site. For example, a
            ' code of 3 adds AND CODIGO = '3', and SQL Server converts the quoted number to
            ' compare it with the column. The ORDER BY is always appended last, after this
            ' optional filter.
            If lnCodVersao > -1 Then
                lcQuery = lcQuery _
                & "  AND " _
                & "                                                       CODIGO = '" & lnCodVersao & "' " _
                & "                        "
            End If

            lcQuery = lcQuery _
            & "  ORDER BY CODIGO"

            loDt = api_soldelix_query(lcQuery)
            Return loDt
        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message)
        End Try
    End Function


#End Region

    ''' <summary>
    ''' Runs every script registered for SILB in the SCRIPTS table, in CODIGO order, while showing
    ''' progress in oFrmProcesso. ExecutaScript receives only the script code. A failing script is
    ''' reported in a message box and the loop moves on to the next one, so the method still returns
    ''' True at the end.
    ''' </summary>
    Function UpdateDataBase() As Boolean

        Try
            Dim lcQuery As String


            lcQuery = "SELECT " _
                     & "                                               * " _
                     & "                                                FROM " _
                     & "                                            SCRIPTS " _
                     & "                                        WHERE " _
                     & "                                          SISTEMA = 'SILB'   ORDER BY CODIGO    "
            Dim loDT As DataTable
            loDT = api_pcp_query(lcQuery)

            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()
            Dim lnProgress As Double = 0.0
            Call AtualizaBarra(lnProgress)

            Dim I As Integer = 0
            ' Rows with a null SCRIPT are skipped, but they still move the bar forward. With 4
            ' rows, the bar reads 0.25, 0.5, 0.75 and 1.0. When the table is empty, the loop body
            ' never runs, so the division by Rows.Count is never reached.
            For Each LoRw As DataRow In loDT.Rows
                If Not IsDBNull(LoRw("SCRIPT")) Then
                    If Not ExecutaScript(LoRw("CODIGO")) Then
                        MsgBox("Erro ao executar script " & LoRw("CODIGO"))
                    End If
                End If
                I = I + 1
                lnProgress = I / loDT.Rows.Count
                Call AtualizaBarra(lnProgress)
            Next

            MsgBox("Atualização de Bando de Dados Realizada")

            oFrmProcesso.Close()

            Return True

        Catch LcEx As Exception
            TratamentoDeErros(LcEx.Message)
            Return False
        Finally
            oFrmProcesso.Close()
        End Try
    End Function

    Function SelecionaGrupoLB() As Integer
        ' Returns -1 in every case without querying anything.
        Return -1
    End Function
    ''' <summary>
    ''' The site comes from Geral.gcCodObraSoldeLix. Clearing first keeps a reload from duplicating
    ''' dates. DateValue drops the time so dates compare by day, and null dates are skipped.
    ''' </summary>
    Public Sub LoadFeriados(ByVal lcCodObra As String)

        ' Clearing loFeriados before the query also means that when GetDataFeriados returns
        ' Nothing after an error, the method exits with an empty list. Feriado then returns False
        ' for every date.
        Dim lcObra As String = Geral.gcCodObraSoldeLix
        loFeriados.Clear()
        Dim loDtDias As DataTable = GetDataFeriados(lcObra)
        If loDtDias Is Nothing Then Exit Sub

        For Each LoRw As DataRow In loDtDias.Rows
            If Not IsDBNull(LoRw("DATA")) Then
                loFeriados.Add(
                    DateValue(LoRw("DATA")))
            End If
        Next

    End Sub
    ''' <summary>
    ''' True when the day of ldData is one of the holidays loaded by LoadFeriados.
    ''' </summary>
    Public Function Feriado(ByVal ldData As Date) As Boolean
        ' Dropping the time makes 14:30 on a holiday match the midnight value that LoadFeriados
        ' stored.
        Return loFeriados.Contains(ldData.Date)
    End Function
    ''' <summary>
    ''' Returns every FERIADOS row of the site ordered by DATA, or Nothing after an error has been
    ''' reported.
    ''' </summary>
    Function GetDataFeriados(lcObra As String) As DataTable

        Dim loDt As New DataTable
        Try
            Dim lcQuery As String = _
            "SELECT " _
           & "                                               * " _
           & "                                                FROM " _
           & "                                            FERIADOS " _
           & "                                        WHERE " _
           & "                                          OBRA = '" & lcObra.Replace("'", "''") & "'  " _
           & "     "
            lcQuery = lcQuery _
            & "  ORDER BY DATA "
            loDt = api_soldelix_query(lcQuery)
            Return loDt
        Catch LcEx As Exception
            TratamentoDeErros("Erro : " & vbCrLf & LcEx.Message & " Linha : " & LcEx.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Returns a four-element Double array. Index 0 holds the total, 1 the sum for DESPESAINDIRETA
    ''' = 0, 2 the sum for DESPESAINDIRETA = 1, and 3 stays 0. It returns Nothing when the SoldeLix
    ''' connection is down or an error occurs.
    ''' </summary>
    Function GetValorTotalOrcado(ByVal lcCodEmpresa As Integer _
                                 , ByVal lcCodObra As String _
                                 , ByVal fcNomeOrcamento As String) As Double()

        Dim loDerivadodoServico As New DataTable
        Dim lcQuery, lcParamOrcamento As String
        Dim lnLoop As Integer
        Dim laDvlvdSrv(3) As Double
        lcParamOrcamento = ""

        ' When the caller passes an empty budget name, the query first sets @ORCAMENTO to
        ' NOMEORCAMENTO from ACONFIGURACAODAOBRA for the site, so the configured budget of the
        ' site is summed.
        If fcNomeOrcamento = "" Then
            lcParamOrcamento =
                    "  SELECT " _
                  & "                                                                                        @ORCAMENTO = NOMEORCAMENTO " _
                  & "                                                                                  FROM " _
                  & "                                                                                        [dbo].[ACONFIGURACAODAOBRA] " _
                  & "                                                                                WHERE " _
                  & "                                                                                        OBRA = @OBRA;  " _
                  & "                                                                        "
        End If

        Try
            ' Each plan item in ATRPLNSRV is valued from AORCAMENTOS for the chosen budget (HC =
            ' @ORCAMENTO), with a missing value taken as 0. Because the WHERE requires ATL.OBRA
            ' and a non-null SERVICO, only items that have both a budget row and a service
            ' description are summed. The sums are grouped by DESPESAINDIRETA, with null read as
            ' 0. @Obra and @ORCAMENTO are varchar(20), so SQL Server truncates longer values.
            lcQuery = _
                " declare " _
               & "                                                                                        @Obra varchar(20) = '" & lcCodObra.Replace("'", "''") & "', " _
               & "                                                       @ORCAMENTO     varchar(20) = '" & fcNomeOrcamento.Replace("'", "''") & "', " _
               & "                                                                @ADITIVO       varchar(10) " _
               & "                                                                                                                 " _
               & "                                                        " & lcParamOrcamento _
               & "                                                                               " _
               & "                                                                                SELECT " _
               & "                                                                                       @ADITIVO = ADITIVO " _
               & "                                                                                       FROM " _
               & "                                                                                        [dbo].[AHCONFIGORCAMENTOS] " _
               & "                                                                                WHERE " _
               & "                                                                                        OBRA = @OBRA " _
               & "                                                                   	AND " _
               & "                                                                    	NOMEORCAMENTO = @ORCAMENTO; " _
               & "                                                                                                                 " _
               & "                                                                  	SELECT " _
               & "                                                                    	 DESPESAINDIRETA, " _
               & "                                                                         	 SUM(VLRCONTA) ORCADO_TOTAL  " _
               & "                                                                  	FROM " _
               & "                                       " _
               & "                                                  	        (SELECT " _
               & "                                                        				  PLN.UNIQUEID, " _
               & "                                                        				  PLN.PSR_CONTA, " _
               & "                                                        				  PLN.PSR_DESCR, " _
               & "                                                        				  PLN.PSR_UNIDADE, " _
               & "                                                        				  SRV.SERVICO, " _
               & "                                                        				  ISNULL(ATL.VALOR,0) AS VLRCONTA, " _
               & "                                                                              ISNULL(DESPESAINDIRETA,0) DESPESAINDIRETA " _
               & "                                          " _
               & "                                          FROM " _
               & "                                              ATRPLNSRV PLN " _
               & "                                LEFT OUTER JOIN AORCAMENTOS ATL " _
               & "                                on  " _
               & "                                			ATL.OBRA = @OBRA " _
               & "                                			AND " _
               & "                                			ATL.HC = @ORCAMENTO  And ATL.UNIQUEID = PLN.UNIQUEID" _
               & "                               			left outer join " _
               & "                                                  	ATRDSCSRV SRV ON SRV.OBRA = @OBRA " _
               & "                                                  	AND SRV.UNIQUEID = PLN.UNIQUEID" _
               & "                                                " _
               & "                                                 WHERE " _
               & "                                	 ATL.OBRA = @Obra" _
               & "                                and SRV.SERVICO Is Not NULL        	) ORCAMENTO" _
               & "                    " _
               & "                                			GROUP BY " _
               & "                                				 ORCAMENTO.DESPESAINDIRETA"


            ' The query is built before this check, but it runs only while the SoldeLix connection
            ' is up.
            If Not gbConnSoldeLixConnected Then
                Return Nothing
            End If


            Dim lnSRV As Double
            Dim lnSRVInd As Double


            loDerivadodoServico = api_soldelix_query(lcQuery)


            ' A group missing from the result leaves its sum at 0, and groups whose
            ' DESPESAINDIRETA is neither 0 nor 1 are ignored. For example, rows (0, 1000) and (1,
            ' 250) give {1250, 1000, 250, 0}.
            For Each loRw As DataRow In loDerivadodoServico.Rows
                If loRw("DESPESAINDIRETA") = 0 Then
                    lnSRV = loRw("ORCADO_TOTAL")
                End If
                If loRw("DESPESAINDIRETA") = 1 Then
                    lnSRVInd = loRw("ORCADO_TOTAL")
                End If

            Next

            Dim lnOrcadoTotal = lnSRV + lnSRVInd
            laDvlvdSrv(0) = lnOrcadoTotal
            laDvlvdSrv(1) = lnSRV
            laDvlvdSrv(2) = lnSRVInd
            Return laDvlvdSrv
        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Reads each row that has a Codigo from the sheet gcSheetLinhasDeProducao through
    ''' gcExcelStrConn and turns it into a production line of the given version. Empty cells get
    ''' defaults. For each row the user chooses Yes to insert, No to skip, or Cancel to stop. Cancel
    ''' closes oFrmProcesso and leaves with False. The first failed insert stops the import and
    ''' returns False, and rows inserted earlier remain.
    ''' </summary>
    Function ImportaLBExcel(lnCodEmpresa As Integer,
                            lcCodObra As String,
                            lnCodGrupoLB As Integer,
                            lnCodVersao As Integer,
                            lcANOTACOES As String,
                            lcLINHA_DE_BASE As String,
                            loLocaisRelacionamento As DataTable) As Boolean

        ' Definição das variáveis
        Dim laValoresLinhaZero(256) As Double
        Dim laValoresLinha(256) As Double
        Dim lnProgress As Single
        Dim lnTotalLinhasDeProducao As Integer
        Dim lnLinhadeProducaoAtual As Integer
        ' Instância do recordset
        Dim loRsLinhaDeProducao As New ADODB.Recordset
        Dim loConn As New ADODB.Connection

        Try
            'Query para seleção das fases
            strSQL = "Select * From [" & gcSheetLinhasDeProducao & "$] where Codigo Is Not Null"
            ' Conexção com o banco de dados
            loConn.ConnectionString = gcExcelStrConn
            loConn.Open()
            ' A client-side cursor makes RecordCount return the real row count, which is the
            ' divisor for the progress bar. A server-side cursor can report -1 instead.
            loRsLinhaDeProducao.CursorLocation = CursorLocationEnum.adUseClient

            ' Instancia o recordset para as linhas de produção
            loRsLinhaDeProducao.Open(strSQL, loConn, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            ' When the sheet has no matching rows, the loop never runs and the import returns True
            ' without a division.
            lnTotalLinhasDeProducao = loRsLinhaDeProducao.RecordCount
            Do While Not loRsLinhaDeProducao.EOF
                Dim lnCor As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Cor").Value) Then
                    lnCor = loRsLinhaDeProducao.Fields("Cor").Value
                Else
                    ' An empty Cor cell becomes 1000.
                    lnCor = 1000
                End If

                Dim lnFontColor As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("FontColor").Value) Then
                    lnFontColor = loRsLinhaDeProducao.Fields("FontColor").Value
                Else
                    ' -1 * &H1000000 is -16777216, the value used when the FontColor cell is
                    ' empty.
                    lnFontColor = -1 * &H1000000
                End If

                ' Any non-zero value, including one read from the sheet, is replaced with
                ' -16777216. For example, 255 becomes -16777216, and only an explicit 0 is kept.
                If lnFontColor <> 0 Then
                    lnFontColor = -1 * &H1000000
                End If


                Dim ldDatadeFim As DateTime
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Data_Inicial").Value) Then
                    ' The date that goes to InsertLinhaDeProducao comes from the Data_Inicial
                    ' column, and an empty cell takes the current date and time.
                    ldDatadeFim = loRsLinhaDeProducao.Fields("Data_Inicial").Value
                Else
                    ldDatadeFim = Now
                End If

                Dim lnSecao As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Secao_Inicial").Value) Then
                    lnSecao = loRsLinhaDeProducao.Fields("Secao_Inicial").Value
                Else
                    lnSecao = 1
                End If

                Dim lnSecaofInal As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Secao_Final").Value) Then
                    lnSecaofInal = loRsLinhaDeProducao.Fields("Secao_Final").Value
                Else
                    lnSecaofInal = 1
                End If

                Dim lnPosicao As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Posicao").Value) Then
                    lnPosicao = loRsLinhaDeProducao.Fields("Posicao").Value
                Else
                    lnPosicao = 1
                End If

                Dim lnDuracao As Double
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Duracao_Pacote").Value) Then
                    lnDuracao = loRsLinhaDeProducao.Fields("Duracao_Pacote").Value
                Else
                    lnDuracao = 1
                End If
                ' Both an empty cell and an explicit 0 end up as a duration of 1.
                If lnDuracao = 0 Then lnDuracao = 1

                Dim lnPeso As Double
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Peso_Orcamento").Value) Then
                    lnPeso = loRsLinhaDeProducao.Fields("Peso_Orcamento").Value
                Else
                    lnPeso = 0
                End If

                Dim lnDificuldade As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Fator_Dificuldade").Value) Then
                    lnDificuldade = loRsLinhaDeProducao.Fields("Fator_Dificuldade").Value
                Else
                    lnDificuldade = 1
                End If

                Dim lnQtdEquipes As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Qtd_Equipes").Value) Then
                    lnQtdEquipes = loRsLinhaDeProducao.Fields("Qtd_Equipes").Value
                Else
                    lnQtdEquipes = 1
                End If

                Dim lnSalto As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Salto").Value) Then
                    lnSalto = loRsLinhaDeProducao.Fields("Salto").Value
                Else
                    lnSalto = 0
                End If

                Dim lnAtrasoEntreSequencia As Integer
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Atraso_Entre_Sequencia").Value) Then
                    lnAtrasoEntreSequencia = loRsLinhaDeProducao.Fields("Atraso_Entre_Sequencia").Value
                Else
                    lnAtrasoEntreSequencia = 0
                End If

                Dim lcLinhadeProducao As String
                If Not IsDBNull(loRsLinhaDeProducao.Fields("LinhaDeProducao").Value) Then
                    lcLinhadeProducao = loRsLinhaDeProducao.Fields("LinhaDeProducao").Value
                Else
                    lcLinhadeProducao = "Descrição Linha de Produção ou Pacote"
                End If


                Dim lnPercentual_Realizado As Double
                If Not IsDBNull(loRsLinhaDeProducao.Fields("Percentual_Realizado").Value) Then
                    lnPercentual_Realizado = loRsLinhaDeProducao.Fields("Percentual_Realizado").Value
                Else
                    lnPercentual_Realizado = 0
                End If

                Dim lnCodSRV As Integer()
                ' The question is asked for each row before its sections are mapped. Cancel stops
                ' at once, while No still lets the row count toward progress.
                Dim loMsgRet = MessageBox.Show("Deseja Importar a Linha de Produção : " + lcLinhadeProducao, _
                                               "Si LB",
                                        MessageBoxButtons.YesNoCancel,
                                        MessageBoxIcon.Question)
                If loMsgRet = DialogResult.Cancel Then
                    oFrmProcesso.Close()
                    Exit Function
                End If

                ' Atualiza número da seção
                Dim darr() As DataRow = loLocaisRelacionamento.Select("SECAO = " & lnSecao)
                If darr.Length > 0 Then
                    lnSecao = darr(0)("ID")
                End If

                darr = loLocaisRelacionamento.Select("SECAO = " & lnSecaofInal)
                If darr.Length > 0 Then
                    lnSecaofInal = darr(0)("ID")
                End If

                darr = Nothing
                ' Collects UNIQUEIDLOCAL from every relationship row whose ID lies between the two
                ' mapped sections, both ends included. For example, SECAO 1 mapped to ID 10 and
                ' SECAO 3 mapped to ID 12 give the three locations with IDs 10, 11 and 12. A start
                ' above the end gives an empty array.
                lnCodSRV = loLocaisRelacionamento.Select("ID >= " & lnSecao & " AND ID <= " & lnSecaofInal).Select(Function(r) CInt(r("UNIQUEIDLOCAL"))).ToArray()

                If loMsgRet = DialogResult.Yes Then
                    ' InsertLinhaDeProducao returning -1 is treated as failure. The fixed zeros,
                    ' "-1" and "EndStart" are passed the same way for every imported row.
                    If InsertLinhaDeProducao(lnCodEmpresa _
                                             , lcCodObra _
                                             , lnCodGrupoLB _
                                             , lnCodVersao _
                                             , "-1" _
                                             , lnCor _
                                             , lnFontColor _
                                             , ldDatadeFim _
                                             , lnPosicao _
                                             , lnDuracao _
                                             , 0.0 _
                                             , lnPeso _
                                             , lnDificuldade _
                                             , lnQtdEquipes _
                                             , lnCodSRV _
                                             , lnAtrasoEntreSequencia _
                                             , lcLinhadeProducao _
                                             , lnPercentual_Realizado _
                                             , 0 _
                                             , 0 _
                                             , 0.0 _
                                             , lcANOTACOES _
                                             , 0 _
                                             , 0 _
                                             , 0 _
                                             , 0 _
                                             , 0 _
                                             , "EndStart") = -1 Then
                        ' The exception is caught below, reported, and turned into a False return,
                        ' which ends the loop over the remaining rows.
                        Throw New Exception("Erro na inclusão da Linha de Produção. Função : InsertLinhaDeProducao")
                    End If
                End If

                lnLinhadeProducaoAtual = lnLinhadeProducaoAtual + 1

                ' For example, the 3rd row of 12 moves the bar to 0.25.
                lnProgress = lnLinhadeProducaoAtual / lnTotalLinhasDeProducao
                Call AtualizaBarra(lnProgress)

                loRsLinhaDeProducao.MoveNext()

            Loop


            Return True
        Catch ex As Exception
            TratamentoDeErros(ex.Message)
            Return False
        Finally
            ' Finally also runs after the Exit Function on Cancel, so the recordset and the Excel
            ' connection are closed on every exit once they have been opened.
            If loRsLinhaDeProducao.State <> ObjectStateEnum.adStateClosed Then loRsLinhaDeProducao.Close()
            If loConn.State <> ObjectStateEnum.adStateClosed Then loConn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Appends one row to the LINHASDEPRODUCAO table of dtsBDTemp with every listed column set to
    ''' 1. DataRow.Item throws an ArgumentException if the table has no column with one of these
    ''' names.
    ''' </summary>
    Sub bdtempLinhasDeProducaoExcel()
        Dim mrw As DataRow
        mrw = dtsBDTemp.Tables("LINHASDEPRODUCAO").NewRow
        mrw.Item("Codigo") = 1
        mrw.Item("Cor") = 1
        mrw.Item("FontColor") = 1
        mrw.Item("Data_Inicial") = 1
        mrw.Item("Secao_Inicial") = 1
        mrw.Item("Secao_Final") = 1
        mrw.Item("Posicao") = 1
        mrw.Item("Duracao_Pacote") = 1
        mrw.Item("Peso_Orcamento") = 1
        mrw.Item("Fator_Difculdade") = 1
        mrw.Item("Qtd_Equipes") = 1
        mrw.Item("Salto") = 1
        mrw.Item("Atraso_Entre_Sequencia") = 1
        mrw.Item("LinhaDeProducao") = 1
        mrw.Item("Percentual_Realizado") = 1
        mrw.Item("Custo") = 1
        dtsBDTemp.Tables("LINHASDEPRODUCAO").Rows.Add(mrw)
    End Sub

#End Region

End Module
