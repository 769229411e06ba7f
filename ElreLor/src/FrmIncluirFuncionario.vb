Imports Telerik.WinControls.UI
Public Class FrmIncluirFuncionario

    ''' <summary>
    ''' Company and site codes set by the caller before the form is shown; they are passed to both
    ''' selection dialogs and to the insert or update call.
    ''' </summary>
    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String

    ''' <summary>
    ''' Compared against "Incluir" and "Alterar" in Salvar_Click and the Load handler; any other
    ''' value lets Salvar_Click validate the fields but then save nothing.
    ''' </summary>
    Private _pcModo As String
    Private _pcInsumo As String
    ''' <summary>
    ''' Key of the chosen price table, filled only by SelecionaTabPreco_Click or by the caller; an
    ''' empty value stops Salvar_Click.
    ''' </summary>
    Private _pcUNIQUEIDTABPRCSERV As String
    Private _pcTIPOSALARIO As String
    Private _pnSALARIO As Double
    ''' <summary>
    ''' In "Alterar" mode this holds the code the caller loaded and is sent as the existing code,
    ''' while edtCodFuncionario.Text is sent as the possibly edited code; in "Incluir" mode it is
    ''' overwritten from the text box.
    ''' </summary>
    Private _pcFUNCIONARIO As String

    ''' <summary>
    ''' These three are used only to prefill the text boxes in the Load handler when editing.
    ''' </summary>
    Private _pcNOME As String
    Private _pcDescricaoInsumo As String
    Private _pcDescricaoTabelaDePreco As String

#Region " Propriedades "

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
    Public Property pcModo() As String
        Get
            Return _pcModo
        End Get
        Set(ByVal value As String)
            _pcModo = value
        End Set
    End Property
    Public Property pcInsumo() As String
        Get
            Return _pcInsumo
        End Get
        Set(ByVal value As String)
            _pcInsumo = value
        End Set
    End Property
    Public Property pcUNIQUEIDTABPRCSERV() As String
        Get
            Return _pcUNIQUEIDTABPRCSERV
        End Get
        Set(ByVal value As String)
            _pcUNIQUEIDTABPRCSERV = value
        End Set
    End Property
    Public Property pcTIPOSALARIO() As String
        Get
            Return _pcTIPOSALARIO
        End Get
        Set(ByVal value As String)
            _pcTIPOSALARIO = value
        End Set
    End Property
    Public Property pnSALARIO() As Double
        Get
            Return _pnSALARIO
        End Get
        Set(ByVal value As Double)
            _pnSALARIO = value
        End Set
    End Property
    Public Property pcFUNCIONARIO() As String
        Get
            Return _pcFUNCIONARIO
        End Get
        Set(ByVal value As String)
            _pcFUNCIONARIO = value
        End Set
    End Property

    Public Property pcNOME() As String
        Get
            Return _pcNOME
        End Get
        Set(ByVal value As String)
            _pcNOME = value
        End Set
    End Property
    Public Property pcDescricaoInsumo() As String
        Get
            Return _pcDescricaoInsumo
        End Get
        Set(ByVal value As String)
            _pcDescricaoInsumo = value
        End Set
    End Property
    Public Property pcDescricaoTabelaDePreco() As String
        Get
            Return _pcDescricaoTabelaDePreco
        End Get
        Set(ByVal value As String)
            _pcDescricaoTabelaDePreco = value
        End Set
    End Property

