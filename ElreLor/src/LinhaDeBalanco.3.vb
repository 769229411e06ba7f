' Loads a line-of-balance schedule into a KS.Gantt chart and supports later edits to it.
' AbrirLinhaDeBalanco runs first: it sets up the calendar and display from database settings, then
' fills the sections and production lines through AtualizaLocais and InsereLinhaDeProducaoGrid.
' The other routines act on the chart's items and tie them back to database rows through item
' Properties keys such as CODIGO, CODPACOTEMAE, SEQUENCIA_EQUIPE and LOCAL, which the GetTask and
' GetGroup helpers find by linear scan. Module-level state is shared between calls: the company,
' site and version codes passed to the database routines, and TasksTable, which both
' SelecionarLinhaDeProducao and RemoveGridLinhaDeProducao overwrite with the packages of one
' production line.
Imports System
Imports System.Xml
Imports System.Windows.Forms
Imports KS.Gantt


Partial Public Module LinhaDeBalanco

    ''' <summary>
    ''' Rebuilds the whole chart for one balance-line group. Existing tasks and groups are
    ''' discarded, so calling it again reloads from scratch. Errors are shown in a message box
    ''' rather than raised to the caller.
    ''' </summary>
    Public Sub AbrirLinhaDeBalanco(ByVal loGantt As Gantt, ByVal lcCodGrupoLB As String, ByVal lstviewSecoes As Telerik.WinControls.UI.RadListView)

        Dim loDoc As New XmlDocument
        Dim lnI As Integer = 0
        lnNivelArvoreDeLocal = -1
        Dim loCor As Color
        Dim lbLayoutSuspenso As Boolean = False
        ' Both early exits happen before the chart is touched, so an empty group or version code
        ' leaves the current chart as it was.
        If lcCodGrupoLB = "" Then
            Exit Sub
        End If
        Try

            If _lnCodVersao = "" Then
                Exit Sub
            End If

            loGantt.Tasks.Clear()
            loGantt.Groups.Clear()

            loGantt.ShowIcons = False
            loGantt.SelectionMode = Gantt.SelectionModes.MultiRow
            ' The visible window runs from twelve months before today to two months after it,
            ' whatever dates the loaded packages carry.
            loGantt.StartDate = Date.Now.AddMonths(-12)
            loGantt.EndDate = Date.Now.AddMonths(2)
            ' Layout stays suspended while sections and production lines are inserted. It is
            ' resumed after Update on every path once suspended.
            loGantt.SuspendItemLayout()
            ' The flag lets the Finally block know whether Update and ResumeItemLayout are still
            ' owed when an early Exit Sub or an exception skips the normal resume.
            lbLayoutSuspenso = True
            loGantt.AutoArrangeRowsOnUpdate = True
            loGantt.AutoMoveItemsOnUpdate = True
            'Seta o calendario para 7 Dias
            loGantt.CalendarList.Clear()
            loGantt.CalendarList.AddDefaultCalendar()
            'Turno de trabalho para todos os dias(00:00 as 24:00)
            Dim Wh As New KS.Gantt.Calendars.WorkingHour
            Wh.StartHour = 0
            Wh.EndHour = 24
            ' All seven days get the same 0 to 24 hour shift, but Saturday and Sunday are then
            ' flagged as non-working, so in effect only Monday to Friday are working days, each
            ' with a full 24 hours.
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Sunday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Monday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Tuesday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Wednesday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Thursday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Friday, Wh)
            loGantt.CalendarList(0).AddWorkingHour(DayOfWeek.Saturday, Wh)
            loGantt.CalendarList(0).SetWorkingDay(DayOfWeek.Sunday, False)
            loGantt.CalendarList(0).SetWorkingDay(DayOfWeek.Saturday, False)

            'Seta alturas e cores iniciais de barras e linhas
            loGantt.BarHeight = 14
            loGantt.RowHeight = 24
            loGantt.AlturaDivaoSecoes = 2
            loGantt.CodigoLinhaDeBalanco = _lnCodVersao
            loGantt.CodigoGrupoLB = lcCodGrupoLB

            LoadFeriados(Geral.gcCodObraSoldeLix)
            ' Each holiday loaded for the site becomes a non-working exception on the single
            ' default calendar at index 0.
            For lnI = 0 To loFeriados.Count - 1
                Dim CalendarException = New KS.Gantt.Calendars.CalendarException(loFeriados(lnI), False)
                loGantt.CalendarList(0).AddException(CalendarException)
            Next
            'Pega a quantidade de linhas por seções a desenhar
            Dim lnQtdLinhaPorSecao As Integer = 0
            Dim lodTable As DataTable
            lodTable = GetDataLINHASDEBALANCO(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao)
            If IsDBNull(lodTable) Then
                Exit Sub
            End If
            ' Each setting is overwritten row by row, so when several rows come back the last
            ' non-null value of each column wins, and a column that is null in every row keeps the
            ' default set above.
            For Each lrow As DataRow In lodTable.Rows
                If Not IsDBNull(lrow.Item("QTD_LINHASPORSECAO")) Then
                    lnQtdLinhaPorSecao = lrow.Item("QTD_LINHASPORSECAO")
                End If
                If Not IsDBNull(lrow.Item("ALTURALINHA")) Then
                    loGantt.RowHeight = lrow.Item("ALTURALINHA")
                End If
                If Not IsDBNull(lrow.Item("ALTURABARRA")) Then
                    loGantt.BarHeight = lrow.Item("ALTURABARRA")
                End If
                If Not IsDBNull(lrow.Item("ESPESSURALINHASECAO")) Then
                    loGantt.AlturaDivaoSecoes = lrow.Item("ESPESSURALINHASECAO")
                End If
                If Not IsDBNull(lrow.Item("EXIBIR_DESCPACOTE")) Then
                    loGantt.ExbirDescricaoPacote = lrow.Item("EXIBIR_DESCPACOTE")
                End If

                If Not IsDBNull(lrow.Item("NIVELLB")) Then
                    lnNivelArvoreDeLocal = lrow.Item("NIVELLB")
                End If

                If Not IsDBNull(lrow.Item("COR_SABDOMFER")) Then
                    ' COR_SABDOMFER is stored as an OLE colour integer. If no row supplies it,
                    ' loCor keeps the default Color value that is applied to the weekend style
                    ' below.
                    loCor = ColorTranslator.FromOle(lrow.Item("COR_SABDOMFER"))
                End If
            Next
            ' A per-group line count overrides the version-wide QTD_LINHASPORSECAO, with -1
            ' meaning no override. For example, a version value of 4 with a group value of 6 gives
            ' 6 rows per section.
            Dim lnQtdLinhasLocal As Integer = GetQtdLinhasLocal(_lcCodObraSoldeLix, lcCodGrupoLB)

            If lnQtdLinhasLocal <> -1 Then
                lnQtdLinhaPorSecao = lnQtdLinhasLocal
            End If

            CType(loGantt.WeekendFormatStyle.BackgroundStyle, BackgroundStyle).Color = loCor
            loGantt.QtdLinhasPorSecao = lnQtdLinhaPorSecao
            ' When the sections cannot be built, the method stops here without inserting
            ' production lines, and the Finally block still updates the chart and resumes layout.
            If Not AtualizaLocais(loGantt, lstviewSecoes, lnNivelArvoreDeLocal) Then
                Exit Sub
            End If

            InsereLinhaDeProducaoGrid(loGantt, -1, -1)

            ' Update runs while layout is still suspended so that the auto-arrange and auto-move
            ' options set above apply to all the inserted items in one pass.
            loGantt.Update()
            loGantt.ResumeItemLayout()
            lbLayoutSuspenso = False
            loGantt.Focus()

        Catch ex As Exception
            MsgBox("Erro em AbrirLinhaDeBalanco : " & vbCrLf & ex.Message)
        Finally
            If lbLayoutSuspenso Then
                loGantt.Update()
                loGantt.ResumeItemLayout()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets ASAP on every selected package and saves each one through SaveTask in turn. A zero
    ''' value turns ASAP off and any other value turns it on.
    ''' </summary>
    Public Sub AlteraPropiedadePacotesSelecionados(ByVal loGantt As Gantt, ByVal lcPropiedade As String, ByVal lvValue As Object)
        Try
            If loGantt.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            Dim lResult As Integer
            ' Only Yes continues; No and Cancel both leave the selection unchanged.
            lResult = MessageBox.Show("Alterar a propiedade de todos os pacotes selecionados?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If lResult <> DialogResult.Yes Then
                Exit Sub
            End If
            Dim loItem As KS.Gantt.TaskItem
            For lnI = 0 To loGantt.SelectedItems.Count - 1
                loItem = loGantt.SelectedItems(lnI)
                If lvValue = 0 Then
                    loItem.ASAP = False
                Else
                    loItem.ASAP = True
                End If
                SaveTask(loGantt, loItem)
            Next
            MessageBox.Show("Alteração Finalizada com Sucesso", "Si LB", MessageBoxButtons.OK)
        Catch ex As Exception
            ' The wait cursor is cleared before the error handler reports the message, so the
            ' chart does not stay busy after a failure.
            loGantt.UseWaitCursor = False
            Geral.TratamentoDeErros(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the selection with every package of the production line that the first selected
    ''' item belongs to. With lbEquipe True, only packages whose SEQUENCIA_EQUIPE equals that item's
    ''' are kept.
    ''' </summary>
    Public Sub SelecionarLinhaDeProducao(ByVal loGantt As Gantt, ByVal lbEquipe As Boolean)
        'Pega uma linha de producao inteira
        Dim lnCodigoLP As Integer
        Dim lnCodigo As Integer

        If loGantt.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lnCodigoLP = loGantt.SelectedItems(0).Properties("CODPACOTEMAE")


        Dim lnSequenciaEquipe As Integer = loGantt.SelectedItems(0).Properties("SEQUENCIA_EQUIPE")
        ' The first item's properties are read before the selection is cleared, because Clear
        ' would remove the item they come from. TasksTable is overwritten here for every caller
        ' that shares it.
        TasksTable = GetDataPacotes(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, loGantt.CodigoGrupoLB, lnCodigoLP)
        loGantt.SelectedItems.Clear()

        Dim lnSequenciaItemEquipe As Integer
        Dim loItemTask As KS.Gantt.TaskItem

        For Each lRow As DataRow In TasksTable.Rows
            lnCodigo = lRow("CODIGO")
            ' Database rows are matched to chart items by CODIGO. The integer is passed as a
            ' string, and the lookup compares it with each task's property value.
            loItemTask = GetTaskFromProperty(loGantt, "CODIGO", lnCodigo)
            If lbEquipe = False Then
                loGantt.SelectedItems.Add(loItemTask)
            Else
                lnSequenciaItemEquipe = lRow("SEQUENCIA_EQUIPE")
                If lnSequenciaItemEquipe = lnSequenciaEquipe Then
                    loGantt.SelectedItems.Add(loItemTask)
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Returns the first group whose CODIGO property matches, or Nothing. As a side effect, a
    ''' matching group whose RowIndex is 0 takes its position in Groups as its RowIndex. For
    ''' example, a group at position 3 with RowIndex 0 gets 3, while one at position 0 keeps 0.
    ''' </summary>
    Public Function GetGroupFromCodigo(ByVal loGantt As Gantt, ByVal lnCodigo As Integer) As KS.Gantt.GroupItem
        For lnI = 0 To loGantt.Groups.Count - 1
            If loGantt.Groups(lnI).Properties.Item("CODIGO") = lnCodigo Then
                If loGantt.Groups(lnI).RowIndex = 0 Then
                    loGantt.Groups(lnI).RowIndex = lnI
                End If

                Return loGantt.Groups(lnI)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the first task placed on the given chart row, or Nothing if no task sits there.
    ''' </summary>
    Public Function GetTaskFromIndexRow(ByVal loGantt As Gantt, ByVal lnRowIndex As Integer) As TaskItem
        For lnI = 0 To loGantt.Tasks.Count - 1
            If loGantt.Tasks(lnI).RowIndex = lnRowIndex Then

                Return loGantt.Tasks(lnI)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Linear scan that returns the first task whose named property equals the value, or Nothing.
    ''' Unlike GetGroupFromProperty, it does not check first that the key exists.
    ''' </summary>
    Public Function GetTaskFromProperty(ByVal loGantt As Gantt, ByVal lcProperty As String, ByVal lcValue As String) As TaskItem
        For lnI = 0 To loGantt.Tasks.Count - 1
            If loGantt.Tasks(lnI).Properties.Item(lcProperty) = lcValue Then
                Return loGantt.Tasks(lnI)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Groups without the property are skipped. The function name holds the result, so it returns
    ''' Nothing when no group matches.
    ''' </summary>
    Public Function GetGroupFromProperty(ByVal loGantt As Gantt, ByVal lcProperty As String, ByVal lcValue As String) As KS.Gantt.GroupItem
        For lnI = 0 To loGantt.Groups.Count - 1
            If loGantt.Groups(lnI).Properties.ContainsKey(lcProperty) Then
                If loGantt.Groups(lnI).Properties.Item(lcProperty) = lcValue Then
                    GetGroupFromProperty = loGantt.Groups(lnI)
                    Exit For
                End If
            End If
        Next
    End Function
    Public Function GetGroupFromIndexRow(ByVal loGantt As Gantt, ByVal lnRowIndex As Integer) As KS.Gantt.GroupItem
        For lnI = 0 To loGantt.Groups.Count - 1
            If loGantt.Groups(lnI).RowIndex = lnRowIndex Then
                Return loGantt.Groups(lnI)
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Matches on the chart item's Key, which is also what dependency relations store in TaskKey.
    ''' </summary>
    Private Function GetTaskFromKey(ByVal loGantt As Gantt, ByVal lcKey As String) As TaskItem
        For lnI = 0 To loGantt.Tasks.Count - 1
            If loGantt.Tasks(lnI).Key = lcKey Then
                Return loGantt.Tasks(lnI)
            End If
        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Deletes the first selected package from the database through DeletePacote, and removes it
    ''' from the chart only when that call returns True. The items are re-flowed and the chart
    ''' refreshed either way.
    ''' </summary>
    Public Sub ExcluirGridPacote(ByVal loGantt As Gantt)
        Dim lnResult As Short
        If loGantt.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lnResult = MessageBox.Show("Você Realmente Deseja Remover o Pacote Selecionado ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If lnResult <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim luItem As TaskItem = loGantt.SelectedItems(0)
        If Not IsNothing(luItem) Then
            Dim lnCodigo As Integer
            lnCodigo = luItem.Properties("CODIGO")
            Dim lcLocal As String
            lcLocal = luItem.Properties("LOCAL")
            If DeletePacote(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, lnCodigo, lcLocal) Then
                loGantt.Tasks.Remove(luItem)
                loGantt.Tasks.Remove(luItem)
            End If
        End If
        loGantt.AutoMoveItems()
        loGantt.Update()
    End Sub
    ''' <summary>
    ''' Removes the whole production line of the first selected package. The chart items are removed
    ''' before the database delete, and the Boolean that DeleteLinhaDeProducao returns changes
    ''' nothing here.
    ''' </summary>
    Public Sub ExcluirGridLinhaDeProducao(ByVal loGantt As Gantt)
        Dim lnResult As Short
        If loGantt.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        lnResult = MessageBox.Show("Você Realmente Deseja Remover a Linha de Produção Selecionada ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If lnResult <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim luItem As TaskItem = loGantt.SelectedItems(0)
        If Not IsNothing(luItem) Then
            Dim lnCodigoLP As Integer
            lnCodigoLP = luItem.Properties("CODPACOTEMAE")
            RemoveGridLinhaDeProducao(loGantt, lnCodigoLP)

            If DeleteLinhaDeProducao(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, lnCodigoLP, loGantt.CodigoGrupoLB) Then
            End If
        End If
        loGantt.AutoMoveItems()
        loGantt.Update()
    End Sub
    ''' <summary>
    ''' Gives a row's position inside its block of lnQtdLinhasPorPavimento rows, counted from the
    ''' block's end. With 4 rows per block, row 6 is in block 1 (rows 4 to 7), at offset 2, so it
    ''' gives 4 - 2 = 2. Row 4 gives 4 and row 7 gives 1. A count of zero yields NaN, which fails
    ''' the conversion to Integer.
    ''' </summary>
    Public Function GetPosicaoPacote(ByVal lnQtdLinhasPorPavimento As Integer, ByVal lnRowIndex As Integer) As Integer
        Dim lnBlocos As Double = Math.Truncate(lnRowIndex / lnQtdLinhasPorPavimento)
        Dim lnValor As Double = lnBlocos * lnQtdLinhasPorPavimento
        Dim lnDiferenca = lnQtdLinhasPorPavimento - (lnRowIndex - lnValor)


        GetPosicaoPacote = lnDiferenca
    End Function
    ''' <summary>
    ''' Removes from the chart every package that the database lists for the production line, while
    ''' a progress form shows the fraction done. Packages with no matching chart item are skipped
    ''' but still counted.
    ''' </summary>
    Public Sub RemoveGridLinhaDeProducao(ByVal loGantt As Gantt, ByVal lnCodigoLP As Integer)
        TasksTable = GetDataPacotes(_lnCodEmpresa, _lcCodObraSoldeLix, _lnCodVersao, loGantt.CodigoGrupoLB, lnCodigoLP)
        Dim luItem As TaskItem
        Dim lnCodigo As Integer
        Dim lnI As Integer = 0
        oFrmProcesso = New frmProcesso
        oFrmProcesso.Show()
        Dim lfPercentual As Single = 0
        AtualizaBarra(lfPercentual)
        For Each lRow As DataRow In TasksTable.Rows
            lnCodigo = lRow.Item("CODIGO")
            luItem = GetTaskFromProperty(loGantt, "CODIGO", lnCodigo)
            If Not IsNothing(luItem) Then
                loGantt.Tasks.Remove(luItem)
                loGantt.AutoMoveItems()
                loGantt.Update()
            End If
            If Not IsNothing(luItem) Then
                loGantt.Tasks.Remove(luItem)
                loGantt.AutoMoveItems()
                loGantt.Update()
            End If
            lnI += 1
            ' The progress fraction is rows handled over total rows, so the third of four rows
            ' reports 0.75. The loop body runs only when rows exist, so the division never has a
            ' zero count.
            lfPercentual = lnI / TasksTable.Rows.Count
            AtualizaBarra(lfPercentual)

        Next
        loGantt.AutoMoveItems()
        loGantt.Update()
        oFrmProcesso.Close()

    End Sub
    ''' <summary>
    ''' Replaces a package's dependencies with those described in the XML string. The existing list
    ''' is cleared first, so an empty value or the text NULL leaves the package with no dependencies
    ''' at all.
    ''' </summary>
    Public Sub AdicionaDependencias(ByVal loGantt As Gantt, ByVal lnCodigo As Integer, ByVal lcDependencias As String)
        Dim loDoc As New XmlDocument
        Dim llAchou As Boolean
        Try
            Dim loItem As TaskItem
            loItem = GetTaskFromProperty(loGantt, "CODIGO", lnCodigo)
            If IsNothing(loItem) Then
                Exit Sub
            End If
            If loItem.Dependencies.Count > 0 Then
                loItem.Dependencies.Clear()
            End If

            If lcDependencias = "NULL" Then
                lcDependencias = ""
            End If
            If IsDBNull(lcDependencias) Then
                Exit Sub

            End If
            If lcDependencias = "" Then
                Exit Sub
            End If
            ' LoadXml throws on malformed text, which lands in the Catch with the stack trace
            ' appended. SetXML turns the XML into the relation collection that the loop walks.
            loDoc.LoadXml(lcDependencias)
            Dim dep As TaskRelationCollection
            dep = CType(loItem.Dependencies.SetXML(loDoc.OuterXml), TaskRelationCollection)

            For lnI = 0 To dep.Count - 1
                Dim luRelation As New TaskRelation
                llAchou = False
                ' Each relation is linked only when some chart task has a Key equal to its
                ' TaskKey. Relations pointing at tasks that are not on the chart are dropped
                ' without notice.
                For lnJ = 0 To loGantt.Tasks.Count - 1
                    If loGantt.Tasks(lnJ).Key = dep(lnI).TaskKey Then
                        loItem.AddDependence(loGantt.Tasks(lnJ))

                        luRelation.DelayDays = dep(lnI).DelayDays
                        luRelation.DelayDurationType = dep(lnI).DelayDurationType
                        luRelation.TaskRelationMode = dep(lnI).TaskRelationMode
                        luRelation.TaskRelationType = dep(lnI).TaskRelationType
                        luRelation.TaskKey = dep(lnI).TaskKey

                        loItem.Dependencies.Add(luRelation)
                        ' The settings are copied again onto the entry at position lnI, which
                        ' assumes the entries line up with dep. When the collection is shorter
                        ' than that position, the relation and the dependence just added are
                        ' undone.
                        If lnI <= loItem.Dependencies.Count - 1 Then
                            loItem.Dependencies(lnI).DelayDays = dep(lnI).DelayDays
                            loItem.Dependencies(lnI).DelayDurationType = dep(lnI).DelayDurationType
                            loItem.Dependencies(lnI).TaskRelationMode = dep(lnI).TaskRelationMode
                            loItem.Dependencies(lnI).TaskRelationType = dep(lnI).TaskRelationType
                            llAchou = True
                        Else
                            loItem.Dependencies.Remove(luRelation)
                            loItem.RemoveDependence(loGantt.Tasks(lnJ))
                        End If
                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception
            Geral.TratamentoDeErros("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

End Module
