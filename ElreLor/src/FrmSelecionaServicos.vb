''' <summary>
''' Shows the service balance of one package and returns the services the user ticks. The caller
''' sets CodEmpresa, CodObra, CodVersao, CodLocal and CodPacote before the form loads. On load,
''' those values and Geral.loSiLBPropriedades.AditivoPadrao go to
''' LinhaDeBalanco.GetDataSaldoServicosPacote, which fills the grid. Confirming copies each ticked
''' row into pListServicos and closes with DialogResult OK, while the other close button does not
''' set pListServicos.
''' </summary>
Public Class FrmSelecionaServicos

    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    Private _lnCodObra As String
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(value As String)
            _lnCodObra = value
        End Set
    End Property

    Private _lnCodVersao As Integer
    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(value As Integer)
            _lnCodVersao = value
        End Set
    End Property

    Private _lnCodLocal As Integer
    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(value As Integer)
            _lnCodLocal = value
        End Set
    End Property

    Private _lnCodPacote As Integer
    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    Public Property pLcDescPacote As String

    Public Property pListServicos As List(Of Servico)

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Me.RadGridServicosPacote.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        ' The codes are read only here, once at load, so changing the properties after the form
        ' opens does not refresh the grid.
        Me.RadGridServicosPacote.DataSource = LinhaDeBalanco.GetDataSaldoServicosPacote(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal, Geral.loSiLBPropriedades.AditivoPadrao)
    End Sub

    Private Function GetListServicos() As List(Of Servico)
        Dim lListServicos As New List(Of Servico)
        Dim lSeleciona As Boolean
        ' Every grid row is checked, and a row is kept only when its Seleciona cell converts to
        ' True.
        For lRow As Integer = 0 To Me.RadGridServicosPacote.Rows.Count - 1
            lSeleciona = CBool(Me.RadGridServicosPacote.Rows(lRow).Cells("Seleciona").Value)
            If lSeleciona Then
                Dim pServico As New Servico
                ' The SERVICO, ORCADO, QTDLOCAL and VLRLOCAL cells of a ticked row must hold
                ' values that CStr, CBool and CDbl can convert, or the conversion throws.
                pServico.CodServico = CStr(Me.RadGridServicosPacote.Rows(lRow).Cells("SERVICO").Value)
                pServico.Orcado = CBool(Me.RadGridServicosPacote.Rows(lRow).Cells("ORCADO").Value)
                pServico.Quantidade = CDbl(Me.RadGridServicosPacote.Rows(lRow).Cells("QTDLOCAL").Value)
                pServico.ValorUnitario = CDbl(Me.RadGridServicosPacote.Rows(lRow).Cells("VLRLOCAL").Value)
                lListServicos.Add(pServico)
            End If
        Next
        ' When no row is ticked, the list is empty rather than Nothing.
        Return lListServicos
    End Function

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim lListServicos As New List(Of Servico)

        ' Ending the edit first commits a checkbox still being edited, so the last box clicked is
        ' counted.
        Me.RadGridServicosPacote.EndEdit()
        lListServicos = GetListServicos()

        Me.pListServicos = lListServicos
        ' Setting OK lets a ShowDialog caller tell a confirmed choice from a plain close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
