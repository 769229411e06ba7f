' Test helper: answers the modal windows the program opens while a test runs (MsgBox, message boxes and
' forms shown with ShowDialog), and keeps the texts of the messages it closed.
Imports System.Reflection

Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _answers As New Queue(Of DialogResult)
    Private ReadOnly _forms As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly _desde As New Dictionary(Of Form, Date)
    Private WithEvents _timer As New Timer With {.Interval = 50}

    ' Message boxes get the answers in order, then OK.
    Public Sub New(ParamArray answers() As DialogResult)
        For Each a In answers
            _answers.Enqueue(a)
        Next
        _timer.Start()
    End Sub

    ' What to do when a modal form of that type name shows (fill it, click its button...), or when a message box with
    ' that text shows, before it is answered.
    Public Function OnForm(typeName As String, action As Action(Of Form)) As Dialogs
        _forms(typeName) = action
        Return Me
    End Function

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            Dim lcNome = f.GetType().Name
            If lcNome = "MessageBoxForm" Then
                Dim lcTexto = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                Messages.Add(lcTexto)
                If _forms.ContainsKey(lcTexto) Then _forms(lcTexto)(f) : _forms.Remove(lcTexto)
                f.DialogResult = If(_answers.Count > 0, _answers.Dequeue(), DialogResult.OK)
            ElseIf _forms.ContainsKey(lcNome) Then
                Dim loAcao = _forms(lcNome)
                _forms.Remove(lcNome)
                loAcao(f)
            ElseIf Not _desde.ContainsKey(f) Then
                _desde(f) = Now
            ElseIf (Now - _desde(f)).TotalSeconds > 5 Then
                ' A window no test expects is closed, so that a test fails instead of hanging.
                Messages.Add("[" & lcNome & "]")
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ' A user's click on a control.
    Public Shared Sub Clica(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub

End Class
