' Shows the production lines of one group for a company, work and version in a two-level Telerik
' grid. Line rows are bound to a table, and package rows are fetched per line when it is expanded.
' Deleting or editing a line or package also removes or updates its task in the shared Gantt. The
' four codes and loGantt must be set before the form loads, because Load queries with them and the
' toolbar handlers pass them to the database and dialog calls. A cell edit on a package row is
' written straight back one column at a time. The chart and services forms are created only when
' their shared references are empty, and this form clears its own shared reference when it closes.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports KS.Gantt
Imports KS.DataCore
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Data

Public Class frmLinhasDeProducao

    ''' <summary>
    ''' The data queries and the delete, edit and new-package calls are scoped by these four codes,
    ''' so they must be set through the properties below before the form is shown.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodGrupoLB As Integer
    Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal Value As Integer)
            _lnCodEmpresa = Value
        End Set
    End Property


    Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal Value As String)
            _lnCodObra = Value
        End Set
    End Property

    Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal Value As Integer)
            _lnCodVersao = Value
        End Set
    End Property

    Property CodGrupoLB() As Integer
        Get
            Return _lnCodGrupoLB
        End Get
        Set(ByVal Value As Integer)
            _lnCodGrupoLB = Value
        End Set
    End Property

    ''' <summary>
    ''' Gantt shared with the caller: deletes and edits remove or update its tasks so it stays in
    ''' step with the grid, and it is handed on to the package, chart and services forms.
    ''' </summary>
    Property loGantt() As Gantt

    ''' <summary>
    ''' Line-level rows bound to the master template; it is replaced by a fresh query on each load
    ''' or refresh rather than updated in place.
    ''' </summary>
    Public TasksTable As DataTable

    Private Declare Sub mouse_event Lib "user32.dll" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)

    ''' <summary>
    ''' Matches the argument against the exact strings RClick, LClick and DClick, so any other
    ''' value, including a different letter case, sends no event; DClick sends the same pair of
    ''' calls twice in a row.
    ''' </summary>
    Private Sub PerformMouseClick(ByVal LClick_RClick_DClick As String)
        If LClick_RClick_DClick = "RClick" Then
            mouse_event(8, 0, 0, 0, IntPtr.Zero)
            mouse_event(16, 0, 0, 0, IntPtr.Zero)
        End If
        If LClick_RClick_DClick = "LClick" Then
            mouse_event(2, 0, 0, 0, IntPtr.Zero)
        End If
        If LClick_RClick_DClick = "DClick" Then
            mouse_event(2, 0, 0, 0, IntPtr.Zero)
            mouse_event(4, 0, 0, 0, IntPtr.Zero)
            mouse_event(2, 0, 0, 0, IntPtr.Zero)
            mouse_event(4, 0, 0, 0, IntPtr.Zero)
        End If
    End Sub

    ''' <summary>
    ''' The shared reference is cleared before disposing so the caller can create a fresh form next
    ''' time.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        LinhaDeBalanco.ofrmLinhasDeProducao = Nothing
        Me.Dispose()
    End Sub

    Private Sub standardGanttChartShowGroupBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#Region " Manage Tasks "


    ''' <summary>
    ''' Closes with a message when the user may not change the baseline and a baseline is selected,
    ''' otherwise loads the grid; both conditions are evaluated because the code uses And rather
    ''' than AndAlso.
    ''' </summary>
    Private Sub frmLinhasDeProducao_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Load

        If Not Geral.loSiLBPropriedades.AlteraLinhaDeBase And Geral.loSiLBPropriedades.LinhaDeBaseSelecionda Then
            MsgBox("Este usuário não possui permissao para alterar a Linha de Balanço Base")
            Me.Close()
        Else
            LoadLinhadeProucoes()
        End If

    End Sub

    Private Sub LoadLinhadeProucoes()
        ' Now is passed as the date argument, so a later reload can return different values for
        ' the same codes.
        TasksTable = GetDataLinhasDeProducaoPrevistoRealizado(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB, Now)
        radGridView1.DataSource = TasksTable
        radGridView1.MasterTemplate.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
        ' Templates(0) is the child level that holds package rows. No rows can be added through
        ' it, and because it uses an event data provider its rows are not bound to a table but are
        ' built in radGridView1_RowSourceNeeded each time a line row is expanded.
        radGridView1.Templates(0).AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
        radGridView1.Templates(0).AllowAddNewRow = False
        'create child template for each master row
        radGridView1.Templates(0).HierarchyDataProvider = New GridViewEventDataProvider(radGridView1.Templates(0))

        radGridView1.Templates(0).AllowSearchRow = True

        With radGridView1.Templates(0)
            ' Columns are cleared and re-added so their names match the keys RowSourceNeeded
            ' writes into. Renaming one here means renaming it there, in the handlers that read
            ' CODIGO and LOCAL, and in CellValueChanged, where the name is passed as the field to
            ' update.
            .Columns.Clear()
            With .Columns
                .Add("LINHADEPRODUCAO", "Descrição", "LINHADEPRODUCAO")
                .Add("Data_Inicial", "Data Inicial", "Data_Inicial")
                .Add("Data_Final", "Data Final", "Data_Final")
                .Add("Duracao_Pacote", "Duração", "Duracao_Pacote")
                .Add("Percentual_Realizado", "% Realizado", "Percentual_Realizado")
                .Add("VALOR_TOTAL_PREVISTO", "Valor Total Previsto", "VALOR_TOTAL_PREVISTO")
                .Add("Peso_Orcamento", "% do Orçamento", "Peso_Orcamento")
                .Add("VALORREALIZADO", "Valor Pago", "VALORREALIZADO")
                .Add("Ponto_De_Pedido", "Ponto de Pedido", "Ponto_De_Pedido")
                .Add("ASAP", "Antecipar Execução", "ASAP")
                .Add("Posicao", "Posição no Grid", "Posicao")
                .Add("Fator_Dificuldade", "Fator de Dificuldade", "Fator_Dificuldade")
                .Add("ANOTACOES", "Anotações", "ANOTACOES")
                .Add("CODIGO", "CODIGO", "CODIGO")
                .Add("LOCAL", "LOCAL", "LOCAL")
            End With
            ' CODIGO and LOCAL stay as hidden columns because the delete, edit, service and
            ' cell-edit handlers read the package code and place from them.
            radGridView1.Templates(0).Columns.Item("CODIGO").IsVisible = False
            radGridView1.Templates(0).Columns.Item("LOCAL").IsVisible = False
        End With
    End Sub

    ''' <summary>
    ''' Builds the package rows of one line. The expanded row's CODIGO selects the children, and
    ''' each of the fifteen fields is copied by name into a new row of the child template. The
    ''' parent row is expected to be bound to a DataRowView from TasksTable.
    ''' </summary>
    Private Sub radGridView1_RowSourceNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles radGridView1.RowSourceNeeded
        Dim rowView As DataRowView = TryCast(e.ParentRow.DataBoundItem, DataRowView)
        Dim AtivadadeMaeID As Integer = rowView.Row("CODIGO")

        'get child data and add rows
        Dim dt As DataTable = GetDataLinhasDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, -1, AtivadadeMaeID, 0, _lnCodGrupoLB, "ORDEM_EXECUCAO")
        ' An empty result leaves the line with no child rows.
        For Each dr As DataRow In dt.Rows
            Dim row As GridViewRowInfo = e.Template.Rows.NewRow()
            row.Cells("LINHADEPRODUCAO").Value = dr("LINHADEPRODUCAO")
            row.Cells("Data_Inicial").Value = dr("Data_Inicial")
            row.Cells("Data_Final").Value = dr("Data_Final")
            row.Cells("Duracao_Pacote").Value = dr("Duracao_Pacote")
            row.Cells("Percentual_Realizado").Value = dr("Percentual_Realizado")
            row.Cells("VALOR_TOTAL_PREVISTO").Value = dr("VALOR_TOTAL_PREVISTO")
            row.Cells("Peso_Orcamento").Value = dr("Peso_Orcamento")
            row.Cells("VALORREALIZADO").Value = dr("VALORREALIZADO")
            row.Cells("Ponto_De_Pedido").Value = dr("Ponto_De_Pedido")
            row.Cells("ASAP").Value = dr("ASAP")
            row.Cells("Posicao").Value = dr("Posicao")
            row.Cells("Fator_Dificuldade").Value = dr("Fator_Dificuldade")
            row.Cells("ANOTACOES").Value = dr("ANOTACOES")
            row.Cells("CODIGO").Value = dr("CODIGO")
            row.Cells("LOCAL").Value = dr("LOCAL")
            e.SourceCollection.Add(row)
        Next
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ToolStripButton7.Click
        radGridView1.PrintPreview()
    End Sub

#End Region 'Manage Tasks

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Excluir_Click()
    End Sub



    ''' <summary>
    ''' Deletes each selected line or package in the database first, and only changes the Gantt and
    ''' grid when that call returns True.
    ''' </summary>
    Private Sub Excluir_Click()
        Try

            Dim RowIndex As Integer
            Dim CodAtividadeMae, CodLocal As Integer

            If radGridView1.SelectedRows.Count = 0 Then Exit Sub

            ' The selection is copied first because deleting rows changes
            ' radGridView1.SelectedRows while the loop runs.
            Dim Selecionadas As New List(Of GridViewRowInfo)(radGridView1.SelectedRows)
            For r = 0 To Selecionadas.Count - 1

                RowIndex = Selecionadas(r).Index

                ' For a line row the database delete comes first, then its tasks leave the Gantt
                ' by code, and then the grid row is deleted.
                If Selecionadas(r).HierarchyLevel = 0 Then
                    CodAtividadeMae = Selecionadas(r).Cells.Item("CODIGO").Value

                    If DeleteLinhaDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, CodAtividadeMae, _lnCodGrupoLB) = True Then
                        RemoveGridLinhaDeProducao(loGantt, CodAtividadeMae)
                        Selecionadas(r).Delete()
                    End If
                End If

                ' A line row needs nothing more in this pass, so the loop moves to the next
                ' selected row.
                If Selecionadas(r).HierarchyLevel = 0 Then Continue For

                ' A level 1 row is a package. Its task is looked up before the database delete so
                ' it can still be found and removed from the Gantt afterwards. RowIndex was read
                ' before any removal in this pass; it is -1 once an earlier pass's refresh has
                ' reloaded the package rows.
                If Selecionadas(r).HierarchyLevel = 1 Then
                    CodAtividadeMae = Selecionadas(r).Cells.Item("CODIGO").Value
                    CodLocal = Selecionadas(r).Cells.Item("LOCAL").Value
                    Dim PacoteTask As TaskItem = GetTaskFromProperty(loGantt, "CODIGO", CodAtividadeMae)
                    If DeletePacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, CodAtividadeMae, "") = True Then
                        If RowIndex >= 0 Then Selecionadas(r).ViewInfo.Rows.RemoveAt(RowIndex)

                        ' The view is refreshed after the removal so the child level reflects the
                        ' deleted package.
                        radGridView1.CurrentRow.ViewInfo.Refresh()
                        radGridView1.CurrentView.UpdateView()
                        ' The lookup made before the delete can return Nothing when no task
                        ' carries that code, and then only the grid changes.
                        If Not IsNothing(PacoteTask) Then
                            loGantt.Tasks.Remove(PacoteTask)
                            loGantt.Tasks.Remove(PacoteTask)
                        End If

                    End If
                End If
            Next r

        Catch ex As Exception
            ' The message is shown, and the selected rows after the failing one are left
            ' untouched.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Alterar_Click()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for each selected line or package. On OK the Gantt is updated with a
    ''' line's code in the second argument or a package's code in the third, the other being 0;
    ''' editing package 42, for example, calls AtualizarLinhaDeBalanco(loGantt, 0, 42).
    ''' </summary>
    Private Sub Alterar_Click()
        Dim RowIndex As Integer
        Dim CodAtividadeMae As Integer

        If radGridView1.SelectedRows.Count = 0 Then Exit Sub

        For r = 0 To CInt(radGridView1.SelectedRows.Count) - 1

            RowIndex = radGridView1.SelectedRows.Item(r).Index

            If radGridView1.SelectedRows.Item(r).HierarchyLevel = 0 Then
                CodAtividadeMae = radGridView1.SelectedRows.Item(r).Cells.Item("CODIGO").Value
                Dim result As System.Windows.Forms.DialogResult
                result = AlterarLinhaDeProducao(loGantt, _lnCodEmpresa, _lnCodObra, _lnCodVersao, CodAtividadeMae)
                If result = Windows.Forms.DialogResult.OK Then
                    AtualizarLinhaDeBalanco(loGantt, CodAtividadeMae, 0)
                    ' The line table is only re-queried when the edited row's view holds rows.
                    If radGridView1.SelectedRows.Item(r).ViewInfo.Rows.Count > 0 Then
                        Refresh_Click()
                        radGridView1.CurrentRow.ViewInfo.Refresh()
                        radGridView1.CurrentView.UpdateView()
                        radGridView1.Update()
                    End If
                End If
            End If

            If radGridView1.SelectedRows.Item(r).HierarchyLevel = 1 Then
                ' For a package row, the code is read from the row at the selected row's own index
                ' within its view.
                CodAtividadeMae = radGridView1.SelectedRows.Item(r).ViewInfo.Rows(RowIndex).Cells.Item("CODIGO").Value
                Dim result As System.Windows.Forms.DialogResult
                result = AlterarPacote(loGantt, _lnCodEmpresa, _lnCodObra, _lnCodVersao, CodAtividadeMae, "")
                If result = Windows.Forms.DialogResult.OK Then
                    AtualizarLinhaDeBalanco(loGantt, 0, CodAtividadeMae)
                    radGridView1.CurrentRow.ViewInfo.Refresh()
                    radGridView1.CurrentView.UpdateView()
                    radGridView1.Update()
                End If
            End If

        Next r
    End Sub

    ''' <summary>
    ''' Opens the new-package dialog with this form's codes and Gantt, disposes it once it closes,
    ''' and re-queries the line table only on OK.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim oFrmPacote As New frmPacote
        Dim result As System.Windows.Forms.DialogResult

        oFrmPacote.CodEmpresa = _lnCodEmpresa
        oFrmPacote.CodObra = _lnCodObra
        oFrmPacote.CodGrupoLB = _lnCodGrupoLB
        oFrmPacote.CodVersao = _lnCodVersao
        oFrmPacote.loGantt = loGantt

        result = oFrmPacote.ShowDialog()
        oFrmPacote.Dispose()
        If result = Windows.Forms.DialogResult.OK Then

            Refresh_Click()
            radGridView1.Refresh()
            radGridView1.Update()
        End If
    End Sub

    ''' <summary>
    ''' Writes an edited cell back only when the first selected row is a package. That row's CODIGO,
    ''' the column's Name and the new value go to UpdatePacoteColumn, so edits on line rows are not
    ''' saved here.
    ''' </summary>
    Private Sub radGridView1_CellValueChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles radGridView1.CellValueChanged
        If IsNothing(radGridView1.SelectedRows) Then
            Exit Sub
        End If


        If radGridView1.SelectedRows.Count = 0 Then Exit Sub

        If radGridView1.SelectedRows.Item(0).HierarchyLevel = 1 Then
            Dim CodAtividade As Integer
            Dim RowIndex As Integer = radGridView1.SelectedRows.Item(0).Index
            CodAtividade = radGridView1.SelectedRows.Item(0).ViewInfo.Rows(RowIndex).Cells.Item("CODIGO").Value
            Dim lcColumnName As String = e.Column.Name
            Dim lcValue As Object = e.Value

            Dim Result As Boolean
            Result = UpdatePacoteColumn(_lnCodEmpresa, _lnCodObra, CodAtividade, _lnCodVersao, lcColumnName, lcValue)

            If Result Then
                ' Only a saved Peso_Orcamento change triggers a chart refresh, and only when the
                ' chart form exists.
                If lcColumnName = "Peso_Orcamento" Then
                    If Not ofrmGraficoFF Is Nothing Then
                        ofrmGraficoFF.RefreshData()
                    End If
                End If
            End If

        End If
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Refresh_Click()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' A click while the chart form exists does nothing. Company, work and version come from
        ' Geral rather than this form's codes, while the group and date range come from loGantt.
        If ofrmGraficoFF Is Nothing Then
            ofrmGraficoFF = New frmGraficoFF
            ofrmGraficoFF.CodEmpresa = Geral.gcEmpresa
            ofrmGraficoFF.CodObra = Geral.gcCodObraSoldeLix
            ofrmGraficoFF.CodVersao = Geral.gcLBCODVersao
            ofrmGraficoFF.CodGrupoLB = loGantt.CodigoGrupoLB
            ofrmGraficoFF.DataInicial = loGantt.StartDate
            ofrmGraficoFF.DataFinal = loGantt.EndDate
            ofrmGraficoFF.loGantt = loGantt
            ofrmGraficoFF.Show()
        End If
    End Sub

    Private Sub frmLinhasDeProducao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the shared reference lets the caller create a new form after this one closes.
        LinhaDeBalanco.ofrmLinhasDeProducao = Nothing
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Servico_Click()
    End Sub

    ''' <summary>
    ''' Opens the services form for the first selected row when it is a package, passing that row's
    ''' CODIGO and LOCAL; line rows are ignored. When the shared services form already exists it is
    ''' brought forward instead, and OK from a newly opened one re-queries the line table.
    ''' </summary>
    Private Sub Servico_Click()
        If IsNothing(radGridView1.SelectedRows) Then
            Exit Sub
        End If
        If radGridView1.SelectedRows.Count = 0 Then Exit Sub

        If radGridView1.SelectedRows.Item(0).HierarchyLevel = 1 Then

            Dim CodAtividade As Integer
            Dim CodLocal As Integer
            Dim RowIndex As Integer = radGridView1.SelectedRows.Item(0).Index

            CodAtividade = radGridView1.SelectedRows.Item(0).ViewInfo.Rows(RowIndex).Cells.Item("CODIGO").Value
            CodLocal = radGridView1.SelectedRows.Item(0).ViewInfo.Rows(RowIndex).Cells.Item("LOCAL").Value
            If ofrmServicos Is Nothing Then
                Dim result As System.Windows.Forms.DialogResult

                ofrmServicos = New FrmServicos
                ofrmServicos.CodEmpresa = Geral.gcEmpresa
                ofrmServicos.CodObra = Geral.gcCodObraSoldeLix
                ofrmServicos.CodVersao = Geral.gcLBCODVersao
                ofrmServicos.CodLocal = CodLocal
                ofrmServicos.CodPacote = CodAtividade
                ofrmServicos.loGantt = loGantt

                result = ofrmServicos.ShowDialog
                If result = Windows.Forms.DialogResult.OK Then
                    Call Refresh_Click()
                End If
            Else
                ofrmServicos.BringToFront()
                ofrmServicos.Focus()
            End If
        End If
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Servico_Click()
    End Sub

    ''' <summary>
    ''' Re-queries and rebinds only the line level; package rows come back only through
    ''' RowSourceNeeded as lines are expanded.
    ''' </summary>
    Private Sub Refresh_Click()
        TasksTable = GetDataLinhasDeProducaoPrevistoRealizado(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB, Now)
        radGridView1.DataSource = TasksTable
        radGridView1.Update()
    End Sub

    Private Sub radGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radGridView1.Click

    End Sub
End Class
