''' <summary>
''' A dialog that lists service orders from LinhaDeBalanco.GetDataOSsSemProgramacao in grdOSs and
''' lets the user tick rows. The caller must set CodEmpresa, CodObra and CodVersao before showing
''' it, because Load reads them to run the query. Confirming turns the ticked rows into
''' OrdemDeServico objects in pListServicos and returns OK. Closing leaves pListServicos as it was.
''' </summary>
Public Class FrmSelecionaOS

    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double

    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer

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

    Public Property pLcDescPacote As String
    Public Property pListServicos As List(Of OrdemDeServico)
    
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        grdOSs.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()
        ' Only company, obra and version filter the query, so CodLocal, CodPacote and
        ' pLcDescPacote do not affect which rows appear.
        grdOSs.DataSource = LinhaDeBalanco.GetDataOSsSemProgramacao(_lnCodEmpresa, _lnCodObra, _lnCodVersao)
    End Sub

    Private Function GetListOrdemServicos() As List(Of OrdemDeServico)
        Dim objOS As List(Of OrdemDeServico) = New List(Of OrdemDeServico)
        Dim bRet As Boolean
        ' If the grid has no rows the loop body never runs, and an empty list is returned.
        For nIndiceRad As Integer = 0 To (grdOSs.Rows.Count - 1)
            ' The cell value is implicitly converted to Boolean, so a Nothing cell counts as
            ' unticked.
            bRet = grdOSs.Rows(nIndiceRad).Cells("Seleciona").Value

            If bRet = True Then
                Dim item As OrdemDeServico = New OrdemDeServico
                item.Codigo = grdOSs.Rows(nIndiceRad).Cells("CODIGO").Value
                item.Obra = grdOSs.Rows(nIndiceRad).Cells("OBRA").Value
                item.Empresa = grdOSs.Rows(nIndiceRad).Cells("EMPRESA").Value
                item.Local = grdOSs.Rows(nIndiceRad).Cells("LOCAL").Value
                item.CodPacote = grdOSs.Rows(nIndiceRad).Cells("CODPACOTE").Value
                item.CodVersao = grdOSs.Rows(nIndiceRad).Cells("CodVersao").Value
                item.Turma = grdOSs.Rows(nIndiceRad).Cells("TURMA").Value
                item.DataInicio = grdOSs.Rows(nIndiceRad).Cells("DATA_INICIAL").Value
                item.DataFim = grdOSs.Rows(nIndiceRad).Cells("DATA_Final").Value
                objOS.Add(item)
            End If
        Next

        Return objOS
    End Function

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Commits a checkbox still being edited, so the last click is counted when the rows are
        ' read.
        grdOSs.EndEdit()

        Dim lista As List(Of OrdemDeServico) = New List(Of OrdemDeServico)
        lista = GetListOrdemServicos()
        ' An empty list is stored, and OK is still returned, when no row is ticked.
        Me.pListServicos = lista
        ' On a modal form, setting DialogResult alone already closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Closing without setting DialogResult makes ShowDialog return Cancel.
        Me.Close()
    End Sub
End Class
