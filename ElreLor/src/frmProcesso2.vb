''' <summary>
''' Shows a status label and progress bar that callers update: SetValue takes an already-scaled
''' value, while AtualizaBarra takes a fraction, scales it by 100 and processes pending window
''' messages so the form repaints.
''' </summary>
Public Class frmProcesso2
    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub

    Public Sub SetInfo(lcTexto As String, progressBarStyle As ProgressBarStyle)
        lbInfo.Text = lcTexto
        ProgressBar1.Style = progressBarStyle
    End Sub

    Private Sub lbInfo_Click(sender As Object, e As EventArgs) Handles lbInfo.Click

    End Sub

    Public Sub SetValue(p1 As Single)
        ProgressBar1.Value = CInt(p1)
    End Sub

    Public Sub SetLabel(lcTexto As String)
        lbInfo.Text = lcTexto
    End Sub

    Public Sub AtualizaBarra(Percentual As Single)
        Try
            ' A fraction above 1 is skipped, so 1.2 gives 120 and leaves the bar unchanged.
            If (Percentual * 100) <= 100 Then
                ProgressBar1.Value = CInt(Percentual * 100)
            End If
            Application.DoEvents()
        Catch ex As Exception
            MsgBox("Erro em AtualizaBarra(): " & Chr(13) _
                & Chr(10) & ex.Message)
        End Try
    End Sub
End Class
