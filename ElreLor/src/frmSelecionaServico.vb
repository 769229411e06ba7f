' A service picker dialog: on load it fills GridSelect with the result of GetDataServicos for
' CodObra. The user confirms with ToolStripButton4 or by double-clicking a cell, and both paths
' run Enviar_Click. Enviar_Click copies the selected row's SERVICO and DSR_DESCR into pSelected
' and pDescricao, sets DialogResult to OK and closes the form. Callers should read those two
' properties only after an OK result.
Imports Telerik.WinControls.UI


Public Class frmSelecionaServico

    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double

    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    Private _lnCodObra As String
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property

    Private _lnCodVersao As Integer
    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Integer)
            _lnCodVersao = value
        End Set
    End Property

    Private _lnCodLocal As Integer
    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal value As Integer)
            _lnCodLocal = value
        End Set
    End Property

    Private _lnCodPacote As Integer
    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    Public Property pSelected As String
    Public Property pDescricao As String

    '----------------------------------------------------------------------------------------------

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        GridSelect.PrintPreview()
    End Sub


    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        ' CodObra must be set before the form loads, because it is read only here; changing it
        ' later does not refresh the grid.
        Me.GridSelect.DataSource = GetDataServicos(_lnCodObra)
    End Sub

    Private Sub GetSelected()

        ' Only the first selected row is read, and the cell values are converted to String
        ' implicitly; Enviar_Click ensures at least one row is selected before this runs.
        pSelected = Me.GridSelect.SelectedRows(0).Cells("SERVICO").Value
        pDescricao = Me.GridSelect.SelectedRows(0).Cells("DSR_DESCR").Value


    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Enviar_Click()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub GridSelect_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles GridSelect.CellDoubleClick
        ' Double-clicking any cell confirms the selection the same way the toolbar button does.
        Enviar_Click()
    End Sub

    Private Sub Enviar_Click()
        ' EndEdit commits any cell edit still in progress before the selection is read.
        Me.GridSelect.EndEdit()
        ' With no selected row the dialog stays open and the returned values are left unchanged.
        If Me.GridSelect.SelectedRows.Count = 0 Then Exit Sub
        GetSelected()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
