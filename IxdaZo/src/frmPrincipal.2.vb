' Drives a chain of selections on frmPrincipal. Choosing a company fills cbxObras. Choosing an
' obra loads its settings and fills cbxLinhasDeBalanco2. Choosing a version fills up to twenty
' pages of pageviewLBs, each paired with one of Gantt1 to Gantt20. Each step empties the lists
' below it before refilling them. State passes between steps through globals such as gcEmpresa,
' gcCodObra, gcCodObraSoldeLix and gcLBCODVersao. SelectedGantt maps the current page to its
' Gantt, and the edit commands first pass TestaSelecaoLB, then act on that Gantt.
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.UI
Imports ElreLor

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer setup has to run before any handler here reads the combos, pages or Gantt controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stored only in _lcUsuario; the company and obra loading in this file reads gcUsuario
    ''' instead.
    ''' </summary>
    Property Usuario As String
        Get
            Return _lcUsuario
        End Get
        Set(value As String)
            _lcUsuario = value
        End Set
    End Property

    Private Sub RadButtonElement1_Click(sender As Object, e As EventArgs) Handles RadButtonElement1.Click
        Login_Click()
    End Sub

    Private Sub SetControls(ByVal lbEnabled As Boolean)

    End Sub
    ''' <summary>
    ''' Refills cbxEmpresas with one item per row, using EMPRESA as the value and FANTASIA as the
    ''' shown text. cbxLinhasDeBalanco2 is emptied first so versions of an earlier company are not
    ''' left listed.
    ''' </summary>
    Private Sub cbxGetEmpresas(lcUsuario As String)

        Dim dt As New DataTable
        Try

            cbxLinhasDeBalanco2.Items.Clear()
            dt = ElreLor.Geral.GetDataEMPRESAS(lcUsuario, False)

            cbxEmpresas.Items.Clear()

            For Each dr As DataRow In dt.Rows

                Dim loItemEmpresa As New RadListDataItem

                loItemEmpresa.Value = dr("EMPRESA").ToString
                loItemEmpresa.Text = dr("FANTASIA").ToString

                cbxEmpresas.Items.Add(loItemEmpresa)

            Next

            ' When exactly one company comes back it is selected, which changes the combo text and
            ' so runs cbxEmpresa_TextChanged. With zero or several rows the user must pick.
            If dt.Rows.Count = 1 Then
                cbxEmpresas.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' Errors are shown with message and stack trace and then swallowed, so the combo may
            ' stay partly filled.
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Picks the Gantt by the selected page's TabIndex, not by its position in Pages. For example,
    ''' TabIndex 4 gives Gantt5. With no selected page, or a TabIndex outside 0 to 19, Cntrl is
    ''' never assigned and Nothing is returned. Pages must keep TabIndex equal to their position so
    ''' that tabGetGruposLB, which fills pages by position, lines up with the right Gantt.
    ''' </summary>
    Private Function SelectedGantt() As KS.Gantt.Gantt
        Dim Cntrl As KS.Gantt.Gantt
        If IsNothing(pageviewLBs.SelectedPage) Then
            Exit Function
        End If

        Select Case pageviewLBs.SelectedPage.TabIndex
            Case 0
                Cntrl = Gantt1
            Case 1
                Cntrl = Gantt2
            Case 2
                Cntrl = Gantt3
            Case 3
                Cntrl = Gantt4
            Case 4
                Cntrl = Gantt5
            Case 5
                Cntrl = Gantt6
            Case 6
                Cntrl = Gantt7
            Case 7
                Cntrl = Gantt8
            Case 8
                Cntrl = Gantt9
            Case 9
                Cntrl = Gantt10
            Case 10
                Cntrl = Gantt11
            Case 11
                Cntrl = Gantt12
            Case 12
                Cntrl = Gantt13
            Case 13
                Cntrl = Gantt14
            Case 14
                Cntrl = Gantt15
            Case 15
                Cntrl = Gantt16
            Case 16
                Cntrl = Gantt17
            Case 17
                Cntrl = Gantt18
            Case 18
                Cntrl = Gantt19
            Case 19
                Cntrl = Gantt20
        End Select

        Return Cntrl

    End Function

    ''' <summary>
    ''' Obras are cleared first, so an obra of the previous company cannot stay selected. Empty
    ''' text, as after Items.Clear, stops here and leaves the globals unchanged.
    ''' </summary>
    Private Sub cbxEmpresa_TextChanged(sender As Object, e As EventArgs) Handles cbxEmpresas.TextChanged

        cbxObras.Items.Clear()
        cbxObras.Text = ""

        If cbxEmpresas.Text <> "" Then

            Dim lcNomeEmpresa = cbxEmpresas.Text
            gcNomeEmpresa = lcNomeEmpresa
            ' The selected item's value is the EMPRESA column set in cbxGetEmpresas.
            gcEmpresa = cbxEmpresas.SelectedValue

            ' Empties the chart on the current page before the obra list is rebuilt.
            SelectedGantt.ClearData()

            ribbonGetObras(gcUsuario, gcEmpresa)

        End If

    End Sub
    ''' <summary>
    ''' Same pattern as cbxGetEmpresas for the obra level: OBRA becomes the value and DESCRICAO the
    ''' text. ClearLB runs first so pages and Gantts of the old obra are emptied.
    ''' </summary>
    Private Sub ribbonGetObras(lcUsuario As String, lcEmpresa As String)
        Dim dt As New DataTable

        Try

            cbxLinhasDeBalanco2.Items.Clear()
            cbxObras.Items.Clear()

            ClearLB()

            dt = GetDataOBRAS(lcUsuario, lcEmpresa, "")

            For Each dr As DataRow In dt.Rows

                Dim loIemObra As New RadListDataItem

                loIemObra.Value = dr("OBRA").ToString
                loIemObra.Text = dr("DESCRICAO").ToString

                cbxObras.Items.Add(loIemObra)

            Next

            ' A single obra is selected at once, which carries the chain on into
            ' cbxObras_TextChanged.
            If dt.Rows.Count = 1 Then
                cbxObras.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Resets everything tied to a loaded version: the group id list, the section list view, and
    ''' each Gantt in lstGantts with its tasks, groups and CodigoGrupoLB. An empty lstGantts makes
    ''' the loop skip, since 0 To -1 runs no pass.
    ''' </summary>
    Private Sub ClearLB()

        lstGruposLocais.Clear()

        lstviewSecoes.Items.Clear()

        lstviewSecoes.Refresh()

        For i = 0 To lstGantts.Count - 1
            lstGantts(i).Tasks.Clear()
            lstGantts(i).Groups.Clear()
            lstGantts(i).CodigoGrupoLB = ""
        Next

    End Sub

    ''' <summary>
    ''' Reads three totals kept in globals, so SetConfigObra must have run first. FormatCurrency
    ''' with -1 uses the regional default for digits after the decimal point.
    ''' </summary>
    Private Sub SetToolStrip()
        ToolStripStatusValorOrcado.Text = "Orçamento : " & FormatCurrency(gcValorTotalOrcadoSoldeLix, -1) & " - Total DD : " & FormatCurrency(gcValorTotalOrcadoDD, -1) & " - Total DI : " & FormatCurrency(gcValorTotalOrcadoDI, -1)
    End Sub
    Private Sub cbxObras_TextChanged(sender As Object, e As EventArgs) Handles cbxObras.TextChanged

        ' Tests the company text, not the obra text, so this runs whenever a company is chosen.
        If cbxEmpresas.Text <> "" Then

            ' The obra name is stored before the code check, so it is updated even when
            ' SelectedValue is Nothing and the rest is skipped.
            gcNomeObra = cbxObras.Text
            _lcNomeObraSitePCP = gcNomeObra.Trim
            gcCodObra = cbxObras.SelectedValue

            If IsNothing(gcCodObra) Then
                Exit Sub
            End If

            ClearLB()

            ' Must run before SetToolStrip, which reads the totals, and before loading versions,
            ' which reads gcCodObraSoldeLix.
            Call SetConfigObra(gcEmpresa, gcCodObra)
            SetToolStrip()

            ' Versions are looked up by gcCodObraSoldeLix, which SetConfigObra sets, not by the
            ' code picked in the combo.
            ribbonGetLinhasDeBalanco(gcEmpresa, gcCodObraSoldeLix)

            SetControls(True)

        End If

    End Sub

    ''' <summary>
    ''' Fills cbxLinhasDeBalanco2 with the obra's versions: Codigo as the value and VERSAO as the
    ''' text. A baseline row is drawn in red and its Codigo is kept in gcCodLBBase, which
    ''' LoadLinhadeBalanco compares against.
    ''' </summary>
    Private Sub ribbonGetLinhasDeBalanco(lcEmpresa As String, lcObra As String)
        Dim dt As New DataTable
        Dim lbLinhaDeBase As Boolean

        Try

            SelectedGantt.ClearData()

            cbxLinhasDeBalanco2.Items.Clear()

            ' Cleared before the early exits, so with no connection or no table no version counts
            ' as loaded and TestaSelecaoLB refuses edits.
            gcLBCODVersao = ""
            If Not gbConnSoldeLixConnected Then
                Exit Sub
            End If


            dt = LinhaDeBalanco.GetDataLINHASDEBALANCO(lcEmpresa, lcObra, -1)
            If IsNothing(dt) Then
                Exit Sub
            End If

            For Each dr As DataRow In dt.Rows

                Dim o As New RadListDataItem

                lbLinhaDeBase = False
                If Not IsDBNull(dr("LINHA_DE_BASE")) Then
                    ' lbLinhaDeBase is reset for each row and only set when the column is
                    ' not null, so a null row counts as not baseline. The string is
                    ' converted implicitly: "True" or "1" gives True, "False" or "0" gives False,
                    ' and any other text throws into the Catch below.
                    lbLinhaDeBase = dr("LINHA_DE_BASE").ToString
                End If

                o.Value = dr("Codigo").ToString
                o.Text = dr("VERSAO").ToString

                If lbLinhaDeBase Then
                    o.ForeColor = Color.Red

                    ' If several rows are flagged as baseline, the last one read is kept.
                    gcCodLBBase = dr("Codigo").ToString

                Else

                End If

                cbxLinhasDeBalanco2.Items.Add(o)

            Next

            cbxLinhasDeBalanco2.SelectedText = ""

        Catch ex As Exception
            TratamentoDeErros("Erro : " & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the version picked in the combo. Its Codigo is turned into gcLBCODVersao and
    ''' gcNivelLB, and both must be set before the group loading below, which reads them.
    ''' </summary>
    Private Sub LoadLinhadeBalanco()

        If IsNothing(cbxLinhasDeBalanco2.SelectedItem) Then
            Exit Sub
        End If

        Dim lcCodigo As String

        lcCodigo = cbxLinhasDeBalanco2.SelectedItem.Value

        gcLBCODVersao = GetCodLB(gcEmpresa, gcCodObraSoldeLix, lcCodigo)
        gcNivelLB = GetNivelLB(gcEmpresa, gcCodObraSoldeLix, lcCodigo)

        ' Reset before the compare so a non-baseline pick clears a flag left by an earlier
        ' baseline pick. ConfiguracaoLB_Click reads this flag.
        loSiLBPropriedades.LinhaDeBaseSelecionda = False
        If gcCodLBBase = gcLBCODVersao Then
            loSiLBPropriedades.LinhaDeBaseSelecionda = True
        End If

        gcLBDescricaoVersao = cbxLinhasDeBalanco2.Text

        ribbonGetGruposLB(gcEmpresa, gcCodObraSoldeLix, lcCodigo)
        tabGetGruposLB(gcEmpresa, gcCodObraSoldeLix, lcCodigo)

    End Sub

    Private Sub cbxLinhasDeBalanco_TextChanged(ByVal sender As System.Object, e As EventArgs) Handles cbxLinhasDeBalanco2.TextChanged
        LoadLinhadeBalanco()
    End Sub

    ''' <summary>
    ''' Reads the same GetDataLOCAIS query as tabGetGruposLB. lcCodigo is not passed on; the level
    ''' comes from gcNivelLB. Rows with a null DESCRICAO are skipped.
    ''' </summary>
    Private Sub ribbonGetGruposLB(lcEmpresa As String, lcObra As String, lcCodigo As String)

        Dim dt As New DataTable
        Try

            dt = GetDataLOCAIS(lcEmpresa, lcObra, -1, -1, gcNivelLB, False, False)

            For Each dr As DataRow In dt.Rows

                Dim o As New RadListDataItem

                If Not IsDBNull(dr("DESCRICAO")) Then
                    o.Value = dr("UNIQUEIDLOCAL").ToString
                    o.Text = dr("DESCRICAO").ToString
                End If

            Next

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the pages for the current version. Every Gantt's tasks and group id are reset.
    ''' LinhaDeBalanco gets the company, obra and version for later calls. Each row then fills the
    ''' page at its row position and gives the matching Gantt its UNIQUEIDLOCAL. Only the first
    ''' group is opened into Gantt1 here; the other Gantts just receive CodigoGrupoLB.
    ''' </summary>
    Private Sub tabGetGruposLB(lcEmpresa As String, lcObra As String, lcCodigo As String)
        Dim dt As New DataTable
        Dim index As Integer
        Dim lcUNIQUEID As String

        Try

            lstGruposLocais.Clear()

            For i = 0 To lstGantts.Count - 1
                lstGantts(i).Tasks.Clear()
                lstGantts(i).CodigoGrupoLB = ""
            Next

            LinhaDeBalanco.CodEmpresa = gcEmpresa
            LinhaDeBalanco.CodObraSoldeLix = gcCodObraSoldeLix
            LinhaDeBalanco.CodVersao = gcLBCODVersao

            ' Starts at 1, so the first page is never blanked or disabled, even when no rows come
            ' back.
            For index = 1 To pageviewLBs.Pages.Count - 1
                pageviewLBs.Pages(index).Text = " "
                pageviewLBs.Pages(index).Enabled = False
            Next

            dt = GetDataLOCAIS(lcEmpresa, lcObra, -1, -1, gcNivelLB, False, False)

            ' index counts every row, including rows whose DESCRICAO is null. For rows A, null, C:
            ' page 0 gets A, page 1 stays blank and disabled, and page 2 gets C with Gantt3.
            ' lstGruposLocais then holds only A and C, so its positions no longer match the pages.
            index = 0

            For Each dr As DataRow In dt.Rows

                If Not IsDBNull(dr("DESCRICAO")) Then

                    pageviewLBs.Pages(index).Enabled = True
                    pageviewLBs.Pages(index).Text = dr("DESCRICAO").ToString
                    pageviewLBs.Pages(index).Title = dr("DESCRICAO").ToString

                    pageviewLBs.Pages(index).Refresh()

                    lcUNIQUEID = dr("UNIQUEIDLOCAL").ToString

                    lstGruposLocais.Add(lcUNIQUEID)

                    If index = 0 Then

                        Gantt1.CodigoGrupoLB = lcUNIQUEID
                        ' Loads the first group's tasks into Gantt1 and fills lstviewSecoes.
                        LinhaDeBalanco.AbrirLinhaDeBalanco(Gantt1, lcUNIQUEID, lstviewSecoes)

                    End If

                    If index = 1 Then
                        Gantt2.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 2 Then
                        Gantt3.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 3 Then
                        Gantt4.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 4 Then
                        Gantt5.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 5 Then
                        Gantt6.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 6 Then
                        Gantt7.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 7 Then
                        Gantt8.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 8 Then
                        Gantt9.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 9 Then
                        Gantt10.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 10 Then
                        Gantt11.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 11 Then
                        Gantt12.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 12 Then
                        Gantt13.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 13 Then
                        Gantt14.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 14 Then
                        Gantt15.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 15 Then
                        Gantt16.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 16 Then
                        Gantt17.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 17 Then
                        Gantt18.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 18 Then
                        Gantt19.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                    If index = 19 Then
                        Gantt20.CodigoGrupoLB = dr("UNIQUEIDLOCAL").ToString
                    End If

                End If

                index = index + 1

                ' Stops after twenty rows, one per Gantt. With 25 groups, rows 21 to 25 get no
                ' page.
                If index > 19 Then
                    Exit For
                End If

            Next

            pageviewLBs.SelectedPage = pgLB1
            pageviewLBs.Refresh()

        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Sub

    Private Sub cbxGruposLB_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Guard for the edit commands. It checks, in order, the company, the obra code, a loaded
    ''' version and a selected combo item. It shows a message for the first one missing and returns
    ''' False. Trim also treats Nothing as an empty string, so unset globals fail the check.
    ''' </summary>
    Private Function TestaSelecaoLB() As Boolean

        If Trim(gcEmpresa) = "" Then
            MsgBox("Selecione uma Empresa")
            Return False
        End If
        If Trim(gcCodObraSoldeLix) = "" Then
            MsgBox("Selecione uma Obra")
            Return False
        End If
        If Trim(gcLBCODVersao) = "" Then
            MsgBox("Selecione uma Linha de Balanço")
            Return False
        End If
        If IsNothing(cbxLinhasDeBalanco2.SelectedItem) Then
            MsgBox("Selecione um Grupo de Linha de Balanço")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Like the other edit handlers, this does nothing unless TestaSelecaoLB passes.
    ''' </summary>
    Private Sub RadButtonElement4_Click(sender As Object, e As EventArgs) Handles RadButtonElement4.Click
        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        AlterarLinhaDeProducao_Click()
    End Sub

    Private Sub RadButtonElement3_Click(sender As Object, e As EventArgs) Handles RadButtonElement3.Click

        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        AdicionarLinhaDeProducao_Click()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        Call AlterarPacote_Click()
    End Sub

    ''' <summary>
    ''' Same action as RadButtonElement5, reached from the context menu.
    ''' </summary>
    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        LinhaDeBalanco.ExcluirGridLinhaDeProducao(SelectedGantt)

    End Sub

    ''' <summary>
    ''' Only Yes goes on; No and Cancel leave everything as it is.
    ''' </summary>
    Private Sub ExcluirGridTask()

        If Not TestaSelecaoLB() Then
            Exit Sub
        End If


        If MessageBox.Show(Me, "Você Realmente Deseja Remover o item Selecionado ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim lcCodigoTask As Integer
            Dim lcCodigoGrupo As Integer
            Dim loTask As KS.Gantt.TaskItem
            Dim lbMasterDelete As Boolean


            lbMasterDelete = False

            ' Acts only when the first selected item is a task. Other item types are ignored.
            If SelectedGantt.SelectedItems(0).ItemType = KS.Gantt.GanttItemType.Task Then

                loTask = DirectCast(SelectedGantt.SelectedItems(0), KS.Gantt.TaskItem)
                ' The CODIGO property is converted to Integer, so a non-numeric value throws.
                lcCodigoTask = loTask.Properties("CODIGO")
                lcCodigoGrupo = loTask.Properties("LOCAL")

                ' The task is removed from the chart only after DeletePacote reports success, so
                ' the chart keeps matching the stored data.
                If LinhaDeBalanco.DeletePacote(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao, lcCodigoTask, "") Then
                    SelectedGantt.Tasks.Remove(loTask)
                End If

            End If

        End If

    End Sub


    Private Sub RadButtonElement5_Click(sender As Object, e As EventArgs) Handles RadButtonElement5.Click
        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        LinhaDeBalanco.ExcluirGridLinhaDeProducao(SelectedGantt)

    End Sub

    ''' <summary>
    ''' Draws on a Graphics made from the form itself, so nothing drawn survives the next repaint.
    ''' The pen and the Graphics are disposed by hand because CreateGraphics hands their lifetime to
    ''' the caller.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim MyPen = New Pen(Color.Red)
        Dim MyGraphics = Me.CreateGraphics
        ' Draw the line to an imaginary  graphics      
        MyGraphics.DrawLine(MyPen, 100, 100, 400, 400)
        SelectedGantt.DrawGraphics(MyGraphics)
        ' Get rid of the pen and graphic objects.
        MyPen.Dispose()
        MyGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmLinhasDeBalanco in update mode for the current version.
    ''' </summary>
    Private Sub ConfiguracaoLB_Click()

        If Not TestaSelecaoLB() Then
            Exit Sub
        End If

        ' Blocks the user only when the baseline version is selected and AlteraLinhaDeBase is
        ' False. Other versions always pass.
        If Not loSiLBPropriedades.AlteraLinhaDeBase And loSiLBPropriedades.LinhaDeBaseSelecionda Then
            MsgBox("Você não tem permissão para essa operação")
            Exit Sub
        End If


        Dim loLB = New ElreLor.frmLinhasDeBalanco()


        loLB.CodObra = gcCodObraSoldeLix
        loLB.CodEmpresa = gcEmpresa
        loLB.CodVersao = gcLBCODVersao

        loLB.ModoUpdate = True
        loLB.UpdateLinhaBase = loSiLBPropriedades.AlteraLinhaDeBase

        Dim lcResult As DialogResult

        lcResult = loLB.ShowDialog()

        If lcResult = DialogResult.OK Then

            ' On OK the pages are rebuilt first. The selected Gantt is then reopened with its
            ' group. SetConfigObra runs again before SetToolStrip, which reads the totals it sets.
            tabGetGruposLB(gcEmpresa, gcCodObraSoldeLix, cbxLinhasDeBalanco2.SelectedItem.Value)

            LinhaDeBalanco.AbrirLinhaDeBalanco(SelectedGantt, SelectedGantt.CodigoGrupoLB, lstviewSecoes)

            Call SetConfigObra(gcEmpresa, gcCodObra)

            SetToolStrip()

        End If

    End Sub
    ''' <summary>
    ''' Wired only to Gantt1 and Gantt2, so repaints of the other Gantts do not resize the panel.
    ''' </summary>
    Private Sub Gantt1_Paint(sender As Object, e As PaintEventArgs) Handles Gantt1.Paint, Gantt2.Paint

        SincronisarGanttSecoes()

    End Sub

    ''' <summary>
    ''' Sets pnlSecaoTop's height to the selected Gantt's BarAreaTop plus 30. For example,
    ''' BarAreaTop 50 gives a height of 80. It returns early when no Gantt maps to the selected
    ''' page.
    ''' </summary>
    Private Sub SincronisarGanttSecoes()

        If IsNothing(SelectedGantt()) Then
            Exit Sub
        End If
        pnlSecaoTop.Height = SelectedGantt.BarAreaTop + 30

    End Sub

End Class
