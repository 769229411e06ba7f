' Lets the user manage the OSI records of one package. The upper grid lists the OSI codes for the
' company, work, version, package and location held in the Cod* properties, and selecting one
' fills the services grid, whose child rows of inputs are supplied on demand through
' RowSourceNeeded. New OSIs are built from a service-selection dialog followed by a team dialog,
' while deletions and input-group changes go through LinhaDeBalanco and ModuleDataGeral and then
' reload the lists. The Cod* properties and pLcDescPacote must be set before the form loads, since
' Load reads them at once, and the shared LinhaDeBalanco.ofrmOSIF reference is cleared on close.
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Public Class FrmOSIF
    ''' <summary>
    ''' These codes identify the package being edited and are passed as the key to most
    ''' LinhaDeBalanco calls below, so they must be set through the public properties before the
    ''' form is shown.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
    Private _lnCodServico As String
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

    Public Property CodServico() As String
        Get
            Return _lnCodServico
        End Get
        Set(ByVal value As String)
            _lnCodServico = value
        End Set
    End Property

    ''' <summary>
    ''' Appended to the window title on load and forwarded to the service-selection dialog.
    ''' </summary>
    Public Property pLcDescPacote As String
    Public Property pDtInicioPacote As DateTime
    Public Property pDtFimPacote As DateTime
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the data before configuring the grids, and catches only IOException; any other
    ''' exception leaves the handler, but Finally still restores the cursor.
    ''' </summary>
    Private Sub FrmOSIF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            Me.Text = Me.Text + " - " + pLcDescPacote
            LoadData()

            grdServicos.MasterTemplate.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
            grdServicos.Templates.Item(0).AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
            grdServicos.Templates.Item(0).AllowAddNewRow = False
            ' The event data provider makes the child template ask for its rows through
            ' RowSourceNeeded instead of reading them from a bound relation.
            grdServicos.Templates.Item(0).HierarchyDataProvider = New GridViewEventDataProvider(grdServicos.Templates.Item(0))
            grdServicos.Templates.Item(0).AllowSearchRow = True
            LoadGrupos()
            GeraSumário()
        Catch e1 As System.IO.IOException
            RadMessageBox.SetThemeName(grdServicos.ThemeName)
            RadMessageBox.Show(Me, e1.Message, "I/O Error", MessageBoxButtons.OK, RadMessageIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub LoadData()
        LoadOSs()
        LoadGrupos()
    End Sub
    ''' <summary>
    ''' Rebuilds the group combo from scratch: each item pairs the group id with its name, so the
    ''' combo shows the name while SelectedItem.Value gives AlteraGrupo the id. Any error is shown
    ''' in a message box, which may leave the combo only partly filled.
    ''' </summary>
    Private Sub LoadGrupos()
        Dim lnqDtp = New DataTable
        Try
            lnqDtp = ModuleDataGeral.GetDataAgrupamentosDeInsumos
            Dim lnIdGrupo As Integer
            Dim lcGrupo As String
            cbxGrupos.Items.Clear()
            For Each myRow As DataRow In lnqDtp.Rows
                ' The id goes through ToString and is then converted implicitly to Integer, so a
                ' non-numeric value throws and is reported by the Catch below.
                lnIdGrupo = myRow("UNIQUEIDGRPINSUMOS").ToString
                lcGrupo = myRow("AGRUPAMENTOINSUMOS").ToString
                cbxGrupos.Items.Add(New Geral.ListBoxItem(lnIdGrupo, lcGrupo))
            Next

            cbxGrupos.DisplayMember = "Description"
            cbxGrupos.ValueMember = "Value"
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GeraSumário()

    End Sub

    Private Sub FrmOSIF_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The shared reference to this window is cleared when it closes.
        LinhaDeBalanco.ofrmOSIF = Nothing
    End Sub

    Private Sub grdMO_DoubleClick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Returns silently unless service rows are selected, group change is enabled and a group is
    ''' chosen. Each selected row's INSUMO value is moved to the chosen group, under the grouping
    ''' type held in LinhaDeBalanco.lcTipoAgrupamentoInsumo.
    ''' </summary>
    Private Sub AlteraGrupo()
        If grdServicos.SelectedRows.Count = 0 Then Return
        If chkTrocaGrupo.Checked = False Then Return
        If IsNothing(cbxGrupos.SelectedItem) Then Return
        'Troca o grupo selecionado
        Dim lnSeqAgrupamentoInsumo As String
        Dim lnqGrupos As Geral.ListBoxItem
        lnqGrupos = cbxGrupos.SelectedItem
        Dim lnUniqueId As String = lnqGrupos.Value
        Dim xRowIndex As Integer
        For ii As Integer = 0 To grdServicos.SelectedRows.Count - 1
            xRowIndex = grdServicos.SelectedRows.Item(ii).Index
            lnSeqAgrupamentoInsumo = grdServicos.SelectedRows.Item(ii).Cells("INSUMO").Value
            ' The combo value is kept as a string and converted with CInt here, so a non-numeric
            ' id throws.
            Dim lnOk As Boolean = ModuleDataGeral.TrocaGrupoInsumo(LinhaDeBalanco.lcTipoAgrupamentoInsumo, CInt(lnUniqueId), lnSeqAgrupamentoInsumo)
            ' The lists are reloaded after each successful change, not once at the end.
            If lnOk Then
                LoadData()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the combo and the apply button usable only while group change is switched on.
    ''' </summary>
    Private Sub chkTrocaGrupo_CheckStateChanged(sender As Object, e As EventArgs) Handles chkTrocaGrupo.CheckStateChanged
        cbxGrupos.Enabled = chkTrocaGrupo.Checked
        RadButton1.Enabled = chkTrocaGrupo.Checked
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GerarOSF()
    End Sub

    ''' <summary>
    ''' Binds the composition of the whole package, for the same five keys, to the lower grid.
    ''' </summary>
    Private Sub GerarOSF()
        Dim myDTP = LinhaDeBalanco.GetDataComposicao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal)
        grdOSF.DataSource = myDTP
    End Sub

    Private Sub grdOS_CellClick(sender As Object, e As GridViewCellEventArgs) Handles grdOS.CellClick
        OS_Click()
    End Sub

    ''' <summary>
    ''' Creating an OSI takes two dialogs in order: the services are chosen first, then a team, and
    ''' all chosen services are inserted under one new OSI number.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim lnListServicos As New List(Of Servico)
        LinhaDeBalanco.ofrmSelecionaServicos = New FrmSelecionaServicos

        LinhaDeBalanco.ofrmSelecionaServicos.CodEmpresa = _lnCodEmpresa
        LinhaDeBalanco.ofrmSelecionaServicos.CodObra = _lnCodObra
        LinhaDeBalanco.ofrmSelecionaServicos.CodLocal = _lnCodLocal
        LinhaDeBalanco.ofrmSelecionaServicos.CodVersao = _lnCodVersao
        LinhaDeBalanco.ofrmSelecionaServicos.CodPacote = _lnCodPacote
        LinhaDeBalanco.ofrmSelecionaServicos.pLcDescPacote = pLcDescPacote
        Dim myResult = LinhaDeBalanco.ofrmSelecionaServicos.ShowDialog()
        Try
        If myResult = Windows.Forms.DialogResult.OK Then
            ' The number is requested before the empty-selection check; with no services the
            ' method returns, and Finally still disposes the dialog.
            Dim lnNumeroOSI As Integer = LinhaDeBalanco.NovoCodigoOSI(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal)
            If LinhaDeBalanco.ofrmSelecionaServicos.pListServicos.Count = 0 Then Return
            Dim lnTurma = ""
            ' The team dialog reopens until it returns OK with a non-empty team; cancelling it
            ' ends the operation.
            Do While lnTurma = ""
                LinhaDeBalanco.ofrmSelecionaTurma = New FrmSelecionaTurma2()
                LinhaDeBalanco.ofrmSelecionaTurma.CodEmpresa = _lnCodEmpresa
                LinhaDeBalanco.ofrmSelecionaTurma.CodObra = _lnCodObra
                Dim myResult2 = LinhaDeBalanco.ofrmSelecionaTurma.ShowDialog
                If myResult2 = Windows.Forms.DialogResult.OK Then
                    lnTurma = LinhaDeBalanco.ofrmSelecionaTurma.pTurma
                End If
                LinhaDeBalanco.ofrmSelecionaTurma.Dispose()
                If myResult2 <> Windows.Forms.DialogResult.OK Then Return
            Loop
            ' Each service becomes one OSI line with the same number and team, carrying its own
            ' code, budget flag, quantity and unit value.
            lnListServicos = LinhaDeBalanco.ofrmSelecionaServicos.pListServicos
            For ii As Integer = 0 To lnListServicos.Count - 1
                LinhaDeBalanco.InsertOSI(lnNumeroOSI, lnTurma, _lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal, lnListServicos.Item(ii).CodServico,
                                         lnListServicos.Item(ii).Orcado,
                                         0,
                                         lnListServicos.Item(ii).Quantidade,
                                         lnListServicos.Item(ii).ValorUnitario)
            Next
            ' Reloads the OSI list so the new code appears.
            LoadOSs()
        End If
        Finally
            ' Runs on every exit from the Try, including the early Returns, so the service dialog
            ' is disposed exactly once.
            LinhaDeBalanco.ofrmSelecionaServicos.Dispose()
        End Try

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Excluir_OS()

    End Sub

    Private Sub ExcluirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirToolStripMenuItem.Click
        Excluir_OS()

    End Sub


    ''' <summary>
    ''' Deletes every selected top-level OSI row; child rows in the selection are ignored.
    ''' </summary>
    Private Sub Excluir_OS()
        If grdOS.SelectedRows.Count = 0 Then Return
        Dim lnNumeroOSI As Integer
        Dim xRowIndex As Integer
        Dim DataRowView As DataRowView
        ' The selection is copied first, because deleting rows while looping over
        ' grdOS.SelectedRows would change that collection.
        Dim lnRows As New List(Of GridViewRowInfo)(grdOS.SelectedRows)
        For ii As Integer = 0 To lnRows.Count - 1
            xRowIndex = lnRows.Item(ii).Index
            If lnRows.Item(ii).HierarchyLevel = 0 Then
                DataRowView = CType(lnRows.Item(ii).DataBoundItem, DataRowView)
                ' The OSI number comes from the CODIGO column of the bound DataRowView.
                lnNumeroOSI = CType(DataRowView("CODIGO"), Integer)
                Dim lnOk As Boolean = LinhaDeBalanco.DeleteOSI(lnNumeroOSI, _lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal)
                If lnOk Then
                    lnRows.Item(ii).Delete()
                    ' The services grid is cleared because it may be showing lines of the OSI just
                    ' deleted.
                    grdServicos.DataSource = Nothing
                End If
            End If
        Next
        ' Reloads from the data source, so rows whose delete failed reappear as they are stored.
        LoadOSs()

    End Sub

    ''' <summary>
    ''' Rebinds grdOS to a fresh table, replacing any rows added or removed in the grid.
    ''' </summary>
    Private Sub LoadOSs()
        Dim myDTP = LinhaDeBalanco.GetDataCodigosOSI(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal)
        grdOS.DataSource = myDTP
    End Sub

    ''' <summary>
    ''' Called when a service row's children are needed. It looks up that row's SERVICO code,
    ''' fetches the composition of that service at the current location, and copies seven columns of
    ''' each result row into a new child row.
    ''' </summary>
    Private Sub MasterTemplate_RowSourceNeeded(sender As Object, e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles grdServicos.RowSourceNeeded
        Dim myrow As DataRowView = TryCast(e.ParentRow.DataBoundItem, DataRowView)
        Dim lcServico As String = myrow.Row.Item("SERVICO")
        Dim MyDTP = ModuleDataGeral.GetDataComposicaoServicoLocal(1, _lnCodObra, lcServico, _lnCodLocal)
        For Each myRowX As DataRow In MyDTP.Rows
            Dim row As GridViewRowInfo = e.Template.Rows.NewRow()
            row.Cells("INSUMO").Value = myRowX("INSUMO")
            row.Cells("DESCRICAO").Value = myRowX("DESCRICAO")
            row.Cells("GRUPO").Value = myRowX("GRUPO")
            row.Cells("QTDLOCAL").Value = myRowX("QTDLOCAL")
            row.Cells("VLRUNITARIO").Value = myRowX("VLRUNITARIO")
            row.Cells("UNIDADE").Value = myRowX("UNIDADE")
            row.Cells("VLRTOTAL").Value = myRowX("VLRTOTAL")
            e.SourceCollection.Add(row)
        Next

    End Sub

    ''' <summary>
    ''' Shows the services of the selected top-level OSI. If several are selected, each one rebinds
    ''' grdServicos in turn, so the last one processed is what remains shown. A Return inside the
    ''' Try still resets the cursor through Finally.
    ''' </summary>
    Private Sub OS_Click()
        Try
            Me.Cursor = Cursors.WaitCursor
            If grdOS.SelectedRows.Count = 0 Then Return
            Dim LcNumeroOSI As Integer
            Dim xRowIndex As Integer
            For ii As Integer = 0 To grdOS.SelectedRows.Count - 1
                xRowIndex = grdOS.SelectedRows.Item(ii).Index
                If grdOS.SelectedRows.Item(ii).HierarchyLevel = 0 Then
                    LcNumeroOSI = grdOS.SelectedRows.Item(ii).Cells("CODIGO").Value
                    ' The services are read with the default additive from
                    ' Geral.loSiLBPropriedades.
                    Dim myDTP = LinhaDeBalanco.GetDataServicosOSI(LcNumeroOSI, _lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodPacote, _lnCodLocal, Geral.loSiLBPropriedades.AditivoPadrao)
                    grdServicos.DataSource = myDTP
                End If
            Next
        Catch e1 As System.IO.IOException
            RadMessageBox.SetThemeName(grdServicos.ThemeName)
            RadMessageBox.Show(Me, e1.Message, "I/O Error", MessageBoxButtons.OK, RadMessageIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking a service applies the group change only when it is switched on, which is the
    ''' same path as the apply button.
    ''' </summary>
    Private Sub grdServicos_DoubleClick(sender As Object, e As EventArgs) Handles grdServicos.DoubleClick
        TrocaGrupo_Click()
    End Sub

    ''' <summary>
    ''' AlteraGrupo repeats this check, so calling it directly is also harmless while the checkbox
    ''' is off.
    ''' </summary>
    Private Sub TrocaGrupo_Click()
        If chkTrocaGrupo.Checked Then
            AlteraGrupo()
        End If
    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        TrocaGrupo_Click()
    End Sub
End Class
