''' <summary>
''' Loads a work order from a dot-separated code typed into edtCodOS, shows its services and crew,
''' and records the measured quantities. The caller sets CodEmpresa, CodObra, CodVersao,
''' CodGrupoLocal and CodPacote before showing the form, because Load fills the responsible lists
''' from CodObra and LoadCodOS compares the code's company, site and version with these values.
''' LoadCodOS splits the code into the lc* fields, looks up the crew and price table, and binds both
''' grids. MedirOS later reads those same fields and sends one update per grid row. While the user
''' edits, a cell handler caps each measured quantity at the planned one.
''' </summary>
Public Class FrmMedicaoOS

    Private _lnCodEmpresa As Integer
    Dim _getValorTotalPacote As Double
    Private _lnCodObra As String
    Private _lnCodVersao As String
    Private _lnCodGrupoLocal As String
    Private _lnCodPacote As Integer

    'Vars de Retorno
    Public Property pLcDescPacote As String
    Public Property pListServicos As List(Of Servico)

    ''' <summary>
    ''' Filled by LoadCodOS from the parts of the code and from lookups. MedirOS reuses them, so a
    ''' measurement goes to the work order that was loaded last.
    ''' </summary>
    Dim lcCodOS As String
    Dim lcObra As String
    Dim lcCodPacote As String
    Dim lcCodVersao As String
    Dim lcLocal As String
    Dim lcCodTabelaDePreco As String
    Dim lcTurma As String
    Dim lcUniqueIdTurma As String
    Dim lcProgramacao As String
    Dim lcEmpresa As String

    ''' <summary>
    ''' Plain wrappers over the private fields above; none of them checks its value.
    ''' </summary>
    Public Property CodEmpresa As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Public Property CodObra As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property
    Public Property CodVersao As String
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As String)
            _lnCodVersao = value
        End Set
    End Property
    Public Property CodGrupoLocal As String
        Get
            Return _lnCodGrupoLocal
        End Get
        Set(ByVal value As String)
            _lnCodGrupoLocal = value
        End Set
    End Property
    Public Property CodPacote As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)
        RadGridServicos.PrintPreview()
    End Sub

    Dim lbContemCodigo As Boolean = False
    ''' <summary>
    ''' LoadResponsaveis reads _lnCodObra here, so CodObra must be set before the form is shown. The
    ''' code box gets focus again after the lists are filled, so the cursor ends up there.
    ''' </summary>
    Private Sub FrmSelecionaServicos_Load(sender As Object, e As EventArgs) Handles Me.Load
        edtCodOS.Focus()
        LoadResponsaveis()
        edtCodOS.Focus()
    End Sub
    ''' <summary>
    ''' Binds the grid to the package balance for the context held in the five properties, plus the
    ''' default additive from Geral.loSiLBPropriedades.
    ''' </summary>
    Private Sub LoadData()
        RadGridServicos.DataSource = LinhaDeBalanco.GetDataSaldoServicosPacote(_lnCodEmpresa,
                                                      _lnCodObra,
                                                      _lnCodVersao,
                                                      _lnCodPacote,
                                                      _lnCodGrupoLocal, Geral.loSiLBPropriedades.AditivoPadrao)
    End Sub
    ''' <summary>
    ''' Walks every grid row and builds a Servico for each row whose Seleciona cell is checked,
    ''' copying the code, the budgeted flag, the local quantity and the local unit value. An empty
    ''' grid, or one with no checked row, yields an empty list, not Nothing.
    ''' </summary>
    Private Function GetListServicos() As List(Of Servico)
        Dim lista As New List(Of Servico)
        Dim lbDesmarcar As Boolean

        For ln As Integer = 0 To RadGridServicos.Rows.Count - 1
            lbDesmarcar = CType(RadGridServicos.Rows(ln).Cells("Seleciona").Value, Boolean)
            If lbDesmarcar = True Then
                Dim serv As New Servico
                serv.CodServico = CType(RadGridServicos.Rows(ln).Cells("SERVICO").Value, String)
                serv.Orcado = CType(RadGridServicos.Rows(ln).Cells("ORCADO").Value, Boolean)
                serv.Quantidade = CType(RadGridServicos.Rows(ln).Cells("QTDLOCAL").Value, Double)
                serv.ValorUnitario = CType(RadGridServicos.Rows(ln).Cells("VLRLOCAL").Value, Double)
                lista.Add(serv)
            End If
        Next
        Return lista
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        LoadCodOS(edtCodOS.Text)
    End Sub
    ''' <summary>
    ''' Hands the checked services back through pListServicos and closes with OK, so the caller
    ''' reads the list after ShowDialog returns OK.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

        Dim lista As New List(Of Servico)
        lista = GetListServicos()

        pListServicos = lista
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only Enter triggers a load. The box is cleared afterwards whatever LoadCodOS returned, so
    ''' the next code starts from an empty field.
    ''' </summary>
    Private Sub edtCodOS_KeyDown(sender As Object, e As KeyEventArgs) Handles edtCodOS.KeyDown
        Try
            Cursor = Cursors.WaitCursor
            If e.KeyCode = Keys.Enter Then
                Dim lcCodOSBar = edtCodOS.Text

                LoadCodOS(edtCodOS.Text)
                edtCodOS.Clear()
            End If
        Catch ex As Exception
            Telerik.WinControls.RadMessageBox.Show("Erro :", "Open File", MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the code was parsed and the queries ran, even if the service query comes
    ''' back empty. Returns False after any message about a mismatched or missing item, and after an
    ''' exception.
    ''' </summary>
    Function LoadCodOS(ByVal lcCodOSBar As String) As Boolean
        Try
            ' Both dates are reset to DateTime.MinValue, which equals New Date, so MedirOS refuses
            ' to send until the user picks fresh dates for this order.
            edtDataInicioRealizada.Value = DateTime.MinValue
            edtDataFimRealizada.Value = DateTime.MinValue

            Dim clCodOS() As String
            ' The code needs at least eight dot-separated parts, in this order: OS, company, site,
            ' package, version, location, crew id and schedule. For "10.1.OB1.5.2.L3.U7.P9" the
            ' fields become lcCodOS "10", lcEmpresa "1", lcObra "OB1", lcCodPacote "5",
            ' lcCodVersao "2", lcLocal "L3", lcUniqueIdTurma "U7" and lcProgramacao "P9". With
            ' fewer parts the indexing throws, and the Catch below reports it and returns False.
            ' Extra parts are ignored.
            clCodOS = lcCodOSBar.Split(".")
            ' Both grids are cleared before validation, so a rejected code leaves no rows from the
            ' previous order on screen.
            RadGridServicos.DataSource = Nothing
            grdFunionariosTurma.DataSource = Nothing
            lcCodOS = clCodOS(0)
            lcEmpresa = clCodOS(1)
            lcObra = clCodOS(2)
            lcCodPacote = clCodOS(3)
            lcCodVersao = clCodOS(4)
            lcLocal = clCodOS(5)
            lcUniqueIdTurma = clCodOS(6)
            lcProgramacao = clCodOS(7)
            lbCodigoOS.Text = "Código: " & lcCodOS & "." & lcEmpresa & "." & lcObra & "." & lcCodPacote & "." & lcCodVersao & "." & lcLocal & "." & lcUniqueIdTurma & "." & lcProgramacao & "."

            ' Each check returns before any lookup, so a code from another company, site or
            ' line-of-balance version never binds data.
            If lcEmpresa <> _lnCodEmpresa Then
                MsgBox("A OS não pertence a Empresa selecionada.")
                Return False
            End If

            If lcObra <> _lnCodObra Then
                MsgBox("A OS não pertence a Obra selecionada.")
                Return False
            End If


            If lcCodVersao <> _lnCodVersao Then
                MsgBox("A OS não pertence a Versão da Linha de Balanço selecionada.")
                Return False
            End If


            'Inicio Organziaçao
            Dim dtbProgramacao As New DataTable
            Dim dtbFuncionariosTurma As New DataTable

            ' Both values are reset so that a value left from the previous order cannot pass the
            ' emptiness checks below.
            lcCodTabelaDePreco = ""
            lcTurma = ""

            'Get Turma
            dtbProgramacao = LinhaDeBalanco.GetDataTurma(lcEmpresa, lcObra, lcUniqueIdTurma)
            ' If several rows come back, the last TURMA wins. If no rows come back, lcTurma stays
            ' empty and the load stops with a message.
            For Each loRow As DataRow In dtbProgramacao.Rows
                lcTurma = loRow.Item("TURMA")
            Next
            If lcTurma = "" Then
                MsgBox("Turma código : " & lcUniqueIdTurma & " não foi encontrada.")
                Return False
            End If

            'Get Tabela de Preço
            dtbProgramacao = LinhaDeBalanco.GetDataProgramacao(lcObra, lcProgramacao)
            ' Takes the first row with a non-null price table id and stops there. Rows whose value
            ' is DBNull are skipped.
            For Each loRow As DataRow In dtbProgramacao.Rows
                If Not IsDBNull(loRow.Item("UNIQUEIDTABPRCSERV")) Then
                    lcCodTabelaDePreco = loRow.Item("UNIQUEIDTABPRCSERV")
                End If
                If lcCodTabelaDePreco <> "" Then Exit For
            Next
            If lcCodTabelaDePreco = "" Then
                MsgBox("Tabela de preço da programação : " & lcProgramacao & " não foi encontrada.")
                Return False
            End If
            'Fim Organziação

            dtbProgramacao = LinhaDeBalanco.GetDataServicosOSDetalhado(lcCodOS,
                                                                  lcEmpresa,
                                                                  "",
                                                                  lcObra, "",
                                                                  lcCodVersao,
                                                                  _lnCodGrupoLocal,
                                                                  lcLocal,
                                                                  lcProgramacao,
                                                                  lcCodTabelaDePreco,
                                                                  lcTurma,
                                                                  lcCodPacote,
                                                                  True, True)
            RadGridServicos.DataSource = dtbProgramacao
            ' Crew employees are fetched only when the order has services to measure. Otherwise
            ' the message explains which orders cannot be read again, and the employee grid stays
            ' empty.
            If RadGridServicos.Rows.Count > 0 Then

                dtbFuncionariosTurma = LinhaDeBalanco.GetDataFuncinariosOS(lcCodOS,
                                                                        lcEmpresa,
                                                                        lcObra,
                                                                        lcCodVersao,
                                                                        _lnCodGrupoLocal,
                                                                        lcLocal,
                                                                        lcProgramacao,
                                                                        lcCodTabelaDePreco,
                                                                        lcTurma,
                                                                        lcCodPacote)

                grdFunionariosTurma.DataSource = dtbFuncionariosTurma
            Else

                MsgBox("Sem registros para a OS selecionada. Obs.: Ordens de Serviços com serviços fechados pela folha de pagamento, sem saldo para medição ou que já foram medidas, não podem ser lidas novamente.")

            End If

            Return True

        Catch ex As Exception
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return False
        End Try
    End Function


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MedirOS_Click()
    End Sub

    Private Sub MedirOS_Click()

        Dim lnQuantidadePrevista As Double
        Dim lnQuantidadeMedida As Double
        Dim lcCodServico As String
        Dim ldDataInicioRealizada As Date
        Dim ldDataFimRealizada As Date
        Dim lcLiberadoPor As String
        Dim lcInspecionadoPor As String

        Try
            ' New Date equals DateTime.MinValue, the value LoadCodOS puts in both pickers, so this
            ' rejects a date the user never chose.
            If edtDataInicioRealizada.Value = New Date Then
                MsgBox("Informe a Data de Inicio Relizada")
                Return
            End If

            If edtDataFimRealizada.Value = New Date Then
                MsgBox("Informe a Data Fim Relizada")
                Return
            End If

            ' Both responsible selections are required because every update below sends their
            ' codes.
            If IsNothing(cbxLiberadoPor.SelectedItem) Then
                MsgBox("Selecione o responsável pela liberação da OS")
                Return
            End If

            If IsNothing(cbxInsperionadoPor.SelectedItem) Then
                MsgBox("Selecione o responsável pela inspeção da OS")
                Return
            End If

            ' Makes one UpdateProgramacao call per grid row, keyed by site, schedule, crew and
            ' service. Each call carries the measured quantity, both dates and both responsible
            ' codes, which are the same on every iteration. If a call throws midway, the rows
            ' already sent stay sent and the Catch only reports the error.
            For ln As Integer = 0 To RadGridServicos.Rows.Count - 1

                lnQuantidadePrevista = CType(RadGridServicos.Rows(ln).Cells("QUANTIDADE").Value, Double)
                lnQuantidadeMedida = CType(RadGridServicos.Rows(ln).Cells("QUANTIDADE_MEDIDA").Value, Double)
                lcCodServico = CType(RadGridServicos.Rows(ln).Cells("SERVICO").Value, String)
                ldDataInicioRealizada = edtDataInicioRealizada.Value
                ldDataFimRealizada = edtDataFimRealizada.Value
                lcLiberadoPor = cbxLiberadoPor.SelectedItem.Value
                lcInspecionadoPor = cbxInsperionadoPor.SelectedItem.Value

                LinhaDeBalanco.UpdateProgramacao(lcObra, lcProgramacao, lcTurma, lcCodServico, lnQuantidadeMedida, ldDataInicioRealizada, ldDataFimRealizada, lcLiberadoPor, lcInspecionadoPor)

            Next

            ' After every row was sent, the service grid is rebound to a new query result and the
            ' employee grid and the code label are cleared.
            MsgBox("Medição enviada com sucesso.")
            RadGridServicos.DataSource = LinhaDeBalanco.GetDataServicosOSDetalhado("1", "1", "1", "1", "1", "1", "1", "1", "1", "1", "1", "1", True, False)
            grdFunionariosTurma.DataSource = Nothing
            lbCodigoOS.Text = "Código: "
        Catch ex As Exception
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        End Try

    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Fills both responsible lists from the same employee query for the site, with each item
    ''' holding the employee code and name. Description is what the user sees, while MedirOS sends
    ''' the selected item's Value, which is the code.
    ''' </summary>
    Private Sub LoadResponsaveis()
        Dim dtbResponsaveis As New DataTable
        Dim lcCodigoResponsavel As String
        Dim lcNomeResponsavel As String

        Try

            ' The wait cursor is restored in Finally, so a failed query does not leave it showing.
            Cursor = Cursors.WaitCursor

            'Get Responsaveis

            dtbResponsaveis = LinhaDeBalanco.GetDataFuncinarios(_lnCodObra)
            For Each loRow As DataRow In dtbResponsaveis.Rows
                lcCodigoResponsavel = loRow.Item("FUNCIONARIO").ToString
                lcNomeResponsavel = loRow.Item("DESCRICAO").ToString
                cbxLiberadoPor.Items.Add(New Geral.ListBoxItem(lcCodigoResponsavel, lcNomeResponsavel))
                cbxInsperionadoPor.Items.Add(New Geral.ListBoxItem(lcCodigoResponsavel, lcNomeResponsavel))
            Next

            cbxLiberadoPor.DisplayMember = "Description"
            cbxLiberadoPor.ValueMember = "Value"
            cbxInsperionadoPor.DisplayMember = "Description"
            cbxInsperionadoPor.ValueMember = "Value"

        Catch ex As Exception
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Keeps QUANTIDADE_MEDIDA at or below QUANTIDADE for top-level rows only. With 10 planned,
    ''' typing 12 shows the message and puts 10 back, while typing 8 is kept. Putting 10 back raises
    ''' this event again, but 10 is not above 10, so it stops there. The row is found through the
    ''' selected row's index, so the edited row has to be the selected one.
    ''' </summary>
    Private Sub RadGridServicos_CellValueChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridServicos.CellValueChanged
        If IsNothing(RadGridServicos.SelectedRows) Then
            Return
        End If

        ' A grid with no selection has no row to check against, so the edit is left as typed.
        If RadGridServicos.SelectedRows.Count = 0 Then
            Return
        End If

        If RadGridServicos.SelectedRows(0).HierarchyLevel = 0 Then
            Dim lnQuantidadePrevista As Double
            Dim lnQuantidadeMedida As Double
            Dim rowIdex As Integer = RadGridServicos.SelectedRows(0).Index
            Dim colName As String = e.Column.Name
            Dim value = e.Value
            If colName = "QUANTIDADE_MEDIDA" Then
                lnQuantidadePrevista = RadGridServicos.SelectedRows(0).ViewInfo.Rows(rowIdex).Cells("QUANTIDADE").Value
                lnQuantidadeMedida = RadGridServicos.SelectedRows(0).ViewInfo.Rows(rowIdex).Cells("QUANTIDADE_MEDIDA").Value
                If value > lnQuantidadePrevista Then
                    MsgBox("A quantidade medida não pode ser superior a quantidade programada.")
                    RadGridServicos.SelectedRows(0).ViewInfo.Rows(rowIdex).Cells("QUANTIDADE_MEDIDA").Value = lnQuantidadePrevista
                Else

                End If
            Else

            End If
        Else

        End If

    End Sub

End Class
