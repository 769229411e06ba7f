''' <summary>
''' Shows the turmas of one obra in a grid and returns the user's pick to the caller. The caller
''' sets CodEmpresa, CodObra and pTurmaMae before showing the form, because Load fills the grid from
''' them at once. Double-click or ToolStripButton4 copies the first selected row's id, turma and
''' description into pSelected, pTurma and pDescricao, then closes with DialogResult OK.
''' ToolStripButton2 opens frmTurmas for the same empresa and obra, then reloads the grid.
''' </summary>
Public Class FrmSelecionaTurma2
    Dim _lnCodEmpresa As Integer
    Dim _lnCodObra As String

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

    Property pSelected As String
    Property pTurma As String
    Property pDescricao As String
    ''' <summary>
    ''' Chooses the third argument to GetDataTURMAS: False passes -1, True passes 0.
    ''' </summary>
    Property pTurmaMae As Boolean = False
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        GridSelect.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    ''' <summary>
    ''' Runs on Load and again after frmTurmas closes, so rows added there appear here.
    ''' </summary>
    Private Sub LoadData()
        If pTurmaMae = False Then
            Me.GridSelect.DataSource = GetDataTURMAS(_lnCodObra, "-1", -1, -1)
        Else
            Me.GridSelect.DataSource = GetDataTURMAS(_lnCodObra, "-1", 0, -1)
        End If
    End Sub

    Private Sub GetSelected()
        Dim lnChave As String = ""

        ' With no selection, pSelected and pDescricao are cleared but pTurma keeps any earlier
        ' value.
        If Me.GridSelect.SelectedRows().Count() = 0 Then
            pSelected = ""
            pDescricao = ""
        Else
            pSelected = Me.GridSelect.SelectedRows(0).Cells("UNIQUEIDTURMA").Value
            pTurma = Me.GridSelect.SelectedRows(0).Cells("TURMA").Value
            pDescricao = Me.GridSelect.SelectedRows(0).Cells("DESCRICAO").Value


        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Call Enviar_Click()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub GridSelect_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridSelect.CellDoubleClick
        Call Enviar_Click()
    End Sub


    Private Sub Enviar_Click()
        ' Commits any pending cell edit before the row values are read.
        Me.GridSelect.EndEdit()
        Me.GetSelected()
        ' OK is returned even when no row was selected, so the caller must check for an empty
        ' pSelected.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Closes without setting DialogResult, so ShowDialog returns Cancel to the caller.
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim FormServico As frmTurmas = New frmTurmas
        FormServico.CodEmpresa = _lnCodEmpresa
        FormServico.CodObra = _lnCodObra
        Dim result As DialogResult
        result = FormServico.ShowDialog()
        FormServico.Dispose()
        If result = Windows.Forms.DialogResult.OK Then

        End If
        ' Reloads whether or not frmTurmas returned OK.
        LoadData()
    End Sub
End Class
