' Lists insumos in a Telerik grid filled from GetDataInsumos when the form loads, and lets the
' user pick one. A double-click on a cell or ToolStripButton4 runs Enviar_Click, which copies the
' INSUMO and DESCRICAO values of the selected row into pSelected and pDescricao, sets DialogResult
' to OK and closes. The caller reads those two properties only after an OK result.
Imports Telerik.WinControls.UI

Public Class FrmSelecionaInsumo
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String

    Public Property CodEmpresa As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    Public Property CodObra As String
        Get
            Return _lnCodObra
        End Get
        Set(value As String)
            _lnCodObra = value
        End Set
    End Property

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        GridSelect.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        GridSelect.DataSource = GetDataInsumos()
    End Sub

    Public Property pSelected As String
    Private Sub GetSelected()
        Dim servico As String = ""
        ' Only the first selected row is read, and the grid's source must have columns named
        ' INSUMO and DESCRICAO.
        pSelected = CStr(GridSelect.SelectedRows(0).Cells("INSUMO").Value)
        pDescricao = CStr(GridSelect.SelectedRows(0).Cells("DESCRICAO").Value)
    End Sub

    Public Property pDescricao As String

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Enviar_Click()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub GridSelect_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles GridSelect.CellDoubleClick
        Enviar_Click()
    End Sub

    Private Sub Enviar_Click()
        ' Ending the edit first commits any pending cell edit before the selection is read.
        GridSelect.EndEdit()

        ' If no row is selected, the form closes without setting DialogResult to OK, so pSelected
        ' and pDescricao keep their earlier values.
        If GridSelect.SelectedRows.Count = 0 Then
            Me.Close()
            Return
        End If

        GetSelected()

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
