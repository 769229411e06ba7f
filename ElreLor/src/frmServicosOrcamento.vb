Imports Telerik.WinControls.UI

''' <summary>
''' Non-modal list of the budget services (ATRDSCSRV) of work site CodObra, opened from FrmServicos
''' "Adic. Não Orçado". CodEmpresa and CodObra must be set before it is shown.
''' </summary>
Public Class frmServicosOrcamento

    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String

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

    Private Sub frmServicosOrcamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        ' GetDataServicos returns Nothing after it has shown its error; the grid then stays empty.
        Dim loDt As DataTable = GetDataServicos(_lnCodObra)
        If loDt IsNot Nothing Then Me.GridServicos.DataSource = loDt
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        LoadData()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        GridServicos.PrintPreview()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub frmServicosOrcamento_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If LinhaDeBalanco.ofrmServicosOrcamento Is Me Then LinhaDeBalanco.ofrmServicosOrcamento = Nothing
    End Sub

End Class
