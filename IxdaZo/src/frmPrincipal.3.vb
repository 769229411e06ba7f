' Main-form code that wires twenty Gantt chart controls to one set of handlers and routes ribbon,
' menu and context-menu commands to whichever chart SelectedGantt returns. Edits are persisted
' through ElreLor.LinhaDeBalanco. Loading fills the form to the primary screen's working area,
' builds lstGantts, attaches the Gantt1 handlers to the other charts, disables the ribbon and then
' runs Login_Click. Most commands first call TestaSelecaoLB and stop when it returns False.
' Secondary windows are kept in shared fields on LinhaDeBalanco and are created only while that
' field is Nothing. Salvar_Click refreshes the open chart windows after writing dates.
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form


#Region "Eventos do form"

    Private Sub frmPrincipal_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Normal state and Manual start position are set first so that the SetBounds call below
        ' decides where the form appears, rather than a maximized state or a default location.
        WindowState = FormWindowState.Normal
        StartPosition = FormStartPosition.Manual

        ' WorkingArea leaves out the taskbar. For example, on a 1920x1080 screen with a 40-pixel
        ' taskbar at the bottom, the bounds become 0, 0, 1920, 1040.
        Dim areaTrabalho As System.Drawing.Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.SetBounds(areaTrabalho.Left, areaTrabalho.Top, areaTrabalho.Width, areaTrabalho.Height)
        ' Mono draws the MDI area (IsMdiContainer; no MDI child is ever opened) over the docked controls: hidden.
        Controls.OfType(Of MdiClient)().Single().Visible = False

        ' The local-group list starts empty on every load.
        lstGruposLocais = New List(Of String)

        ' Each chart sits at index n-1 for GanttN, so index 2 in the loop below is Gantt3.
        lstGantts = New List(Of KS.Gantt.Gantt)

        lstGantts.Add(Gantt1)
        lstGantts.Add(Gantt2)
        lstGantts.Add(Gantt3)
        lstGantts.Add(Gantt4)
        lstGantts.Add(Gantt5)
        lstGantts.Add(Gantt6)
        lstGantts.Add(Gantt7)
        lstGantts.Add(Gantt8)
        lstGantts.Add(Gantt9)
        lstGantts.Add(Gantt10)
        lstGantts.Add(Gantt11)
        lstGantts.Add(Gantt12)
        lstGantts.Add(Gantt13)
        lstGantts.Add(Gantt14)
        lstGantts.Add(Gantt15)
        lstGantts.Add(Gantt16)
        lstGantts.Add(Gantt17)
        lstGantts.Add(Gantt18)
        lstGantts.Add(Gantt19)
        lstGantts.Add(Gantt20)

        Dim i As Integer

        ' The loop starts at 2 because Gantt1 and Gantt2 are already wired by their Handles clauses.
        ' Adding handlers to them again would run each handler twice per event.
        For i = 2 To lstGantts.Count - 1

            ' Every shared handler works on SelectedGantt, not on sender. An event raised by any
            ' chart therefore acts on the selected chart.
            AddHandler lstGantts(i).AfterAddDependency, AddressOf Gantt1_AfterAddDependency
            AddHandler lstGantts(i).AfterRemoveDependency, AddressOf Gantt1_AfterRemoveDependency
            AddHandler lstGantts(i).DeletingItem, AddressOf Gantt1_DeletingItem
            AddHandler lstGantts(i).ItemDoubleClick, AddressOf Gantt1_ItemDoubleClick
            AddHandler lstGantts(i).ItemHover, AddressOf Gantt1_ItemHover
            AddHandler lstGantts(i).ItemsMoved, AddressOf Gantt1_ItemsMoved
            AddHandler lstGantts(i).ItemsResized, AddressOf Gantt1_ItemsResized
            AddHandler lstGantts(i).Layout, AddressOf Gantt1_Layout
            AddHandler lstGantts(i).MovingItem, AddressOf Gantt1_MovingItem
            AddHandler lstGantts(i).Paint, AddressOf Gantt1_Paint
            AddHandler lstGantts(i).ScrollChanged, AddressOf Gantt1_ScrollChanged

        Next


        Dim ii As Integer

        ' Clears the caption of every page. The loop body does not run when there are no pages.
        For ii = 0 To pageviewLBs.Pages.Count - 1
            pageviewLBs.Pages(ii).Text = ""

        Next

        lstviewSecoes.Items.Clear()

        RadRibbonBar1.TabIndex = 0


        ' The lambda drops sender and e so the routine can be called with no arguments.
        ' RadMenuItem7 is bound directly by AddressOf.
        AddHandler RadMenuItem5.Click, Sub() PrintPreview_Click_PrevistoRealizadoLinhasDeProducao()
        AddHandler RadMenuItem7.Click, AddressOf PrintPreview_Click_PercentualMesPrevistoPacotes


        ' The ribbon starts disabled before the login step runs.
        RadRibbonBar1.Enabled = False

        FrmAbout.Close()


        ' Login runs last, after every chart is wired and the ribbon is disabled.
        Call Login_Click()


    End Sub

    ''' <summary>
    ''' Any layout pass of a chart re-synchronises the section list through SincronisarGanttSecoes.
    ''' </summary>
    Private Sub Gantt1_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles Gantt1.Layout, Gantt2.Layout
        Call SincronisarGanttSecoes()
    End Sub
    ''' <summary>
    ''' Mirrors the selected chart's vertical scroll into lstviewSecoes. The range is copied first,
    ''' then the offset is set to the negated chart offset minus one. For example, ScrollOffsetY
    ''' -120 gives a list offset of 119.
    ''' </summary>
    Private Sub Gantt1_ScrollChanged(sender As Object, e As EventArgs) Handles Gantt1.ScrollChanged, Gantt2.ScrollChanged
        lstviewSecoes.VerticalScroll.Minimum = SelectedGantt.vScrollBar.Minimum
        lstviewSecoes.VerticalScroll.Maximum = SelectedGantt.vScrollBar.Maximum
        lstviewSecoes.ListViewElement.ViewElement.Scroller.UpdateScrollValue()
        lstviewSecoes.ListViewElement.ViewElement.Scroller.ScrollOffset = (SelectedGantt.ScrollOffsetY * -1) - 1
        lstviewSecoes.ListViewElement.ViewElement.Scroller.UpdateScrollValue()

    End Sub

