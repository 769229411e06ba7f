Imports ElreLor
Imports ElreLor.Geral

Public Class InicioTests

    ' J01: the login window logs the user in; a wrong password is refused.
    <Fact>
    Public Sub J01_LoginERecusaDeSenhaErrada()
        Using d As New Dialogs()
            Assert.False(api.api_login("admin", "errada"))
            Assert.Contains("Login ou Senha Inválidos", d.Messages)
            Dim f = Inicia(d)
            Assert.Equal("1", gcCodUsuario)
            Assert.True(f.RadRibbonBar1.Enabled)
            f.Close()
        End Using
    End Sub

End Class
