''' <summary>
''' Shows the running application's assembly version in lblVersao when the dialog loads.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersao.Text = "Versão " & My.Application.Info.Version.ToString()
    End Sub

End Class
