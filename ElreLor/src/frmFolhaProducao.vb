' Form that lists closed production-sheet dates for one work code, shows the employee balance grid
' for a chosen date or with no date, and can close the current sheet or export the grid to an
' Excel file. Every query takes the work code from CodObra, so callers must set it before the form
' is shown. The date combo drives the grid through its SelectedValueChanged handler, and the
' buttons reset the combo before reloading the grid.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Telerik.WinControls
Imports Telerik.WinControls.UI.Export
Imports Telerik.WinControls.UI

Public Class frmFolhaProducao
    Private _lnCodEmpresa As Integer
    Private _getValorTotalPacote As Double
    Private _lnCodObra As String
    Private _lnCodVersao As Integer
    Private _lnCodLocal As Integer
    Private _lnCodPacote As Integer
    Public Property CodEmpresa() As Integer
        Get
            Return _lnCodEmpresa
        End Get
        Set(ByVal lnValue As Integer)
            _lnCodEmpresa = lnValue
        End Set
    End Property
    ''' <summary>
    ''' Read at Load and by every button, so it must be set before Show; the other code properties
    ''' are only stored here.
    ''' </summary>
    Public Property CodObra() As String
        Get
            Return _lnCodObra
        End Get
        Set(ByVal lnValue As String)
            _lnCodObra = lnValue
        End Set
    End Property
    Public Property CodVersao() As Integer
        Get
            Return _lnCodVersao
        End Get
        Set(ByVal lnValue As Integer)
            _lnCodVersao = lnValue
        End Set
    End Property
    Public Property CodLocal() As Integer
        Get
            Return _lnCodLocal
        End Get
        Set(ByVal lnValue As Integer)
            _lnCodLocal = lnValue
        End Set
    End Property

    Public Property CodPacote() As Integer
        Get
            Return _lnCodPacote
        End Get
        Set(ByVal lnValue As Integer)
            _lnCodPacote = lnValue
        End Set
    End Property

    Public Property pLcDescPacote As String

    ''' <summary>
    ''' Fills the combo with one item per closed sheet, using the same date text as both description
    ''' and value, so the later DateTime conversions depend on that text parsing back as a date.
    ''' </summary>
    Private Sub LoadDatasFolhasFechadas()
        Dim loTableFolhas As New DataTable
        Dim lnDataFechamento As String
        Dim lnDataValue As String

        Try

            loTableFolhas = GetDataFolhasDeProducao(_lnCodObra)

            For Each loFolha As DataRow In loTableFolhas.Rows
                lnDataFechamento = loFolha("DATA_FECHAMENTO_FOLHA").ToString()
                lnDataValue = loFolha("DATA_FECHAMENTO_FOLHA").ToString()
                cbxFolha.Items.Add(New Geral.ListBoxItem(lnDataFechamento, lnDataValue))
            Next

            cbxFolha.DisplayMember = "Description"
            cbxFolha.ValueMember = "Value"
        Catch ex As Exception

        End Try

    End Sub
    Public TasksTable As DataTable
    Private loUpdate As Boolean = False
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        grdFolha.PrintPreview()

    End Sub


    ''' <summary>
    ''' Clearing the selection raises SelectedValueChanged, which returns early on a null item, so
    ''' the grid shown here is the one loaded with no closing date.
    ''' </summary>
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        cbxFolha.Text = ""
        cbxFolha.SelectedValue = Nothing
        grdFolha.DataSource = GetDataSaldoFolhaFuncionario(_lnCodObra, Nothing)

    End Sub

    ''' <summary>
    ''' Dates load before the grid so the combo is populated when the user first sees the form.
    ''' </summary>
    Private Sub frmFolhaProducao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadDatasFolhasFechadas()
        LoadSaldoFolha()
    End Sub

    Private Sub LoadSaldoFolha()
        grdFolha.DataSource = GetDataSaldoFolhaFuncionario(_lnCodObra, Nothing)
    End Sub

    ''' <summary>
    ''' The grid is reset to the no-date balance before asking, so the user sees what will be
    ''' closed; No or Cancel leaves that view in place.
    ''' </summary>
    Private Sub RadButton2_Click(sender As Object, e As EventArgs) Handles RadButton2.Click
        Dim loFechamentoFolhaResultado As DialogResult

        cbxFolha.Text = ""
        cbxFolha.SelectedValue = Nothing
        grdFolha.DataSource = GetDataSaldoFolhaFuncionario(_lnCodObra, Nothing)

        loFechamentoFolhaResultado = MessageBox.Show(Me, "Deseja realizar o fechamento da folha de produçao?", "SoldeLix", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        If loFechamentoFolhaResultado = Windows.Forms.DialogResult.Yes Then
            ' Only a True result clears the grid; a False result leaves the balance showing
            ' without a message.
            If UpdateFechamentoFolha(_lnCodObra) = True Then
                MsgBox("Fechamento da folha realizado com sucesso.")
                cbxFolha.Text = ""
                cbxFolha.SelectedValue = Nothing
                grdFolha.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns when the item is null, which happens each time a button resets the selection.
    ''' </summary>
    Private Sub cbxFolha_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxFolha.SelectedValueChanged
        If IsNothing(cbxFolha.SelectedItem) Then
            Exit Sub
        End If

        Dim lnDataFechamentoSelecionada As DateTime

        ' The item's Value is the date string, converted to DateTime here; a string that does not
        ' parse throws.
        lnDataFechamentoSelecionada = cbxFolha.SelectedItem.Value

        grdFolha.DataSource = GetDataSaldoFolhaFuncionario(_lnCodObra, lnDataFechamentoSelecionada)
    End Sub

    ''' <summary>
    ''' Export needs a chosen closing date, because the date forms part of the suggested file name.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        If IsNothing(cbxFolha.SelectedItem) Then
            Exit Sub
        End If

        Dim lnDataFechamentoSelecionada As DateTime

        lnDataFechamentoSelecionada = cbxFolha.SelectedItem.Value

        ' The date is written as dd-MM-yyyy, for example 5 March 2024 gives 05-03-2024, avoiding
        ' slashes that file names cannot contain.
        SaveFileDialog1.FileName = "Exportacao_Folha_" + _lcNomeObraSitePCP + "_" + lnDataFechamentoSelecionada.ToString("dd-MM-yyyy") + ".xls"

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog1.FileName.Equals(String.Empty) Then
                RadMessageBox.SetThemeName(Me.grdFolha.ThemeName)
                RadMessageBox.Show("Favor selecionar um nome para o arquivo.")
                Return
            End If

            Dim fileName As String = SaveFileDialog1.FileName

            Dim OpenAfterFinishing As Boolean = False

            ' Exports all summaries, visual styling and hierarchy while leaving out hidden
            ' columns, so the file matches what the grid shows.
            Dim gridExporter As ExportToExcelML = New ExportToExcelML(grdFolha)
            gridExporter.SummariesExportOption = SummariesOption.ExportAll
            gridExporter.ExportVisualSettings = True
            gridExporter.ExportHierarchy = True
            gridExporter.HiddenColumnOption = HiddenOption.DoNotExport

            Try
                Me.Cursor = Cursors.WaitCursor
                gridExporter.RunExport(fileName)


                RadMessageBox.SetThemeName(grdFolha.ThemeName)
                Dim result As DialogResult = RadMessageBox.Show("Exportação Realizada com sucesso. Deseja abrir o arquivo?", "Export to Excel", MessageBoxButtons.YesNo, RadMessageIcon.Question)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    ' Set only when RunExport has finished without throwing and the user answers
                    ' Yes.
                    OpenAfterFinishing = True
                End If
            Catch ex As IOException
                RadMessageBox.SetThemeName(grdFolha.ThemeName)
                RadMessageBox.Show(Me, ex.Message, "I/O Error", MessageBoxButtons.OK, RadMessageIcon.[Error])
            Finally
                Me.Cursor = Cursors.Default
            End Try

            If OpenAfterFinishing Then
                Try
                    ' Opens the file with the program the system associates with its extension; a
                    ' failure is shown with its message.
                    Process.Start(fileName)
                Catch ex As Exception
                    Dim message As String = String.Format("Não foi possível abrir o arquivo no seu sistema." & vbLf & "Error message: {0}", ex.Message)
                    RadMessageBox.Show(message, "Open File", MessageBoxButtons.OK, RadMessageIcon.[Error])
                End Try
            End If
        End If


    End Sub

End Class
