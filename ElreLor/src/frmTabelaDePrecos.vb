' Shows the services of a price table for one obra in a hierarchical grid and lets the user edit,
' auto-fill and regroup them. On load, the price-table combo and the group combo are filled;
' choosing a table runs LoadData, which records the table code and binds its services to the grid.
' Child rows (the inputs of a service) are fetched on demand when a parent row is expanded.
' Editing a parent row's cell sends the new value to UpdateTabelaPrecoServico. The obra code
' (_lnCodObra) must be set before the form loads, because every data call is scoped by it.
Imports System.IO
Imports Telerik.WinControls
Public Class frmTabelaDePrecos
    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
    Private _pLcDescPacote As String
    ''' <summary>
    ''' Code of the price table now shown in the grid, taken from the combo item's Value in LoadData
    ''' and reused when a cell edit is saved.
    ''' </summary>
    Private _lnCodTabelaPreco As String
    ''' <summary>
    ''' Raised while RowSourceNeeded adds child rows, so that CellValueChanged skips saving during
    ''' that fill.
    ''' </summary>
    Private lbOpenDetail As Boolean = False
    Private loUpdate As Boolean = False


    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Scopes every query and update on this form, so it has to be assigned before the Load event
    ''' runs.
    ''' </summary>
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


    Public Property pLcDescPacote() As String
        Get
            Return _pLcDescPacote
        End Get
        Set(ByVal value As String)
            _pLcDescPacote = value
        End Set
    End Property


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Me.Close()

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click


        ' Opens the grid's print preview of whatever rows are currently bound.
        grdServicos.PrintPreview()

    End Sub

    ''' <summary>
    ''' Reads the selected price table's code into _lnCodTabelaPreco and rebinds the grid to that
    ''' table's services for the current obra; any failure, including no table being selected, is
    ''' shown in a message box.
    ''' </summary>
    Private Sub LoadData()

        Try
            Me.Cursor = Cursors.WaitCursor

            _lnCodTabelaPreco = cbxTabelaDePreco.SelectedItem.Value


            Dim dt As DataTable = ModuleDataGeral.GetDataTabelaDePrecoServico(_lnCodObra, _lnCodTabelaPreco)
            grdServicos.DataSource = dt


        Catch ex As Exception
            RadMessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, RadMessageIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub cbxTabelaDePreco_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxTabelaDePreco.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Fills the price-table combo and the group list, then sets up the child template that holds
    ''' each service's inputs; only IOException is caught here.
    ''' </summary>
    Private Sub frmTabelaDePrecos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            ModuleDataGeral.LoadTabelaDePrecos(_lnCodObra, cbxTabelaDePreco)

            grdServicos.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
            Me.grdServicos.Templates(0).AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
            Me.grdServicos.Templates(0).AllowAddNewRow = False
            ' An event data provider makes the grid raise RowSourceNeeded when a parent row is
            ' expanded, instead of loading all child rows up front.
            Me.grdServicos.Templates(0).HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(Me.grdServicos.Templates(0))
            Me.grdServicos.Templates(0).AllowSearchRow = False

            LoadGrupos()


        Catch ex As IOException
            RadMessageBox.SetThemeName(Me.grdServicos.ThemeName)
            RadMessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, RadMessageIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Builds the child rows for one expanded service: the parent row's SERVICO value is used as
    ''' the composition code, and each returned record contributes its GRUPO, INSUMO and DESCRICAO
    ''' to a new row in the child template.
    ''' </summary>
    Private Sub grdServicos_RowSourceNeeded(sender As Object, e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles grdServicos.RowSourceNeeded

        Dim lcCodComposicao As String
        Dim parentRowView As DataRowView = (TryCast(e.ParentRow.DataBoundItem, DataRowView))

        Try

            Me.Cursor = Cursors.WaitCursor
            lbOpenDetail = True

            lcCodComposicao = parentRowView.Row("SERVICO")

            Dim dt As DataTable = ModuleDataGeral.GetDataComposicaoServico("1",
                                                                           _lnCodObra,
                                                                           lcCodComposicao)

            For Each item As DataRow In dt.Rows
                Dim rowInfo As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow()
                rowInfo.Cells("GRUPO").Value = item("GRUPO")
                rowInfo.Cells("INSUMO").Value = item("INSUMO")
                rowInfo.Cells("DESCRICAO").Value = item("DESCRICAO")
                e.SourceCollection.Add(rowInfo)
            Next

        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
            ' Runs even when the query throws, so later cell edits are saved again.
            lbOpenDetail = False
        End Try


    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        TrocaGrupo_Click()
    End Sub
    ''' <summary>
    ''' Moves the selected inputs to the chosen group and then reloads the grid so it reflects the
    ''' change; nothing happens unless the regroup checkbox is checked.
    ''' </summary>
    Private Sub TrocaGrupo_Click()

        Try
            Me.Cursor = Cursors.WaitCursor

            If chkTrocaGrupo.Checked Then
                AlteraGrupo()
                LoadData()
            End If

        Catch ex As IOException
            RadMessageBox.SetThemeName(Me.grdServicos.ThemeName)
            RadMessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK, RadMessageIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Leaves early if no rows are selected, the checkbox is off or no group is picked; otherwise
    ''' it sends one TrocaGrupoInsumo call per selected row.
    ''' </summary>
    Private Sub AlteraGrupo()

        If Me.grdServicos.SelectedRows.Count = 0 Then Exit Sub
        If Not (chkTrocaGrupo.Checked) Then Exit Sub
        If IsNothing(cbxGrupos.SelectedItem) Then Exit Sub

        Dim lcCodInsumo As String
        Dim lnNumItem As Integer
        Dim lbOk As Boolean

        Dim loItem As Geral.ListBoxItem = DirectCast(Me.cbxGrupos.SelectedItem, Geral.ListBoxItem)
        ' The group code comes from the ListBoxItem Value set in LoadGrupos.
        Dim lnCodGrupoInsumo As String = loItem.Value

        For lnIndice = 0 To Me.grdServicos.SelectedRows.Count - 1

            lnNumItem = Me.grdServicos.SelectedRows(lnIndice).Index
            lcCodInsumo = Me.grdServicos.SelectedRows(lnIndice).Cells("INSUMO").Value

            ' Each selected row's INSUMO cell identifies the input that is moved into the chosen
            ' group.
            lbOk = ModuleDataGeral.TrocaGrupoInsumo("1", lnCodGrupoInsumo, lcCodInsumo)
            If Not (lbOk) Then

            End If

        Next

    End Sub

    Private Sub chkTrocaGrupo_CheckStateChanged(sender As Object, e As EventArgs) Handles chkTrocaGrupo.CheckStateChanged
        ' The group combo is usable only while regrouping is switched on.
        Me.cbxGrupos.Enabled = Me.chkTrocaGrupo.Checked
    End Sub

    ''' <summary>
    ''' Fills cbxGrupos with one item per input grouping, where Value is the group id and
    ''' Description its name; errors are shown with their stack trace.
    ''' </summary>
    Private Sub LoadGrupos()

        Dim loTable As New DataTable
        Dim lnCodGrupoInsumo As Integer
        Dim lcDescGrupoInsumo As String

        Try

            loTable = ModuleDataGeral.GetDataAgrupamentosDeInsumos()

            For Each item As DataRow In loTable.Rows

                lnCodGrupoInsumo = item("UNIQUEIDGRPINSUMOS").ToString()
                lcDescGrupoInsumo = item("AGRUPAMENTOINSUMOS").ToString()
                Me.cbxGrupos.Items.Add(New Geral.ListBoxItem(lnCodGrupoInsumo, lcDescGrupoInsumo))

            Next

            ' Binds display and value to the ListBoxItem members, so AlteraGrupo can read the
            ' group id back from the selected item.
            cbxGrupos.DisplayMember = "Description"
            cbxGrupos.ValueMember = "Value"

        Catch ex As Exception

            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)

        End Try

    End Sub

   
    ''' <summary>
    ''' Saves a single edited price at once, sending the obra, the table code, the table
    ''' description, the service, the new value and the budgeted unit price to
    ''' UpdateTabelaPrecoServico.
    ''' </summary>
    Private Sub grdServicos_CellValueChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles grdServicos.CellValueChanged

        Dim lcCodServico As String
        Dim lnNovoValor As Object
        Dim lcCampo As String
        Dim lcPreco As String
        Dim lnValorOrcado As Double

        Dim lcCodTabelaPreco As String


        If IsNothing(grdServicos.SelectedRows) Then Exit Sub
        If Me.grdServicos.SelectedRows.Count = 0 Then Exit Sub
        If Me.grdServicos.SelectedRows(0).Index < 0 Then Exit Sub
        ' Edits caused by filling child rows are not saved.
        If lbOpenDetail Then Exit Sub

        If IsNothing(cbxTabelaDePreco.SelectedItem) Then Exit Sub

        Dim loItem As Geral.ListBoxItem = DirectCast(Me.cbxTabelaDePreco.SelectedItem, Geral.ListBoxItem)
        ' The description, not the Value, is what is passed as the second table argument.
        lcCodTabelaPreco = loItem.Description


        ' Only level-0 rows (the services themselves) are saved; changes to child input rows are
        ' ignored.
        If e.Row.HierarchyLevel = 0 Then

            lcCodServico = e.Row.Cells("SERVICO").Value
            lnValorOrcado = e.Row.Cells("VLRUNIT_MO_ORCADO").Value
            lcCampo = e.Column.Name
            lnNovoValor = e.Value


            If lcCampo = "VLRUNIT_MO_TABELA" Then
                lcPreco = "PRECO"
            End If

            Dim lbOk As Boolean = ModuleDataGeral.UpdateTabelaPrecoServico(_lnCodObra, _lnCodTabelaPreco, lcCodTabelaPreco, lcCodServico, lnNovoValor, lnValorOrcado)

            If lbOk Then

            End If

        End If

    End Sub

    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click

        EdicaoAutomatica_Click()

    End Sub

    ''' <summary>
    ''' Rewrites VLRUNIT_MO_TABELA on every grid row from VLRUNIT_MO_ORCADO: rbt1 copies the
    ''' budgeted price, and rbt2 applies a percentage to it. The method changes only grid cells and
    ''' makes no database call of its own. A progress form tracks the loop.
    ''' </summary>
    Private Sub EdicaoAutomatica_Click()

        Dim lnPrecoPrev As Double
        Dim lnPrecoExe As Double
        Dim lcCodServico As String
        Dim lnValue As Single

        Dim lnIndice As Integer = 0
        Dim loFrmProgress = New frmProcesso2

        loFrmProgress.Show()

        lnValue = 0

        loFrmProgress.AtualizaBarra(lnValue)

        ' The percentage mode needs a value, so with an empty field the progress form is closed
        ' and nothing is changed.
        If rbt2.IsChecked And edtPercOrcado.Text = "" Then
            loFrmProgress.Close()
            Exit Sub
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            If Me.grdServicos.Rows.Count = 0 Then Exit Sub

            For lnI = 0 To Me.grdServicos.Rows.Count - 1
                'VLRUNIT_MO_ORCADO
                'VLRUNIT_MO_TABELA


                lcCodServico = Me.grdServicos.Rows(lnI).Cells("SERVICO").Value
                lnPrecoPrev = Me.grdServicos.Rows(lnI).Cells("VLRUNIT_MO_ORCADO").Value
                lnPrecoExe = Me.grdServicos.Rows(lnI).Cells("VLRUNIT_MO_TABELA").Value

                Me.grdServicos.BeginEdit()

                If rbt1.IsChecked Then

                    Me.grdServicos.Rows(lnI).Cells("VLRUNIT_MO_TABELA").Value = lnPrecoPrev

                End If

                If rbt2.IsChecked Then

                    ' For example, a budgeted price of 200 with 90 in edtPercOrcado gives 200 *
                    ' 0.9 = 180.
                    Me.grdServicos.Rows(lnI).Cells("VLRUNIT_MO_TABELA").Value = lnPrecoPrev * Convert.ToDouble(edtPercOrcado.Value / 100)

                End If
                

                Me.grdServicos.EndEdit()

                lnIndice = lnIndice + 1
                ' This is the fraction of rows done; with 4 rows it reads 0.25 after the first row
                ' and 1 after the last.
                lnValue = lnIndice / Me.grdServicos.Rows.Count
                loFrmProgress.AtualizaBarra(lnValue)
            Next

        Catch ex As Exception

            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)

        Finally
            Me.Cursor = Cursors.Default
            ' Closing happens in Finally, so the progress form also goes away on errors and on the
            ' early exit when the grid is empty.
            loFrmProgress.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Asks for a name, creates a new price table for the current obra, then refills the table
    ''' combo so the new table can be chosen.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim lcTexto As String
        Dim lcTitulo As String
        Dim lcPadrao As String


        Try
            lcTexto = "Descrição. (Exemplo : Janeiro-2015)"
            lcTitulo = "Nova Tabela de Preços"
            lcPadrao = ""

            Dim lcNomeTabela As Object
            lcNomeTabela = InputBox(lcTexto, lcTitulo, lcPadrao)
            If lcNomeTabela Is "" Then Exit Sub

            InsertTabelaDePreco(_lnCodObra, lcNomeTabela, "Criada com Si LB")

            ' The items are cleared first so the reload does not add duplicates of the existing
            ' tables.
            cbxTabelaDePreco.Items.Clear()
            LoadTabelaDePrecos(_lnCodObra, cbxTabelaDePreco)

        Catch ex As Exception

            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)

        End Try

    End Sub

    ''' <summary>
    ''' Every change of the selected table rebinds the grid through LoadData.
    ''' </summary>
    Private Sub cbxTabelaDePreco_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTabelaDePreco.SelectedIndexChanged
        LoadData()
    End Sub


End Class