#End Region

#Region "Gantt"

    ''' <summary>
    ''' Adding a dependency writes the affected item of the selected chart through SaveTask.
    ''' </summary>
    Private Sub Gantt1_AfterAddDependency(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemTargetEventArgs) Handles Gantt1.AfterAddDependency, Gantt2.AfterAddDependency

        'Alterações dependências

        ElreLor.LinhaDeBalanco.SaveTask(SelectedGantt, e.Item)

    End Sub
    ''' <summary>
    ''' Removing a dependency is saved the same way as adding one.
    ''' </summary>
    Private Sub Gantt1_AfterRemoveDependency(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemTargetEventArgs) Handles Gantt1.AfterRemoveDependency, Gantt2.AfterRemoveDependency

        'Alterações dependências 
        ElreLor.LinhaDeBalanco.SaveTask(SelectedGantt, e.Item)

    End Sub

    Private Sub Gantt1_DeletingItem(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemCancelEventArgs) Handles Gantt1.DeletingItem, Gantt2.DeletingItem
        ' The Delete key hands the deletion to ExcluirGridTask, which asks, deletes the package and
        ' only then removes its bar. A floor row (group) is not deleted.
        e.Cancel = True
        ' Cancel is set before the call, so the control never removes the bar itself, whatever
        ' ExcluirGridTask then does.
        ExcluirGridTask()

    End Sub

    ''' <summary>
    ''' SaveTask runs after EditItem returns, so the item is saved in whatever state the editor
    ''' leaves it.
    ''' </summary>
    Private Sub Gantt1_ItemDoubleClick(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemMouseEventArgs) Handles Gantt1.ItemDoubleClick, Gantt2.ItemDoubleClick
        SelectedGantt.EditItem(e.Item)

        ElreLor.LinhaDeBalanco.SaveTask(SelectedGantt, e.Item)

    End Sub
    ''' <summary>
    ''' Hovering or dragging shows the item in the status bar. Moving and resizing end by clearing
    ''' it.
    ''' </summary>
    Private Sub Gantt1_ItemHover(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemEventArgs) Handles Gantt1.ItemHover, Gantt2.ItemHover
        ShowItemStatus(e.Item)
    End Sub

    ''' <summary>
    ''' After a move, each selected bar keeps its new position, but its row is clamped to its own
    ''' MINROWINDEX..MAXROWINDEX properties. Nothing is saved here.
    ''' </summary>
    Private Sub Gantt1_ItemsMoved(sender As Object, e As EventArgs) Handles Gantt1.ItemsMoved, Gantt2.ItemsMoved
        ShowItemStatus(Nothing)

        If (SelectedGantt.SelectedItems.Count > 0) Then

            Dim pIRowIndex As Integer
            Dim pIMinRowIndex As Integer
            Dim pIMaxRowIndex As Integer

            For i As Integer = 0 To SelectedGantt.SelectedItems.Count - 1

                pIRowIndex = SelectedGantt.SelectedItems.Item(i).RowIndex
                pIMinRowIndex = SelectedGantt.SelectedItems.Item(i).Properties.Item("MINROWINDEX")
                pIMaxRowIndex = SelectedGantt.SelectedItems.Item(i).Properties.Item("MAXROWINDEX")

                ' With MINROWINDEX 3 and MAXROWINDEX 7, a bar dropped on row 9 goes back to 7 and
                ' one dropped on row 1 goes to 3. Rows 3 to 7 stay where they were dropped.
                If (pIRowIndex > pIMaxRowIndex) Then
                    SelectedGantt.SelectedItems.Item(i).RowIndex = pIMaxRowIndex
                End If

                If (pIRowIndex < pIMinRowIndex) Then
                    SelectedGantt.SelectedItems.Item(i).RowIndex = pIMinRowIndex
                End If

            Next
        End If


    End Sub
    Private Sub Gantt1_ItemsResized(sender As Object, e As EventArgs) Handles Gantt1.ItemsResized, Gantt2.ItemsResized
        ShowItemStatus(Nothing)
    End Sub
    Private Sub Gantt1_MovingItem(ByVal sender As Object, ByVal e As KS.Gantt.GanttItemEventArgs) Handles Gantt1.MovingItem, Gantt2.MovingItem
        ShowItemStatus(e.Item)
    End Sub
    Private Sub ShowItemStatus(ByVal item As KS.Gantt.GanttItem)

        ' Passing Nothing clears all four labels; the move and resize handlers use this.
        If (item Is Nothing) Then
            toolStripStatusLabelTaskName.Text = ""
            toolStripStatusLabelStartDate.Text = ""
            toolStripStatusLabelEndDate.Text = ""
            toolStripStatusLabelDuration.Text = ""
        Else
            toolStripStatusLabelTaskName.Text = item.Text
            toolStripStatusLabelStartDate.Text = item.StartDateForDisplay
            toolStripStatusLabelEndDate.Text = item.EndDateForDisplay
            toolStripStatusLabelDuration.Text = item.ParentItemKey
        End If

    End Sub

