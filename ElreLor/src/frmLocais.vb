' Shows the stored locations for the current pair of keys as a tree, lets the user edit it, and
' writes changes back. The form's Load event fills the tree from a data table. Roots come from
' level-1 rows, and deeper rows hang under their mother node. Toolbar buttons add, rename, delete
' and move nodes. Adds, deletes, root renames and left moves call data routines straight away, and
' the save button passes the whole tree to SalvarLocais before closing. Each node's Tag holds its
' row id, which links tree and data.
Imports System.Globalization

Public Class frmLocais
    ''' <summary>
    ''' Both keys are passed to every data call in this form, so they must be set through the
    ''' properties before the form loads.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String

    Private Sub trvLocais_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    Private Sub frmLocais_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        GetTreeViewLocais()
    End Sub

    Private Sub GetTreeViewLocais()
        Dim ltData As DataTable

        Dim lcDescricao As String
        Dim ltvwLocal As TreeNode
        Dim ltvwLocalSub As TreeNode

        Dim LnNivel As Integer
        Dim lnCodPai As Integer = 0
        Dim lnCont As Integer = 0


        ' Both passes below read this same table, so parents and children come from one snapshot.
        ltData = Geral.GetDataLOCAIS(Me._lnCodEmpresa, Me._lnCodObra, -1, -1, -1, False, False)

        ' This changes the culture for the whole application from here on, which affects how later
        ' conversions format and parse numbers.
        Application.CurrentCulture = New CultureInfo("EN-US")
        trvLocais.Nodes.Clear()

        For Each lrRow As DataRow In ltData.Rows
            ' When NIVEL is null the level kept from the previous row is reused, because the
            ' variable is not reset per row.
            If Not IsDBNull(lrRow.Item("NIVEL")) Then
                LnNivel = lrRow.Item("NIVEL")
            End If

            ' Level-1 rows become roots with image index 2, and their Tag holds the row id that
            ' children search for.
            If LnNivel = 1 Then
                If Not IsDBNull(lrRow.Item("DESCRICAO")) Then
                    lcDescricao = lrRow.Item("DESCRICAO")
                    ltvwLocal = New TreeNode(lcDescricao, 2, 2)
                    ltvwLocal.Tag = lrRow.Item("UNIQUEIDLOCAL")
                    trvLocais.Nodes.Add(ltvwLocal)
                End If
            End If
        Next

        ltvwLocalSub = Nothing

        ' Deeper rows are attached in table order. A row's parent must already be in the tree, so
        ' a grandchild is placed only if its parent's row came earlier. For example, with root 5,
        ' row 9 under 5 and row 10 under 9, row 9 must precede row 10.
        For Each lrRow As DataRow In ltData.Rows
            If Not IsDBNull(lrRow.Item("UNIQUEIDLOCALMAE")) Then
                lnCodPai = lrRow.Item("UNIQUEIDLOCALMAE")
            End If

            If Not IsDBNull(lrRow.Item("NIVEL")) Then
                LnNivel = lrRow.Item("NIVEL")
            End If

            lcDescricao = lrRow.Item("DESCRICAO").ToString()

            If LnNivel > 1 Then
                If Not IsDBNull(lrRow.Item("UNIQUEIDLOCALMAE")) Then

                    ' The parent is looked up in the tree being built, using the mother id
                    ' converted to text.
                    ltvwLocalSub = GetNodeByTag(trvLocais, CStr(lrRow.Item("UNIQUEIDLOCALMAE")))
                    ltvwLocal = New TreeNode(lcDescricao, 0, 1)
                    ltvwLocal.Tag = lrRow.Item("UNIQUEIDLOCAL")
                    ltvwLocalSub.Nodes.Add(ltvwLocal)
                End If
            End If
        Next
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Dim Mensagem As String = "Informe uma Descrição"
        Dim Titulo As String = "Local"
        If Me.trvLocais.SelectedNode Is Nothing Then Return
        Dim Padrao As String = Me.trvLocais.SelectedNode.Text

        ' InputBox returns an empty string when cancelled or cleared, and the check below then
        ' restores the old text.
        Me.trvLocais.SelectedNode.Text = InputBox(Mensagem, Titulo, Padrao)

        If Me.trvLocais.SelectedNode.Text = "" Then
            Me.trvLocais.SelectedNode.Text = Padrao
            Return
        Else
            ' The database is updated at once only for root nodes.
            If Me.trvLocais.SelectedNode.Level = 0 Then
                LinhaDeBalanco.UpdateLOCALColumn(Me._lnCodEmpresa, Me._lnCodObra, CInt(Me.trvLocais.SelectedNode.Tag), "DESCRICAO", Me.trvLocais.SelectedNode.Text)
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        If Me.trvLocais.SelectedNode Is Nothing Then Return
        MoveNodeUp(Me.trvLocais.SelectedNode)

        ' Selection steps back by up to two previous siblings, each step only if one exists, so a
        ' node already at the top keeps the selection.
        If Not IsNothing(Me.trvLocais.SelectedNode.PrevNode) Then
            Me.trvLocais.SelectedNode = Me.trvLocais.SelectedNode.PrevNode
        End If

        If Not IsNothing(Me.trvLocais.SelectedNode.PrevNode) Then
            Me.trvLocais.SelectedNode = Me.trvLocais.SelectedNode.PrevNode
        End If
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        If Me.trvLocais.SelectedNode Is Nothing Then Return
        MoveNodeDown(Me.trvLocais.SelectedNode)
        Me.trvLocais.SelectedNode = Me.trvLocais.SelectedNode.NextNode
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        SalvarLocais(Me.trvLocais)
        Me.Close()
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        InserirLocalTreeView()
    End Sub

    Private Sub InserirGrupoTreeView()
        Dim lcText As String

        Dim lnNivel As Integer
        Dim lnIndex As Integer
        Dim lnUniqueIdLocalMae As Integer

        Dim Mensagem As String = "Informe um Descrição"
        Dim Titulo As String = "Local"

        lnNivel = 1
        lnUniqueIdLocalMae = 0

        lcText = InputBox(Mensagem, Titulo, "Grupo")

        If lcText = "" Then
            MsgBox("Informe um descrição.")
            Return
        End If

        Dim lltvwLocal As TreeNode = New TreeNode(lcText, 0, 1)
        trvLocais.Nodes.Add(lltvwLocal)

        lnIndex = lltvwLocal.Index

        Dim lnUniqueIdLocal As Integer
        ' The new node is added before the insert so that its Index, meaning its position among
        ' the roots, can be sent. For example, with three roots it gets 3. Its Tag is filled
        ' afterwards with the id returned by the insert.
        lnUniqueIdLocal = InsertLocal(CStr(Me._lnCodEmpresa), Me._lnCodObra, lcText, lnUniqueIdLocalMae, lnNivel, lnIndex, "", gcCodUsuario, Now(), "")
        lltvwLocal.Tag = lnUniqueIdLocal
    End Sub

    Private Sub InserirLocalTreeView()
        Dim lcText As String

        Dim lnNivel As Integer
        Dim lnIndex As Integer
        Dim lnUniqueIdLocalMae As Integer

        Dim Mensagem As String = "Informe um Descrição"
        Dim Titulo As String = "Local"

        'Seleciona o Nó
        If Me.trvLocais.SelectedNode Is Nothing Then Return
        ' TreeView levels start at 0 while stored levels start at 1, so a child of a root is
        ' stored with level 2.
        lnNivel = Me.trvLocais.SelectedNode.Level + 1
        lnUniqueIdLocalMae = CInt(Me.trvLocais.SelectedNode.Tag)
        lcText = InputBox(Mensagem, Titulo, "Local")

        If lcText = "" Then
            MsgBox("Informe um descrição.")
            Return
        End If

        Dim lltvwLocal As TreeNode = New TreeNode(lcText, 0, 1)
        Me.trvLocais.SelectedNode.Nodes.Add(lltvwLocal)

        lnIndex = lltvwLocal.Index

        Dim lnUniqueIdLocal As Integer
        lnUniqueIdLocal = InsertLocal(CStr(Me._lnCodEmpresa), Me._lnCodObra, lcText, lnUniqueIdLocalMae, lnNivel, lnIndex, "", gcCodUsuario, Now(), "")
        lltvwLocal.Tag = lnUniqueIdLocal
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        If Me.trvLocais.SelectedNode Is Nothing Then Return
        ' Only Yes proceeds, and No or Cancel leave the tree unchanged. The data delete is called
        ' before the node is removed from the tree.
        If MessageBox.Show(Me, "Você Realmente deseja remover o local selecionado ?", "Si LB", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            DeleteLocal(Me._lnCodEmpresa, Me._lnCodObra, CInt(Me.trvLocais.SelectedNode.Tag), Me.trvLocais.SelectedNode)
            Me.trvLocais.SelectedNode.Remove()
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        InserirGrupoTreeView()
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        MoveNodeLeft(Me._lnCodEmpresa, Me._lnCodObra, Me.trvLocais, Me.trvLocais.SelectedNode)
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        MoveNodeRight(Me.trvLocais.SelectedNode)
    End Sub

    ''' <summary>
    ''' Read by the Load handler, so it must be set before the form is shown.
    ''' </summary>
    Public Property CodEmpresa() As Integer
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
End Class
