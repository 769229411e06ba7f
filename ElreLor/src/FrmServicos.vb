' Lets the user build a package's list of services by location: a tree of locations from
' GetDataLOCAIS drives two grids, radGridView_Orcamento (from GetDataServicosPorLocal) and
' RadGridServicosPacote (from GetDataServicosPacote). Callers must set CodEmpresa, CodObra,
' CodVersao, CodLocal, CodPacote and pLcDescPacote before showing the form, because Load reads
' them at once. Moving rows between the grids calls InsertServicoOrcadoPacote or
' DeleteServicoPacote and sets loUpdate. On closing, a set loUpdate makes DialogResult OK and
' triggers AutalizaValoresPacote. Cell edits in the package grid are saved one column at a time
' through UpdateServicoPacoteColumn.
Imports KS.Gantt
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Newtonsoft.Json
Public Class FrmServicos

    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
    Property CodEmpresa() As Integer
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

    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Integer)
            _lnCodVersao = value
        End Set
    End Property

    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal value As Integer)
            _lnCodLocal = value
        End Set
    End Property

    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    Public Property loGantt() As KS.Gantt.Gantt
    Public Property pLcDescPacote() As String

    ''' <summary>
    ''' Holds whichever GetDataLOCAIS result was loaded last; both tree-building routines overwrite
    ''' it.
    ''' </summary>
    Public TasksTable As DataTable

    ''' <summary>
    ''' Set to True after any successful insert or delete; FormClosing reads it to decide whether
    ''' package totals are recalculated.
    ''' </summary>
    Private loUpdate As Boolean = False

    ''' <summary>
    ''' The tree is built before the services grid is loaded. GetServicosPorLocal prefers a selected
    ''' tree node's Tag over _lnCodLocal.
    ''' </summary>
    Private Sub FrmServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GetTreeViewLocais()
        GetServicosPorLocal(_lnCodLocal)
        Me.Text = "Serviços - " & pLcDescPacote

    End Sub

    ''' <summary>
    ''' Clears the module-level ofrmServicos reference once this form is gone.
    ''' </summary>
    Private Sub FrmServicos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        ofrmServicos = Nothing

    End Sub

    ''' <summary>
    ''' Builds the tree in two passes. The first query (_lnCodLocal as third argument) supplies root
    ''' nodes. Only rows at the first non-zero NIVEL seen are added as roots: with NIVEL 1, 1, 2 the
    ''' two level-1 rows become roots and the level-2 row is skipped. The second query (_lnCodLocal
    ''' as fourth argument) attaches children under their UNIQUEIDLOCALMAE parent.
    ''' </summary>
    Private Sub GetTreeViewLocais()

        Dim lcTexto As String
        Dim lnNiv, lnPos As Integer
        Dim loChild As RadTreeNode
        Dim loNodeMae As RadTreeNode

        lnPos = 0

        TasksTable = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, _lnCodLocal, -1, -1, False, False)

        trvLocais.Nodes.Clear()

        Dim lnNiv_Ant As Integer

        lnNiv_Ant = 0

        For Each row As DataRow In TasksTable.Rows
            ' A null NIVEL keeps the previous row's level (0 before any row has set it).
            If Not (IsDBNull(row("NIVEL"))) Then lnNiv = row("NIVEL")

            ' While the level is still 0, rows with NIVEL 0 match and are added as roots. The
            ' first non-zero level then fixes the root level for the rest of the loop.
            If lnNiv_Ant = 0 Then lnNiv_Ant = lnNiv

            If lnNiv = lnNiv_Ant Then
                If Not (IsDBNull(row("DESCRICAO"))) Then
                    lcTexto = row("DESCRICAO")
                    loChild = New RadTreeNode(lcTexto)
                    loChild.Tag = row("UNIQUEIDLOCAL")
                    trvLocais.Nodes.Add(loChild)
                End If
            End If

        Next

        TasksTable = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, _lnCodLocal, -1, False, False)

        loNodeMae = Nothing

        ' Each child's parent is found by Tag among nodes already in trvLocais. Rows with NIVEL 0
        ' or no UNIQUEIDLOCALMAE add nothing.
        For Each row_ As DataRow In TasksTable.Rows

            If Not (IsDBNull(row_("UNIQUEIDLOCALMAE"))) Then
                lnPos = row_("UNIQUEIDLOCALMAE")
            End If

            If Not (IsDBNull(row_("NIVEL"))) Then lnNiv = row_("NIVEL")

            lcTexto = row_("DESCRICAO")

            If lnNiv <> 0 Then
                If Not (IsDBNull(row_("UNIQUEIDLOCALMAE"))) Then
                    loNodeMae = GetNodeByTag(trvLocais, row_("UNIQUEIDLOCALMAE"))
                    loChild = New RadTreeNode(lcTexto)
                    loChild.Tag = row_("UNIQUEIDLOCAL")
                    loNodeMae.Nodes.Add(loChild)
                End If
            End If
        Next

    End Sub


    Private Sub trvLocais_Click(sender As Object, e As EventArgs) Handles trvLocais.Click

        TreeViewLocais_Click()

    End Sub

    ''' <summary>
    ''' Loads children on demand. A selected node with no children is queried using its Tag as the
    ''' parent, and the results are added under it. The package grid is then rebound for that node,
    ''' and the services grid is refreshed.
    ''' </summary>
    Private Sub TreeViewLocais_Click()

        Dim lnNiv As Integer
        Dim loChild As RadTreeNode
        Dim loNodeMae As RadTreeNode

        Dim lnNiv_Ant As Integer

        If IsNothing(trvLocais.SelectedNode) Then
            Return
        End If

        ' The Tag is the UNIQUEIDLOCAL stored when the node was created; it identifies the
        ' location in every later query.
        Dim lnPos_ As Object = trvLocais.SelectedNode.Tag


        ' A node that already has children is not queried again. A node whose query returns no
        ' rows is queried on every click.
        If trvLocais.SelectedNode.Nodes.Count = 0 Then

            lnNiv_Ant = 0
            TasksTable = GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, lnPos_, -1, False, False)

            For Each row_ As DataRow In TasksTable.Rows
                If Not (IsDBNull(row_("NIVEL"))) Then lnNiv = row_("NIVEL")

                If lnNiv <> 0 Then
                    If Not (IsDBNull(row_("UNIQUEIDLOCALMAE"))) Then
                        loNodeMae = trvLocais.SelectedNode
                        loChild = New RadTreeNode(row_("DESCRICAO"))
                        loChild.Tag = row_("UNIQUEIDLOCAL")
                        loNodeMae.Nodes.Add(loChild)
                    End If
                End If
            Next
        End If

        RadGridServicosPacote.DataSource = GetDataServicosPacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, lnPos_, loSiLBPropriedades.AditivoPadrao)

        GetServicosPorLocal(lnPos_)


    End Sub

    Private Sub radGridView_Orcamento_DoubleClick(sender As Object, e As EventArgs) Handles radGridView_Orcamento.DoubleClick

        IncluirServicoOrcado_Click()

    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Toggles the services panel and reloads it. The 0 is used only when no tree node is selected,
    ''' and nothing loads while the panel is hidden.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        pnlServicos.Visible = Not pnlServicos.Visible

        GetServicosPorLocal(0)

    End Sub

    ''' <summary>
    ''' A selected tree node overrides pnlocal. While pnlServicos is hidden the grid keeps its
    ''' previous data.
    ''' </summary>
    Private Sub GetServicosPorLocal(pnlocal As Integer)

        Dim lnlocal As Integer

        lnlocal = pnlocal

        If trvLocais.SelectedNodes.Count > 0 Then
            lnlocal = trvLocais.SelectedNode.Tag
        End If

        If pnlServicos.Visible Then
            radGridView_Orcamento.DataSource = GetDataServicosPorLocal(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lnlocal, True, loSiLBPropriedades.AditivoPadrao)
        End If

    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        IncluirServicoOrcado_Click()

    End Sub


    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        Excluir_Click()

    End Sub

    ''' <summary>
    ''' Deletes the selected top-level package rows at the selected tree location. Walking backwards
    ''' means removing row i leaves the indices of rows 0..i-1 unchanged. A grid row is removed only
    ''' if DeleteServicoPacote returns True.
    ''' </summary>
    Private Sub Excluir_Click()

        If RadGridServicosPacote.SelectedRows.Count = 0 Then Return
        If IsNothing(trvLocais.SelectedNode) Then Return

        Dim lnContaID As Integer
        Dim lcConta As String

        Dim lnIndex As Integer

        For i = RadGridServicosPacote.SelectedRows.Count - 1 To 0 Step -1

            lnIndex = RadGridServicosPacote.SelectedRows.Item(i).Index

            If RadGridServicosPacote.SelectedRows.Item(i).HierarchyLevel = 0 Then
                ' CONTAID and SERVICO are read from the DataRowView bound to the grid row at the
                ' selected row's Index.
                Dim loDataRowView = DirectCast(RadGridServicosPacote.Rows(lnIndex).DataBoundItem, DataRowView)

                lnContaID = loDataRowView("CONTAID")
                lcConta = loDataRowView("SERVICO")

                Dim loPos As Object = trvLocais.SelectedNode.Tag

                If DeleteServicoPacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, loPos, lnContaID, lcConta) Then
                    RadGridServicosPacote.SelectedRows.Item(i).Delete()
                    loUpdate = True
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Moves the selected top-level rows into the package. The location comes from each row's LOCAL
    ''' cell, not from the tree. After each successful insert the row leaves radGridView_Orcamento
    ''' and the package grid is rebound to that row's LOCAL. Example: if the two selected rows have
    ''' LOCAL 5 and 7, processing runs from index 1 down to 0, so the grid ends up showing the LOCAL
    ''' of SelectedRows(0).
    ''' </summary>
    Private Sub IncluirServicoOrcado_Click()

        If radGridView_Orcamento.SelectedRows.Count = 0 Then Return

        Dim lnContaID, lnLocal As Integer
        Dim lcConta As String

        Dim lnIndex As Integer

        For i = radGridView_Orcamento.SelectedRows.Count - 1 To 0 Step -1

            lnIndex = radGridView_Orcamento.SelectedRows.Item(i).Index

            If radGridView_Orcamento.SelectedRows.Item(i).HierarchyLevel = 0 Then

                lnContaID = radGridView_Orcamento.SelectedRows.Item(i).Cells("CONTAID").Value
                lcConta = radGridView_Orcamento.SelectedRows.Item(i).Cells("SERVICO").Value
                lnLocal = radGridView_Orcamento.SelectedRows.Item(i).Cells("LOCAL").Value

                If InsertServicoOrcadoPacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, lnLocal, lnContaID, lcConta, 0, True, "") Then
                    radGridView_Orcamento.SelectedRows.Item(i).Delete()
                    RadGridServicosPacote.DataSource = GetDataServicosPacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, lnLocal, loSiLBPropriedades.AditivoPadrao)
                    loUpdate = True
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Only when something was inserted or deleted does the form report OK and recalculate package
    ''' values via AutalizaValoresPacote. Otherwise DialogResult is left as it was.
    ''' </summary>
    Private Sub FrmServicos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        If loUpdate Then
            Me.DialogResult = Windows.Forms.DialogResult.OK

            AutalizaValoresPacote(_lnCodEmpresa, _lnCodObra, _lnCodPacote, _lnCodVersao)

        End If

    End Sub

    ''' <summary>
    ''' Saves the edited column name and new value for the package row identified by the CONTAID of
    ''' the first selected row, when that row is top-level.
    ''' </summary>
    Private Sub RadGridServicosPacote_CellValueChanged(sender As Object, e As GridViewCellEventArgs) Handles RadGridServicosPacote.CellValueChanged

        If IsNothing(RadGridServicosPacote.SelectedRows) Then
            Exit Sub
        End If

        If RadGridServicosPacote.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        If RadGridServicosPacote.SelectedRows.Item(0).HierarchyLevel = 0 Then

            Dim lnItemID As Integer

            Dim lnRowIndex As Integer = RadGridServicosPacote.SelectedRows.Item(0).Index

            lnItemID = RadGridServicosPacote.SelectedRows.Item(0).ViewInfo.Rows(lnRowIndex).Cells("CONTAID").Value

            Dim lcColumn As String = e.Column.Name

            Dim loValue As Object = e.Value

            If UpdateServicoPacoteColumn(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, lnItemID, lcColumn, loValue) Then

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens FrmOSIF non-modally for the first selected top-level package row. It passes that row's
    ''' SERVICO, the selected tree node's location and this form's codes. Without a selected node
    ''' nothing opens.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        If IsNothing(RadGridServicosPacote.SelectedRows) Then
            Exit Sub
        End If

        If RadGridServicosPacote.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        If RadGridServicosPacote.SelectedRows.Item(0).HierarchyLevel = 0 Then

            Dim lcServico As String

            Dim lnRowIndex As Integer = RadGridServicosPacote.SelectedRows.Item(0).Index

            lcServico = RadGridServicosPacote.SelectedRows.Item(0).ViewInfo.Rows(lnRowIndex).Cells("SERVICO").Value

            If IsNothing(trvLocais.SelectedNode) Then Exit Sub
            Dim loPos As Object = trvLocais.SelectedNode.Tag


            ofrmOSIF = New FrmOSIF

            ofrmOSIF.CodEmpresa = _lnCodEmpresa
            ofrmOSIF.CodObra = _lnCodObra
            ofrmOSIF.CodLocal = loPos
            ofrmOSIF.CodVersao = _lnCodVersao
            ofrmOSIF.CodServico = lcServico
            ofrmOSIF.CodPacote = _lnCodPacote
            ofrmOSIF.pLcDescPacote = pLcDescPacote

            ofrmOSIF.Show()

        End If


    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Shows the print preview of the package grid as currently displayed.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        RadGridServicosPacote.PrintPreview()

    End Sub

    ''' <summary>
    ''' Opens frmServicosOrcamento non-modally. Only CodEmpresa and CodObra are passed to it.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        Dim loPos As Object = trvLocais.SelectedNode.Tag
        ofrmServicosOrcamento = New frmServicosOrcamento

        ofrmServicosOrcamento.CodEmpresa = _lnCodEmpresa
        ' The obra comes from gcCodObraSoldeLix, not from this form's CodObra.
        ofrmServicosOrcamento.CodObra = gcCodObraSoldeLix

        ofrmServicosOrcamento.Show()

    End Sub
End Class