#End Region

#Region "Botao Salvar"

    ''' <summary>
    ''' The ribbon save button and the RadMenuItem3 menu item run the same save routine.
    ''' </summary>
    Private Sub RadButtonElement8_Click(sender As Object, e As System.EventArgs) Handles RadButtonElement8.Click
        Call Salvar_Click()
    End Sub

#End Region

#Region "Alterar Linha de produção"

    ''' <summary>
    ''' The selection test is done here because AlterarLinhaDeProducao_Click does not call
    ''' TestaSelecaoLB itself.
    ''' </summary>
    Private Sub AlterarLinhaDeProduçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarLinhaDeProduçãoToolStripMenuItem.Click
        If Not TestaSelecaoLB() Then Exit Sub

        Call AlterarLinhaDeProducao_Click()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
    ''' <summary>
    ''' Only the first selected item is used, and nothing happens with no selection. Its
    ''' CODPACOTEMAE is passed to the change dialog.
    ''' </summary>
    Private Sub AlterarLinhaDeProducao_Click()

        If SelectedGantt.SelectedItems.Count = 0 Then Exit Sub

        Dim CODLINHAMAE As Object = SelectedGantt.SelectedItems.Item(0).Properties("CODPACOTEMAE")

        Dim pLcTipoOperacao As DialogResult

        pLcTipoOperacao = ElreLor.LinhaDeBalanco.AlterarLinhaDeProducao(SelectedGantt, ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix, ElreLor.Geral.gcLBCODVersao, CODLINHAMAE)

        Dim lpItem As KS.Gantt.TaskItem

        ' The item is read again after the dialog. The refresh then uses CODPACOTEMAE as it stands
        ' at that point, passed in the second argument with 0 in the third. AlterarPacote_Click
        ' passes its codes the other way round.
        lpItem = SelectedGantt.SelectedItems.Item(0)

        If pLcTipoOperacao = Windows.Forms.DialogResult.OK Then ElreLor.LinhaDeBalanco.AtualizarLinhaDeBalanco(SelectedGantt, lpItem.Properties("CODPACOTEMAE"), 0)

    End Sub

#End Region

#Region "Desfazer Refazer"

    ''' <summary>
    ''' Undo and redo act only on the selected chart's own history.
    ''' </summary>
    Private Sub RadButtonElement9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElement9.Click
        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.Undo()

    End Sub

    Private Sub RadButtonElement10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElement10.Click
        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.Redo()

    End Sub

