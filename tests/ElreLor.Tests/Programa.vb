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

End Module
