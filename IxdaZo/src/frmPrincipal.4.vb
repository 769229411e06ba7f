' Handlers on the main form that act on the selected line of balance (LB) in the current Gantt.
' Most of them first pass TestaSelecaoLB or check that gcCodObraSoldeLix is set, then check a
' permission flag on loSiLBPropriedades. They then hand the globals gcEmpresa, gcCodObraSoldeLix
' and gcLBCODVersao, plus the group code of SelectedGantt, to a child form or to LinhaDeBalanco.
' Two report builders save first, query table functions through api.api_soldelix_query, copy the
' rows into retyped tables and register them as FastReport data sources. Excel LB actions need
' ActiveWorkBook to be set, and login resets the form for a fresh session.
Imports KS.Gantt
Imports System.Runtime.InteropServices
Imports Telerik
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports ElreLor
Imports ElreLor.Geral

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows planned versus actual physical progress per production line for the selected group.
    ''' Salvar_Click runs before the query is built, so anything it writes is visible to the SQL
    ''' function.
    ''' </summary>
    Private Sub PrintPreview_Click_PrevistoRealizadoLinhasDeProducao()

        If gcCodObraSoldeLix = "" Then Return

        If TestaSelecaoLB() = False Then Exit Sub

        Dim ofrmReport As New FastReport.Report
        Salvar_Click()

        ' Text arguments have single quotes doubled (O'Brien becomes O''Brien) so each literal
        ' stays closed, while CodigoGrupoLB goes in unquoted as a number. @DATA passes the
        ' server's current time as the reference date.
        Dim lcSql = " 
            DECLARE @DATA AS DATETIME = GETDATE()

            SELECT 
               LINHADEPRODUCAO
              ,COR
              ,PESO_FINANCEIRO_LINHADEPRODUCAO
              ,PERCENT_FISICO_PREVISTO_LP
              ,PERCENT_FISICO_REALIZADO_LP           
             FROM dbo.LinhasDeProducaoPrevistoRealizado( '" & Replace(gcEmpresa, "'", "''") & "','" & Replace(gcCodObraSoldeLix, "'", "''") & "','" & Replace(gcLBCODVersao, "'", "''") & "'," & SelectedGantt.CodigoGrupoLB & ",@DATA) As LinhasDeProducao
            "

        Dim oDataTable As DataTable

        oDataTable = api.api_soldelix_query(lcSql)

        ' With no rows the user gets a message and no report is built.
        If oDataTable.Rows.Count = 0 Then

            MsgBox("Dados não econtrados")
            Exit Sub
        End If

        ' Clone copies only the schema, so the clone has no rows yet. DataColumn.DataType can only
        ' be changed while a column holds no data, which is why the types are set here, before
        ' ImportRow copies the rows in.
        Dim oDataTable_clone As DataTable = oDataTable.Clone()

        ' The table name must match the name passed to RegisterData and the data source named in
        ' the report template.
        oDataTable_clone.TableName = "LinhasDeProducao"
        oDataTable_clone.Columns("LINHADEPRODUCAO").DataType = GetType(String)
        oDataTable_clone.Columns("COR").DataType = GetType(Double)
        oDataTable_clone.Columns("PESO_FINANCEIRO_LINHADEPRODUCAO").DataType = GetType(Double)
        oDataTable_clone.Columns("PERCENT_FISICO_PREVISTO_LP").DataType = GetType(Double)
        oDataTable_clone.Columns("PERCENT_FISICO_REALIZADO_LP").DataType = GetType(Double)

        For Each line As DataRow In oDataTable.Rows
            oDataTable_clone.ImportRow(line)
        Next

        ' The report layout is stored as a UTF-8 byte resource and decoded to text before loading.
        ' The data source is enabled after registration so the template's bands can read it.
        ofrmReport.LoadFromString(System.Text.Encoding.UTF8.GetString(My.Resources.PrevistoRealizadoLinhasDeProducao))
        ofrmReport.RegisterData(oDataTable_clone, "LinhasDeProducao")
        ofrmReport.GetDataSource("LinhasDeProducao").Enabled = True

        ofrmReport.Show()

        ' The report object is disposed once Show returns.
        ofrmReport.Dispose()
    End Sub

    ''' <summary>
    ''' Runs Servico_Click only after an LB selection passes TestaSelecaoLB.
    ''' </summary>
    Private Sub RadButtonElement25_Click(sender As Object, e As EventArgs) Handles RadButtonElement25.Click
        If TestaSelecaoLB() = False Then Exit Sub
        Servico_Click()
    End Sub

    Private Sub RadMenuItem6_Click(sender As Object, e As EventArgs) Handles RadMenuItem6.Click
        If TestaSelecaoLB() = False Then Exit Sub

        ' UpdateDataBase acts on LinhaDeBalanco only after the selection check succeeds.
        LinhaDeBalanco.UpdateDataBase()
    End Sub

    ''' <summary>
    ''' Builds a monthly planned-percentage report per package. The date range is the selected
    ''' Gantt's MinDate to MaxDate, read before Salvar_Click runs. Both data sources come from the
    ''' same PrevistoMesDetalhado call with the same arguments.
    ''' </summary>
    Private Sub PrintPreview_Click_PercentualMesPrevistoPacotes(sender As Object, e As EventArgs)

        If gcCodObraSoldeLix = "" Then Return

        If TestaSelecaoLB() = False Then Exit Sub


        Dim ofrmReport As New FastReport.Report

        Dim oDataSet As New DataSet("TABELA")
        Dim lcDataInicial = SelectedGantt.MinDate
        Dim lcDataFinal = SelectedGantt.MaxDate

        Salvar_Click()

        ' Rows are grouped by parent package, production line and period, keeping the earliest
        ' start, the latest end and the sum of the budget percentages. For example, two rows of 10
        ' and 15 for one package in one period become a single row of 25. gcLBCODVersao is
        ' inserted unquoted and the dates go in as quoted text.
        Dim lcSql = "
                SELECT 
                  CODPACOTEMAE,
                  LINHADEPRODUCAO,
                  MIN(DATA_INICIAL) DATA_INICIAL,
                  MAX(DATA_FINAL) DATA_FINAL,
                  SUM(PERCENTUAL_PREVISTO_MES_PACOTE_ORCAMENTO) PERCENTUAL_PREVISTO_FF,
                  PERIODO 
                 FROM
                  PrevistoMesDetalhado('" & Replace(gcEmpresa, "'", "''") & "','" & Replace(gcCodObraSoldeLix, "'", "''") & "'," & gcLBCODVersao & ",'" & lcDataInicial & "','" & lcDataFinal & "')
                 GROUP BY
                  CODPACOTEMAE,
                  LINHADEPRODUCAO,
                  PERIODO
                ORDER BY
                   PERIODO,
                   DATA_INICIAL


          "

        Dim oDataTable As DataTable

        oDataTable = api.api_soldelix_query(lcSql)

        If oDataTable.Rows.Count = 0 Then

            MsgBox("Dados não econtrados")
            Exit Sub
        End If

        ' The summary table keeps the name LinhasDeProducao because the PercentualMesPacotes
        ' template binds to that source name.
        Dim oDataTable_clone As DataTable = oDataTable.Clone()

        oDataTable_clone.TableName = "LinhasDeProducao"
        oDataTable_clone.Columns("CODPACOTEMAE").DataType = GetType(Integer)
        oDataTable_clone.Columns("LINHADEPRODUCAO").DataType = GetType(String)
        oDataTable_clone.Columns("DATA_INICIAL").DataType = GetType(DateTime)
        oDataTable_clone.Columns("DATA_FINAL").DataType = GetType(DateTime)
        oDataTable_clone.Columns("PERCENTUAL_PREVISTO_FF").DataType = GetType(Double)
        oDataTable_clone.Columns("PERIODO").DataType = GetType(String)


        For Each line As DataRow In oDataTable.Rows
            oDataTable_clone.ImportRow(line)
        Next

        ofrmReport.LoadFromString(System.Text.Encoding.UTF8.GetString(My.Resources.PercentualMesPacotes))
        ofrmReport.RegisterData(oDataTable_clone, "LinhasDeProducao")
        ofrmReport.GetDataSource("LinhasDeProducao").Enabled = True

        ' The second query fetches every column of the same function for the "Detalhe" source. If
        ' it returns no rows, the method exits after the first source is registered but before the
        ' report is shown.
        Dim lcSql2 = "               
                SELECT 
                 *
                 FROM PrevistoMesDetalhado('" & Replace(gcEmpresa, "'", "''") & "','" & Replace(gcCodObraSoldeLix, "'", "''") & "'," & gcLBCODVersao & ",'" & lcDataInicial & "','" & lcDataFinal & "')
         "
        Dim oDataTable2 As DataTable

        oDataTable2 = api.api_soldelix_query(lcSql2)

        If oDataTable2.Rows.Count = 0 Then

            MsgBox("Dados não econtrados")
            Exit Sub
        End If

        ' Here DATA_INICIAL and DATA_FINAL are retyped as String, while the summary table holds
        ' them as DateTime.
        Dim oDataTable2_clone As DataTable = oDataTable2.Clone()

        oDataTable2_clone.TableName = "Detalhe"
        oDataTable2_clone.Columns("CODIGO").DataType = GetType(Integer)
        oDataTable2_clone.Columns("CODPACOTEMAE").DataType = GetType(Integer)
        oDataTable2_clone.Columns("PERCENTUAL_REALIZADO").DataType = GetType(Double)
        oDataTable2_clone.Columns("LINHADEPRODUCAO").DataType = GetType(String)
        oDataTable2_clone.Columns("DESC_PACOTE").DataType = GetType(String)
        oDataTable2_clone.Columns("PERCENTUAL_PREVISTO_MES_PACOTE").DataType = GetType(Double)
        oDataTable2_clone.Columns("PERCENTUAL_PREVISTO_MES_PACOTE_ORCAMENTO").DataType = GetType(Double)
        oDataTable2_clone.Columns("PERIODO").DataType = GetType(String)
        oDataTable2_clone.Columns("MES").DataType = GetType(Integer)
        oDataTable2_clone.Columns("ANO").DataType = GetType(Integer)
        oDataTable2_clone.Columns("DATA_INICIAL").DataType = GetType(String)
        oDataTable2_clone.Columns("DATA_FINAL").DataType = GetType(String)
        oDataTable2_clone.Columns("PESO_ORCAMENTO").DataType = GetType(Double)
        oDataTable2_clone.Columns("FF_REALIZADO_PACOTE").DataType = GetType(Double)

        For Each line As DataRow In oDataTable2.Rows
            oDataTable2_clone.ImportRow(line)
        Next

        ' Both sources end up in the same report, so the template can relate summary rows to their
        ' detail rows.
        ofrmReport.RegisterData(oDataTable2_clone, "Detalhe")
        ofrmReport.GetDataSource("Detalhe").Enabled = True

        ofrmReport.Show()

        ofrmReport.Dispose()
    End Sub

    Private Sub frmPrincipal_Resize(sender As Object, e As EventArgs) Handles Me.Resize


    End Sub

    ''' <summary>
    ''' Opens the crew (Turmas) editor. Access is refused only when the user lacks AlteraLinhaDeBase
    ''' and the base LB is the one selected. And evaluates both operands, so a user without that
    ''' right can still edit a non-base LB.
    ''' </summary>
    Private Sub RadButtonElement29_Click(sender As Object, e As EventArgs) Handles RadButtonElement29.Click

        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.AlteraLinhaDeBase = False And loSiLBPropriedades.LinhaDeBaseSelecionda = True Then
            MsgBox("Este usuário não possui permissao para alterar a Linha de Balanço Base")
            Exit Sub
        End If

        LinhaDeBalanco.ShowTurmas()

    End Sub

    ''' <summary>
    ''' The menu item shares the ribbon button's checks by calling its handler directly.
    ''' </summary>
    Private Sub EquipeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EquipeToolStripMenuItem.Click
        RadButtonElement29_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Controls are disabled and SetConfig runs before the modal login dialog appears. On OK, the
    ''' LB list is cleared (any exception is ignored), the ribbon and controls are re-enabled, the
    ''' user is stored and companies are loaded for that user. The Gantt and the section list are
    ''' emptied so no data from an earlier session stays on screen. Any other result closes the main
    ''' form. The dialog is disposed in both cases.
    ''' </summary>
    Private Sub Login_Click()
        SetControls(False)
        Dim oFormLogin As New frmLogin
        SetConfig()
        Dim lcDialogResult As DialogResult = oFormLogin.ShowDialog()
        If lcDialogResult = System.Windows.Forms.DialogResult.OK Then

            Try
                cbxLinhasDeBalanco2.Items.Clear()
            Catch ex As Exception

            End Try
            RadRibbonBar1.Enabled = True
            SetControls(True)
            _lcUsuario = gcUsuario
            cbxGetEmpresas(_lcUsuario)
            oFormLogin.Hide()
            Gantt1.ClearData()
            lstviewSecoes.Items.Clear()

        Else
            Me.Close()

        End If
        oFormLogin.Dispose()
        oFormLogin = Nothing
    End Sub


    ''' <summary>
    ''' Opens the scheduling form for the selected group. The stored reference is cleared first, so
    ''' each click creates and shows a new FrmProgramacao.
    ''' </summary>
    Private Sub RadButtonElement27_Click(sender As Object, e As EventArgs) Handles RadButtonElement27.Click

        If gcCodObraSoldeLix = "" Then Return

        LinhaDeBalanco.ofrmProgramacao = Nothing

        If LinhaDeBalanco.ofrmProgramacao Is Nothing Then
            LinhaDeBalanco.ofrmProgramacao = New FrmProgramacao
            ' CInt raises an exception if gcEmpresa, gcLBCODVersao or the group code is not
            ' numeric.
            LinhaDeBalanco.ofrmProgramacao.CodEmpresa = CInt(gcEmpresa)
            LinhaDeBalanco.ofrmProgramacao.CodObra = gcCodObraSoldeLix
            LinhaDeBalanco.ofrmProgramacao.CodVersao = CInt(gcLBCODVersao)
            LinhaDeBalanco.ofrmProgramacao.CodLocal = CInt(SelectedGantt.CodigoGrupoLB)
            LinhaDeBalanco.ofrmProgramacao.loGantt = SelectedGantt()
            LinhaDeBalanco.ofrmProgramacao.Show()

        Else
            LinhaDeBalanco.ofrmProgramacao.BringToFront()
            LinhaDeBalanco.ofrmProgramacao.Focus()

        End If
    End Sub

    ''' <summary>
    ''' The employees dialog needs only a job code, not an LB selection, but it applies the same
    ''' base-LB permission rule. It is modal and is disposed as soon as it closes.
    ''' </summary>
    Private Sub RadButtonElement33_Click(sender As Object, e As EventArgs) Handles RadButtonElement33.Click

        If gcCodObraSoldeLix = "" Then Return

        If loSiLBPropriedades.AlteraLinhaDeBase = False And loSiLBPropriedades.LinhaDeBaseSelecionda = True Then
            MsgBox("Este usuário não possui permissao para alterar a Linha de Balanço Base")
            Exit Sub
        End If

        Dim ofrmFuncionarios As New frmFuncionarios
        ofrmFuncionarios.CodEmpresa = CInt(gcEmpresa)
        ofrmFuncionarios.CodObra = gcCodObraSoldeLix

        Dim lcDialogResult As DialogResult = ofrmFuncionarios.ShowDialog()
        ofrmFuncionarios.Dispose()

        If lcDialogResult = System.Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Opens the modal work-order measurement dialog for the selected version and group, gated by
    ''' Executa_Medicao_OS. CodVersao receives gcLBCODVersao without a CInt conversion.
    ''' </summary>
    Private Sub RadButtonElement36_Click(sender As Object, e As EventArgs) Handles RadButtonElement36.Click

        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.Executa_Medicao_OS = False Then
            MsgBox("Este usuário não possui permissao para acessar a Medição de Ordens de Serviço")
            Exit Sub
        End If

        Dim ofrmMedicaoOS As New FrmMedicaoOS
        ofrmMedicaoOS.CodEmpresa = CInt(gcEmpresa)
        ofrmMedicaoOS.CodObra = gcCodObraSoldeLix

        ofrmMedicaoOS.CodVersao = gcLBCODVersao
        ofrmMedicaoOS.CodGrupoLocal = SelectedGantt.CodigoGrupoLB

        Dim lcDialogResult As DialogResult = ofrmMedicaoOS.ShowDialog()
        ofrmMedicaoOS.Dispose()
        If lcDialogResult = System.Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    Private Sub RadButtonElement35_Click(sender As Object, e As EventArgs)
        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.Executa_Medicao_OS = False Then
            MsgBox("Este usuário não possui permissao para acessar a Medição de Ordens de Serviço")
            Exit Sub
        End If

        Dim ofrmMedicaoOS As New FrmMedicaoOS
        ofrmMedicaoOS.CodEmpresa = CInt(gcEmpresa)
        ofrmMedicaoOS.CodObra = gcCodObraSoldeLix

        ofrmMedicaoOS.CodVersao = gcLBCODVersao
        ofrmMedicaoOS.CodGrupoLocal = SelectedGantt.CodigoGrupoLB

        Dim lcDialogResult As DialogResult = ofrmMedicaoOS.ShowDialog()
        ofrmMedicaoOS.Dispose()
        If lcDialogResult = System.Windows.Forms.DialogResult.OK Then

        End If

    End Sub

    ''' <summary>
    ''' This is the handler wired to RadButtonElement35, with the same steps and permission check as
    ''' the measurement button above.
    ''' </summary>
    Private Sub RadButtonElement35_Click_1(sender As Object, e As EventArgs) Handles RadButtonElement35.Click
        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.Executa_Medicao_OS = False Then
            MsgBox("Este usuário não possui permissao para acessar a Medição de Ordens de Serviço")
            Exit Sub
        End If

        Dim ofrmMedicaoOS As New FrmMedicaoOS
        ofrmMedicaoOS.CodEmpresa = CInt(gcEmpresa)
        ofrmMedicaoOS.CodObra = gcCodObraSoldeLix

        ofrmMedicaoOS.CodVersao = gcLBCODVersao
        ofrmMedicaoOS.CodGrupoLocal = SelectedGantt.CodigoGrupoLB

        Dim lcDialogResult As DialogResult = ofrmMedicaoOS.ShowDialog()
        ofrmMedicaoOS.Dispose()
        If lcDialogResult = System.Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Opens the production sheet as a non-modal window, gated by Executa_FolhaDePagamento. It
    ''' receives only the company and the job.
    ''' </summary>
    Private Sub RadButtonElement38_Click(sender As Object, e As EventArgs) Handles RadButtonElement38.Click

        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.Executa_FolhaDePagamento = False Then
            MsgBox("Este usuário não possui permissao para acessar a Folha de Produção")
            Exit Sub
        End If

        Dim ofrmfolhadeproducao As New frmFolhaProducao
        ofrmfolhadeproducao.CodEmpresa = CInt(gcEmpresa)
        ofrmfolhadeproducao.CodObra = gcCodObraSoldeLix

        ofrmfolhadeproducao.Show()


    End Sub

    ''' <summary>
    ''' The denial message uses RadMessageBox themed to match the ribbon, which is why the theme is
    ''' set just before Show.
    ''' </summary>
    Private Sub RadButtonElement37_Click(sender As Object, e As EventArgs) Handles RadButtonElement37.Click
        If TestaSelecaoLB() = False Then Exit Sub

        If loSiLBPropriedades.AlteraTabelaDePrecoServicos = False Then
            RadMessageBox.SetThemeName(Me.RadRibbonBar1.ThemeName)
            RadMessageBox.Show(Me, "Você não tem permissão para acessar a tabela de preços", "Permission Error", MessageBoxButtons.OK, RadMessageIcon.Error)
            Exit Sub
        End If

        Dim ofrmTabelaDePrecos As New frmTabelaDePrecos
        ofrmTabelaDePrecos.CodEmpresa = CInt(gcEmpresa)
        ofrmTabelaDePrecos.CodObra = gcCodObraSoldeLix

        ofrmTabelaDePrecos.Show()

    End Sub

    ''' <summary>
    ''' Opens the non-modal wizard for adding work orders, scoped to the selected version and group.
    ''' </summary>
    Private Sub RadButtonElement41_Click(sender As Object, e As EventArgs) Handles RadButtonElement41.Click

        If TestaSelecaoLB() = False Then Exit Sub

        Dim ofrmWizardAdicionarOS As New FrmWizardAdicionarOS
        ofrmWizardAdicionarOS.CodEmpresa = CInt(gcEmpresa)
        ofrmWizardAdicionarOS.CodObra = gcCodObraSoldeLix
        ofrmWizardAdicionarOS.CodVersao = CInt(gcLBCODVersao)
        ofrmWizardAdicionarOS.CodGrupoLB = CInt(SelectedGantt.CodigoGrupoLB)

        ofrmWizardAdicionarOS.Show()
    End Sub

    ''' <summary>
    ''' Shares the crew editor's selection and permission checks.
    ''' </summary>
    Private Sub RadButtonElement39_Click(sender As Object, e As EventArgs) Handles RadButtonElement39.Click
        RadButtonElement29_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The locations dialog needs only a job code. It is modal and is disposed after closing.
    ''' </summary>
    Private Sub RadButtonElement40_Click(sender As Object, e As EventArgs) Handles RadButtonElement40.Click
        If gcCodObraSoldeLix = "" Then Return
        Dim ofrmLocais As New frmLocais
        ofrmLocais.CodEmpresa = CInt(gcEmpresa)
        ofrmLocais.CodObra = gcCodObraSoldeLix
        ofrmLocais.ShowDialog()
        ofrmLocais.Dispose()
    End Sub

    ' "Recalcular LB Excel", "Importar LB Excel" and "Exportar Primavera" work on the workbook that
    ' "Ativar LB Excel" opened; "Cancelar Cálculo Excel" stops its calculation.
    Private Sub RadButtonElement7_Click(sender As Object, e As EventArgs) Handles RadButtonElement7.Click
        ' Starts the Excel LB calculation only once a workbook is active.
        If IsNothing(ActiveWorkBook) Then MsgBox("Ative a LB Excel primeiro") : Exit Sub
        LinhaDeBalancoExcel.IniciaCalculoExcel()
    End Sub

    Private Sub RadButtonElement22_Click(sender As Object, e As EventArgs) Handles RadButtonElement22.Click
        ' Cancelling has no precondition and is passed straight to LinhaDeBalancoExcel.
        LinhaDeBalancoExcel.CancelarCalculaLB()
    End Sub

    Private Sub RadButtonElement21_Click(sender As Object, e As EventArgs) Handles RadButtonElement21.Click
        If TestaSelecaoLB() = False Then Exit Sub
        If IsNothing(ActiveWorkBook) Then MsgBox("Ative a LB Excel primeiro") : Exit Sub
        ' ImportaLBExcel looks up each sheet section (SECAO) among the group's locations, numbered by ID.
        Dim loLocais As DataTable = GetDataLOCAIS(CInt(gcEmpresa), gcCodObraSoldeLix, -1, CInt(SelectedGantt.CodigoGrupoLB), gcNivelLB + 1, True, False)
        ' SECAO is an expression column that mirrors ID, so it changes with ID and cannot be set
        ' on its own.
        loLocais.Columns.Add("SECAO", GetType(Integer), "ID")
        ' Empty strings are passed for the two text arguments. Only on a True result is the LB
        ' reopened in the selected Gantt, so the section list shows the imported data.
        If LinhaDeBalanco.ImportaLBExcel(CInt(gcEmpresa), gcCodObraSoldeLix, CInt(SelectedGantt.CodigoGrupoLB), CInt(gcLBCODVersao), "", "", loLocais) Then
            LinhaDeBalanco.AbrirLinhaDeBalanco(SelectedGantt, SelectedGantt.CodigoGrupoLB, lstviewSecoes)
        End If
    End Sub

    Private Sub RadButtonElement2_Click(sender As Object, e As EventArgs) Handles RadButtonElement2.Click
        If IsNothing(ActiveWorkBook) Then MsgBox("Ative a LB Excel primeiro") : Exit Sub
        ' Primavera export also requires the workbook activated by "Ativar LB Excel".
        Primavera.IniciaExportacaoPrimavera()
    End Sub

    ' Moves of the first selected package on the Excel LB.
    Private Sub MoverPacote_Click(sender As Object, e As EventArgs) Handles RadButtonElement23.Click, RadButtonElement30.Click, RadButtonElement31.Click, RadButtonElement32.Click
        ' Does nothing when no Gantt item is selected. Only item 0 is used, and its CODIGO
        ' property identifies the package.
        If TestaSelecaoLB() = False OrElse SelectedGantt.SelectedItems.Count = 0 Then Exit Sub
        If IsNothing(ActiveWorkBook) Then MsgBox("Ative a LB Excel primeiro") : Exit Sub
        Dim lnCodPacote As Integer = SelectedGantt.SelectedItems(0).Properties("CODIGO")
        ' One handler serves four buttons, and comparing sender by reference picks up, down, left
        ' or right.
        If sender Is RadButtonElement23 Then LinhaDeBalancoExcel.MoverPacoteSubir(lnCodPacote)
        If sender Is RadButtonElement30 Then LinhaDeBalancoExcel.MoverPacoteDescer(lnCodPacote)
        If sender Is RadButtonElement31 Then LinhaDeBalancoExcel.MoverPacoteEsquerda(lnCodPacote)
        If sender Is RadButtonElement32 Then LinhaDeBalancoExcel.MoverPacoteDireita(lnCodPacote)
    End Sub


    ''' <summary>
    ''' The labour histogram window is created only while LinhaDeBalanco holds no instance. Later
    ''' clicks do nothing while one is stored, and its date range and group are fixed when it is
    ''' created.
    ''' </summary>
    Private Sub RadButtonElement24_Click(sender As Object, e As EventArgs) Handles RadButtonElement24.Click
        If TestaSelecaoLB() = False Then Exit Sub

        If LinhaDeBalanco.ofrmGraficoHistoMO Is Nothing Then
            LinhaDeBalanco.ofrmGraficoHistoMO = New frmGraficoHistoMO
            LinhaDeBalanco.ofrmGraficoHistoMO.CodEmpresa = CInt(gcEmpresa)
            LinhaDeBalanco.ofrmGraficoHistoMO.CodObra = gcCodObraSoldeLix
            LinhaDeBalanco.ofrmGraficoHistoMO.CodVersao = CInt(gcLBCODVersao)
            LinhaDeBalanco.ofrmGraficoHistoMO.CodGrupoLB = CInt(SelectedGantt.CodigoGrupoLB)
            LinhaDeBalanco.ofrmGraficoHistoMO.DataInicial = SelectedGantt.MinDate
            LinhaDeBalanco.ofrmGraficoHistoMO.DataFinal = SelectedGantt.MaxDate
            LinhaDeBalanco.ofrmGraficoHistoMO.loGantt = SelectedGantt()

            LinhaDeBalanco.ofrmGraficoHistoMO.Show()

        End If
    End Sub

    Private Sub pageviewLBs_PageIndexChanging(sender As Object, e As RadPageViewIndexChangingEventArgs) Handles pageviewLBs.PageIndexChanging

    End Sub

    Private Sub pageviewLBs_PageIndexChanged(sender As Object, e As RadPageViewIndexChangedEventArgs) Handles pageviewLBs.PageIndexChanged

    End Sub
End Class
