''' <summary>
''' Lets the user cancel the Primavera export or hide the form held in oFrmProgressoPrimavera.
''' </summary>
Public Class frmProgressoPrimavera

    Private Sub LbLocal_Click(sender As Object, e As EventArgs) Handles LbLocal.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click ' cancela a exportação
        Primavera.CancelarExportacaoPrimavera()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click   ' fecha o formulario
        ' Hide leaves the form undisposed, so it can be shown again.
        oFrmProgressoPrimavera.Hide()
    End Sub
End Class
