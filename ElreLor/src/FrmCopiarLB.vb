''' <summary>
''' Lets the user copy one group of locais onto another within the same company, obra and version.
''' On load, GetControls fills both combo boxes with the groups at level Geral.gcNivelLB. Each
''' combo's TextChanged handler then reloads that side's child locais from one level below and
''' remembers the chosen group key. The copy button checks only that both sides have the same number
''' of children and that the two keys differ, then calls LinhaDeBalanco.CopiaGrupo. CodEmpresa,
''' CodObra and CodVersao should be set before the form loads, because every query reads them.
''' </summary>
Public Class FrmCopiarLB

    Private _lnCodEmpresa As Integer
    Private _lnCodObra As String
    Private _lnCodVersao As Integer

    Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property
    Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal value As Integer)
            _lnCodVersao = value
        End Set
    End Property

    Private Sub GetControls()
        Dim TabLocais As New DataTable
        Dim lnCodLocal As Integer
        Dim Descricao As String
        Dim lnCont As Integer
        Dim dict As New Dictionary(Of String, String)

        Try
            TabLocais = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, -1, Geral.gcNivelLB, False, False)
            lnCont = 0

            For Each row As DataRow In TabLocais.Rows
                ' UNIQUEIDLOCAL passes through Integer before it becomes the string key, so a
                ' non-numeric value raises and ends in the Catch, leaving both combos unbound.
                lnCodLocal = row("UNIQUEIDLOCAL").ToString
                Descricao = row("ID") & " - " & row("DESCRICAO").ToString
                If cbxOrigem.Items.IndexOf(Descricao) < 0 Then
                    ' A repeated UNIQUEIDLOCAL makes Dictionary.Add throw, which also stops the
                    ' whole load in the Catch.
                    dict.Add(lnCodLocal, Descricao)
                End If
                lnCont += 1
            Next
            ' Each combo gets its own BindingSource over the same dictionary, so origin and
            ' destination can be moved independently.
            cbxOrigem.DataSource = New BindingSource(dict, Nothing)
            cbxOrigem.DisplayMember = "Value"
            cbxOrigem.ValueMember = "Key"
            cbxDestino.DataSource = New BindingSource(dict, Nothing)
            cbxDestino.DisplayMember = "Value"
            cbxDestino.ValueMember = "Key"
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

    Private Sub cbxTipoSalario_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxOrigem.SelectedValueChanged

    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs)

    End Sub

    Dim lcCodGrupoOrigem As String
    Dim lcCodGrupoDestino As String
    ''' <summary>
    ''' Hold the UNIQUEIDLOCAL values of the children of each chosen group; the copy button uses
    ''' only their counts.
    ''' </summary>
    Dim loListaLocaisOrigem As New List(Of String)
    Dim loListaLocaisDestino As New List(Of String)

    Private Sub GetLocaisDestino(_lnCodGrupoLB As String)
        Dim TabLocais As New DataTable
        Dim lnCodLocal As Integer
        Dim Descricao As String
        Dim lnCont As Integer

        ' An empty key returns before the Clear, so the list keeps the previous group's locais.
        If _lnCodGrupoLB = "" Then Exit Sub
        Try
            ' Asks for children of the chosen group one level below the groups listed in the
            ' combos.
            TabLocais = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, CInt(_lnCodGrupoLB), Geral.gcNivelLB + 1, False, False)
            ' Cleared only after the query returns, so an error inside the loop leaves a partly
            ' filled list.
            loListaLocaisDestino.Clear()
            lnCont = 0
            For Each row As DataRow In TabLocais.Rows
                lnCodLocal = row("UNIQUEIDLOCAL").ToString
                Descricao = row("ID") & " - " & row("DESCRICAO").ToString
                loListaLocaisDestino.Add(lnCodLocal)
                lnCont += 1
            Next
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub
    Private Sub GetLocaisOrigem(_lnCodGrupoLB As String)
        Dim TabLocais As New DataTable
        Dim lnCodLocal As Integer
        Dim Descricao As String
        Dim lnCont As Integer

        If _lnCodGrupoLB = "" Then Exit Sub
        Try
            TabLocais = Geral.GetDataLOCAIS(_lnCodEmpresa, _lnCodObra, -1, CInt(_lnCodGrupoLB), Geral.gcNivelLB + 1, False, False)
            loListaLocaisOrigem.Clear()
            lnCont = 0
            For Each row As DataRow In TabLocais.Rows
                lnCodLocal = row("UNIQUEIDLOCAL").ToString
                Descricao = row("ID") & " - " & row("DESCRICAO").ToString
                loListaLocaisOrigem.Add(lnCodLocal)
                lnCont += 1
            Next
        Catch ex As Exception
            MsgBox("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)
        End Try
    End Sub

    Private Sub FrmCopiarLB_Load(sender As Object, e As EventArgs) Handles Me.Load
        GetControls()
        ' The groups shown at start count as chosen: their floors are read as for a new choice.
        cbxOrigem_TextChanged(cbxOrigem, e)
        cbxDestino_TextChanged(cbxDestino, e)
    End Sub

    Private Sub cbxOrigem_TextChanged(sender As Object, e As EventArgs) Handles cbxOrigem.TextChanged
        ' Only a bound dictionary key, which is a String, gets past this check; anything else
        ' leaves the list and the remembered key unchanged.
        If Not TypeOf cbxOrigem.SelectedValue Is String Then Exit Sub
        GetLocaisOrigem(cbxOrigem.SelectedValue.ToString)
        lcCodGrupoOrigem = cbxOrigem.SelectedValue.ToString
    End Sub

    Private Sub cbxDestino_TextChanged(sender As Object, e As EventArgs) Handles cbxDestino.TextChanged

        If Not TypeOf cbxDestino.SelectedValue Is String Then Exit Sub
        GetLocaisDestino(cbxDestino.SelectedValue.ToString)
        lcCodGrupoDestino = cbxDestino.SelectedValue.ToString

    End Sub
    Private Sub RadButton3_Click(sender As Object, e As EventArgs) Handles RadButton3.Click
        ' Closes without setting DialogResult, unlike the copy button.
        Me.Close()
    End Sub

    Private Sub RadButton4_Click(sender As Object, e As EventArgs) Handles RadButton4.Click
        ' For example, with 3 child locais at the origin and 4 at the destination, this shows
        ' "Origem 3 seções, Destino 4 seções" and copies nothing.
        If loListaLocaisOrigem.Count <> loListaLocaisDestino.Count Then
            MsgBox("A quantidade de pavimentos(seções) do destino são diferentes da origem. Origem " & loListaLocaisOrigem.Count.ToString & " seções, Destino " & loListaLocaisDestino.Count.ToString & " seções")
            Exit Sub
        End If

        ' Runs after the count check, so two identical groups always pass that check first and are
        ' stopped here.
        If lcCodGrupoOrigem = lcCodGrupoDestino Then
            MsgBox("Grupo Origem não pode ser igual ao grupo destino.")
            Exit Sub
        End If

        ' Source and destination share the same obra and version; the success message appears only
        ' when the result is not -1.
        If LinhaDeBalanco.CopiaGrupo(CStr(_lnCodEmpresa), lcCodGrupoOrigem, lcCodGrupoDestino, _lnCodObra, _lnCodObra, CStr(_lnCodVersao), CStr(_lnCodVersao)) <> -1 Then
            MsgBox("Linhas de Produção copiadas com sucesso")
        End If
        ' The form closes with OK whatever CopiaGrupo returned; only the message box differs.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