#End Region

    Private Sub RadButtonElement11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RadButtonElement12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Zoom, center and fit act on SelectedGantt only, so the other charts keep their own scale.
    ''' </summary>
    Private Sub RadButtonElement13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadButtonElement13.Click

        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.ZoomIn()

    End Sub

    Private Sub RadButtonElement14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadButtonElement14.Click

        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.ZoomOut()

    End Sub

    Private Sub RadButtonElement15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadButtonElement15.Click

        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.CenterNow()

    End Sub

#Region "Print / Pagina"
    'Preview
    Private Sub RadMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem1.Click

        ' Preview and page setup use the printing settings of the selected chart.
        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.Printing.PrintPreview()

    End Sub
    'Page Set Up
    Private Sub RadMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadMenuItem2.Click

        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.Printing.PrintPageSetup()

    End Sub

#End Region

#Region "Salvar"

    ''' <summary>
    ''' Dates are written only when the selected chart has tasks, so an empty chart saves nothing
    ''' and refreshes nothing.
    ''' </summary>
    Private Sub Salvar_Click()
        If Not TestaSelecaoLB() Then Exit Sub


        If SelectedGantt.Tasks.Count > 0 Then

            ElreLor.LinhaDeBalanco.UpdateDatasLB(SelectedGantt, ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix, ElreLor.Geral.gcLBCODVersao)

            ' The chart windows are refreshed only while their shared fields hold an instance.
            ' Without the refresh, an open window would keep showing the dates from before the
            ' save.
            If ElreLor.LinhaDeBalanco.ofrmGraficoFF IsNot Nothing Then
                ElreLor.LinhaDeBalanco.ofrmGraficoFF.RefreshData()
            End If

            If ElreLor.LinhaDeBalanco.ofrmGraficoHistoMO IsNot Nothing Then
                ElreLor.LinhaDeBalanco.ofrmGraficoHistoMO.RefreshData()
            End If

        End If

    End Sub

    Private Sub RadMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem3.Click
        Call Salvar_Click()
    End Sub

#End Region

#Region "Sair"

    ''' <summary>
    ''' Closing raises FormClosing, which saves the dates again through Salvar_Alteracoes_Evento.
    ''' </summary>
    Private Sub RadMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadMenuItem4.Click
        Me.Close()
    End Sub

#End Region

#Region "Zoom Fit"

    Private Sub RadButtonElement16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButtonElement16.Click
        If Not TestaSelecaoLB() Then Exit Sub

        SelectedGantt.ZoomToFit()
    End Sub

#End Region

