''' <summary>
''' Edits one service order: on load it copies the caller-set codes into working fields, finds the
''' price table from the programming data, fills the services grid and then the team's employee
''' grid. A change to a service cell, or a change of team, is written back per service through
''' UpdateProgramacaoColumn, and the employee grid is then queried again with the same keys. The
''' code properties must be assigned before the form is shown, because the Load handler reads them
''' only once. A failed lookup shows a message and leaves the grids unfilled, and an empty services
''' grid closes the form.
''' </summary>
Public Class FrmAlterarOS
    Private _lnCodEmpresa As Integer

    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Private _lnCodObra As String
    Private _getValorTotalPacote As Double
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property
    Private _lnCodVersao As String
    Public Property CodVersao() As String
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As String)
            _lnCodVersao = value
        End Set
    End Property
    Private _lcCodOS As String
    Public Property CodOS() As String
        Get
            Return _lcCodOS
        End Get
        Set(ByVal value As String)
            _lcCodOS = value
        End Set
    End Property
    Private _lnCodGrupoLocal As String
    Public Property CodGrupoLocal() As String
        Get
            Return _lnCodGrupoLocal
        End Get
        Set(ByVal value As String)
            _lnCodGrupoLocal = value
        End Set
    End Property
    Private _lnCodPacote As Integer
    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal value As Integer)
            _lnCodPacote = value
        End Set
    End Property
    Private _lnCodLocal As String
    Public Property CodLocal() As String
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal value As String)
            _lnCodLocal = value
        End Set
    End Property
    Private _lnCodTurma As String
    Public Property CodTurma() As String
        Get
            Return _lnCodTurma
        End Get
        Set(ByVal value As String)
            _lnCodTurma = value
        End Set
    End Property
    Private _lnDescTurma As String
    Public Property DescTurma() As String
        Get
            Return _lnDescTurma
        End Get
        Set(ByVal value As String)
            _lnDescTurma = value
        End Set
    End Property
    Private _lcCodProgramacao As String
    Public Property CodProgramacao() As String
        Get
            Return _lcCodProgramacao
        End Get
        Set(ByVal value As String)
            _lcCodProgramacao = value
        End Set
    End Property

    Public Property pLcDescPacote As String
    Public Property pListServicos As List(Of Servico)

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)
        RadGridServicos.PrintPreview()
    End Sub

    ''' <summary>
    ''' Working copies of the key codes, filled by LoadOS. Queries after load read these rather than
    ''' the properties, so a team change has to update both lcTurma and _lnCodTurma.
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
    Dim lbContemCodigo As Boolean = False
    ''' <summary>
    ''' Set while the handler resets a rejected value, so the CellValueChanged raised by that reset
    ''' returns at once instead of validating and writing it again.
    ''' </summary>
    Dim lbResetandoValor As Boolean = False
    ''' <summary>
    ''' Returns False after a message when no price table is found or any step throws; the only
    ''' caller ignores the result.
    ''' </summary>
    Private Function LoadOS() As Boolean
        Try

            lcCodOS = _lcCodOS

            ' Integer codes become strings through implicit conversion, so a company code of 7 is
            ' stored as "7".
            lcEmpresa = _lnCodEmpresa
            lcObra = _lnCodObra
            lcCodPacote = _lnCodPacote
            lcCodVersao = _lnCodVersao
            lcLocal = _lnCodLocal
            lcTurma = _lnCodTurma
            lcProgramacao = _lcCodProgramacao


            lbTurma.Text = "Turma: " & CodTurma & " - " & DescTurma


            Dim dt As New DataTable

            dt = GetDataProgramacao(lcObra, lcProgramacao)

            ' Takes the first row whose UNIQUEIDTABPRCSERV is neither null nor empty; later rows
            ' are not read.
            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row("UNIQUEIDTABPRCSERV")) Then lcCodTabelaDePreco = row("UNIQUEIDTABPRCSERV")
                If lcCodTabelaDePreco <> "" Then Exit For
            Next
            ' VB string comparison treats Nothing as an empty string, so this also catches a table
            ' with no rows, where the field was never assigned.
            If lcCodTabelaDePreco = "" Then
                MsgBox("Tabela de preço da programação : " & lcProgramacao & " não foi encontrada.")
                Return False
            End If

            ' The services grid must be bound before LoadFuncionarios runs, because that method
            ' decides from its row count whether to continue or close.
            dt = GetDataServicosOSDetalhado(lcCodOS, lcEmpresa, "", lcObra, "", lcCodVersao, _lnCodGrupoLocal, lcLocal, lcProgramacao, lcCodTabelaDePreco, lcTurma, lcCodPacote, True, False)
            RadGridServicos.DataSource = dt

            LoadFuncionarios()
            Return True
        Catch ex As Exception
            MsgBox("Erro : " & vbCrLf & ex.Message & " Linha : " & ex.StackTrace)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reads employees only when the services grid has rows; otherwise it warns and closes the
    ''' form, which also happens when called from the team dialog handler.
    ''' </summary>
    Private Sub LoadFuncionarios()

        If RadGridServicos.Rows.Count > 0 Then
            Dim dt As New DataTable
            dt = GetDataFuncinariosOS(lcCodOS, lcEmpresa, lcObra, lcCodVersao, _lnCodGrupoLocal, lcLocal, lcProgramacao, lcCodTabelaDePreco, lcTurma, lcCodPacote)
            grdFunionariosTurma.DataSource = dt
        Else
            MsgBox("Sem dados para a OS selecionada. Obs.: Ordens de Serviços com serviços fechados pela folha de pagamento não podem ser alteradas.")
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        MedirOS_Click()
    End Sub

    Private Sub MedirOS_Click()

    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The result of LoadOS is discarded, so on failure the form stays open with whatever was bound
    ''' before the failure.
    ''' </summary>
    Private Sub FrmAlterarOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadOS()
    End Sub


    ''' <summary>
    ''' Lets the user pick another team of the same company and work. On OK every service row's
    ''' TURMA is moved from the current team to the chosen one, then both stored team values are
    ''' replaced and the employee grid is reloaded.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ofrmSelecionaTurma = New FrmSelecionaTurma2
        ofrmSelecionaTurma.CodEmpresa = _lnCodEmpresa
        ofrmSelecionaTurma.CodObra = _lnCodObra
        Dim results As DialogResult
        results = ofrmSelecionaTurma.ShowDialog
        If results = Windows.Forms.DialogResult.OK Then
            Dim lcNovaTurma As String = ofrmSelecionaTurma.pTurma
            lbTurma.Text = "Turma: " & lcNovaTurma & " - " & ofrmSelecionaTurma.pDescricao
            Dim lcServico As String
            Dim lcCodTabPrcServico As String

            Dim lnC As Integer
            For lnC = 0 To RadGridServicos.Rows.Count - 1
                lcServico = RadGridServicos.Rows(lnC).Cells("SERVICO").Value
                lcCodTabPrcServico = ""
                If Not IsDBNull(RadGridServicos.Rows(lnC).Cells("UNIQUEIDTABPRCSERV").Value) Then lcCodTabPrcServico = RadGridServicos.Rows(lnC).Cells("UNIQUEIDTABPRCSERV").Value
                ' The current team code is part of the key, so _lnCodTurma must keep the old value
                ' until the loop ends; the return value of each update is not checked.
                UpdateProgramacaoColumn(_lnCodObra, lcProgramacao, _lnCodTurma, lcServico, _lnCodLocal, "TURMA", lcNovaTurma)
            Next
            ' Updated only after all rows, so every update in the loop used the same old team as
            ' its key.
            _lnCodTurma = lcNovaTurma
            lcTurma = lcNovaTurma
            Dim dt As New DataTable
            dt = GetDataFuncinariosOS(lcCodOS, lcEmpresa, lcObra, lcCodVersao, _lnCodGrupoLocal, lcLocal, lcProgramacao, lcCodTabelaDePreco, lcTurma, lcCodPacote)
            grdFunionariosTurma.DataSource = dt

        End If

    End Sub

    ''' <summary>
    ''' Acts on the first selected top-level row rather than on e.Row, so an edit made while another
    ''' row is selected is written against the selected row's service.
    ''' </summary>
    Private Sub RadGridServicos_CellValueChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridServicos.CellValueChanged
        If lbResetandoValor Then Exit Sub
        If IsNothing(RadGridServicos.SelectedRows) Then Exit Sub
        If RadGridServicos.SelectedRows.Count = 0 Then Exit Sub
        If RadGridServicos.SelectedRows(0).HierarchyLevel = 0 Then
            Dim lnIndex As Integer = RadGridServicos.SelectedRows(0).Index
            Dim lcCodServico As String = RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("SERVICO").Value
            Dim lcUniqueIdTabPrcServ As String
            ' A missing price table only shows a message; the change is still processed below.
            If Not IsDBNull(RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("UNIQUEIDTABPRCSERV").Value) Then
                lcUniqueIdTabPrcServ = RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("UNIQUEIDTABPRCSERV").Value
            Else
                MsgBox("Não foi possível encontrar a tabela de preço de serviço.")
            End If
            Dim ColunaAlterada As String = e.Column.Name
            Dim valorALterado As Object = e.Value
            Dim quantidade As Double
            Dim vlrUnitario As Double
            ' A negotiated total is stored as a unit value: with QUANTIDADE 4 and 100 entered, 25
            ' is written to VALOR_UNITARIO_NEGOCIADO. Any other column is written as edited.
            If ColunaAlterada = "VALORPROGRAMADO_NEGOCIADO" Then
                quantidade = RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("QUANTIDADE").Value
                Dim vlrTabela As Double = RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("VALORTABELA").Value
                ' A total above VALORTABELA is not written; the cell is reset to 0 under the guard
                ' flag, so the change raised by that reset is ignored.
                If valorALterado > vlrTabela Then
                    MsgBox("O valor negociado não pode ser maior que o valor de tabela.")
                    lbResetandoValor = True
                    Try
                        RadGridServicos.SelectedRows(0).ViewInfo.Rows(lnIndex).Cells("VALORPROGRAMADO_NEGOCIADO").Value = 0
                    Finally
                        lbResetandoValor = False
                    End Try
                    Exit Sub
                End If
                ' Without this check, Double division would produce Infinity or NaN, and that
                ' value would be written as the unit price.
                If quantidade = 0 Then
                    MsgBox("A quantidade programada é zero; o valor unitário não pode ser calculado.")
                    Exit Sub
                End If
                vlrUnitario = valorALterado / quantidade
                valorALterado = vlrUnitario
                ColunaAlterada = "VALOR_UNITARIO_NEGOCIADO"
            End If


            ' The employee grid is queried again only when the write reports success.
            If UpdateProgramacaoColumn(_lnCodObra, lcProgramacao, _lnCodTurma, lcCodServico, _lnCodLocal, ColunaAlterada, valorALterado) Then
                Dim dt As New DataTable
                dt = GetDataFuncinariosOS(lcCodOS, lcEmpresa, lcObra, lcCodVersao, _lnCodGrupoLocal, lcLocal, lcProgramacao, lcCodTabelaDePreco, lcTurma, lcCodPacote)
                grdFunionariosTurma.DataSource = dt
            End If
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the team maintenance dialog for this work and programming, then reloads the employee
    ''' grid whatever the dialog returned. LoadFuncionarios then queries a second time, and it
    ''' closes the form if the services grid has become empty.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim oform As New frmTurmas
        oform.CodEmpresa = _lnCodEmpresa
        oform.CodObra = _lnCodObra
        oform.CodProgramacao = _lcCodProgramacao
        Dim results As DialogResult
        results = oform.ShowDialog
        oform.Dispose()
        Dim dt As New DataTable
        dt = GetDataFuncinariosOS(lcCodOS, lcEmpresa, lcObra, lcCodVersao, _lnCodGrupoLocal, lcLocal, lcProgramacao, lcCodTabelaDePreco, lcTurma, lcCodPacote)
        grdFunionariosTurma.DataSource = dt
        LoadFuncionarios()

    End Sub
End Class
