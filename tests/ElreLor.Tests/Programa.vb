' Test helper: the program as a user starts it (main window, login, company, site, version).
Imports ElreLor
Imports ElreLor.Geral

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Programa

    ' Opens the main window; its Load shows frmLogin, which is filled with the user's login and password.
    Public Function Inicia(d As Dialogs, Optional lcLogin As String = "admin", Optional lcSenha As String = "admin") As IxdaZo.frmPrincipal
        d.OnForm("frmLogin", Sub(f)
                                 Dim loLogin = DirectCast(f, IxdaZo.frmLogin)
                                 loLogin.txtUsuario.Text = lcLogin
                                 loLogin.txtSenha.Text = lcSenha
                                 Dialogs.Clica(loLogin.btnOK)
                             End Sub)
        Dim loPrincipal As New IxdaZo.frmPrincipal
        loPrincipal.Show()
        Application.DoEvents()
        Return loPrincipal
    End Function

    ' A control a form keeps private (toolbar buttons, grids, status labels), by its name.
    Public Function Ctl(o As Object, lcNome As String) As Object
        Return o.GetType().GetProperty(lcNome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(o)
    End Function

    Public Function Ctl(Of T)(o As Object, lcNome As String) As T
        Return CType(Ctl(o, lcNome), T)
    End Function

    ' A click on a form's private tool bar button.
    Public Sub Botao(o As Object, lcNome As String)
        Ctl(Of ToolStripItem)(o, lcNome).PerformClick()
    End Sub

    ' A name no other test uses.
    Public Function Unico(lcPrefixo As String) As String
        Return lcPrefixo & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' The user picks the site in the ribbon (its list shows the names padded with blanks).
    Public Sub EscolheObra(f As IxdaZo.frmPrincipal, lcNome As String)
        f.cbxObras.SelectedIndex = f.cbxObras.Items.ToList().FindIndex(Function(i) i.Text.Trim = lcNome)
    End Sub

    ' Ribbon "Obras" → "Adicionar" → name → OK; then the new site is chosen in the ribbon.
    Public Function NovaObra(d As Dialogs, f As IxdaZo.frmPrincipal) As String
        Dim lcNome = Unico("Obra")
        d.OnForm("frmObras", Sub(fo) fo.BeginInvoke(Sub()
                                 d.OnForm("frmObra", Sub(fr)
                                                         CType(fr, frmObra).edtDescricao.Text = lcNome
                                                         Dialogs.Clica(CType(fr, frmObra).btnForm)
                                                     End Sub)
                                 Botao(fo, "ToolStripButton3")
                                 fo.DialogResult = DialogResult.Cancel
                             End Sub))
        f.RadButtonElement42.PerformClick()
        EscolheObra(f, lcNome)
        Return lcNome
    End Function

    ' A site (whose first choice gives it the default group "Torre A" and its floors) and a version ("Criar LB"),
    ' both chosen in the ribbon; returns the version's code.
    Public Function NovaVersao(d As Dialogs, f As IxdaZo.frmPrincipal, Optional ByRef lcObra As String = Nothing) As Integer
        lcObra = NovaObra(d, f)
        Dim lnVersao As Integer
        d.OnForm("frmLinhasDeBalanco", Sub(fl)
                                           Dim loLB = DirectCast(fl, frmLinhasDeBalanco)
                                           loLB.edtVersao.Text = "Versão 1"
                                           Dialogs.Clica(loLB.btnSalvar)
                                           lnVersao = loLB.CodVersao
                                       End Sub)
        f.RadButtonElement11.PerformClick()
        f.cbxLinhasDeBalanco2.Text = "Versão 1"
        Return lnVersao
    End Function

    ' The user's click on the grid row whose column holds that value; False when none.
    Public Function Escolhe(g As Telerik.WinControls.UI.RadGridView, lcColuna As String, loValor As Object) As Boolean
        Dim h = DirectCast(g.Controls(0), DataGridView)
        For i = 0 To g.Rows.Count - 1
            If g.Rows(i).Cells(lcColuna).Value.ToString.Trim = loValor.ToString.Trim Then
                h.CurrentCell = h.Rows(i).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Return True
            End If
        Next
        Return False
    End Function

    ' A grid column's values, trimmed, row by row.
    Public Function Coluna(g As Telerik.WinControls.UI.RadGridView, lcColuna As String) As String()
        Return Enumerable.Range(0, g.Rows.Count).Select(Function(i) g.Rows(i).Cells(lcColuna).Value.ToString.Trim).ToArray
    End Function

    ' The rows the separate budget system writes for a site (no screen of this program does): a service with its input,
    ' its labour value in the site's budget and its quantity at a location. Values go into the SQL with quotes doubled.
    Public Sub Orcamento(lcObra As String, lnId As Integer, lcServico As String, lcInsumo As String, lnLocal As Integer, lnQuantidade As Double, lnValor As Double)
        Dim q = Function(v As Object) "'" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture).Replace("'", "''") & "'"
        api.api_soldelix_executequery("INSERT INTO AENGINSUMOSDES (INSUMO, DESCRICAO, UNIDADE) VALUES (" & q(lcInsumo) & ", " & q("Insumo " & lcServico) & ", 'H') " &
            "INSERT INTO ATRDSCSRV (OBRA, SERVICO, UNIQUEID, DSR_DESCR, DSR_UNIDADE, INSUMO) VALUES (" & q(lcObra) & ", " & q(lcServico) & ", " & lnId & ", " & q("Serviço " & lcServico) & ", 'M2', " & q(lcInsumo) & ") " &
            "INSERT INTO ASERVICOPORLOCAL (OBRA, ADITIVO, SERVICO, UNIQUEIDLOCAL, QUANTIDADELIMITE) VALUES (" & q(lcObra) & ", " & q(loSiLBPropriedades.AditivoPadrao) & ", " & q(lcServico) & ", " & lnLocal & ", " & q(lnQuantidade) & ") " &
            "INSERT INTO AORCAMENTOS (OBRA, HC, UNIQUEID, VALOR) SELECT OBRA, NOMEORCAMENTO, " & lnId & ", " & q(lnValor) & " FROM ACONFIGURACAODAOBRA WHERE OBRA = " & q(lcObra))
    End Sub

End Module