#Region "Excluir grid pacote"

    ''' <summary>
    ''' Deletion of the package grid is handed to ExcluirGridPacote with the selected chart.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        If Not TestaSelecaoLB() Then Exit Sub

        ElreLor.LinhaDeBalanco.ExcluirGridPacote(SelectedGantt)

    End Sub

#End Region

#Region "Criar LB Excel"

    ''' <summary>
    ''' Opens the modal dialog with the current company and work codes. A form shown by ShowDialog
    ''' is hidden, not disposed, when it closes, so it is disposed here. On OK the balance-line list
    ''' is reloaded.
    ''' </summary>
    Private Sub RadButtonElement11_Click_1(sender As Object, e As System.EventArgs) Handles RadButtonElement11.Click
        Dim frm As New ElreLor.frmLinhasDeBalanco
        frm.CodEmpresa = ElreLor.Geral.gcEmpresa
        frm.CodObra = ElreLor.Geral.gcCodObraSoldeLix

        Dim reponse As DialogResult
        reponse = frm.ShowDialog()
        frm.Dispose()

        If reponse = Windows.Forms.DialogResult.OK Then
            Call ribbonGetLinhasDeBalanco(ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix)
        End If

    End Sub
#End Region

#Region "Ativar LB Excel"

    Private Sub RadButtonElement12_Click_1(sender As Object, e As System.EventArgs) Handles RadButtonElement12.Click

        If Not TestaSelecaoLB() Then Exit Sub

        ' Saving first puts the current dates in place before IniciaCalculo starts from the
        ' chart's MinDate.
        Call Salvar_Click()

        ElreLor.LinhaDeBalancoExcel.IniciaCalculo(ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix, ElreLor.Geral.gcLBCODVersao, SelectedGantt.CodigoGrupoLB, -1, SelectedGantt.MinDate)

    End Sub

#End Region

#Region "Atualizar"

    ''' <summary>
    ''' The refresh button re-runs the configuration routine for the selected balance line.
    ''' </summary>
    Private Sub RadButtonElement18_Click(sender As Object, e As EventArgs) Handles RadButtonElement18.Click
        If Not TestaSelecaoLB() Then Exit Sub
        Call ConfiguracaoLB_Click()
    End Sub

#End Region

#Region "Adicionar Linha de Produção"
    ''' <summary>
    ''' Opens the package dialog with the current codes and chart, and saves through Salvar_Clicks
    ''' only when it returns OK. Cancel leaves the data unsaved.
    ''' </summary>
    Private Sub AdicionarLinhaDeProducao_Click()

        If Not TestaSelecaoLB() Then Exit Sub


        Dim pLcFormPacote As New ElreLor.frmPacote

        pLcFormPacote.CodEmpresa = ElreLor.Geral.gcEmpresa
        pLcFormPacote.CodObra = ElreLor.Geral.gcCodObraSoldeLix
        pLcFormPacote.CodGrupoLB = SelectedGantt.CodigoGrupoLB
        pLcFormPacote.CodVersao = ElreLor.Geral.gcLBCODVersao

        pLcFormPacote.loGantt = SelectedGantt()

        Dim pLcTipoOperacao As DialogResult

        pLcTipoOperacao = pLcFormPacote.ShowDialog()
        pLcFormPacote.Dispose()

        If pLcTipoOperacao = Windows.Forms.DialogResult.OK Then

            Call Salvar_Click()

        End If

    End Sub
#End Region

