' Manages turmas, subturmas and their employees for one obra. On load it fills cbxProgramacao with
' programming versions and builds a tree with turmas as image-0 nodes and subturmas beneath them
' as image-1 nodes. Choosing a version fills grdFuncionarios with employees who have no turma.
' Selecting a tree node fills grdFunionariosTurma with that turma's or subturma's employees.
' Toolbar buttons and double-clicks open the include/edit dialogs, delete records, and move
' employees into or out of a subturma, then re-query the affected grid or tree. CodEmpresa and
' CodObra must be set before the form loads because every query reads them.
Imports Telerik.WinControls.UI

Public Class frmTurmas




    ''' <summary>
    ''' Backing field for CodEmpresa; it reaches the version query, both dialogs and
    ''' DeleteFuncionario.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Public Property CodEmpresa() As Integer

        Get
            Return _lnCodEmpresa
        End Get

        Set(lcCodEmpresa As Integer)
            _lnCodEmpresa = lcCodEmpresa
        End Set

    End Property

    ''' <summary>
    ''' Holds the obra code as a String despite its prefix; every data call on this form receives
    ''' it.
    ''' </summary>
    Private _lnCodObra As String
    Public Property CodObra() As String

        Get
            Return _lnCodObra
        End Get

        Set(lcCodObra As String)
            _lnCodObra = lcCodObra
        End Set

    End Property

    ''' <summary>
    ''' Version to preselect when the form loads, compared as text with each row's VERSAO. Nothing
    ''' and "" both leave the combo unselected, because VB compares Nothing equal to "".
    ''' </summary>
    Public Property CodProgramacao() As String

    Private _lnCodVersao As String


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' Versions load before the tree, so cbxProgramacao already holds its preselected item when the
    ''' tree handlers read it.
    ''' </summary>
    Private Sub frmTurmas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LoadProgramacoes()
        LoadTreeViewTurmas()

    End Sub


    ''' <summary>
    ''' Rebuilds the tree in three passes over fresh query results: root turmas, then child turmas,
    ''' then subturma leaves. Every other handler tells turmas from subturmas by the image index set
    ''' here, 0 or 1, and finds ids in each node's Tag.
    ''' </summary>
    Private Sub LoadTreeViewTurmas()

        Dim lcDescricaoTurma As String
        Dim I As Integer = 0
        Dim lcNode As TreeNode
        Dim lcNodeMother As TreeNode
        Dim lnUniqueidTurmaMae As Integer
        Dim nTotal As Integer = 0
        Dim lnFator As Double
        Dim lcStatus As String
        Dim lcDataset As DataTable

        ' Checked passes "S" as the status filter; otherwise "-1" is passed, the same value the
        ' other calls here use in that position.
        If chkApenasAtivas.Checked Then
            lcStatus = "S"
        Else
            lcStatus = "-1"
        End If

        lcDataset = GetDataTURMAS(_lnCodObra, lcStatus, -1, -1)


        ' Returning before Clear keeps the previous tree when the query yields nothing.
        If (IsNothing(lcDataset)) Then
            Return
        End If

        ' Limpa a TreeView
        trvTurmas.Nodes.Clear()

        ' Cria nodes {Principais} que não possuem dependência

        For Each lcRow As DataRow In lcDataset.Rows

            ' DBNull is mapped to 0, so a null mother and a mother of 0 both make the row a root.
            If Not (IsDBNull(lcRow("UNIQUEIDTURMAMAE"))) Then
                lnUniqueidTurmaMae = lcRow("UNIQUEIDTURMAMAE")
            Else
                lnUniqueidTurmaMae = 0
            End If

            If (lnUniqueidTurmaMae = 0) Then

                ' A root row with a null DESCRICAO gets no node at all.
                If Not (IsDBNull(lcRow("DESCRICAO"))) Then

                    lcDescricaoTurma = lcRow("TURMA") & " - " & lcRow("DESCRICAO")

                    ' Tag holds UNIQUEIDTURMA, which the later passes search for when attaching
                    ' children and subturmas.
                    lcNode = New TreeNode(lcDescricaoTurma, 0, 0)
                    lcNode.Tag = lcRow("UNIQUEIDTURMA")
                    trvTurmas.Nodes.Add(lcNode)

                End If

            End If

        Next

        lcNodeMother = Nothing

        ' Adiciona os nodes com dependência aos nodes principais

        For Each lcRow As DataRow In lcDataset.Rows

            If Not (IsDBNull(lcRow("UNIQUEIDTURMAMAE"))) Then
                lnUniqueidTurmaMae = lcRow("UNIQUEIDTURMAMAE")
            Else
                lnUniqueidTurmaMae = 0
            End If

            ' A child is attached by looking up its mother's tag in the tree. The mother's node
            ' must therefore exist when the child's row is reached, so a mother that is itself a
            ' child has to come earlier in the rows.
            If (lnUniqueidTurmaMae > 0) Then
                lcDescricaoTurma = lcRow("TURMA") & " - " & lcRow("DESCRICAO")

                lcNodeMother = Geral.GetNodeByTag(trvTurmas, lcRow("UNIQUEIDTURMAMAE"))
                lcNode = New TreeNode(lcDescricaoTurma, 0, 0)

                lcNode.Tag = lcRow("UNIQUEIDTURMA")
                lcNodeMother.Nodes.Add(lcNode)

            End If

        Next


        ' Subturmas use the same status filter as the turmas above.
        lcDataset = GetDataSUBTURMAS(_lnCodObra, -1, lcStatus, "-1", "-1")

        lcNodeMother = Nothing

        For Each lcRow As DataRow In lcDataset.Rows

            ' A SUBTURMA of "A" with FATOR_PERCENTUAL 12.5 shows as "A Fator : (12.5 %)". The
            ' number takes the current culture's decimal format.
            lcDescricaoTurma = lcRow("SUBTURMA")
            lnFator = lcRow("FATOR_PERCENTUAL")
            lcDescricaoTurma = lcDescricaoTurma & " Fator : (" & lnFator & " %)"

            lcNodeMother = Geral.GetNodeByTag(trvTurmas, lcRow("UNIQUEIDTURMA"))
            ' Image 1 marks a subturma. Its Tag is the SUBTURMA value rather than a unique id, and
            ' that is what the handlers pass as lcUniqueIdSUBTurma.
            lcNode = New TreeNode(lcDescricaoTurma, 1, 1)

            lcNode.Tag = lcRow("SUBTURMA")
            lcNodeMother.Nodes.Add(lcNode)

        Next

    End Sub


    ''' <summary>
    ''' Adds one ListBoxItem per version row, holding VERSAO as Value and DESCRICAO as Description,
    ''' and remembers the item matching CodProgramacao. Any exception is shown in a message box,
    ''' leaving whatever items were already added.
    ''' </summary>
    Private Sub LoadProgramacoes()

        Dim lcDataset As New DataTable
        Dim lcVersao As String
        Dim lcDescricaoVersao As String
        Dim lcNewItem As Geral.ListBoxItem
        Dim lcDefaultItem As Geral.ListBoxItem

        Try
            lcDataset = GetDataProgramacoesVersoes(_lnCodEmpresa, _lnCodObra)
            lcDefaultItem = New Geral.ListBoxItem("", "")
            lcNewItem = New Geral.ListBoxItem("", "")

            For Each dr As DataRow In lcDataset.Rows
                lcVersao = dr("VERSAO").ToString
                lcDescricaoVersao = dr("DESCRICAO").ToString
                lcNewItem = New Geral.ListBoxItem(lcVersao, lcDescricaoVersao)
                ' With duplicate VERSAO values, the last matching row becomes the default.
                If lcVersao = CodProgramacao Then
                    lcDefaultItem = lcNewItem
                End If
                cbxProgramacao.Items.Add(lcNewItem)
            Next

            If IsNothing(lcDefaultItem) Then
                lcDefaultItem = lcNewItem
            End If

            ' These name the ListBoxItem properties used for the displayed text and the selected
            ' value.
            cbxProgramacao.DisplayMember = "Description"
            cbxProgramacao.ValueMember = "Value"

            ' Preselection only happens when CodProgramacao is non-empty; otherwise the employee
            ' grids stay empty until the user picks a version.
            If CodProgramacao <> "" Then
                cbxProgramacao.SelectedIndex = cbxProgramacao.Items.IndexOf(lcDefaultItem)

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "SoldeLix", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub trvTurmas_Click(sender As Object, e As EventArgs) Handles trvTurmas.Click

    End Sub

    ''' <summary>
    ''' Re-queries the employees without a turma for the chosen version. SelectedItem is Nothing
    ''' when the selection is cleared, and then the grid is left as it was.
    ''' </summary>
    Private Sub cbxProgramacao_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxProgramacao.SelectedValueChanged

        Dim lnVersao As String

        If IsNothing(cbxProgramacao.SelectedItem) Then
            Return
        End If

        Dim lcItem As Geral.ListBoxItem
        lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
        lnVersao = lcItem.Value

        grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lnVersao)

    End Sub

    ''' <summary>
    ''' Opens the employee dialog in "Incluir" mode. The version is read only to refresh the grid
    ''' afterwards, which happens whatever the dialog returns.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click


        Dim lcVersao As String

        If IsNothing(cbxProgramacao.SelectedItem) Then
            Return
        End If

        Dim lcItem As Geral.ListBoxItem
        lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
        lcVersao = lcItem.Value

        Dim pFrmIncluirFuncionario As New FrmIncluirFuncionario

        pFrmIncluirFuncionario.CodEmpresa = _lnCodEmpresa
        pFrmIncluirFuncionario.CodObra = _lnCodObra
        pFrmIncluirFuncionario.pcModo = "Incluir"
        Dim lcResult = pFrmIncluirFuncionario.ShowDialog
        pFrmIncluirFuncionario.Dispose()
        grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lcVersao)


    End Sub

    ''' <summary>
    ''' Copies the first selected row's cells into the dialog for "Alterar" mode. Both a version and
    ''' a selected row are required.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim lcVersao As String

        If IsNothing(cbxProgramacao.SelectedItem) Then
            Return
        End If

        Dim lcItem As Geral.ListBoxItem
        lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
        lcVersao = lcItem.Value

        If grdFuncionarios.SelectedRows.Count = 0 Then
            Return
        End If

        Dim pFrmIncluirFuncionario As New FrmIncluirFuncionario

        pFrmIncluirFuncionario.CodEmpresa = _lnCodEmpresa
        pFrmIncluirFuncionario.CodObra = _lnCodObra
        pFrmIncluirFuncionario.pcNOME = grdFuncionarios.SelectedRows(0).Cells("DESCRICAO").Value
        pFrmIncluirFuncionario.pcFUNCIONARIO = grdFuncionarios.SelectedRows(0).Cells("FUNCIONARIO").Value
        pFrmIncluirFuncionario.pcTIPOSALARIO = grdFuncionarios.SelectedRows(0).Cells("TIPOSALARIO").Value
        pFrmIncluirFuncionario.pnSALARIO = grdFuncionarios.SelectedRows(0).Cells("SALARIO").Value
        pFrmIncluirFuncionario.pcInsumo = grdFuncionarios.SelectedRows(0).Cells("INSUMO").Value
        pFrmIncluirFuncionario.pcDescricaoInsumo = grdFuncionarios.SelectedRows(0).Cells("DESCRICAO_INSUMO").Value
        pFrmIncluirFuncionario.pcUNIQUEIDTABPRCSERV = grdFuncionarios.SelectedRows(0).Cells("UNIQUEIDTABPRCSERV").Value
        pFrmIncluirFuncionario.pcDescricaoTabelaDePreco = grdFuncionarios.SelectedRows(0).Cells("NOMETABELA").Value


        pFrmIncluirFuncionario.pcModo = "Alterar"
        Dim lcResult = pFrmIncluirFuncionario.ShowDialog
        pFrmIncluirFuncionario.Dispose()
        grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lcVersao)

    End Sub

    ''' <summary>
    ''' Only Yes deletes; No and Cancel do nothing. The delete call receives empresa, obra and
    ''' FUNCIONARIO, but no version.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Dim lcVersao As String

        If IsNothing(cbxProgramacao.SelectedItem) Then
            Return
        End If

        Dim lcItem As Geral.ListBoxItem
        lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
        lcVersao = lcItem.Value

        If grdFuncionarios.SelectedRows.Count = 0 Then
            Return
        End If

        Dim lcMsg As DialogResult = MessageBox.Show("Deseja remover o funcionário selecionado ?", "SoldeLix", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If lcMsg = System.Windows.Forms.DialogResult.Yes Then
            DeleteFuncionario(_lnCodEmpresa, _lnCodObra, grdFuncionarios.SelectedRows(0).Cells("FUNCIONARIO").Value)
            grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lcVersao)
        End If

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        grdFuncionarios.PrintPreview()

    End Sub

    ''' <summary>
    ''' Shows the employees of the selected node for the chosen version. A turma node sends its own
    ''' tag with subturma "-1"; a subturma node sends its parent's tag as the turma and its own tag
    ''' as the subturma.
    ''' </summary>
    Private Sub Node_Click()

        Dim lcVersao As String
        Dim lcUniqueIdTurma As String
        Dim lcUniqueIdSUBTurma As String
        Dim lnImageIndex As Integer

        If IsNothing(cbxProgramacao.SelectedItem) Then
            Return
        End If

        If IsNothing(trvTurmas.SelectedNode) Then
            Return
        End If

        Dim lcItem As Geral.ListBoxItem
        lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
        lcVersao = lcItem.Value

        lnImageIndex = trvTurmas.SelectedNode.ImageIndex

        If lnImageIndex = 0 Then
            lcUniqueIdTurma = trvTurmas.SelectedNode.Tag
            lcUniqueIdSUBTurma = "-1"
        Else
            lcUniqueIdTurma = trvTurmas.SelectedNode.Parent.Tag
            lcUniqueIdSUBTurma = trvTurmas.SelectedNode.Tag
        End If

        grdFunionariosTurma.DataSource = GetDataFUNCIONARIOSTURMA(_lnCodObra, lcVersao, lcUniqueIdTurma, lcUniqueIdSUBTurma)

    End Sub

    ''' <summary>
    ''' AfterSelect fires for mouse and keyboard selection alike, so both routes refresh
    ''' grdFunionariosTurma.
    ''' </summary>
    Private Sub trvTurmas_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvTurmas.AfterSelect
        Node_Click()
    End Sub

    ''' <summary>
    ''' The tree is rebuilt only when the dialog returns OK.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        Dim pFrmIncluirTurma As New FrmIncluirTurma
        pFrmIncluirTurma.CodEmpresa = _lnCodEmpresa
        pFrmIncluirTurma.CodObra = _lnCodObra
        pFrmIncluirTurma.pcModo = "Incluir"
        Dim lcResult = pFrmIncluirTurma.ShowDialog
        pFrmIncluirTurma.Dispose()

        If lcResult = System.Windows.Forms.DialogResult.OK Then
            LoadTreeViewTurmas()
        End If

    End Sub

    ''' <summary>
    ''' Opens the turma dialog in "Alterar" mode. With a subturma node selected, the parent turma is
    ''' the one edited. A missing version is passed as "". If the lookup returns several rows, the
    ''' last one supplies the fields; if it returns none, the dialog opens with only the empresa and
    ''' obra set.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        Dim lnImageIndex As Integer
        Dim lcUniqueIdTurma As String
        Dim lcUniqueIdSUBTurma As String
        Dim lcVersao As String
        Dim lcDataset As DataTable
        Dim pFrmIncluirTurma As FrmIncluirTurma
        Dim lcTurmaMae As String

        If IsNothing(cbxProgramacao.SelectedItem) Then
            lcVersao = ""
        Else
            Dim lcItem As Geral.ListBoxItem
            lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
            lcVersao = lcItem.Value
        End If

        If IsNothing(trvTurmas.SelectedNode) Then
            Return
        End If

        lnImageIndex = trvTurmas.SelectedNode.ImageIndex

        If lnImageIndex = 0 Then
            lcUniqueIdTurma = trvTurmas.SelectedNode.Tag
            lcUniqueIdSUBTurma = "-1"
        Else
            lcUniqueIdTurma = trvTurmas.SelectedNode.Parent.Tag
            lcUniqueIdSUBTurma = trvTurmas.SelectedNode.Tag
        End If


        lcDataset = GetDataTURMAS(_lnCodObra, "-1", -1, lcUniqueIdTurma)
        pFrmIncluirTurma = New FrmIncluirTurma

        pFrmIncluirTurma.CodEmpresa = _lnCodEmpresa
        pFrmIncluirTurma.CodObra = _lnCodObra

        lcTurmaMae = ""
        Dim lcDescricaoSERVICO As String = ""
        Dim lcSERVICO As String = ""

        For Each lcRow As DataRow In lcDataset.Rows

            ' Nullable columns fall back to "". DESCRICAO, STATUS, TURMA and UNIQUEIDTURMAMAE are
            ' assigned straight from the row.
            If Not (IsDBNull(lcRow("DESC_TURMAMAE"))) Then
                lcTurmaMae = lcRow("DESC_TURMAMAE")
            End If

            If Not (IsDBNull(lcRow("DESC_SERVICO"))) Then
                lcDescricaoSERVICO = lcRow("DESC_SERVICO")
            End If

            If Not (IsDBNull(lcRow("SERVICO"))) Then
                lcSERVICO = lcRow("SERVICO")
            End If


            pFrmIncluirTurma.pcDESCRICAO = lcRow("DESCRICAO")
            pFrmIncluirTurma.pcDescricaoSERVICO = lcDescricaoSERVICO
            pFrmIncluirTurma.pcDescricaoTURMAMAE = lcTurmaMae
            pFrmIncluirTurma.pcSERVICO = lcSERVICO
            pFrmIncluirTurma.pcSTATUS = lcRow("STATUS")
            pFrmIncluirTurma.pcTURMA = lcRow("TURMA")
            pFrmIncluirTurma.pnUNIQUEIDTURMA = lcRow("UNIQUEIDTURMA")
            pFrmIncluirTurma.pnUNIQUEIDTURMAMAE = lcRow("UNIQUEIDTURMAMAE")
            pFrmIncluirTurma.pcProgramacao = lcVersao

        Next

        pFrmIncluirTurma.pcModo = "Alterar"
        Dim lcResult = pFrmIncluirTurma.ShowDialog
        pFrmIncluirTurma.Dispose()

        If lcResult = System.Windows.Forms.DialogResult.OK Then
            LoadTreeViewTurmas()
        End If

    End Sub

    Private Sub chkApenasAtivas_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles chkApenasAtivas.ToggleStateChanged
        LoadTreeViewTurmas()
    End Sub

    ''' <summary>
    ''' Deletes the selected node's turma; for a subturma node, that is its parent. The TURMA code
    ''' comes from the last row returned, and an empty code means nothing was found, so nothing is
    ''' deleted. The tree reloads only when DeleteTurma returns True.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        Dim lcUniqueIdTurma As String
        Dim lcUniqueIdSUBTurma As String
        Dim lcIdTurma As String = ""
        Dim lnImageIndex As Integer

        If IsNothing(trvTurmas.SelectedNode) Then
            Return
        End If

        lnImageIndex = trvTurmas.SelectedNode.ImageIndex

        If lnImageIndex = 0 Then
            lcUniqueIdTurma = trvTurmas.SelectedNode.Tag
            lcUniqueIdSUBTurma = "-1"
        Else
            lcUniqueIdTurma = trvTurmas.SelectedNode.Parent.Tag
            lcUniqueIdSUBTurma = trvTurmas.SelectedNode.Tag
        End If

        Dim lcDataset As DataTable = GetDataTURMAS(_lnCodObra, "-1", -1, lcUniqueIdTurma)

        For Each lcRow As DataRow In lcDataset.Rows
            lcIdTurma = lcRow("TURMA")
        Next

        If lcIdTurma = "" Then
            Return
        End If

        ' chamar função de exclusão 
        Dim llTeste As Boolean
        llTeste = DeleteTurma(_lnCodObra, lcIdTurma, lcUniqueIdTurma)
        If llTeste Then
            LoadTreeViewTurmas()
        End If

    End Sub

    Private Sub grdFuncionarios_DoubleClick(sender As Object, e As EventArgs) Handles grdFuncionarios.DoubleClick

        CadastrarFuncionarioSubTurma_Click()

    End Sub

    ''' <summary>
    ''' Assigns the selected employee without a turma to the selected subturma. Nothing happens when
    ''' a turma node (image 0) is selected, since all the work sits in the image-1 branch.
    ''' </summary>
    Private Sub CadastrarFuncionarioSubTurma_Click()

        If grdFuncionarios.SelectedRows.Count = 0 Then
            Return
        End If

        Dim lnImageIndex As Integer
        Dim lcIdSUBTurma As String = ""

        Dim lnFator As Double
        Dim lcUniqueIdSUBTurma As String
        Dim lcUniqueIdTurma As String

        If IsNothing(trvTurmas.SelectedNode) Then
            Return
        End If

        lnImageIndex = trvTurmas.SelectedNode.ImageIndex

        If lnImageIndex = 0 Then
            lcUniqueIdTurma = trvTurmas.SelectedNode.Tag
            lcUniqueIdSUBTurma = "-1"
        Else
            lcUniqueIdTurma = trvTurmas.SelectedNode.Parent.Tag
            lcUniqueIdSUBTurma = trvTurmas.SelectedNode.Tag

            ' The subturma row is fetched by its SUBTURMA tag and its parent's unique id. TURMA
            ' and FATOR are taken from the last row returned.
            Dim lcDataset As DataTable = GetDataSUBTURMAS(_lnCodObra, -1, "-1", lcUniqueIdSUBTurma, lcUniqueIdTurma)

            For Each lcRow As DataRow In lcDataset.Rows
                lcIdSUBTurma = lcRow("TURMA")
                lnFator = lcRow("FATOR")
            Next

            If lcIdSUBTurma = "" Then
                Return
            End If

            Dim lcVersao As String

            If IsNothing(cbxProgramacao.SelectedItem) Then
                Return
            End If

            Dim lcItem As Geral.ListBoxItem
            lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
            lcVersao = lcItem.Value

            Dim lcFuncionario As String = grdFuncionarios.SelectedRows(0).Cells("FUNCIONARIO").Value

            ' Both grids are re-queried only on a successful insert, so the employee moves from
            ' one grid to the other.
            If InsertFuncionarioSubTurma(_lnCodObra, lcVersao, lcIdSUBTurma, lcUniqueIdSUBTurma, lcFuncionario, lnFator) Then

                grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lcVersao)
                grdFunionariosTurma.DataSource = GetDataFUNCIONARIOSTURMA(_lnCodObra, lcVersao, lcUniqueIdTurma, lcUniqueIdSUBTurma)

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same action as double-clicking grdFuncionarios.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        CadastrarFuncionarioSubTurma_Click()

    End Sub

    Private Sub grdFunionariosTurma_DoubleClick(sender As Object, e As EventArgs) Handles grdFunionariosTurma.DoubleClick

        RemoveFuncionarioSubTurma_Click()

    End Sub


    ''' <summary>
    ''' Mirror of CadastrarFuncionarioSubTurma_Click. It takes the employee from grdFunionariosTurma
    ''' and acts only for subturma nodes.
    ''' </summary>
    Private Sub RemoveFuncionarioSubTurma_Click()

        If grdFunionariosTurma.SelectedRows.Count = 0 Then
            Return
        End If

        Dim lnImageIndex As Integer
        Dim lcIdSUBTurma As String = ""

        Dim lcUniqueIdSUBTurma As String
        Dim lcUniqueIdTurma As String

        If IsNothing(trvTurmas.SelectedNode) Then
            Return
        End If

        lnImageIndex = trvTurmas.SelectedNode.ImageIndex

        If lnImageIndex = 0 Then
            lcUniqueIdTurma = trvTurmas.SelectedNode.Tag
            lcUniqueIdSUBTurma = "-1"
        Else
            lcUniqueIdTurma = trvTurmas.SelectedNode.Parent.Tag
            lcUniqueIdSUBTurma = trvTurmas.SelectedNode.Tag

            Dim lcDataset As DataTable = GetDataSUBTURMAS(_lnCodObra, -1, "-1", lcUniqueIdSUBTurma, lcUniqueIdTurma)

            For Each lcRow As DataRow In lcDataset.Rows
                lcIdSUBTurma = lcRow("TURMA")
            Next

            If lcIdSUBTurma = "" Then
                Return
            End If

            Dim lcVersao As String

            If IsNothing(cbxProgramacao.SelectedItem) Then
                Return
            End If

            Dim lcItem As Geral.ListBoxItem
            lcItem = CType(cbxProgramacao.SelectedItem, Geral.ListBoxItem)
            lcVersao = lcItem.Value

            Dim lcFuncionario As String = grdFunionariosTurma.SelectedRows(0).Cells("FUNCIONARIO").Value

            ' A successful delete re-queries both grids, returning the employee to the list
            ' without a turma.
            If DeleteFuncionarioSubTurma(_lnCodObra, lcVersao, lcIdSUBTurma, lcUniqueIdSUBTurma, lcFuncionario) Then

                grdFuncionarios.DataSource = GetDataFuncionariosSemTurma(_lnCodObra, lcVersao)
                grdFunionariosTurma.DataSource = GetDataFUNCIONARIOSTURMA(_lnCodObra, lcVersao, lcUniqueIdTurma, lcUniqueIdSUBTurma)

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same action as double-clicking grdFunionariosTurma.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click

        RemoveFuncionarioSubTurma_Click()

    End Sub
End Class
