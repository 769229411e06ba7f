' Shows the work sites of one company in a Telerik grid and lets the user add, edit, delete or
' open the budget services of a selected row. CodEmpresa must be set before the form loads,
' because both loading and every refresh query GetDataObras2 with it. Each dialog it opens gets
' the company code and a row value, and a grid refresh follows only when the dialog returns OK.
' ofrmObras is cleared on close so the caller can create the form again.
Imports Telerik.WinControls.UI

Partial Public Class frmObras

    Dim _lnCodEmpresa As Integer
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set
            _lnCodEmpresa = Value
        End Set
    End Property

    Dim _lnCodObra As String
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set
            _lnCodObra = Value
        End Set
    End Property


    Private Sub frmObras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'SE NÃO PODE ALTERAR A LINHA DE BASE E SABE QUAL LB ESTÁ SELECIONADA
        If loSiLBPropriedades.AlteraLinhaDeBase = False And loSiLBPropriedades.LinhaDeBaseSelecionda = True Then
            MsgBox("Este usuário não possui permissao para alterar a Linha de Balanço Base")
            Me.Close()
        Else
            LoadObras()
        End If

    End Sub

    Private Sub LoadObras()

        ' The fetched table is kept in TasksTable as well as being bound to the grid.
        TasksTable = GetDataObras2(_lnCodEmpresa)
        Me.grdObras.DataSource = TasksTable

        ' Turning off the grid's built-in new-row line leaves frmObra as the only way to add a
        ' site.
        grdObras.MasterTemplate.AllowAddNewRow = False
        grdObras.MasterTemplate.AllowSearchRow = True

    End Sub

    Private Sub frmObras_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ofrmObras = Nothing
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Clears the shared reference here as FormClosed does.
        ofrmObras = Nothing
        Me.Close()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Refresh_Click()
    End Sub

    Private Sub Refresh_Click()

        TasksTable = GetDataObras2(_lnCodEmpresa)
        Me.grdObras.DataSource = TasksTable
        grdObras.Update()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Dim F As New frmObra

        F.CodEmpresa = _lnCodEmpresa
        ' -1 is sent as the code because the new site has no code yet.
        F.CodObra = -1
        F.pcModo = "Incluir"
        Dim R As DialogResult = F.ShowDialog()
        ' ShowDialog does not dispose the form it shows, so it is disposed here. The result is
        ' read before this call.
        F.Dispose()

        If R = DialogResult.OK Then
            Refresh_Click()
        End If

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        If grdObras.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim F As New frmObra

        F.CodEmpresa = _lnCodEmpresa
        ' Edit and delete both key on the OBRA column. The services window uses CODOBRA_SOLDELIX
        ' instead.
        F.CodObra = grdObras.SelectedRows(0).Cells("OBRA").Value
        F.NomeObra = grdObras.SelectedRows(0).Cells("DESCRICAO").Value
        F.pcModo = "Alterar"
        Dim R As DialogResult = F.ShowDialog()
        F.Dispose()
        grdObras.DataSource = GetDataObras2(_lnCodEmpresa)

        If R = DialogResult.OK Then
            Refresh_Click()
        End If


    End Sub

    ' Context "Serviços": the budget services of the selected work site.
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If grdObras.SelectedRows.Count = 0 Then Exit Sub
        Dim F As New frmServicosOrcamento
        F.CodEmpresa = _lnCodEmpresa
        F.CodObra = grdObras.SelectedRows(0).Cells("CODOBRA_SOLDELIX").Value.ToString
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        If grdObras.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Deseja remover a Obra selecionada ?", "SoldeLix", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ' The dialog offers Yes, No and Cancel. Both No and Cancel leave the site in place.
        If result <> DialogResult.Yes Then
            Exit Sub
        End If

        DeleteObra(grdObras.SelectedRows(0).Cells("OBRA").Value)
        Refresh_Click()

    End Sub

End Class