#End Region

    Private Sub RadButton4_Click(sender As Object, e As EventArgs) Handles RadButton4.Click
        ' Salva Tabela
        Call Salvar_Click()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and each failure returns without any message, so the user gets
    ''' no sign of which field blocked the save.
    ''' </summary>
    Private Sub Salvar_Click()

        ' Verifica se os dados foram preenchidos
        pcNOME = edtNome.Text
        If pcNOME = "" Then
            Exit Sub
        End If

        ' A salary of zero passes the check; only negative values are rejected.
        pnSALARIO = edtSalario.Value
        If pnSALARIO < 0 Then
            Exit Sub
        End If

        If cbxTipoSalario.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' Reads the code ("00" to "03") from the item added in LoadTiposSalario, not the visible
        ' description.
        pcTIPOSALARIO = cbxTipoSalario.SelectedItem.Value
        If pcTIPOSALARIO = "" Then
            Exit Sub
        End If

        ' The input item and price table come only from their selection dialogs or from the
        ' caller's properties, never from typed text.
        If pcInsumo = "" Then
            Exit Sub
        Else

        End If

        If pcUNIQUEIDTABPRCSERV = "" Then
            Exit Sub
        Else

        End If

        ' On a successful insert only a message is shown; DialogResult is not set, so the form
        ' stays open.
        If pcModo = "Incluir" Then

            pcFUNCIONARIO = edtCodFuncionario.Text

            If InsertFuncionario(_lnCodEmpresa, _lnCodObra, pcInsumo, pcUNIQUEIDTABPRCSERV, pcTIPOSALARIO, pnSALARIO, pcFUNCIONARIO, pcNOME) Then
                MsgBox("Funcionário Incluido")
            End If
        End If

        If pcModo = "Alterar" Then

            ' An edit needs the existing code supplied by the caller; without it nothing is
            ' updated.
            If pcFUNCIONARIO = "" Then
                Exit Sub
            Else
            End If

            ' Setting DialogResult to OK closes the modal form, so the caller can tell that an
            ' update took place.
            If UpdateFuncionario(_lnCodEmpresa, _lnCodObra, pcInsumo, pcUNIQUEIDTABPRCSERV, pcTIPOSALARIO, pnSALARIO, pcFUNCIONARIO, edtCodFuncionario.Text, pcNOME) = True Then
                MsgBox("Funcionário Alterado")
                Me.DialogResult = DialogResult.OK
            End If

        End If

    End Sub

    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click
        ' Seleciona Insumo
        Call SelecionaInsumo_Click()
    End Sub

    Private Sub SelecionaInsumo_Click()


        ' The dialog is disposed when the Using block ends, so pSelected and pDescricao are read
        ' inside it. Cancelling clears both the stored key and the shown text, which then blocks
        ' saving until a new choice is made.
        Using FrmInsumo As New FrmSelecionaInsumo
        FrmInsumo.CodEmpresa = _lnCodEmpresa
        FrmInsumo.CodObra = _lnCodObra

        Dim result = FrmInsumo.ShowDialog()

        If result = DialogResult.OK Then

            pcInsumo = FrmInsumo.pSelected

            edtInsumo.Text = FrmInsumo.pDescricao
        Else
            pcInsumo = ""
            edtInsumo.Text = ""

        End If
        End Using
    End Sub

    Private Sub RadButton3_Click(sender As Object, e As EventArgs) Handles RadButton3.Click
        ' Closes without setting DialogResult to OK.
        Me.Close()
    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        'Seleciona Tabela de Preço
        SelecionaTabPreco_Click()
    End Sub

    Private Sub SelecionaTabPreco_Click()

        ' Works like SelecionaInsumo_Click, but for the price table key and its description.
        Using FrmTab As New FrmSelecionaTabelaDePreco
        FrmTab.CodEmpresa = _lnCodEmpresa
        FrmTab.CodObra = _lnCodObra

        Dim result = FrmTab.ShowDialog()

        If result = DialogResult.OK Then

            pcUNIQUEIDTABPRCSERV = FrmTab.pSelected

            edtTabPreco.Text = FrmTab.pDescricao

        Else
            pcUNIQUEIDTABPRCSERV = ""
            edtTabPreco.Text = ""

        End If
        End Using

    End Sub

    ''' <summary>
    ''' Any exception while filling the list is swallowed, which leaves the combo empty or partly
    ''' filled, and Salvar_Click then stops at the selection check.
    ''' </summary>
    Private Sub LoadTiposSalario()
        Try
            'Fill in combobox items [ValueMember: Value, DisplayMember: Description]
            cbxTipoSalario.Items.Add(New Geral.ListBoxItem("00", "Horário"))
            ' These codes must match the ones the Load handler maps back to descriptions.
            cbxTipoSalario.Items.Add(New Geral.ListBoxItem("01", "Diário"))
            cbxTipoSalario.Items.Add(New Geral.ListBoxItem("02", "Semanal"))
            cbxTipoSalario.Items.Add(New Geral.ListBoxItem("03", "Mensal"))

            cbxTipoSalario.DisplayMember = "Description"
            cbxTipoSalario.ValueMember = "Value"
        Catch ex As Exception

        End Try
    End Sub


    Private Sub FrmIncluirFuncionario_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Carrega lista Tipo de Salário
        Call LoadTiposSalario()

        ' The caller's properties must be set before ShowDialog, since this handler copies them
        ' into the controls.
        If pcModo = "Alterar" Then

            edtCodFuncionario.Text = pcFUNCIONARIO
            edtInsumo.Text = pcDescricaoInsumo
            edtNome.Text = pcNOME
            edtSalario.Value = pnSALARIO
            edtTabPreco.Text = pcDescricaoTabelaDePreco

            ' The combo is set through its display text rather than by value; a code outside "00"
            ' to "03" leaves the combo text unchanged.
            If pcTIPOSALARIO = "00" Then
                cbxTipoSalario.Text = "Horário"
            End If
            If pcTIPOSALARIO = "01" Then
                cbxTipoSalario.Text = "Diário"
            End If
            If pcTIPOSALARIO = "02" Then
                cbxTipoSalario.Text = "Semanal"
            End If
            If pcTIPOSALARIO = "03" Then
                cbxTipoSalario.Text = "Mensal"
            End If

        End If
    End Sub

End Class
