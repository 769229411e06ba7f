' Lets the user build and edit the schedules ("programações") of one obra as a KS.Gantt chart.
' Load fills the schedule and price-table combos, and picking a schedule runs LoadProgramacao.
' That method rebuilds the chart as location groups, then one group per OS under its location, one
' task per service, and then the dependencies. Toolbar handlers add OSs to the selected schedule,
' remove unmeasured services, save, print through FastReport, and open the edit, measurement and
' crew forms. Each change that writes schedule rows reloads the chart. Most actions first check
' that _lnCodProgramacao and _lnUNIQUEIDTABPRCSERV, written by the two combos, are non-empty.
Imports KS.Gantt
Imports KS.Gantt.Calendars
Imports KS.Gantt.TaskItem
Imports KS.Gantt.Gantt
Imports FastReport
Public Class FrmProgramacao

#Region "Variaveis__Properties__e_Objetos"
    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    ''' <summary>
    ''' Obra code kept as a string because it is concatenated into the composite OS keys built in
    ''' LoadProgramacao.
    ''' </summary>
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
#End Region

    ''' <summary>
    ''' The caller sets these codes before the form loads, since Load and the handlers read the
    ''' backing fields directly and do not reload them later.
    ''' </summary>
    Public Property CodEmpresa As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value

        End Set
    End Property
    Public Property CodVersao As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Integer)
            _lnCodVersao = value
        End Set
    End Property
    Public Property CodLocal As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal value As Integer)
            _lnCodLocal = value
        End Set
    End Property
    Public Property CodPacote As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property
    ''' <summary>
    ''' Only ImprimirOSs_Click reads this, for its CodigoGrupoLB value, which becomes report
    ''' parameter 7, so it must be assigned before printing.
    ''' </summary>
    Public Property loGantt As KS.Gantt.Gantt

    ''' <summary>
    ''' Handed to FrmSelecionaOS by IncluirOS_Click so the selection dialog can show the package
    ''' description.
    ''' </summary>
    Public Property pLcDescPacote As String

    Public Property pDuracaoPacote As Integer

    Public Property pDataInicioPacote As Date
    Public Property pDataFimPacote As Date
    ''' <summary>
    ''' Variavel para guardar o codigo da programação selecionada no combo
    ''' </summary>
    ''' <remarks></remarks>
    Public Property _lnCodProgramacao As String

    ''' <summary>
    ''' Variavel para guardar o codigo da tabela de preço de serviço selecionada
    ''' </summary>
    ''' <remarks></remarks>
    Public Property _lnUNIQUEIDTABPRCSERV As String

#Region "Eventos Form"
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub
#End Region

