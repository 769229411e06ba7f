' Handles main-form events for the balance-line Gantt pages and the menu and ribbon commands that
' act on them. Switching a page in pageviewLBs picks one of twenty Gantt controls by the target
' page's TabIndex, then either loads it or refreshes its locations, and finally resyncs the
' sections list. The commands share form state (gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao,
' SelectedGantt, lstviewSecoes). Most commands first call TestaSelecaoLB and stop when it returns
' False, and several reload the Gantt after saving a change so the display matches the stored
' data.
Imports FastReport
Imports FastReport.Utils
Imports System.IO.Compression
Imports System.Linq
Imports ElreLor
Imports ElreLor.Geral
Imports ElreLor.LinhaDeBalanco
Imports KS.Gantt


Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Private Sub pageviewLBs_SelectedPageChanging(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.RadPageViewCancelEventArgs) Handles pageviewLBs.SelectedPageChanging


        ' When no page is currently selected, the handler leaves at once, so the sections list is
        ' neither cleared nor resynchronised.
        If IsNothing(pageviewLBs.SelectedPage) Then

            Exit Sub

        End If


        ' The list is emptied before any branch fills it, so sections from the previously shown
        ' Gantt never mix with those of the new page.
        lstviewSecoes.Items.Clear()

        ' e.Page is the page being switched to, not the current SelectedPage. TabIndex 0 to 19 map
        ' to Gantt1 to Gantt20 and to lstGruposLocais at the same index. A Gantt with no tasks is
        ' loaded for the first time; one with tasks only has its locations refreshed at depth
        ' lnNivelArvoreDeLocal. Example: moving to the page with TabIndex 2 while Gantt3 is empty
        ' calls AbrirLinhaDeBalanco with lstGruposLocais(2).
        If e.Page.TabIndex = 0 Then

            If Gantt1.Tasks.Count = 0 Then


                ' With an empty lstGruposLocais this check fails and Gantt1 stays without tasks.
                If e.Page.TabIndex < lstGruposLocais.Count Then

                    AbrirLinhaDeBalanco(Gantt1, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

                End If

            Else

                ' A Gantt that already holds tasks is not rebuilt; only its location data and the
                ' sections list are refreshed.
                AtualizaLocais(Gantt1, lstviewSecoes, lnNivelArvoreDeLocal)


            End If
        End If

        If e.Page.TabIndex = 1 Then
            If Gantt2.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt2, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt2, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 2 Then
            If Gantt3.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt3, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt3, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 3 Then
            If Gantt4.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt4, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt4, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 4 Then
            If Gantt5.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt5, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt5, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 5 Then
            If Gantt6.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt6, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt6, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 6 Then
            If Gantt7.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt7, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt7, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 7 Then
            If Gantt8.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt8, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt8, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 8 Then
            If Gantt9.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt9, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt9, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 9 Then
            If Gantt10.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt10, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt10, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 10 Then
            If Gantt11.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt11, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt11, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 11 Then
            If Gantt12.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt12, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt12, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 12 Then
            If Gantt13.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt13, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt13, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 13 Then
            If Gantt14.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt14, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt14, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 14 Then

            If Gantt15.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt15, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt15, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 15 Then

            If Gantt16.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt16, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt16, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 16 Then

            If Gantt17.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt17, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt17, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 17 Then

            If Gantt18.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt18, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt18, lstviewSecoes, lnNivelArvoreDeLocal)

            End If

        End If

        If e.Page.TabIndex = 18 Then

            If Gantt19.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt19, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt19, lstviewSecoes, lnNivelArvoreDeLocal)

            End If


        End If


        ' A TabIndex outside 0 to 19 matches no block, so only the clear and the final sync take
        ' effect.
        If e.Page.TabIndex = 19 Then

            If Gantt20.Tasks.Count = 0 Then

                AbrirLinhaDeBalanco(Gantt20, lstGruposLocais(e.Page.TabIndex), lstviewSecoes)

            Else

                AtualizaLocais(Gantt20, lstviewSecoes, lnNivelArvoreDeLocal)

            End If


        End If

        ' Runs after every page change that passed the first guard, including when no block
        ' matched.
        SincronisarGanttSecoes()



    End Sub


    Private Sub ToolStripTextBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub QuantidaDeLinhasPorPavimentoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripTextBox1_Leave(sender As Object, e As EventArgs)

    End Sub

    Private Sub AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarQuantidadeDeLinhasPorPavimentoToolStripMenuItem.Click

        ' The prompt is prefilled with the current lines-per-section value of the selected Gantt,
        ' and Cancel yields an empty string.
        Dim valor As String = InputBox("Quantidade de Linhas por Pavimento", "Si Linha de Balanço", SelectedGantt.QtdLinhasPorSecao)

        If (valor = "") Then
            Exit Sub
        End If


        ' Non-numeric text is ignored without a message; CInt rounds fractional input to a whole
        ' number.
        If IsNumeric(valor) Then

            Dim valorInt As Integer = CInt(valor)

            ' Entering the same value does nothing, which avoids a needless save and reload.
            If Not valorInt = SelectedGantt.QtdLinhasPorSecao Then


                ' The new count is saved first and the Gantt reopened afterwards, so the reload
                ' reads the updated value for this group.
                LinhaDeBalanco.AtualizaQtdLinhasLocal(gcCodObraSoldeLix, SelectedGantt.CodigoGrupoLB, valorInt)
                LinhaDeBalanco.AbrirLinhaDeBalanco(SelectedGantt, SelectedGantt.CodigoGrupoLB, lstviewSecoes)

            End If

        Else
        End If


    End Sub

    Private Sub RadButtonElement34_Click(sender As Object, e As EventArgs) Handles RadButtonElement34.Click
        If TestaSelecaoLB() = False Then
            Exit Sub

        End If

        ' The copy dialog receives the current company, work and version; the balance line is
        ' reloaded only when it closes with OK.
        Dim form As New FrmCopiarLB

        form.CodEmpresa = gcEmpresa
        form.CodObra = gcCodObraSoldeLix
        form.CodVersao = gcLBCODVersao

        Dim result As DialogResult = form.ShowDialog()

        If result = DialogResult.OK Then ' Test result

            LoadLinhadeBalanco()


        End If

    End Sub


    Private Sub RadMenuItem9_Click(sender As Object, e As EventArgs) Handles RadMenuItem9.Click





        If TestaSelecaoLB() = False Then
            Exit Sub

        End If

        Try

            ' Fetches the package rows for the current company, work and version.
            Dim dt As DataTable = LinhaDeBalanco.GetDataRelPacotesLinhaDeProducao(gcEmpresa, gcCodObraSoldeLix, gcLBCODVersao)

            ' Clone copies only the schema, because a DataColumn's DataType cannot be changed once
            ' the table holds rows.
            Dim dtNovo As DataTable = dt.Clone()

            ' The table name matches the name under which it is registered with the report below.
            dtNovo.TableName = "QueryPacotes"

            dtNovo.Columns("LINHADEPRODUCAO").DataType = GetType(String)
            dtNovo.Columns("DESC_LOCAL_MAE").DataType = GetType(String)
            dtNovo.Columns("DESC_LOCAL").DataType = GetType(String)

            dtNovo.Columns("Data_Inicial").DataType = GetType(DateTime)
            dtNovo.Columns("Data_Final").DataType = GetType(DateTime)
            dtNovo.Columns("Duracao_Pacote").DataType = GetType(Double)
            dtNovo.Columns("CODIGO").DataType = GetType(Integer)


            ' ImportRow copies each row into the retyped columns, converting values to String,
            ' DateTime, Double or Integer as set above.
            For Each dtRowOrigem As DataRow In dt.Rows

                dtNovo.ImportRow(dtRowOrigem)

            Next

            ' After registration the data source must be enabled, or the report would not use the
            ' data.
            RelPacotesLB.RegisterData(dtNovo, "QueryPacotes")
            RelPacotesLB.GetDataSource("QueryPacotes").Enabled = True

            RelPacotesLB.Show()


        Catch ex As Exception

            ' Any failure in fetching, converting or showing the report is passed to
            ' TratamentoDeErros with the message and stack trace.
            TratamentoDeErros("Erro : " & vbNewLine & ex.Message & " Linha : " & ex.StackTrace)


        End Try


    End Sub

    Private Sub ASAPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ASAPToolStripMenuItem.Click

        If TestaSelecaoLB() = False Then
            Exit Sub

        End If

        ' Sets the ASAP property of the selected packages in the selected Gantt to -1; the
        ' matching off command passes Nothing instead.
        AlteraPropiedadePacotesSelecionados(SelectedGantt, "ASAP", -1)
    End Sub

    Private Sub ASAPFalseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ASAPFalseToolStripMenuItem.Click


        If TestaSelecaoLB() = False Then
            Exit Sub

        End If


        ' Passes Nothing as the ASAP value, the counterpart of the -1 set by the ASAP command.
        AlteraPropiedadePacotesSelecionados(SelectedGantt, "ASAP", Nothing)
    End Sub

    Private Sub Gantt1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Gantt1.Click

    End Sub

    Private Sub RadDropDownRelatorios_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadDropDownRelatorios.Click

    End Sub


    Private Sub RadButtonElement42_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadButtonElement42.Click

        ' "" means no company is selected.
        If Trim(gcEmpresa) = "" Then

            MsgBox("Selecione uma Empresa")


            Exit Sub

        End If

        ' The works form is created and shown only the first time; once ofrmObras exists, later
        ' clicks skip the dialog.
        If IsNothing(ofrmObras) Then

            ofrmObras = New frmObras

            ' The form gets the current company and work before it is shown.
            ofrmObras.CodEmpresa = gcEmpresa
            ofrmObras.CodObra = gcCodObraSoldeLix


            Dim result As DialogResult = ofrmObras.ShowDialog()


        End If

        ' Runs whether or not the dialog was shown, refreshing the ribbon's works for the current
        ' user and company.
        ribbonGetObras(gcUsuario, gcEmpresa)

    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
