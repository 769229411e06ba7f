''' <summary>
''' Shows the price tables for the work code in CodObra in a grid and returns the one the user
''' picks. The OK toolbar button and a cell double-click both go through Enviar_Click, which copies
''' the selected row's ID and name into pSelected and pDescricao and closes the form with
''' DialogResult OK. Set CodObra before showing the form, because Load reads it.
''' </summary>
Public Class FrmSelecionaTabelaDePreco

#Region "Properties"

    Private _lnCodEmpresa As Integer
    Public Property CodEmpresa As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Private _lnCodObra As String
    Public Property CodObra As String
        Get
            Return _lnCodObra
        End Get
        Set(value As String)
            _lnCodObra = value
        End Set
    End Property

    Public Property pSelected As String

    Public Property pDescricao As String

#End Region

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        GridSelect.PrintPreview()
    End Sub

    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub LoadData()

        ' The work code is read only here, at load, so changing CodObra afterwards does not
        ' refresh the grid.
        GridSelect.DataSource = GetDataTabPrecoServicosH(_lnCodObra)

    End Sub

    Private Sub GetSelected()
        Dim id As String = ""

        ' Only the first selected row is read, and the values are converted to String on
        ' assignment.
        pSelected = GridSelect.SelectedRows.Item(0).Cells("UNIQUEIDTABPRCSERV").Value
        pDescricao = GridSelect.SelectedRows.Item(0).Cells("NOMETABELA").Value

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Enviar_Click()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub GridSelect_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles GridSelect.CellDoubleClick
        Enviar_Click()
    End Sub

    Private Sub Enviar_Click()

        ' If nothing is selected, the form stays open and pSelected keeps its previous value.
        GridSelect.EndEdit()
        If GridSelect.SelectedRows.Count = 0 Then Return
        GetSelected()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' This close leaves DialogResult unset, so callers should not read pSelected.
        Me.Close()
    End Sub

End Class
