''' <summary>
''' Shows the employees for one company code and one work code in a grid, and lets the user add,
''' edit, remove or print-preview them. Adding and editing open FrmIncluirFuncionario with a mode
''' string, and removing calls DeleteFuncionario. After each of these the grid is reloaded from
''' GetDataFuncionarios with the same two codes. The caller must set CodEmpresa and CodObra before
''' the form loads, because the load handler reads them.
''' </summary>
Public Class frmFuncionarios

    ''' <summary>
    ''' CodEmpresa and CodObra together form the key passed to every query, dialog and delete here.
    ''' Changing them after the form has loaded does not refresh the grid until the next add, edit
    ''' or delete.
    ''' </summary>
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
    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(value As Integer)
            _lnCodVersao = value
        End Set
    End Property
    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(value As Integer)
            _lnCodLocal = value
        End Set
    End Property
    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(value As Integer)
            _lnCodPacote = value
        End Set
    End Property
    Public Property pLcDescPacote As String
    Dim _lnCodEmpresa As Integer
    Dim _getValorTotalPacote As Double
    Dim _lnCodObra As String
    Dim _lnCodVersao As Integer
    Dim _lnCodLocal As Integer
    Dim _lnCodPacote As Integer

    Public TasksTable As DataTable
    Dim loUpdate As Boolean = False

    Private Sub frmFuncionarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled once when the form is shown and keeps that snapshot until one of the
        ' actions below fetches the data again.
        grdFuncionarios.DataSource = GetDataFuncionarios(_lnCodEmpresa, _lnCodObra)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Dim lnDialog = New FrmIncluirFuncionario
        lnDialog.CodEmpresa = _lnCodEmpresa
        lnDialog.CodObra = _lnCodObra
        lnDialog.pcModo = "Incluir"
        ' ShowDialog blocks here until the dialog closes, so Dispose and the reload run only after
        ' the user is done. The reload happens whatever result comes back, so a cancelled dialog
        ' still refetches.
        Dim loRes As DialogResult = lnDialog.ShowDialog()
        lnDialog.Dispose()
        grdFuncionarios.DataSource = GetDataFuncionarios(_lnCodEmpresa, _lnCodObra)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Me.Close()

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        grdFuncionarios.PrintPreview()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

        ' Edit acts only on the first selected row, and does nothing when no row is selected.
        If grdFuncionarios.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim lnDialog = New FrmIncluirFuncionario
        lnDialog.CodEmpresa = _lnCodEmpresa
        lnDialog.CodObra = _lnCodObra
        ' These cell names must match the columns returned by GetDataFuncionarios. A missing
        ' column throws here, before the dialog opens.
        lnDialog.pcNOME = grdFuncionarios.SelectedRows(0).Cells("DESCRICAO").Value
        lnDialog.pcFUNCIONARIO = grdFuncionarios.SelectedRows(0).Cells("FUNCIONARIO").Value
        lnDialog.pcTIPOSALARIO = grdFuncionarios.SelectedRows(0).Cells("TIPOSALARIO").Value
        lnDialog.pnSALARIO = grdFuncionarios.SelectedRows(0).Cells("SALARIO").Value
        lnDialog.pcInsumo = grdFuncionarios.SelectedRows(0).Cells("INSUMO").Value
        lnDialog.pcDescricaoInsumo = grdFuncionarios.SelectedRows(0).Cells("DESCRICAO_INSUMO").Value
        lnDialog.pcUNIQUEIDTABPRCSERV = grdFuncionarios.SelectedRows(0).Cells("UNIQUEIDTABPRCSERV").Value
        lnDialog.pcDescricaoTabelaDePreco = grdFuncionarios.SelectedRows(0).Cells("NOMETABELA").Value
        lnDialog.pcModo = "Alterar"
        Dim loRes As DialogResult = lnDialog.ShowDialog()
        lnDialog.Dispose()
        grdFuncionarios.DataSource = GetDataFuncionarios(_lnCodEmpresa, _lnCodObra)
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If grdFuncionarios.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        ' With YesNoCancel, only Yes deletes. No and Cancel both leave the data and the grid
        ' unchanged.
        If MessageBox.Show("Deseja remover o funcionário selecionado ?", "SoldeLix", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The employee is identified by the FUNCIONARIO cell of the first selected row, within
            ' the current company and work codes.
            DeleteFuncionario(_lnCodEmpresa, _lnCodObra, grdFuncionarios.SelectedRows(0).Cells("FUNCIONARIO").Value)
            grdFuncionarios.DataSource = GetDataFuncionarios(_lnCodEmpresa, _lnCodObra)
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

    End Sub
End Class