#Region "Criar"

    ''' <summary>
    ''' This ribbon button runs the deletion of the selected balance line.
    ''' </summary>
    Private Sub RadButtonElement17_Click(sender As Object, e As EventArgs) Handles RadButtonElement17.Click
        Call ExcluirLB_Click()
    End Sub

    Private Sub ExcluirLB_Click()

        If Not TestaSelecaoLB() Then Exit Sub

        ' Not binds tighter than And, so the check is (Not AlteraLinhaDeBase) And
        ' LinhaDeBaseSelecionda. The operation is blocked only when a baseline is selected and
        ' changing baselines is not allowed. And evaluates both operands.
        If Not ElreLor.Geral.loSiLBPropriedades.AlteraLinhaDeBase And ElreLor.Geral.loSiLBPropriedades.LinhaDeBaseSelecionda Then

            MsgBox("Você não tem permissão para efetuar esta operação.")
            Exit Sub

        End If


        ' Only Yes proceeds; No, Cancel and closing the box all leave the line untouched.
        If MessageBox.Show("Você Realmente excluir a Linha de Balanço Selecionada ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        ElreLor.LinhaDeBalanco.DeletaLB(ElreLor.Geral.gcLBCODVersao, ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix)

        Call ribbonGetLinhasDeBalanco(ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix)

        Call ribbonGetLinhasDeBalanco(ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix)


    End Sub

#End Region

#Region "Selecionar Linha de Produção Equipe "
    ''' <summary>
    ''' The two selection menu items differ only in the Boolean passed to SelecionarLinhaDeProducao:
    ''' False here, True for the team item.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If Not TestaSelecaoLB() Then Exit Sub

        ElreLor.LinhaDeBalanco.SelecionarLinhaDeProducao(SelectedGantt, False)
    End Sub

    Private Sub AdicionarLinhaDeProduçãoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AdicionarLinhaDeProduçãoToolStripMenuItem.Click


        If Not TestaSelecaoLB() Then Exit Sub

        AdicionarLinhaDeProducao_Click()

    End Sub

    Private Sub SelecionarEquipeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecionarEquipeToolStripMenuItem.Click
        If Not TestaSelecaoLB() Then Exit Sub

        ElreLor.LinhaDeBalanco.SelecionarLinhaDeProducao(SelectedGantt, True)
    End Sub



#End Region

