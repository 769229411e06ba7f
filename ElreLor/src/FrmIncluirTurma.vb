' Form for creating or editing a crew record ("turma") of a work site, together with its sub-crews
' and their percentage shares. The caller sets CodEmpresa, CodObra, pcModo and, when editing, the
' existing values before showing the form. Load either binds the grid to a two-row in-memory table
' or loads the stored sub-crews. In "Incluir" mode, grid edits stay in the in-memory DataSet and
' are written on save, after the crew insert succeeds. In "Alterar" mode, each grid add, delete or
' cell change is written at once, and ValidaFatores gates both paths.
Imports Telerik.WinControls

Public Class FrmIncluirTurma

    Private _lnCodEmpresa As Integer
    ''' <summary>
    ''' Work code kept as a String and passed to every data call and to both selection dialogs.
    ''' </summary>
    Private _lnCodObra As String

    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal value As Integer)
            _lnCodEmpresa = value
        End Set
    End Property
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal value As String)
            _lnCodObra = value
        End Set
    End Property

    ''' <summary>
    ''' "Incluir" creates and "Alterar" edits. With any other value, save does nothing and Load
    ''' builds the default sub-crews.
    ''' </summary>
    Public Property pcModo As String
    Public Property pcTURMA As String
    Public Property pcDESCRICAO As String
    Public Property pcSERVICO As String
    ''' <summary>
    ''' Identifies the stored crew to update; a value of 0 stops saving in "Alterar" mode.
    ''' </summary>
    Public Property pnUNIQUEIDTURMA As Double
    ''' <summary>
    ''' Parent crew id; it is set to 0 when the parent selection dialog is cancelled.
    ''' </summary>
    Public Property pnUNIQUEIDTURMAMAE As Double
    Public Property pcSTATUS As String
    Public Property pcDescricaoSERVICO As String
    Public Property pcDescricaoTURMAMAE As String
    Public Property pcProgramacao As String

    ''' <summary>
    ''' Created only by CriaSubTurmas, so it is filled in "Incluir" mode and left unset after an
    ''' "Alterar" load.
    ''' </summary>
    Dim dtsBDTemp As DataSet

    Private Sub RadButton4_Click(sender As Object, e As EventArgs) Handles RadButton4.Click
        Salvar_Click()
    End Sub

    Private Sub Salvar_Click()
        pcTURMA = edtTurma.Text
        ' An empty crew code ends the save with no message, unlike an empty description.
        If pcTURMA = "" Then
            Exit Sub
        End If
        pcDESCRICAO = edtDescricao.Text
        If pcDESCRICAO = "" Then
            MsgBox("Informe uma Descrição")
            Exit Sub
        End If
        pcSTATUS = "N"
        If chkStatus.Checked Then
            pcSTATUS = "S"
        End If

        ' The shares must total 100 before either mode writes anything.
        If Not ValidaFatores() Then
            Exit Sub
        End If

        If pcModo = "Incluir" Then
            ' Each share is stored as a fraction, e.g. 100 becomes 1. A failed sub-crew insert
            ' shows a message, but the loop goes on and the form still closes with OK.
            If InsertTurma(_lnCodObra, pcTURMA, pcDESCRICAO, pnUNIQUEIDTURMAMAE, pcSERVICO, pcSTATUS) Then
                Dim vSubturma As String
                Dim fFator As Double
                For Each pRow As DataRow In dtsBDTemp.Tables("ASUBTURMAS").Rows
                    vSubturma = pRow.Item("SUBTURMA")
                    fFator = pRow.Item("FATOR_PERCENTUAL") / 100
                    If Not InsertSubTurma(_lnCodObra, pcTURMA, vSubturma, fFator) Then
                        MsgBox("Erro ao Incluir Sub Turma")
                    End If
                Next
                MsgBox("Turma Incluida")
                Me.DialogResult = DialogResult.OK
            End If
        End If

        If pcModo = "Alterar" Then
            If pnUNIQUEIDTURMA = 0 Then
                Exit Sub
            End If

            If UpdateTurma(_lnCodObra, pcTURMA, pcDESCRICAO, pnUNIQUEIDTURMA, pnUNIQUEIDTURMAMAE, pcSERVICO, pcSTATUS) Then
                ' When a programming value was passed in, the employees on it are moved to the
                ' crew code; the result of that call is not checked.
                If pcProgramacao <> "" Then
                    UpdateFuncionariosTurma(_lnCodObra, pcProgramacao, pcTURMA)
                End If
                MsgBox("Turma Alterada")
                Me.DialogResult = DialogResult.OK
            End If
        End If

    End Sub

    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click
        SelecionaServico_Click()
    End Sub

    Private Sub SelecionaServico_Click()
        Dim F As New frmSelecionaServico
        F.CodEmpresa = _lnCodEmpresa
        F.CodObra = _lnCodObra

        ' Cancelling the dialog clears any service chosen earlier instead of keeping it.
        Dim r As DialogResult = F.ShowDialog()
        If r = Windows.Forms.DialogResult.OK Then
            pcSERVICO = F.pSelected
            edtServico.Text = F.pDescricao
        Else
            pcSERVICO = ""
            edtServico.Text = ""
        End If
        F.Dispose()
    End Sub

    Private Sub RadButton3_Click(sender As Object, e As EventArgs) Handles RadButton3.Click
        Me.Close()
    End Sub

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        SelecionaTurma_Click()
    End Sub

    Private Sub SelecionaTurma_Click()
        Dim F As New FrmSelecionaTurma2
        F.CodEmpresa = _lnCodEmpresa
        F.CodObra = _lnCodObra

        ' Set before ShowDialog so the selection dialog receives it when it opens.
        F.pTurmaMae = True

        Dim r As DialogResult = F.ShowDialog()
        If r = Windows.Forms.DialogResult.OK Then
            pnUNIQUEIDTURMAMAE = F.pSelected
            edtDescricaoTurmaMae.Text = F.pDescricao
        Else
            pnUNIQUEIDTURMAMAE = 0
            edtDescricaoTurmaMae.Text = ""
        End If
        F.Dispose()
    End Sub

    Private Sub FrmIncluirTurma_Load(sender As Object, e As EventArgs) Handles Me.Load
        If pcModo = "Alterar" Then
            edtTurma.Text = pcTURMA
            edtDescricao.Text = pcDESCRICAO
            edtDescricaoTurmaMae.Text = pcDescricaoTURMAMAE
            edtServico.Text = pcDescricaoSERVICO
            ' Status is kept as "S" or "N" and shown as the checkbox state.
            chkStatus.Checked = (pcSTATUS = "S")
            LoadSubTurmas()
            Exit Sub
        End If
        CriaSubTurmas()
    End Sub

    Private Sub CriaSubTurmas()
        dtsBDTemp = New DataSet
        Dim aSubTurmas As DataTable
        aSubTurmas = New DataTable("ASUBTURMAS")
        aSubTurmas.Columns.Add("OBRA", GetType(String))
        aSubTurmas.Columns.Add("TURMA", GetType(String))
        aSubTurmas.Columns.Add("SUBTURMA", GetType(String))
        aSubTurmas.Columns.Add("FATOR", GetType(Double))
        aSubTurmas.Columns.Add("FATOR_PERCENTUAL", GetType(Double))
        dtsBDTemp.Tables.Add(aSubTurmas)
        ' Defaults are PROFISSIONAIS at 100% (factor 1) and AJUDANTES at 0%, so an untouched new
        ' crew passes ValidaFatores. The DataTable converts the text values to the Double columns.
        dtsBDTemp.Tables("ASUBTURMAS").Rows.Add(_lnCodObra, "", "PROFISSIONAIS", "1", "100")
        dtsBDTemp.Tables("ASUBTURMAS").Rows.Add(_lnCodObra, "", "AJUDANTES", "0", "0")

        grdSubTurma.DataSource = dtsBDTemp.Tables("ASUBTURMAS")

    End Sub

    Private Sub LoadSubTurmas()
        grdSubTurma.DataSource = GetDataSUBTURMAS(_lnCodObra, pcTURMA, "-1", "-1", "-1")
    End Sub

    Private Sub grdSubTurma_CellValueChanged(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles grdSubTurma.CellValueChanged
        ' In "Incluir" mode, edits live only in the in-memory table until save.
        If pcModo <> "Alterar" Then
            Exit Sub
        End If

        If IsNothing(grdSubTurma.SelectedRows) Then
            Exit Sub
        End If
        If grdSubTurma.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim vSubTurma As String
        Dim vIndex As Integer
        ' The sub-crew key comes from the first selected row, not from the row named in the event.
        vIndex = grdSubTurma.SelectedRows(0).Index
        vSubTurma = grdSubTurma.SelectedRows(0).ViewInfo.Rows(vIndex).Cells("SUBTURMA").Value

        Dim vColName As String
        Dim vValue As Object
        vColName = e.Column.Name
        vValue = e.Value

        ' The percent column is stored as the FATOR fraction, e.g. 25 is written as 0.25.
        If vColName = "FATOR_PERCENTUAL" Then
            vValue = vValue / 100
            vColName = "FATOR"
        End If

        ' The change is written only when the shares total exactly 100. An edit leaving any other
        ' total stays in the grid and is saved with the edit that brings the total to 100.
        If Not ValidaFatores() Then
            Exit Sub
        End If

        ' After a share change, every row's factor is rewritten, so the stored factors match the
        ' grid total of 100.
        If vColName = "FATOR" Then
            For wIndex As Integer = 0 To grdSubTurma.Rows.Count - 1
                ' Each row is reached through the ViewInfo of the first grid row, indexed by
                ' wIndex.
                Dim wCells = grdSubTurma.Rows(0).ViewInfo.Rows(wIndex).Cells
                If Not UpdatesSUBTURMAColumn(_lnCodObra, pcTURMA, wCells("SUBTURMA").Value, "FATOR", wCells("FATOR_PERCENTUAL").Value / 100) Then
                    MsgBox("Erro ao alterar valor.")
                End If
            Next
            Exit Sub
        End If

        If Not UpdatesSUBTURMAColumn(_lnCodObra, pcTURMA, vSubTurma, vColName, vValue) Then
            MsgBox("Erro ao alterar valor.")
        End If

    End Sub

    Private Sub grdSubTurma_CreateRow(sender As Object, e As Telerik.WinControls.UI.GridViewCreateRowEventArgs) Handles grdSubTurma.CreateRow

    End Sub

    Private Sub grdSubTurma_CreateRowInfo(sender As Object, e As Telerik.WinControls.UI.GridViewCreateRowInfoEventArgs) Handles grdSubTurma.CreateRowInfo

    End Sub

    Private Sub grdSubTurma_UserAddedRow(sender As Object, e As Telerik.WinControls.UI.GridViewRowEventArgs) Handles grdSubTurma.UserAddedRow
        If pcModo <> "Alterar" Then
            Exit Sub
        End If

        Dim vSubTurma, vFator As String

        ' Values are read from the DataRow bound behind the new grid row.
        vSubTurma = e.Row.DataBoundItem.Row("SUBTURMA")
        vFator = e.Row.DataBoundItem.Row("FATOR_PERCENTUAL") / 100

        ' The grid is reloaded from storage after a successful insert so it shows the stored row.
        If InsertSubTurma(_lnCodObra, pcTURMA, vSubTurma, vFator) Then
            LoadSubTurmas()
        End If

    End Sub

    Private Sub grdSubTurma_UserDeletedRow(sender As Object, e As Telerik.WinControls.UI.GridViewRowEventArgs) Handles grdSubTurma.UserDeletedRow
    End Sub

    ''' <summary>
    ''' The delete is written in the Deleting event, before the grid removes the row, and the grid
    ''' is then reloaded from storage.
    ''' </summary>
    Private Sub grdSubTurma_UserDeletingRow(sender As Object, e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles grdSubTurma.UserDeletingRow
        If pcModo <> "Alterar" Then
            Exit Sub
        End If

        Dim vSubTurma As String

        ' Only the first row in e.Rows is used as the sub-crew to delete.
        vSubTurma = e.Rows(0).DataBoundItem.Row("SUBTURMA")

        If DeleteSubTurma(_lnCodObra, pcTURMA, vSubTurma) Then
            LoadSubTurmas()
        End If
    End Sub

    ''' <summary>
    ''' Sums FATOR_PERCENTUAL over all grid rows as Decimal and accepts only exactly 100. For
    ''' example, 60+40 passes, 70+40 gives the "ultrapassar" message, 60+30 gives the "deve
    ''' resultar" message, and an empty grid is refused first.
    ''' </summary>
    Private Function ValidaFatores() As Boolean
        Dim nSoma As Decimal
        nSoma = 0
        If grdSubTurma.Rows.Count = 0 Then
            MsgBox("A turma deve possuir no minimo uma SubTurma.")
            Return False
        End If
        For wIndex As Integer = 0 To grdSubTurma.Rows.Count - 1
            nSoma += CDec(grdSubTurma.Rows(0).ViewInfo.Rows(wIndex).Cells("FATOR_PERCENTUAL").Value)
        Next
        If nSoma > 100 Then
            MsgBox("A soma dos fatores não podem ultrapassar 100%.")
            Return False
        End If
        If nSoma < 100 Then
            MsgBox("A soma dos fatores deve resultar em 100%.")
            Return False
        End If
        Return True
    End Function

End Class
