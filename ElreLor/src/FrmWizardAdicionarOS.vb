''' <summary>
''' Wizard form that takes company, work, version and group codes from its caller, lets the user
''' tick packages under production lines, and on Finish writes OSI records through LinhaDeBalanco.
''' The caller sets the four code properties before showing the form, because every loader reads
''' them. Changing pages fills the production-line grid once (LoadLinhaDeProducao, with child rows
''' supplied per parent by RowSourceNeeded) and the location tree (GetLocais). Leaving the package
''' page copies the ticked child rows into two parallel lists, and Finish walks those lists. Every
''' handler except Finish sends exceptions to Geral.TratamentoDeErros instead of letting them
''' propagate.
''' </summary>
Public Class FrmWizardAdicionarOS

    ''' <summary>
    ''' Backing fields read directly by GetLocais, LoadLinhaDeProducao, RowSourceNeeded and Finish,
    ''' so they must hold their values before the first page change. The work code is a String even
    ''' though it has the same prefix as the Int32 fields.
    ''' </summary>
    Private _lnCodEmpresa As Int32
    Private _lnCodObra As String
    Private _lnCodVersao As Int32
    Private _lnCodGrupoLB As Int32

    Public Property CodEmpresa As Int32
        Set(value As Int32)
            _lnCodEmpresa = value
        End Set
        Get
            Return _lnCodEmpresa
        End Get
    End Property

    Public Property CodObra As String
        Set(value As String)
            _lnCodObra = value
        End Set
        Get
            Return _lnCodObra
        End Get
    End Property

    Public Property CodVersao As Int32
        Set(value As Int32)
            _lnCodVersao = value
        End Set
        Get
            Return _lnCodVersao
        End Get
    End Property

    Public Property CodGrupoLB As Int32
        Set(value As Int32)
            _lnCodGrupoLB = value
        End Set
        Get
            Return _lnCodGrupoLB
        End Get
    End Property

    ''' <summary>
    ''' An unset value (Nothing) counts as "" in the VB comparison in SelectedPageChanged, so the
    ''' grid is also loaded when the caller never assigns this.
    ''' </summary>
    Public Property CodLinhaDeProducao As String
    Public Property SelectedCodLinhaDeProducao As String
    Public Property CodPacote As String
    Public Property SelectedCodPacote As String
    Public Property CodLocal As String
    Public Property SelectedCodLocal As String
    Public Property _lnUNIQUEIDTABPRCSERV As String

    ''' <summary>
    ''' The next two lists run in parallel: index i in one and index i in the other come from the
    ''' same grid child row, and Finish depends on that pairing.
    ''' </summary>
    Dim loListaPacotesSelecionados As New List(Of String)
    Dim loListaLocaisPacotesSelecionados As New List(Of String)
    Dim loListaLocaisSelecionados As New List(Of String)

    Private Sub FrmWizardAdicionarOS_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Builds a two-level check-box tree: level-2 locations filtered by the group become root
    ''' nodes, and level-3 locations are attached beneath the root whose Value equals their parent
    ''' id.
    ''' </summary>
    Private Sub GetLocais()
        Dim loTabela As New DataTable
        Dim lnUniqueId, lnLOCALMAE As Int32 'variaveis auxiliares
        Dim lcTexto As String 'variaveis auxiliares

        Try

            ' The first query passes the group code, so only that group's level-2 locations become
            ' roots.
            loTabela = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, _lnCodGrupoLB, -1, True, False)

            Dim i As Int32 = 0
            For Each loRow As DataRow In loTabela.Rows
                ' A row with ID "A1" and DESCRICAO "Bloco" gives the node text and name "A1 -
                ' Bloco". IndexOf then looks up that name, so a second row with the same text is
                ' skipped and calling this again adds no duplicates.
                If loRow("NIVEL") = "2" Then 'O nível 2 é considerado Unidade Funcional
                    ' The string is converted implicitly to Int32. A non-numeric id throws, and
                    ' the catch block is reached with the tree only partly filled.
                    lnUniqueId = loRow("UNIQUEIDLOCAL").ToString
                    lcTexto = loRow("ID") & " - " & loRow("DESCRICAO").ToString
                    If trvLocais.Nodes.IndexOf(lcTexto) < 0 Then
                        Dim loNode As New Telerik.WinControls.UI.RadTreeNode
                        loNode.CheckType = Telerik.WinControls.UI.CheckType.CheckBox
                        loNode.Name = lcTexto
                        loNode.Text = lcTexto
                        loNode.Value = lnUniqueId
                        trvLocais.Nodes.Add(loNode)
                    End If
                End If
            Next

            ' The second query omits the group filter. Children whose parent is not among the
            ' roots are simply not attached, because the inner loop finds no matching Value.
            loTabela = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, -1, -1, True, False)
            For Each loRow As DataRow In loTabela.Rows
                If loRow("NIVEL") = "3" Then
                    lnUniqueId = loRow("UNIQUEIDLOCAL").ToString
                    lnLOCALMAE = loRow("UNIQUEIDLOCALMAE").ToString

                    lcTexto = loRow("ID") & " - " & loRow("DESCRICAO").ToString
                    For i = 0 To trvLocais.Nodes.Count - 1
                        ' A level-3 row whose UNIQUEIDLOCALMAE is 17 is added only under the root
                        ' whose Value is 17, and only if that root has no child with the same name
                        ' yet.
                        If trvLocais.Nodes(i).Value = lnLOCALMAE AndAlso trvLocais.Nodes(i).Nodes.IndexOf(lcTexto) < 0 Then
                            Dim loNode As New Telerik.WinControls.UI.RadTreeNode
                            loNode.CheckType = Telerik.WinControls.UI.CheckType.CheckBox
                            loNode.Name = lcTexto
                            loNode.Text = lcTexto
                            loNode.Value = lnUniqueId
                            trvLocais.Nodes(i).Nodes.Add(loNode)
                        End If
                    Next i

                End If
            Next 'LOOP DE LOCAIS
        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the page has changed and loads the data for the new page lazily. When a
    ''' production line or location code was preset, it just focuses that page instead of loading.
    ''' </summary>
    Private Sub RadWizard1_SelectedPageChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.SelectedPageChangedEventArgs) Handles RadWizard1.SelectedPageChanged
        Try
            If e.SelectedPage.Title = "Selecionar Linha de Produção\Pacotes" Then
                If CodLinhaDeProducao = "" Then
                    LoadLinhaDeProducao()
                Else
                    WizardPage2.Select()
                End If
            End If

            If e.SelectedPage.Title = "Selecionar Locais" Then
                If CodLocal = "" Then
                    GetLocais()
                Else
                    WizardPage3.Select()
                End If

            End If
        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the page being left. Leaving the package page with nothing ticked shows a message and
    ''' cancels the move, which also blocks going back.
    ''' </summary>
    Private Sub RadWizard1_SelectedPageChanging(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.SelectedPageChangingEventArgs) Handles RadWizard1.SelectedPageChanging
        Try
            If IsNothing(e.SelectedPage) Then
                Exit Sub
            End If

            If e.SelectedPage.Title = "Selecionar Linha de Produção\Pacotes" Then
                ' This rebuilds the selection lists on every departure from the package page, so
                ' Finish always sees the latest ticks.
                Call SetListPacotesSelecionados()

                If loListaPacotesSelecionados.Count = 0 Then
                    MsgBox("Para continuar, você precisa selecionar um pacote.")
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the first selected row's CODIGO. If no row is selected, the index throws and the
    ''' error handler reports it.
    ''' </summary>
    Private Sub radGridView1_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles grdLinhasDeProducao.CellClick
        Try
            SelectedCodLinhaDeProducao = grdLinhasDeProducao.SelectedRows(0).Cells("CODIGO").Value

        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the parent grid once: the DataSource check makes later calls return immediately, which
    ''' also keeps the child columns from being added twice.
    ''' </summary>
    Private Sub LoadLinhaDeProducao()
        Try
            If grdLinhasDeProducao.DataSource IsNot Nothing Then Exit Sub

            ' Now() is passed as the reference date for the planned/realised figures.
            Dim loDataTable As DataTable = LinhaDeBalanco.GetDataLinhasDeProducaoPrevistoRealizado(_lnCodEmpresa, _lnCodObra, _lnCodVersao, _lnCodGrupoLB, Now())
            grdLinhasDeProducao.DataSource = loDataTable


            'configuração da grid de linhas de produção na visão de pacotes
            grdLinhasDeProducao.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
            grdLinhasDeProducao.Templates(0).AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
            grdLinhasDeProducao.Templates(0).AllowAddNewRow = False
            ' With an event data provider, the child template gets its rows from the
            ' RowSourceNeeded event when a parent is expanded, not from a data relation.
            grdLinhasDeProducao.Templates(0).HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(grdLinhasDeProducao.Templates(0))

            grdLinhasDeProducao.Templates(0).AllowSearchRow = True

            ' Column names must match the cell names used in RowSourceNeeded and
            ' SetListPacotesSelecionados.
            With grdLinhasDeProducao.Templates(0).Columns
                .Add("LINHADEPRODUCAO", "Descrição", "LINHADEPRODUCAO")
                .Add("Data_Inicial", "Data Inicial", "Data_Inicial")
                .Add("Data_Final", "Data Final", "Data_Final")
                .Add("Duracao_Pacote", "Duração", "Duracao_Pacote")
                .Add("Percentual_Realizado", "% Realizado", "Percentual_Realizado")
                .Add("VALOR_TOTAL_PREVISTO", "Valor Total Previsto", "VALOR_TOTAL_PREVISTO")
                .Add("Peso_Orcamento", "% do Orçamento", "Peso_Orcamento")
                .Add("VALORREALIZADO", "Valor Pago", "VALORREALIZADO")
                .Add("Ponto_De_Pedido", "Ponto de Pedido", "Ponto_De_Pedido")
                .Add("ASAP", "Antecipar Execução", "ASAP")
                .Add("Posicao", "Posição no Grid", "Posicao")
                .Add("Fator_Dificuldade", "Fator de Dificuldade", "Fator_Dificuldade")
                .Add("ANOTACOES", "Anotações", "ANOTACOES")
                .Add("CODIGO", "CODIGO", "CODIGO")
                .Add("LOCAL", "LOCAL", "LOCAL")
            End With

            ' CODIGO and LOCAL are hidden, but their values are still read when the selection is
            ' collected.
            grdLinhasDeProducao.Templates(0).Columns("CODIGO").IsVisible = False
            grdLinhasDeProducao.Templates(0).Columns("LOCAL").IsVisible = False


        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the children of one parent row. The parent's CODIGO selects the production line, and
    ''' the rows are ordered by ORDEM_EXECUCAO.
    ''' </summary>
    Private Sub grdLinhasDeProducao_RowSourceNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles grdLinhasDeProducao.RowSourceNeeded
        ' If the parent is not bound to a DataRowView, rowInfo is Nothing, and the next access
        ' inside the Try is caught as an error.
        Dim rowInfo As System.Data.DataRowView = TryCast(e.ParentRow.DataBoundItem, System.Data.DataRowView)

        Try
            Dim lnCodigoLP As Int32 = rowInfo.Row("CODIGO")

            Dim loDataTable As DataTable = LinhaDeBalanco.GetDataLinhasDeProducao(_lnCodEmpresa, _lnCodObra, _lnCodVersao, -1, lnCodigoLP, 0, _lnCodGrupoLB, "ORDEM_EXECUCAO")

            For Each loRow As DataRow In loDataTable.Rows
                ' Each row is created from e.Template so its cells match the child columns added
                ' in LoadLinhaDeProducao.
                Dim rowOrdemExecucao As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow()
                rowOrdemExecucao.Cells("LINHADEPRODUCAO").Value = loRow("LINHADEPRODUCAO")
                rowOrdemExecucao.Cells("Data_Inicial").Value = loRow("Data_Inicial")
                rowOrdemExecucao.Cells("Data_Final").Value = loRow("Data_Final")
                rowOrdemExecucao.Cells("Duracao_Pacote").Value = loRow("Duracao_Pacote")
                rowOrdemExecucao.Cells("Percentual_Realizado").Value = loRow("Percentual_Realizado")
                rowOrdemExecucao.Cells("VALOR_TOTAL_PREVISTO").Value = loRow("VALOR_TOTAL_PREVISTO")
                rowOrdemExecucao.Cells("Peso_Orcamento").Value = loRow("Peso_Orcamento")
                rowOrdemExecucao.Cells("VALORREALIZADO").Value = loRow("VALORREALIZADO")
                rowOrdemExecucao.Cells("Ponto_De_Pedido").Value = loRow("Ponto_De_Pedido")
                rowOrdemExecucao.Cells("ASAP").Value = loRow("ASAP")
                rowOrdemExecucao.Cells("Posicao").Value = loRow("Posicao")
                rowOrdemExecucao.Cells("Fator_Dificuldade").Value = loRow("Fator_Dificuldade")
                rowOrdemExecucao.Cells("ANOTACOES").Value = loRow("ANOTACOES")
                rowOrdemExecucao.Cells("CODIGO").Value = loRow("CODIGO")
                rowOrdemExecucao.Cells("LOCAL").Value = loRow("LOCAL")
                e.SourceCollection.Add(rowOrdemExecucao)
            Next 'Linha dataTable Pacotes

        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Finish: for each package ticked on page 2, an OSI made as FrmOSIF makes it: the services from
    ''' FrmSelecionaServicos, the crew from FrmSelecionaTurma2, NovoCodigoOSI and InsertOSI.
    ''' </summary>
    Private Sub RadWizard1_Finish(sender As Object, e As EventArgs) Handles RadWizard1.Finish
        ' Example: with two ticked packages, if the user cancels the services dialog for the
        ' first, only the second gets an OSI. A cancelled crew dialog also skips just that
        ' package.
        For i As Integer = 0 To loListaPacotesSelecionados.Count - 1
            ' The String list values are converted implicitly to Integer, so the CODIGO and LOCAL
            ' cells must hold numeric text.
            Dim lnPacote As Integer = loListaPacotesSelecionados(i), lnLocal As Integer = loListaLocaisPacotesSelecionados(i)
            Dim loServicos As New FrmSelecionaServicos
            loServicos.CodEmpresa = _lnCodEmpresa
            loServicos.CodObra = _lnCodObra
            loServicos.CodVersao = _lnCodVersao
            loServicos.CodPacote = lnPacote
            loServicos.CodLocal = lnLocal
            ' A package is also skipped when the services dialog returns OK but with an empty
            ' service list.
            If loServicos.ShowDialog() <> DialogResult.OK OrElse loServicos.pListServicos.Count = 0 Then Continue For
            Dim loTurma As New FrmSelecionaTurma2
            loTurma.CodEmpresa = _lnCodEmpresa
            loTurma.CodObra = _lnCodObra
            If loTurma.ShowDialog() <> DialogResult.OK Then Continue For
            ' One OSI number is taken per package/location pair, and every service chosen for that
            ' pair is inserted under the same number.
            Dim lnNumeroOSI As Integer = LinhaDeBalanco.NovoCodigoOSI(_lnCodEmpresa, _lnCodObra, _lnCodVersao, lnPacote, lnLocal)
            For Each loServico As Servico In loServicos.pListServicos
                LinhaDeBalanco.InsertOSI(lnNumeroOSI, loTurma.pTurma, _lnCodEmpresa, _lnCodObra, _lnCodVersao, lnPacote, lnLocal, loServico.CodServico,
                                         loServico.Orcado, 0, loServico.Quantidade, loServico.ValorUnitario)
            Next
        Next
        ' The form closes after the loop whatever was skipped. No exception handling surrounds
        ' this handler.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Walks every parent row's ChildRows and keeps those whose Selecionar cell is true, appending
    ''' CODIGO and LOCAL together to preserve the pairing.
    ''' </summary>
    Private Sub SetListPacotesSelecionados()
        Try

            'Limpar Lista Pacotes selecionados 
            loListaPacotesSelecionados.Clear()
            loListaLocaisPacotesSelecionados.Clear()

            Dim Selecionado As Boolean

            For lnContador As Integer = 0 To grdLinhasDeProducao.Rows.Count - 1
                Dim loPacotes = grdLinhasDeProducao.Rows(lnContador).ChildRows
                For lnPacote As Integer = 0 To loPacotes.Count - 1
                ' The cell value is converted implicitly to Boolean, so an empty value fails here
                ' and ends collection through the catch block.
                Selecionado = loPacotes(lnPacote).Cells("Selecionar").Value

                If Selecionado Then
                    loListaPacotesSelecionados.Add(loPacotes(lnPacote).Cells("CODIGO").Value)
                    loListaLocaisPacotesSelecionados.Add(loPacotes(lnPacote).Cells("LOCAL").Value)
                End If
                Next
            Next


        Catch ex As Exception
            Call Geral.TratamentoDeErros("Erro : " & vbCrLf & _
                              ex.Message & _
                              " Linha : " & _
                              ex.StackTrace)
        End Try
    End Sub

End Class
