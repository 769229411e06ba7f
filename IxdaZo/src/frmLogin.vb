''' <summary>
''' Checks the typed user and password with api_login and sets DialogResult OK on success, which
''' closes a modally shown form. On failure it clears and refocuses the password, shows any
''' exception in a message box, and Cancel returns DialogResult Cancel.
''' </summary>
Public Class frmLogin

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Try
            If ElreLor.api.api_login(txtUsuario.Text, txtSenha.Text) Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                txtSenha.Clear()
                txtSenha.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