#Region "Load da Tabela de preço e it_contratos"
    ''' <summary>
    ''' Clears and refills the schedule combo with one ListBoxItem per row, with VERSAO as the value
    ''' and DESCRICAO as the text. Any exception is caught and ignored, so the combo keeps whatever
    ''' items were added before the failure.
    ''' </summary>
    Private Sub LoadProgramacoes()
        Dim loDatatable As New DataTable
        Dim lcCodProgramacao, lcDescProgramacao As String
        Try
            cbxProgramacao.Items.Clear()

            ' The VERSAO value stored here is what cbxProgramacao_SelectedValueChanged later
            ' copies into _lnCodProgramacao.
            loDatatable = GetDataProgramacoesVersoes(_lnCodEmpresa, _lnCodObra)
            For Each loDR As DataRow In loDatatable.Rows
                lcCodProgramacao = loDR.Item("VERSAO").ToString
                lcDescProgramacao = loDR.Item("DESCRICAO").ToString
                cbxProgramacao.Items.Add(New ListBoxItem(lcCodProgramacao, lcDescProgramacao))
            Next
            cbxProgramacao.DisplayMember = "Description"
            cbxProgramacao.ValueMember = "Value"


        Catch Ex As Exception

        Finally


        End Try
    End Sub
    ''' <summary>
    ''' Runs the permission gate, fills both combos and then preselects the default price table of
    ''' the balance line. The chart itself stays empty until a schedule is chosen in the combo.
    ''' </summary>
    Private Sub FrmProgramacao_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim loDatatable As DataTable

        ' A user who may not alter the base balance line cannot open the form while a base line is
        ' selected; the form closes before any data is loaded.
        If loSiLBPropriedades.AlteraLinhaDeBase = False And loSiLBPropriedades.LinhaDeBaseSelecionda = True Then
            MsgBox("Este usuário não possui permissao para alterar a Linha de Balanço Base")
            Me.Close()
            Exit Sub
        End If

        LoadProgramacoes()

        'Carrega o combo da tabela de preço
        LoadTabelaDePrecos(_lnCodObra, Me.cbxTabelaDePreco)

        'Carrega o it_contratos
        loDatatable = GetDataLINHASDEBALANCO(_lnCodEmpresa, _lnCodObra, _lnCodVersao)
        ' Each row with both default price-table columns filled overwrites the previous choice, so
        ' the last such row decides the preselected table.
        For Each loDR As DataRow In loDatatable.Rows

            If Not IsDBNull(loDR.Item("UNIQUEIDTABPRECOSERVICO_PADRAO")) Then

                If Not IsDBNull(loDR.Item("NOMETABELAPRECOSERVICO_PADRAO")) Then

                    cbxTabelaDePreco.SelectedValue = loDR.Item("UNIQUEIDTABPRECOSERVICO_PADRAO")
                    cbxTabelaDePreco.Text = loDR.Item("NOMETABELAPRECOSERVICO_PADRAO")
                    ' The field is set here as well as in the combo, because save, print, insert
                    ' and generate all refuse to run while it is empty.
                    _lnUNIQUEIDTABPRCSERV = loDR.Item("UNIQUEIDTABPRECOSERVICO_PADRAO")


                End If
            End If
        Next
        ' The price table stays visible but can only be changed when the user holds that
        ' permission.
        cbxTabelaDePreco.Enabled = loSiLBPropriedades.AlteraTabelaDePrecoServicos


    End Sub

#End Region

#Region "Adição da Tarefas"
    ''' <summary>
    ''' Shared scratch table, filled with locations in LoadProgramacao and GeraProgramacao and then
    ''' reused for services, so it holds whatever the last step read.
    ''' </summary>
    Public TasksTable As DataTable
    Private loUpdate As Boolean = False

    ''' <summary>
    ''' Rebuilds the whole chart for one schedule. It shows a progress form, clears the chart and
    ''' suspends layout. It adds location groups with their child phase groups, then adds OS groups
    ''' attached to their location, one task per service and finally the dependencies. It ends by
    ''' recalculating, resuming layout and refreshing the value labels. Errors are shown in a
    ''' message box after layout is resumed.
    ''' </summary>
    Private Sub LoadProgramacao(lcProgramacao As String)
        Dim lcDesc, lcCod, lcCodOS, lcCodRePlanejamento, lcCodEtapa, lcUNDESC, lcLocal, lcEtapa, lcEtapaOS As String


        Dim lcDescOS As String

        Dim ltDataIncio, ltDataFim As DateTime
        Dim loDatatable As DataTable
        Dim loDatatableOSs, loDatatableAux As DataTable
        Dim LoGroupLocal, LoGroupOS As KS.Gantt.GroupItem
        Dim loDataTableTasks, loDatatableTasksProgramacao, loDataTableLocais As DataTable
        Dim loTasks As KS.Gantt.TaskItem
        Dim lnCodOSPaiOS, lcCodPacote, lcLP, lcLPOSAnterior As String
        Dim lnCodTask As Integer = 1
        Dim lcCodLocal As String
        Dim lcNomeTurma As String
        Dim lcCodTurma As String
        Dim lnCodLocaOS As String
        Dim lnCodPaiOS As Integer = 0
        Dim lnCodLocalAnt As Integer

        Dim lnNivel As Integer

        Dim lnNroTotalOSs As Integer
        Dim lnNroAtualOSs As Integer
        Dim lnPercConclusao As Single
        Dim lnQtdeApontada As Double
        Dim loDatatableServicos As DataTable
        Dim lcUnidadeMedida As String
        Dim VarDataInicio, VarDataFim As Date
        Dim VarUnidadeDeMedida As String
        Dim lcServicoCodigo As String
        Dim VarNroInstalacoes As Integer
        Dim lcUniqueID As String
        Dim lnNroLinhasPorSecao As Integer
        Dim lnCodLocalFilho As Integer
        Dim lnCodPacoteAdicionado As Integer
        Dim lnNroLinhasPorSecaoShow As Integer = 0
        Dim lcCodCodigoDaTask As String
        Dim lcCodDescOSFilha As String
        Dim lcCodTask As String
        Dim lcCor As String
        Dim lcKey As String
        Dim lntreeviewIndex As Integer
        Dim lnNroOsInserida As Integer
        Dim lcCodDependencia As String
        Dim lcUnique, lcTurmaProgramacao As String
        Dim vlAsap As Boolean = True
        Dim lbLayoutSuspenso As Boolean = False

        ' Only Nothing stops here; an empty string still clears nothing and goes on to query with
        ' it.
        If IsNothing(lcProgramacao) Then Exit Sub

        Try
            Dim lnContadorGeral As Integer = 0
            ' The progress form is closed both at the normal end and in the Catch, so it never
            ' stays open after this method returns.
            oFrmProcesso = New frmProcesso
            oFrmProcesso.Show()
            Dim lnPercentual As Single = 0
            AtualizaBarra(lnPercentual)

            ' Clearing first keeps a reload from duplicating groups and tasks that were added by
            ' the previous call.
            Gantt1.Tasks.Clear()
            Gantt1.Groups.Clear()
            Gantt1.ShowIcons = False
            Gantt1.SelectionMode = SelectionModes.SelectedItems
            ' Initial visible range is twelve months back to two months ahead; ZoomToFit later
            ' replaces it with the span of the loaded tasks.
            Gantt1.StartDate = Date.Now.AddMonths(-12)
            Gantt1.EndDate = Date.Now.AddMonths(2)
            ' The flag records that layout is suspended, so the Catch resumes layout only when
            ' this line has already run.
            Gantt1.SuspendItemLayout()
            lbLayoutSuspenso = True
            Gantt1.AutoArrangeRowsOnUpdate = True
            Gantt1.AutoMoveItemsOnUpdate = True

            'Criar um calendario para o microgerciamento

            Dim loCal As New Calendar
            ' Weekends are marked non-working; every other weekday keeps the calendar's default
            ' working setting.
            loCal.Description = "Calendário Padrão"
            loCal.SetWorkingDay(DayOfWeek.Sunday, False)
            loCal.SetWorkingDay(DayOfWeek.Saturday, False)
            Gantt1.CalendarList.Add(loCal)

            'Pega os locais ativos do contrato 

            Gantt1.QtdLinhasPorSecao = 0

            Gantt1.LayoutLogic.ModoLinhaDeBalanco = False
            ' Top-level locations of the obra, read at the level given by gcNivelLB; -1 leaves the
            ' parent and the other filters open.
            TasksTable = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, -1, gcNivelLB, False, False)

            lntreeviewIndex = 0

            For Each loDR As DataRow In TasksTable.Rows

                If Not IsDBNull(loDR.Item("NIVEL")) Then
                    lnNivel = loDR.Item("NIVEL")
                End If

                ' The level of the first row becomes the only level drawn as top groups. For
                ' example, rows with levels 2, 3, 2 give groups for the first and third rows. A
                ' row with a null NIVEL keeps the level of the row before it.
                If lntreeviewIndex = 0 Then
                    lntreeviewIndex = lnNivel
                End If

                If lnNivel = lntreeviewIndex Then
                    If Not IsDBNull(loDR.Item("DESCRICAO")) Then

                        LoGroupLocal = Gantt1.AddGroup(loDR.Item("DESCRICAO"))
                        ' Top groups get consecutive row indexes 0, 1, 2… in the order they are
                        ' added, skipping rows without a description.
                        LoGroupLocal.RowIndex = lnNroLinhasPorSecaoShow
                        ' The "LOCAL" property is the key that GetGroupFromProperty searches when
                        ' OS groups are attached below.
                        LoGroupLocal.SetProperty("LOCAL", loDR.Item("UNIQUEIDLOCAL"))

                        'Adiciona as fazes do Pavimento(Beton, Alvenaria.. etc)
                        Dim p As DataTable
                        ' Child locations of this location (parent = its UNIQUEIDLOCAL) become
                        ' child groups, also tagged "LOCAL", so an OS whose LOCALPACOTE points at
                        ' a phase can find that phase group too.
                        p = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, loDR.Item("UNIQUEIDLOCAL"), -1, False, False)
                        For Each pdr As DataRow In p.Rows
                            Dim LogroupFace As KS.Gantt.GroupItem
                            LogroupFace = Gantt1.AddGroup(pdr.Item("DESCRICAO"))
                            LogroupFace.SetProperty("LOCAL", pdr.Item("UNIQUEIDLOCAL"))
                            LoGroupLocal.AddChild(LogroupFace)
                        Next

                        lnNroLinhasPorSecaoShow += 1
                    End If

                End If
            Next

            'Adiciona os pacotes
            loDataTableTasks = LinhaDeBalanco.GetDataOSsProgramacao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lcProgramacao)

            ' One pass per OS of the schedule; OSs with a null or zero QTD_SERVICO get no group
            ' and do not advance the progress bar.
            For Each loDR As DataRow In loDataTableTasks.Rows

                If IsDBNull(loDR.Item("QTD_SERVICO")) Then
                    Continue For
                End If
                If loDR.Item("QTD_SERVICO") = 0 Then
                    Continue For
                End If

                'OSs agrupadas 
                lcCodCodigoDaTask = loDR.Item("CODIGO")
                lcCodPacote = loDR.Item("CODPACOTE")

                lcCodLocal = loDR.Item("LINHADEPRODUCAO")
                ltDataIncio = loDR.Item("DATA_INICIAL")
                ltDataFim = loDR.Item("DATA_FINAL")
                lnCodLocaOS = loDR.Item("UNIQUEIDLOCAL")
                lnCodPaiOS = loDR.Item("LOCALPACOTE")
                lcDescOS = ""

                lcCodOS = lcCodCodigoDaTask & "." & _lnCodEmpresa & "." & _lnCodObra & "." & lcCodPacote & "." & _lnCodVersao & "." & lnCodLocaOS
                lcDescOS = lcCodOS & "  - LP: " & lcCodLocal

                'Nome da OSs
                LoGroupOS = Gantt1.AddGroup(lcDescOS)
                ' The row index is the group's position in the Groups collection, counting
                ' location and phase groups added earlier.
                LoGroupOS.RowIndex = Gantt1.Groups.Count - 1
                LoGroupOS.Description = lcCodCodigoDaTask
                LoGroupOS.SetProperty("CODIGO", loDR.Item("CODIGO"))

                'Adiciona o Grupo na Linha dele
                LoGroupLocal = LinhaDeBalanco.GetGroupFromProperty(Gantt1, "LOCAL", CStr(lnCodPaiOS))

                If IsNothing(LoGroupLocal) = False Then
                    LoGroupLocal.AddChild(LoGroupOS)
                End If
                lnNroTotalOSs = lnNroTotalOSs + 1


                'Adiciono as tasks para o grupo

                'Pega os serviços
                loDatatableAux = LinhaDeBalanco.GetDataServicosOSProgramacao(loDR.Item("CODIGO"), _lnCodEmpresa, _lnCodObra, _lnCodVersao, loDR.Item("CODPACOTE"), "-1", lcProgramacao)
                For Each loRD As DataRow In loDatatableAux.Rows
                    lcDesc = loRD.Item("DSR_DESCR")
                    ' A null service date keeps the value last assigned, which is the OS date for
                    ' the first service or the previous service's date otherwise.
                    If IsDBNull(loRD.Item("DATAINICIO")) = False Then
                        ltDataIncio = loRD.Item("DATAINICIO")
                    End If

                    If IsDBNull(loRD.Item("DATAFIM")) = False Then
                        ltDataFim = loRD.Item("DATAFIM")
                    End If
                    ' The crew chosen for the schedule wins; the OS's own TURMA is used only when
                    ' no schedule crew is set.
                    If IsDBNull(loRD.Item("TURMA_PROGRAMACAO")) = False Then
                        lcTurmaProgramacao = loRD.Item("TURMA_PROGRAMACAO")
                    Else
                        lcTurmaProgramacao = loRD.Item("TURMA")
                    End If


                    lcUnique = loRD.Item("UNIQUEIDTURMA")


                    lcNomeTurma = loRD.Item("DESCTURMA")

                    ' vlAsap starts True for the whole load, and a null ASAP keeps the value of
                    ' the previous service.
                    If IsDBNull(loRD.Item("ASAP")) = False Then
                        If loRD.Item("ASAP") = 0 Then
                            vlAsap = False
                        Else
                            vlAsap = True
                        End If
                    End If

                    loTasks = Gantt1.AddTask(ltDataIncio, ltDataFim, lcDesc)


                    ' Calendar duration means the span is measured in plain calendar time rather
                    ' than by the working days of the calendar above.
                    loTasks.DurationType = TaskItem.DurationTypes.CalendarDuration
                    loTasks.TaskType = KS.Gantt.TaskItem.TaskTypes.Normal

                    ' Keys are a running counter across the whole chart, starting at 1, converted
                    ' to text.
                    lcKey = lnCodTask
                    loTasks.Key = lcKey

                    ' Medicao_Click, AlterarOS_Click and ExcluirOS_Click read CODOS, UNQUEIDCODOS,
                    ' LOCAL, TURMA, UNIQUEIDTURMA, DESCTURMA and CODPACOTE back from the selected
                    ' task, so these names must stay in step with those handlers.
                    loTasks.SetProperty("CODIGO", loRD.Item("UNIQUEID"))
                    loTasks.SetProperty("CODOS", lcCodCodigoDaTask)
                    loTasks.SetProperty("UNQUEIDCODOS", lcCodOS)
                    loTasks.SetProperty("LOCAL", loRD.Item("UNIQUEIDLOCAL"))
                    loTasks.SetProperty("OBRA", loRD.Item("OBRA"))
                    loTasks.SetProperty("CODPACOTE", loRD.Item("CODPACOTE"))
                    loTasks.SetProperty("UNIQUEIDTURMA", lcUnique)
                    loTasks.SetProperty("TURMA", lcTurmaProgramacao)
                    loTasks.SetProperty("DESCTURMA", lcNomeTurma)
                    loTasks.SetProperty("SERVICO", loRD.Item("SERVICO"))
                    loTasks.SetProperty("PROGRAMACAO", lcProgramacao)
                    loTasks.SetProperty("QUANTIDADE", loRD.Item("QUANTIDADE"))
                    ' The row index is the task's position in the Tasks collection at the moment
                    ' it is added.
                    loTasks.RowIndex = Gantt1.Tasks.Count - 1
                    loTasks.ASAP = vlAsap

                    LoGroupOS.AddChild(loTasks)
                    lnCodTask += 1

                    'Atualiza a Tabela de preço
                    If IsDBNull(loRD.Item("UNIQUEIDTABPRCSERV")) = False Then

                        If IsDBNull(loRD.Item("NOMETABELAPRECOSERVICO_PADRAO")) = False Then

                            cbxTabelaDePreco.SelectedValue = loRD.Item("UNIQUEIDTABPRCSERV")
                            cbxTabelaDePreco.Text = loRD.Item("NOMETABELAPRECOSERVICO_PADRAO")


                        End If
                    End If

                Next

                lnNroAtualOSs = lnNroAtualOSs + 1
                ' Progress is the fraction of OS rows processed; 3 of 12 gives 0.25. Skipped rows
                ' never count, so with 2 of 12 skipped the bar ends at 10/12.
                lnPercentual = lnNroAtualOSs / loDataTableTasks.Rows.Count
                AtualizaBarra(lnPercentual)
            Next

            'Adiciona as dependencias
            TasksTable = LinhaDeBalanco.GetDataServicosProgramacao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lcProgramacao)
            ' Dependencies are added only after every task exists, so each predecessor listed in
            ' PREDECESSORES can already be in the chart when AdicionaDependencias links it.
            For Each loDR As DataRow In TasksTable.Rows
                If Not IsDBNull(loDR.Item("PREDECESSORES")) Then

                    LinhaDeBalanco.AdicionaDependencias(Gantt1, loDR.Item("UNIQUEID"), loDR.Item("PREDECESSORES"))
                End If
            Next


            ' Dates are recalculated against the new dependencies before the chart is redrawn and
            ' zoomed to fit.
            Gantt1.Tasks.Recalculate(False)
            Me.Gantt1.Update()

            Gantt1.ZoomToFit()
            Gantt1.ResumeItemLayout()
            lbLayoutSuspenso = False
            Me.Gantt1.Focus()
            ' Row auto-arrangement is used only while loading and is switched off once the loaded
            ' chart is laid out.
            Gantt1.AutoArrangeRowsOnUpdate = False
            Gantt1.AutoMoveItemsOnUpdate = True

            oFrmProcesso.Close()

            ' Value labels are refreshed for _lnCodProgramacao, which every caller in this form
            ' also passes as lcProgramacao.
            LoadInformacoesProgramacao(_lnCodProgramacao)

        Catch ex As Exception
            If lbLayoutSuspenso Then Gantt1.ResumeItemLayout()
            oFrmProcesso.Close()

            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try


    End Sub

