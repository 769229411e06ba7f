' Shows a Telerik grid of rows from LinhaDeBalanco.GetDataTurma for the company and CodObra set
' before the form loads, and returns the chosen row's TURMA value through pTurma. Double-clicking
' a cell or clicking ToolStripButton4 stores the selection and closes with DialogResult OK, while
' ToolStripButton1 closes without setting pTurma.
Imports Telerik.WinControls.UI
Public Class frmSelecionaTurma

    Private _lnCodEmpresa As Integer
    Private lcTurma As String = ""
    Private _lnCodObra As String

    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(value As String)
            _lnCodObra = value
        End Set
    End Property
    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        GridSelect.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call LoadData()
    End Sub

    Private Sub LoadData()

        ' Load reads CodEmpresa and CodObra here, so callers must set them before showing the
        ' form; lcTurma is still empty at this point because only GetSelected assigns it.
        GridSelect.DataSource = LinhaDeBalanco.GetDataTurma(_lnCodEmpresa, _lnCodObra, lcTurma)

    End Sub
    Private Function GetSelected() As String
        ' Only the first selected row is read; Enviar_Click checks the count first, so index 0
        ' exists.
        lcTurma = GridSelect.SelectedRows(0).Cells("TURMA").Value
        Return lcTurma

    End Function
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Enviar_Click()
    End Sub
    Public Property pTurma As String

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub GridSelect_CellDoubleClick(sender As Object, e As GridViewCellEventArgs) Handles GridSelect.CellDoubleClick
        Enviar_Click()
    End Sub

    Private Sub Enviar_Click()
        ' With nothing selected the click is ignored and the dialog stays open.
        If GridSelect.SelectedRows.Count = 0 Then Exit Sub
        pTurma = GetSelected()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()

    End Sub
End Class
