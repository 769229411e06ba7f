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
