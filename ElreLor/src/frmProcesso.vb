''' <summary>
''' A progress dialog whose caption and bar callers update through the public methods.
''' </summary>
Public Class frmProcesso

    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Public Sub SetInfo(lcTexto As String, progressBarStyle As System.Windows.Forms.ProgressBarStyle)
        lbInfo.Text = lcTexto
        ProgressBar1.Style = progressBarStyle

    End Sub

    Private Sub lbInfo_Click(sender As Object, e As EventArgs) Handles lbInfo.Click

    End Sub

    Public Sub SetValue(p1 As Single)
        ' CInt rounds half to even, so 2.5 becomes 2, and a result outside the bar's Minimum to
        ' Maximum range makes the ProgressBar throw.
        ProgressBar1.Value = CInt(p1)
    End Sub

    Public Sub SetLabel(lcTexto As String)
        lbInfo.Text = lcTexto
    End Sub
End Class
