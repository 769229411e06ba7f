''' <summary>
''' Dialog that creates a line-of-balance version (LINHASDEBALANCO) or, with ModoUpdate, changes the
''' settings of version CodVersao. Set CodEmpresa and CodObra (and CodVersao, ModoUpdate and
''' UpdateLinhaBase to edit) before showing it. It returns OK after saving; after a creation
''' CodVersao holds the new code. The site's holidays (FERIADOS) are saved as they are added or
''' removed, and "Locais" opens the location register.
''' </summary>
Public Class frmLinhasDeBalanco

    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String
    ''' <summary>
    ''' Overwritten with the generated code after a successful insert, so the caller reads the new
    ''' version from CodVersao.
    ''' </summary>
    Private _lnCodVersao As Integer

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

    ''' <summary>True: edit version CodVersao. False: create a new version.</summary>
    Public Property ModoUpdate As Boolean
    ''' <summary>In update mode, whether the user may change the baseline flag.</summary>
    Public Property UpdateLinhaBase As Boolean

    Private Sub frmLinhasDeBalanco_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Defaults set here apply to new versions and to null columns, since
            ' LoadLinhaDeBalanco overwrites them in update mode.
            cbxPosicaoDescPacote.SelectedIndex = 0
            ' The first, empty item stands for "no default price table" (stored as 0).
            cbxTabelaDePreco.Items.Add(New Geral.ListBoxItem("0", ""))
            LoadTabelaDePrecos(_lnCodObra, cbxTabelaDePreco)
            cbxTabelaDePreco.SelectedIndex = 0
            dtpInicioGrafico.Value = Date.Today
            dtpFeriado.Value = Date.Today

            ' Only one baseline per site: the flag can be set only on the baseline itself or when the
            ' site has none, and only by a user with the right.
            Dim lnCodBase As Integer = GetCodigoLinhaBase(_lnCodEmpresa, _lnCodObra)
            ' In update mode the caller decides through UpdateLinhaBase. When creating, the global
            ' AlteraLinhaDeBase right decides.
            Dim lbPermitido As Boolean = If(ModoUpdate, UpdateLinhaBase, loSiLBPropriedades.AlteraLinhaDeBase)
            ' With lnCodBase -1 taken as no baseline: creating while version 3 is the baseline
            ' leaves the box disabled, editing version 3 enables it, and editing version 5
            ' disables it, each also requiring lbPermitido.
            chkLinhaDeBase.Enabled = lbPermitido And (lnCodBase = -1 Or (ModoUpdate And lnCodBase = _lnCodVersao))

            If ModoUpdate Then
                Me.Text = "Configurações - Linha de Balanço"
                btnSalvar.Text = "Salvar"
                ' Runs after the price-table combo is filled, so the stored default table can be
                ' matched against its items.
                LoadLinhaDeBalanco()
            End If
            ' Holidays are loaded in both modes because they belong to the site, not to a version.
            LoadFeriados()
        Catch ex As Exception
            ' The form stays open with whatever was loaded before the error.
            TratamentoDeErros("Erro : " & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub LoadLinhaDeBalanco()
        Dim loDt As DataTable = GetDataLINHASDEBALANCO(_lnCodEmpresa, _lnCodObra, _lnCodVersao)
        ' With no row the controls keep the defaults set in Load.
        If loDt Is Nothing OrElse loDt.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim loRw As DataRow = loDt.Rows(0)
        edtVersao.Text = loRw("VERSAO").ToString
        edtAnotacoes.Text = loRw("ANOTACOES").ToString
        ' Bit maps a null or false column to Off, so unset flags show unchecked.
        chkLinhaDeBase.ToggleState = Bit(loRw, "LINHA_DE_BASE")
        ' A null start date keeps today from Load.
        If Not IsDBNull(loRw("DATA_INICIOGRAFICO")) Then dtpInicioGrafico.Value = CDate(loRw("DATA_INICIOGRAFICO"))
        SetNumero(edtQtdLinhasPorSecao, loRw, "QTD_LINHASPORSECAO")
        SetNumero(edtAlturaLinha, loRw, "ALTURALINHA")
        SetNumero(edtAlturaBarra, loRw, "ALTURABARRA")
        SetNumero(edtEspessuraLinhaSecao, loRw, "ESPESSURALINHASECAO")
        SetNumero(edtNivelLB, loRw, "NIVELLB")
        chkAutoPosicao.ToggleState = Bit(loRw, "AUTO_POSICAO")
        chkMarcarConcluidos.ToggleState = Bit(loRw, "MARCAR_PACOTES_CONCLUIDOS")
        chkOcultarConcluidos.ToggleState = Bit(loRw, "OCULTAR_PACOTES_CONCLUIDOS")
        chkExibirPercentualRealizado.ToggleState = Bit(loRw, "EXIBIR_PERCENTUAL_REALIZADO")
        chkExibirDescPacote.ToggleState = Bit(loRw, "EXIBIR_DESCPACOTE")
        chkExibirPercentDia.ToggleState = Bit(loRw, "EXIBIR_PERCENTDIA")
        chkExibirPesoFF.ToggleState = Bit(loRw, "EXIBIR_PESO_FF")
        chkDuasColunasPorDia.ToggleState = Bit(loRw, "DUASCOLUNASPORDIA")
        ' The colour is stored as an OLE integer, the inverse of the ToOle call used when saving.
        If Not IsDBNull(loRw("COR_SABDOMFER")) Then pnlCorSabDomFer.BackColor = ColorTranslator.FromOle(loRw("COR_SABDOMFER"))
        If Not IsDBNull(loRw("POSICAO_DESCPACOTE")) Then
            ' Stored positions 1..3 map to indexes 0..2 after clamping, for example 0 becomes
            ' index 0, 2 becomes index 1 and 5 becomes index 2.
            cbxPosicaoDescPacote.SelectedIndex = Math.Min(Math.Max(CInt(loRw("POSICAO_DESCPACOTE")), 1), 3) - 1
        End If
        If Not IsDBNull(loRw("UNIQUEIDTABPRECOSERVICO_PADRAO")) Then
            For Each loItem As Geral.ListBoxItem In cbxTabelaDePreco.Items
                ' Items are compared numerically. If none matches, the empty item stays selected,
                ' and if several match, the last one wins.
                If Val(loItem.Value) = CDbl(loRw("UNIQUEIDTABPRECOSERVICO_PADRAO")) Then cbxTabelaDePreco.SelectedItem = loItem
            Next
        End If
    End Sub

    Private Function Bit(ByVal loRw As DataRow, ByVal lcColuna As String) As Telerik.WinControls.Enumerations.ToggleState
        If Not IsDBNull(loRw(lcColuna)) AndAlso CBool(loRw(lcColuna)) Then
            Return Telerik.WinControls.Enumerations.ToggleState.On
        End If
        Return Telerik.WinControls.Enumerations.ToggleState.Off
    End Function

    Private Sub SetNumero(ByVal loEdit As NumericUpDown, ByVal loRw As DataRow, ByVal lcColuna As String)
        If Not IsDBNull(loRw(lcColuna)) Then
            ' NumericUpDown.Value throws outside Minimum..Maximum, so the stored value is clamped
            ' first, for example 500 with a Maximum of 100 shows 100.
            loEdit.Value = Math.Min(Math.Max(CDec(loRw(lcColuna)), loEdit.Minimum), loEdit.Maximum)
        End If
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' A blank or whitespace-only description blocks saving and leaves the dialog open.
        If Trim(edtVersao.Text) = "" Then
            MsgBox("Favor Informar uma Descrição.")
            Exit Sub
        End If
        ' The value stays 0 when nothing is selected or the empty item is chosen, and Val also
        ' gives 0 for non-numeric text.
        Dim lnTabela As Double = 0
        If cbxTabelaDePreco.SelectedItem IsNot Nothing Then
            lnTabela = Val(CType(cbxTabelaDePreco.SelectedItem, Geral.ListBoxItem).Value)
        End If
        Dim lbOK As Boolean
        If ModoUpdate Then
            lbOK = UpdateLinhaDeBalanco(_lnCodEmpresa, _lnCodObra, _lnCodVersao, edtAnotacoes.Text, edtVersao.Text, chkLinhaDeBase.Checked,
                                        edtQtdLinhasPorSecao.Value, dtpInicioGrafico.Value, chkMarcarConcluidos.Checked, chkAutoPosicao.Checked,
                                        chkOcultarConcluidos.Checked, chkExibirPercentualRealizado.Checked, chkExibirDescPacote.Checked,
                                        chkExibirPercentDia.Checked, chkExibirPesoFF.Checked, ColorTranslator.ToOle(pnlCorSabDomFer.BackColor),
                                        cbxPosicaoDescPacote.SelectedIndex + 1, lnTabela, edtAlturaLinha.Value, edtAlturaBarra.Value,
                                        edtEspessuraLinhaSecao.Value, edtNivelLB.Value, chkDuasColunasPorDia.Checked)
        Else
            ' The code is generated right before the insert and kept in CodVersao only if the
            ' insert succeeds.
            Dim lnCodigo As Integer = GeraCodigoLB(_lnCodEmpresa, _lnCodObra)
            lbOK = InsertLinhaDeBalanco(_lnCodEmpresa, _lnCodObra, edtAnotacoes.Text, Now, edtVersao.Text, chkLinhaDeBase.Checked,
                                        lnCodigo.ToString, gcCodUsuario, edtQtdLinhasPorSecao.Value, dtpInicioGrafico.Value,
                                        chkMarcarConcluidos.Checked, chkAutoPosicao.Checked, chkOcultarConcluidos.Checked,
                                        chkExibirPercentualRealizado.Checked, chkExibirDescPacote.Checked, chkExibirPercentDia.Checked,
                                        chkExibirPesoFF.Checked, ColorTranslator.ToOle(pnlCorSabDomFer.BackColor), cbxPosicaoDescPacote.SelectedIndex + 1,
                                        lnTabela, edtAlturaLinha.Value, edtAlturaBarra.Value, edtEspessuraLinhaSecao.Value, edtNivelLB.Value,
                                        chkDuasColunasPorDia.Checked)
            If lbOK Then _lnCodVersao = lnCodigo
        End If
        ' On failure the dialog stays open with no message of its own, so the user can retry or
        ' cancel.
        If lbOK Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Cancel does not undo holiday changes, which were already saved when added or removed.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCor_Click(sender As Object, e As EventArgs) Handles btnCor.Click
        Using loDialogo As New ColorDialog
            ' The picker starts at the current colour, and cancelling it keeps that colour.
            loDialogo.Color = pnlCorSabDomFer.BackColor
            If loDialogo.ShowDialog() = DialogResult.OK Then pnlCorSabDomFer.BackColor = loDialogo.Color
        End Using
    End Sub

    Private Sub btnLocais_Click(sender As Object, e As EventArgs) Handles btnLocais.Click
        Dim loLocais As New frmLocais
        loLocais.CodEmpresa = _lnCodEmpresa
        loLocais.CodObra = _lnCodObra
        ' Shown modally and disposed afterwards, because a form shown with ShowDialog is not
        ' disposed when it closes.
        loLocais.ShowDialog()
        loLocais.Dispose()
    End Sub

#Region "Feriados"
    Private Sub LoadFeriados()
        ' Holidays are read by site code only, without company or version.
        Dim loDt As DataTable = GetDataFeriados(_lnCodObra)
        ' When Nothing is returned, the grid keeps its previous contents.
        If loDt IsNot Nothing Then gridFeriados.DataSource = loDt
    End Sub

    Private Sub btnAdicionarFeriado_Click(sender As Object, e As EventArgs) Handles btnAdicionarFeriado.Click
        ' Code -1 never exists, so AtualizaFeriado inserts the date under the site's next code.
        If AtualizaFeriado(_lnCodObra, -1, dtpFeriado.Value.Date, edtDescFeriado.Text) <> -1 Then
            edtDescFeriado.Text = ""
            LoadFeriados()
        End If
    End Sub

    Private Sub btnRemoverFeriado_Click(sender As Object, e As EventArgs) Handles btnRemoverFeriado.Click
        ' Without a current row there is nothing to delete.
        If gridFeriados.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' CODIGO comes from the table bound by LoadFeriados, and the grid reloads only when the
        ' delete reports success.
        If DeleteFeriado(_lnCodObra, CInt(gridFeriados.CurrentRow.Cells("CODIGO").Value)) <> -1 Then
            LoadFeriados()
        End If
    End Sub
#End Region

End Class