#Region "Salvar alterações evento"
    ''' <summary>
    ''' Nothing is saved when the company combo is empty. Closing is never cancelled here.
    ''' </summary>
    Private Sub frmPrincipal_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If cbxEmpresas.Items.Count > 0 Then
            Call Salvar_Alteracoes_Evento()
        End If
    End Sub

    Private Sub Salvar_Alteracoes_Evento()
        ' Unlike Salvar_Click, the task count is checked before TestaSelecaoLB and the chart
        ' windows are not refreshed.
        If SelectedGantt.Tasks.Count > 0 Then

            If Not TestaSelecaoLB() Then Exit Sub

            ElreLor.LinhaDeBalanco.UpdateDatasLB(SelectedGantt, ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix, ElreLor.Geral.gcLBCODVersao)

        End If

    End Sub
#End Region

    ''' <summary>
    ''' Works on the first selected item only. CODPACOTEMAE is converted to String implicitly, and
    ''' on OK the chart is refreshed for the package's CODIGO.
    ''' </summary>
    Private Sub AlterarPacote_Click()

        If Not TestaSelecaoLB() Then Exit Sub

        If SelectedGantt.SelectedItems.Count = 0 Then Exit Sub

        Dim CODIGO As Object = SelectedGantt.SelectedItems.Item(0).Properties("CODIGO")
        Dim CodiOrigem As String = SelectedGantt.SelectedItems.Item(0).Properties("CODPACOTEMAE")

        Dim pLcTipoOperacao As DialogResult

        pLcTipoOperacao = ElreLor.LinhaDeBalanco.AlterarPacote(SelectedGantt, ElreLor.Geral.gcEmpresa, ElreLor.Geral.gcCodObraSoldeLix, ElreLor.Geral.gcLBCODVersao, CODIGO, CodiOrigem)

        Dim lpItem As KS.Gantt.TaskItem

        lpItem = SelectedGantt.SelectedItems.Item(0)

        If pLcTipoOperacao = Windows.Forms.DialogResult.OK Then ElreLor.LinhaDeBalanco.AtualizarLinhaDeBalanco(SelectedGantt, 0, lpItem.Properties("CODIGO"))


    End Sub

    ''' <summary>
    ''' Keeps a single production-line window. The codes and chart are set only when it is created,
    ''' so a later click brings back the existing window, maximized, with its original codes.
    ''' </summary>
    Private Sub RadButtonElement19_Click(sender As Object, e As EventArgs) Handles RadButtonElement19.Click

        If Not TestaSelecaoLB() Then Exit Sub

        If IsNothing(ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao) = True Then

            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao = New ElreLor.frmLinhasDeProducao

            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.CodEmpresa = ElreLor.Geral.gcEmpresa
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.CodObra = ElreLor.Geral.gcCodObraSoldeLix
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.CodVersao = ElreLor.Geral.gcLBCODVersao
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.CodGrupoLB = SelectedGantt.CodigoGrupoLB
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.loGantt = SelectedGantt()


            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.Show()

        Else

            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.WindowState = FormWindowState.Maximized
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.BringToFront()
            ElreLor.LinhaDeBalanco.ofrmLinhasDeProducao.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Requires at least one task on the selected chart. MinDate and MaxDate set the chart's date
    ''' range through CDate.
    ''' </summary>
    Private Sub RadButtonElement20_Click(sender As Object, e As EventArgs) Handles RadButtonElement20.Click

        If Not TestaSelecaoLB() Then Exit Sub

        If SelectedGantt.Tasks.Count <= 0 Then
            MsgBox("Não nenhuma pacote no local selecionado.")
            Exit Sub
        End If

        ' When the window already exists, this click does nothing; it is neither focused nor
        ' refreshed.
        If IsNothing(ElreLor.LinhaDeBalanco.ofrmGraficoFF) = True Then

            ElreLor.LinhaDeBalanco.ofrmGraficoFF = New ElreLor.frmGraficoFF

            ElreLor.LinhaDeBalanco.ofrmGraficoFF.CodEmpresa = ElreLor.Geral.gcEmpresa
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.CodObra = ElreLor.Geral.gcCodObraSoldeLix
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.CodVersao = ElreLor.Geral.gcLBCODVersao
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.CodGrupoLB = SelectedGantt.CodigoGrupoLB
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.DataInicial = CDate(SelectedGantt.MinDate)
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.DataFinal = CDate(SelectedGantt.MaxDate)
            ElreLor.LinhaDeBalanco.ofrmGraficoFF.loGantt = SelectedGantt()

            ElreLor.LinhaDeBalanco.ofrmGraficoFF.Show()

        End If


    End Sub

    Private Sub ServiçosOrçamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServiçosOrçamentoToolStripMenuItem.Click
        Call Servico_Click()
    End Sub
    ''' <summary>
    ''' LOCAL, CODIGO and DESCRICAO are read from the first selected item only when the services
    ''' window is created. While it stays open, it keeps the package it was opened for and is just
    ''' brought to the front.
    ''' </summary>
    Private Sub Servico_Click()
        If Not TestaSelecaoLB() Then Exit Sub

        If SelectedGantt.SelectedItems.Count = 0 Then Exit Sub

        If IsNothing(ElreLor.LinhaDeBalanco.ofrmServicos) = True Then

            Dim CODLOCAL As Object = SelectedGantt.SelectedItems.Item(0).Properties("LOCAL")

            Dim CODIGO As Object = SelectedGantt.SelectedItems.Item(0).Properties("CODIGO")

            ElreLor.LinhaDeBalanco.ofrmServicos = New ElreLor.FrmServicos

            ElreLor.LinhaDeBalanco.ofrmServicos.CodEmpresa = ElreLor.Geral.gcEmpresa
            ElreLor.LinhaDeBalanco.ofrmServicos.CodObra = ElreLor.Geral.gcCodObraSoldeLix
            ElreLor.LinhaDeBalanco.ofrmServicos.CodVersao = ElreLor.Geral.gcLBCODVersao
            ElreLor.LinhaDeBalanco.ofrmServicos.CodLocal = CODLOCAL
            ElreLor.LinhaDeBalanco.ofrmServicos.CodPacote = CODIGO
            ElreLor.LinhaDeBalanco.ofrmServicos.loGantt = SelectedGantt()
            ElreLor.LinhaDeBalanco.ofrmServicos.pLcDescPacote = SelectedGantt.SelectedItems.Item(0).Properties("DESCRICAO")
            ElreLor.LinhaDeBalanco.ofrmServicos.Show()

        Else

            ElreLor.LinhaDeBalanco.ofrmServicos.BringToFront()
            ElreLor.LinhaDeBalanco.ofrmServicos.Focus()

        End If
    End Sub


End Class