#End Region

#Region "Gerar Programação"
    ''' <summary>
    ''' Copies every OS of the child locations of _lnCodLocal into the schedule. For each OS it
    ''' inserts one row per service with the OS crew, the OS dates and the remaining quantity. It
    ''' returns True only when the whole run ends. It returns False for an empty schedule, when the
    ''' crew dialog is cancelled, or after an error, and keeps any rows it already inserted.
    ''' </summary>
    Private Function GeraProgramacao(lcProgramacao As String) As Boolean
        Dim loDatatableOSs As DataTable
        Dim loDatatableServicos As DataTable

        Dim lnNroTotalOSs As Integer = 0
        Dim lnNroAtualOSs As Integer = 0
        Dim lcDescOS As String
        Dim lnPercConclusao As Single
        Dim lnQtdeApontada As Double 'Qtde Total Realizada. Qtde Medida  + Qtde .Concluida
        Dim lcUnidadeMedida As String
        Dim VarDataInicio, VarDataFim As Date
        Dim VarUnidadeDeMedida As String
        Dim lcServico As String
        Dim lcServicoCodigo As String
        Dim lcCodPacote As String
        Dim lcLocal As String
        Dim lcNroLinha As String
        Dim lnNroTotalFuncionarios = 1
        Dim lcCodOS As String

        Try


            ' Visual Basic compares Nothing as equal to "", so both an empty and a missing
            ' schedule return False here without touching the database.
            If lcProgramacao = "" Then
                GeraProgramacao = False
                Exit Function

            Else
                If IsNothing(lcProgramacao) Then
                    GeraProgramacao = False
                    Exit Function
                End If
            End If

            'Gera a linha de Balanço
            If True Then
                Dim tasksGanttTable As DataTable


                Dim VarDDDiaGeo As String
                Dim VarDDQtdeFuncionarios As Integer
                ' Child locations of _lnCodLocal (the parent argument); each one is then searched
                ' for its OSs.
                TasksTable = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, _lnCodLocal, -1, False, False)

                For Each loDr As DataRow In TasksTable.Rows

                    loDatatableOSs = LinhaDeBalanco.GetDataOSporPavimento(_lnCodEmpresa, _lnCodObra, _lnCodVersao, loDr.Item("UNIQUEIDLOCAL"))

                    For Each loDRGrid As DataRow In loDatatableOSs.Rows

                        lcCodOS = loDRGrid.Item("CODIGO")
                        lcCodPacote = loDRGrid.Item("CODPACOTE")
                        lcLocal = loDRGrid.Item("LINHADEPRODUCAO")
                        lcNroLinha = ""
                        ' An OS without TURMA leaves lcNroLinha empty, which triggers the crew
                        ' prompt below.
                        If IsDBNull(loDRGrid.Item("TURMA")) = False Then
                            lcNroLinha = loDRGrid.Item("TURMA")
                        End If

                        'Caso não tenha nunhuma turma ele pergunta Senão ele pega a turma da OS
                        If lcNroLinha = "" Then
                            'Abre um formulário para perguntar a qual turma pertence o linha
                            Do While lcNroLinha = ""
                                ' The dialog repeats until a non-empty crew is chosen. Cancelling
                                ' it aborts the whole generation, leaving the OSs already
                                ' processed in the schedule.
                                ofrmSelecionaTurma = New FrmSelecionaTurma2
                                ofrmSelecionaTurma.CodEmpresa = _lnCodEmpresa
                                ofrmSelecionaTurma.CodObra = _lnCodObra
                                Dim ltAlerta As System.Windows.Forms.DialogResult = ofrmSelecionaTurma.ShowDialog
                                If ltAlerta = DialogResult.OK Then
                                    lcNroLinha = ofrmSelecionaTurma.pSelected
                                Else
                                    GeraProgramacao = False
                                    Exit Function
                                End If
                            Loop
                        End If

                        lcDescOS = lcCodOS & "." & lcCodPacote & "." & _lnCodEmpresa & "." & _lnCodObra & "." & _lnCodVersao & "  - LP: " & lcLocal & "  - Turma: " & lcNroLinha

                        ' The OS start and end dates are used for every service of that OS;
                        ' per-service dates are not read here.
                        Dim ltDataInicio As Date = loDRGrid.Item("Data_Inicial")
                        Dim ltDataFim As Date = loDRGrid.Item("Data_Final")

                        'Pega os serviços da OS
                        tasksGanttTable = LinhaDeBalanco.GetDataServicosOSI(lcCodOS, _lnCodEmpresa, _lnCodObra, _lnCodVersao, loDRGrid.Item("CODPACOTE"), "-1", loSiLBPropriedades.AditivoPadrao)

                        'Adiciona os serviço na OS

                        For Each LoDRTasks As DataRow In tasksGanttTable.Rows
                            lcDescOS = LoDRTasks.Item("DSR_DESCR")
                            lcServico = LoDRTasks.Item("SERVICO") 'Codigo real
                            lcLocal = LoDRTasks.Item("UNIQUEIDLOCAL")

                            ' The remaining balance is what gets scheduled, and a negative balance
                            ' becomes 0, so an overrun of -4 schedules 0.
                            lnQtdeApontada = LoDRTasks.Item("QUANTIDADE_SALDO")
                            If lnQtdeApontada < 0 Then lnQtdeApontada = 0

                            ' A failed insert is turned into an exception, so the Catch shows it
                            ' and the method returns False.
                            If LinhaDeBalanco.ProgramacaoIns(_lnCodObra, lcProgramacao, lcNroLinha, lcServico, lcLocal, ltDataInicio, ltDataFim, lnQtdeApontada, _lnUNIQUEIDTABPRCSERV) = False Then
                                Throw New Exception("Erro ao inserir o serviço na programação")
                            End If

                        Next

                    Next
                Next

                GeraProgramacao = True
            End If

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            GeraProgramacao = False

        End Try

    End Function


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub FrmProgramacao_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Clears the module-level reference to this form once it is closed.
        ofrmProgramacao = Nothing
    End Sub

    ''' <summary>
    ''' Opens the chart component's own print preview of the current chart.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Dim lcOBJETO As KS.Gantt.Printing
        lcOBJETO = Gantt1.Printing
        lcOBJETO.PrintPreview()
    End Sub

    ''' <summary>
    ''' Saves only when the chart has tasks and both the schedule and the price table are chosen;
    ''' otherwise it shows a message or does nothing.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If Gantt1.Tasks.Count > 0 Then

            If _lnCodProgramacao = "" Then
                MsgBox("Selecione uma Programação")
                Exit Sub
            End If

            If _lnUNIQUEIDTABPRCSERV = "" Then
                MsgBox("Selecione uma Tabela de Preço")
                Exit Sub
            End If
            LinhaDeBalanco.SalvaProgramacao(Gantt1, _lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodProgramacao, _lnUNIQUEIDTABPRCSERV)
        End If
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)


    End Sub
    ''' <summary>
    ''' Every change of the selected schedule stores its VERSAO value and rebuilds the chart from
    ''' the database.
    ''' </summary>
    Private Sub cbxProgramacao_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxProgramacao.SelectedValueChanged


        _lnCodProgramacao = cbxProgramacao.SelectedItem.Value
        LoadProgramacao(_lnCodProgramacao)

    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click, ToolStripButton26.Click
        Turmas_Click()
    End Sub
    ''' <summary>
    ''' Opens the crew form without blocking, using the global empresa and obra codes rather than
    ''' this form's fields. The schedule code stays empty when no schedule is selected.
    ''' </summary>
    Private Sub Turmas_Click()
        Dim lcCodProgramacao As String = ""
        If IsNothing(cbxProgramacao.SelectedItem) = False Then
            lcCodProgramacao = cbxProgramacao.SelectedItem.Value
        End If

        Dim ofrmtTurmas = New frmTurmas
        ofrmtTurmas.CodEmpresa = CInt(gcEmpresa)
        ofrmtTurmas.CodObra = gcCodObraSoldeLix
        ofrmtTurmas.CodProgramacao = lcCodProgramacao


        ofrmtTurmas.Show()

    End Sub
    Private Sub Gantt1_ItemDoubleClick(sender As Object, e As KS.Gantt.GanttItemMouseEventArgs) Handles Gantt1.ItemDoubleClick

        ' The task is saved right after the editor closes, so edits made in the dialog reach the
        ' database without the Save button.
        Gantt1.EditItem(e.Item)
        LinhaDeBalanco.SaveTaskProgramacao(Gantt1, e.Item)

    End Sub
    Private Sub Gantt1_AfterAddDependency(sender As Object, e As KS.Gantt.GanttItemTargetEventArgs) Handles Gantt1.AfterAddDependency

        ' Adding or removing a link saves the affected task immediately, like the double-click
        ' edit.
        LinhaDeBalanco.SaveTaskProgramacao(Gantt1, e.Item)

    End Sub

    Private Sub Gantt1_AfterRemoveDependency(sender As Object, e As KS.Gantt.GanttItemTargetEventArgs) Handles Gantt1.AfterRemoveDependency

        LinhaDeBalanco.SaveTaskProgramacao(Gantt1, e.Item)


    End Sub

    Private Sub Gantt1_ItemHover(sender As Object, e As KS.Gantt.GanttItemEventArgs) Handles Gantt1.ItemHover

    End Sub


    ''' <summary>
    ''' Printing needs tasks, a schedule and a price table, because the report is filtered by all
    ''' three.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If Gantt1.Tasks.Count = 0 Then Return

        If _lnCodProgramacao = "" Then
            MsgBox("Selecione uma Programação")
            Exit Sub
        End If


        If _lnUNIQUEIDTABPRCSERV = "" Then
            MsgBox("Selecione uma Tabela de Preço")
            Exit Sub
        End If
        ImprimirOSs_Click()


    End Sub

    ''' <summary>
    ''' Loads the embedded report template as UTF-8 text and points the first data connection at the
    ''' global connection string with a 60-second timeout. It then fills the parameters and shows
    ''' the report. Nothing happens when the global obra code is empty.
    ''' </summary>
    Private Sub ImprimirOSs_Click()
        Dim vdti1 As Date
        Dim vdti2 As Date

        If gcCodObraSoldeLix = "" Then Return

        Dim lo As New Report
        Dim tabelafinal As New System.Data.DataSet("TABELA")

        vdti1 = Gantt1.StartDate
        vdti2 = Gantt1.EndDate
        lo.LoadFromString(System.Text.Encoding.UTF8.GetString(My.Resources.OS_Modelo_01_ver0))
        lo.SetParameterValue("SQL_lanvetor", gcStrConnSoldeLixADO)
        If lo.Dictionary.Connections.Count > 0 Then
            lo.Dictionary.Connections(0).ConnectionString = CStr(gcStrConnSoldeLixADO)
            lo.Dictionary.Connections(0).ConnectionStringExpression = "[SQL_lanvetor]"
            lo.Dictionary.Connections(0).CommandTimeout = 60
        End If

        ' Parameters are set by position, so their order must match the parameter list inside the
        ' template.
        lo.Parameters(0).Value = _lnCodObra
        lo.Parameters(1).Value = "OBRA"
        lo.Parameters(2).Value = _lnCodEmpresa
        lo.Parameters(3).Value = "EMPRESA"
        lo.Parameters(4).Value = _lnCodVersao
        lo.Parameters(5).Value = _lnCodProgramacao
        lo.Parameters(6).Value = _lnUNIQUEIDTABPRCSERV
        lo.Parameters(7).Value = loGantt.CodigoGrupoLB

        lo.Show()
        lo.Dispose()
    End Sub

    Private Sub cbxTabelaDePreco_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxTabelaDePreco.SelectedValueChanged
        ' Keeps the price-table field in step with the combo; Load and LoadProgramacao also change
        ' the combo in code, which updates this field through the same event.
        _lnUNIQUEIDTABPRCSERV = cbxTabelaDePreco.SelectedItem.Value
    End Sub

    ''' <summary>
    ''' "Criar OS": every OS of the group's locations goes into the programação (GeraProgramacao). The
    ''' pay sheet this handler used to open stays on Extras "Folha Produção".
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If _lnCodProgramacao = "" Then
            MsgBox("Selecione uma Programação")
            Exit Sub
        End If
        If _lnUNIQUEIDTABPRCSERV = "" Then
            MsgBox("Selecione uma Tabela de Preço")
            Exit Sub
        End If
        ' The chart reloads only after a successful generation; after a cancel or an error it
        ' keeps the old view even if some rows were inserted.
        If GeraProgramacao(_lnCodProgramacao) Then LoadProgramacao(_lnCodProgramacao)
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        AlterarOS_Click()

    End Sub


    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        IncluirOS_Click()
    End Sub
    ''' <summary>
    ''' Lets the user pick OSs in a dialog and inserts each of their services into the selected
    ''' schedule with that OS's crew, dates and remaining quantity, clamped at 0. The chart is
    ''' reloaded afterwards, even when an insert failed.
    ''' </summary>
    Private Sub IncluirOS_Click()

        Dim loListOs = New List(Of OrdemDeServico)
        'Vai para o Formularios para selecionar as OSs
        If _lnUNIQUEIDTABPRCSERV = "" Then
            MsgBox("Selecione uma tabela de preço de serviço na configuração da Linha de Balanço")
            Exit Sub
        End If

        If _lnCodProgramacao = "" Then
            MsgBox("Selecione uma Programação")
            Exit Sub
        End If

        Dim ofrmSelecionaOs As New FrmSelecionaOS
        ofrmSelecionaOs.CodEmpresa = _lnCodEmpresa
        ofrmSelecionaOs.CodObra = _lnCodObra
        ofrmSelecionaOs.CodLocal = _lnCodLocal
        ofrmSelecionaOs.CodVersao = _lnCodVersao
        ofrmSelecionaOs.CodPacote = _lnCodPacote
        ofrmSelecionaOs.pLcDescPacote = pLcDescPacote

        Dim ltAlerta As System.Windows.Forms.DialogResult = ofrmSelecionaOs.ShowDialog

        If ltAlerta = DialogResult.OK Then

            ' An OK with an empty selection leaves without inserting or reloading.
            If ofrmSelecionaOs.pListServicos.Count = 0 Then Exit Sub
            loListOs = ofrmSelecionaOs.pListServicos

            Dim lcSERVICO As String
            Dim lcLOCAL As String
            Dim dsgn As System.Data.DataTable
            Dim lnNroInstalados, lnNroSolicitados, lnQtdeApontada As Double


            Try
            ' The loop stops at the first failed insert, and the rows already inserted stay in the
            ' schedule.
            For lnNroOs = 0 To loListOs.Count - 1
                ' Services are read with each selected OS's own empresa, obra, version, package
                ' and local, but every insert below uses this form's _lnCodObra.
                dsgn = LinhaDeBalanco.GetDataServicosOSI(loListOs.Item(lnNroOs).Codigo, loListOs.Item(lnNroOs).Empresa, loListOs.Item(lnNroOs).Obra, _
                                                     loListOs.Item(lnNroOs).CodVersao, loListOs.Item(lnNroOs).CodPacote, loListOs.Item(lnNroOs).Local, loSiLBPropriedades.AditivoPadrao)

                'Pega os serviços
                For Each loDR As DataRow In dsgn.Rows
                    lcSERVICO = loDR.Item("SERVICO")
                    lcSERVICO = loDR.Item("SERVICO") 'Codigo real
                    lcLOCAL = loDR.Item("UNIQUEIDLOCAL")


                    lnQtdeApontada = loDR.Item("QUANTIDADE_SALDO")
                    If lnQtdeApontada < 0 Then lnQtdeApontada = 0

                    If LinhaDeBalanco.ProgramacaoIns(_lnCodObra, _lnCodProgramacao, loListOs.Item(lnNroOs).Turma, lcSERVICO, lcLOCAL, loListOs.Item(lnNroOs).DataInicio, loListOs.Item(lnNroOs).DataFim, lnQtdeApontada, _lnUNIQUEIDTABPRCSERV) = False Then
                        Throw New Exception("Erro ao inserir o serviço na programação")
                    End If
                Next

            Next
            Catch ex As Exception
                MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
            End Try

            LoadProgramacao(_lnCodProgramacao)
        End If

    End Sub
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        IncluirOS_Click()
    End Sub
    ''' <summary>
    ''' Opens the measurement dialog for the OS of the first selected task, identified by a full
    ''' code that also carries the task's local, crew and schedule.
    ''' </summary>
    Private Sub Medicao_Click()
        ' Código que apresenta a medição da ordem de serviço selecionada

        If Gantt1.Tasks.Count = 0 Then Exit Sub

        If Gantt1.SelectedItems.Count = 0 Then Exit Sub


        If _lnCodProgramacao = "" Then
            MsgBox("Selecione uma Programação")
            Exit Sub
        End If

        'Seta as variaveis do Item Selecionado
        Dim lcCodOS As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODOS"))

        Dim lcCodigo_Grupo_OS As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("UNQUEIDCODOS"))
        Dim lcCodGrupoLocal As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("LOCAL"))

        Dim lcCodTurma As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("TURMA"))
        Dim lcUniqueTurma As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("UNIQUEIDTURMA"))
        Dim lcDescTurma As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("DESCTURMA"))
        Dim lcCodPacote As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODPACOTE"))

        ' The full code is CODOS.empresa.obra.CODPACOTE.versao.LOCAL.UNIQUEIDTURMA.programação, so
        ' OS 15 with local 77, crew 9 and schedule PRG1 gives "15.1.OB01.3.2.77.9.PRG1". It
        ' differs from UNQUEIDCODOS in using the task's LOCAL and adding the crew and schedule.
        Dim lcCodOSCompleto = lcCodOS & "." & gcEmpresa & "." & gcCodObraSoldeLix & "." & lcCodPacote & "." & _lnCodVersao.ToString & "." & lcCodGrupoLocal & "." & lcUniqueTurma & "." & _lnCodProgramacao


        ' The permission is checked only after the selection checks, so users without it still see
        ' the schedule prompt first.
        If loSiLBPropriedades.Executa_Medicao_OS = False Then
            MsgBox("Este usuário não possui permissao para acessar a Medição de Ordens de Serviço")
            Exit Sub
        End If

        Dim CmnsDialogMedicao = New FrmMedicaoOS
        CmnsDialogMedicao.CodEmpresa = CInt(gcEmpresa)
        CmnsDialogMedicao.CodObra = gcCodObraSoldeLix
        CmnsDialogMedicao.CodVersao = gcLBCODVersao

        CmnsDialogMedicao.CodGrupoLocal = lcCodGrupoLocal
        CmnsDialogMedicao.LoadCodOS(lcCodOSCompleto)

        Dim lnDialogResult = CmnsDialogMedicao.ShowDialog

        If lnDialogResult = System.Windows.Forms.DialogResult.OK Then


        End If

    End Sub
    ''' <summary>
    ''' Opens the OS edit dialog for the first selected task. When the crew code comes back changed,
    ''' it updates the TURMA property of every task in the same OS, so the chart matches without a
    ''' reload.
    ''' </summary>
    Private Sub AlterarOS_Click()

        If Gantt1.Tasks.Count = 0 Then Exit Sub

        If Gantt1.SelectedItems.Count = 0 Then Exit Sub


        If _lnCodProgramacao = "" Then
            MsgBox("Selecione uma Programação")
            Exit Sub
        End If

        'Seta as variaveis do Item Selecionando
        Dim lcCodOS As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODOS"))
        Dim lcCodigo_Grupo_OS As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("UNQUEIDCODOS"))
        Dim lcCodGrupoLocal As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("LOCAL"))

        Dim lcCodTurma As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("TURMA"))
        Dim lcDescTurma As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("DESCTURMA"))
        Dim lcCodPacote As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODPACOTE"))

        Dim lf As New FrmAlterarOS
        lf.CodEmpresa = CInt(gcEmpresa)
        lf.CodObra = gcCodObraSoldeLix
        lf.CodOS = lcCodOS
        ' CODPACOTE is stored as text on the task and converted here; a non-numeric value throws.
        lf.CodPacote = CInt(lcCodPacote)
        lf.CodVersao = _lnCodVersao
        lf.CodLocal = lcCodGrupoLocal
        lf.CodTurma = lcCodTurma
        lf.DescTurma = lcDescTurma
        ' The dialog gets the form's own _lnCodLocal as group local, while CodLocal above is the
        ' local of the selected task.
        lf.CodGrupoLocal = _lnCodLocal
        lf.CodProgramacao = _lnCodProgramacao

        Dim lnDialogResult = lf.ShowDialog
        ' The crew is compared whatever button closed the dialog, so any change the dialog left in
        ' CodTurma is copied to the tasks.
        If lf.CodTurma <> lcCodTurma Then
            Dim lnItens As Integer = Gantt1.Tasks.Count - 1
            For i = 0 To lnItens
                ' Tasks are matched by the composite OS key, so every service of that OS, and only
                ' that OS, gets the new crew.
                If Gantt1.Tasks.Item(i).Properties("UNQUEIDCODOS") = lcCodigo_Grupo_OS Then
                    Gantt1.Tasks.Item(i).Properties("TURMA") = lf.CodTurma
                End If
            Next


        End If


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        AlterarOS_Click()
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' The combo is refilled after the insert so that a new schedule shows up at once.
        AdicionaProgramacao_Click()
        LoadProgramacoes()

    End Sub
    Private Sub AdicionaProgramacao_Click()
        Try
            Dim lctitulo, lcdesc, lcPrompt As String


            lcPrompt = "Descrição. (Exemplo : Janeiro/2015)"
            lctitulo = "Nova Programação"
            lcdesc = ""
            ' The text typed by the user becomes both the code and the description of the new
            ' schedule.
            Dim lcProgramavao As Object = InputBox(lcPrompt, lctitulo, lcdesc)

            If lcProgramavao Is "" Then Exit Sub


            InsertProgramacaoVersao(_lnCodObra, CStr(lcProgramavao), CStr(lcProgramavao))

        Catch ex As Exception

            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)

        Finally


        End Try
    End Sub
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ExcluirOS_Click()
    End Sub
    ''' <summary>
    ''' After confirmation, removes from the schedule every service of the selected task's OS that
    ''' has no measured quantity; measured services stay. The chart is then reloaded.
    ''' </summary>
    Private Sub ExcluirOS_Click()
        Dim result As DialogResult = MessageBox.Show(Me, "Deseja remover a OS selecionda da programação?", "SoldeLix", MessageBoxButtons.YesNoCancel,
                                   MessageBoxIcon.Question)
        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        Try
            ' The Finally restores the cursor on every exit from the Try, including the early Exit
            ' Sub checks below.
            Cursor = Cursors.WaitCursor 'Seta o cursor para a ampulheta de processando!

            If Gantt1.Tasks.Count = 0 Then Exit Sub
            If Gantt1.SelectedItems.Count = 0 Then Exit Sub

            If _lnCodProgramacao = "" Then
                MsgBox("Selecione uma Programação")
                Exit Sub
            End If

            ' CODOS is converted to an integer for the service query; a non-numeric OS code throws
            ' and ends in the error message.
            Dim lnCodOs As Integer = CInt(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODOS"))
            Dim lcCodlocal As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("LOCAL"))
            Dim lcNroLinha As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("TURMA"))
            Dim lcCODPACOTE As String = CStr(CType(Gantt1.SelectedItems(0), TaskItem).Properties("CODPACOTE"))

            '1 -Verifica se já existe serviço apontado para a OS
            Dim dsgn = LinhaDeBalanco.GetDataServicosOSProgramacao(lnCodOs, _lnCodEmpresa, _lnCodObra, _lnCodVersao, lcCODPACOTE, lcCodlocal, _lnCodProgramacao)


            'Verifica se já tem serviço aponado, caso sim, o usuario precisa desapontar primeiro
            For Each loDR As DataRow In dsgn.Rows
                Dim lcSERVICO As String
                Dim lcLOCAL As String
                Dim lnNroInstalados, lnNroSolicitados, lnQtdeApontada As Double

                lcSERVICO = loDR.Item("SERVICO") 'Codigo real
                lcLOCAL = loDR.Item("UNIQUEIDLOCAL")

                ' A nonzero QTDE_MEDIDA means work was already measured, so that service is left
                ' in place without a message.
                lnQtdeApontada = loDR.Item("QTDE_MEDIDA")

                'Caso tenha um serviço já realizado não tem como deletar
                If lnQtdeApontada = 0 Then
                    If LinhaDeBalanco.DeleteProgramacaoServico(_lnCodObra, _lnCodProgramacao, lcNroLinha, lcSERVICO, lcLOCAL) = False Then
                        Throw New Exception("Erro ao excluir o serviço da programação")
                    End If
                End If

            Next


            ' Reloading shows what remains: an OS keeps its group as long as at least one measured
            ' service is left.
            LoadProgramacao(_lnCodProgramacao)

        Catch ex As Exception

            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)

        Finally
            Cursor = Cursors.Default 'Volta o Cursor!
        End Try


    End Sub

    Private Sub ExcluirOSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirOSToolStripMenuItem.Click
        ExcluirOS_Click()
    End Sub

    ''' <summary>
    ''' Fills the value labels of a schedule. The schedule total and the labour totals come from the
    ''' database. The weights divide the schedule total by the contract total and by the budget
    ''' total taken from loSiLBPropriedades.
    ''' </summary>
    Private Sub LoadInformacoesProgramacao(lcProgramacao As String)
        Dim loDatatableValoresPacote As DataTable
        Dim ltValorTotalPacote, ltValorTotalContratado, ltValorTotalOrcado As Double
        Dim lnPercPeso As Double
        Dim lnPercPesoSobreDD As Double

        Dim ltValorTotalMO As Double
        Dim ltValorTotalMOMedido As Double = 0.0

        loDatatableValoresPacote = GetDataValoresProramacao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lcProgramacao)

        ' For each column the last row with a non-null value wins; with no rows, every total stays
        ' 0.
        For Each loDR As DataRow In loDatatableValoresPacote.Rows

            If IsDBNull(loDR.Item("VALOTORTOTAL_PROGRAMCAO")) = False Then
                ltValorTotalPacote = loDR.Item("VALOTORTOTAL_PROGRAMCAO")
            End If

            If IsDBNull(loDR.Item("VALORTOTAL_MAODEOBRA")) = False Then
                ltValorTotalMO = loDR.Item("VALORTOTAL_MAODEOBRA")
            End If

            If IsDBNull(loDR.Item("VALORTOTAL_MAODEOBRA_MEDIDO")) = False Then
                ltValorTotalMOMedido = loDR.Item("VALORTOTAL_MAODEOBRA_MEDIDO")
            End If

        Next

        ltValorTotalContratado = loSiLBPropriedades.ValorTotalOrcadoSoldeLix 'valor total contrato = soma do item ValorTotalOrcadoContratado do PAI Linha de Balanco filha
        ltValorTotalOrcado = loSiLBPropriedades.ValorTotalOrcadoDD

        lnPercPeso = 0
        lnPercPesoSobreDD = 0

        ' A zero divisor leaves the weight at 0 instead of dividing. For example, a schedule of
        ' 250,000 against a contract of 1,000,000 gives 0.25, shown as 25.00% in the current
        ' culture's format.
        If ltValorTotalContratado = 0 Then
        Else
            lnPercPeso = ltValorTotalPacote / ltValorTotalContratado

        End If

        If ltValorTotalOrcado = 0 Then
        Else
            lnPercPesoSobreDD = ltValorTotalPacote / ltValorTotalOrcado

        End If

        lbPeso.Text = FormatPercent(lnPercPeso, 2)
        lbPesoSobreDD.Text = FormatPercent(lnPercPesoSobreDD, 2)


        'Atualiza os Labels
        lbValorMO.Text = FormatCurrency(ltValorTotalMO, 2)
        lbValorTotal.Text = FormatCurrency(ltValorTotalPacote, 2)
        lbValorMOMedido.Text = FormatCurrency(ltValorTotalMOMedido, 2)
    End Sub

    Private Sub ToolStripButton25_Click(sender As Object, e As EventArgs) Handles ToolStripButton25.Click
        ' Opens the production pay sheet without blocking, for this form's empresa and obra.
        Dim oFrm As New frmFolhaProducao
        oFrm.CodEmpresa = _lnCodEmpresa
        oFrm.CodObra = _lnCodObra
        oFrm.Show()
    End Sub

    Private Sub cbxProgramacao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxProgramacao.SelectedIndexChanged

    End Sub

    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked

    End Sub

    Private Sub MediçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MediçãoToolStripMenuItem.Click
        Medicao_Click()
    End Sub
#End Region
End Class
