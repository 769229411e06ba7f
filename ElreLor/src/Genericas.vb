' Gathers shared state and helper routines for code that works on the active Excel workbook. It
' holds an ADODB connection that reads that workbook through the Excel ODBC driver, lookups that
' scan fixed cell ranges on named sheets, and updates to progress forms. OpenDB must run before
' cnn is used, and closeRS should run before rs is reused so that its cursor location can be set.
' Every routine except OpenDB and closeRS catches its own exceptions, shows the message in a box
' and returns an empty, default or Nothing value instead of rethrowing.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop

Module Genericas

    Public strSQL As String
    ''' <summary>
    ''' Running count shared across calls: AtualizaBarraPrimavera adds one on each call, and nothing
    ''' in this module resets it.
    ''' </summary>
    Public lnTotalDeRegistros As Integer
    Public gbPararCalculo As Boolean
    Public oFrmProcesso As frmProcesso
    Public cnn As New ADODB.Connection
    Public rs As New ADODB.Recordset

    ''' <summary>
    ''' Recursive: each call strips the last character, recurses on the rest, then appends that
    ''' character back, so the result builds up right to left until a trailing '\' or an empty
    ''' string returns "". A path with no '\' comes back whole. The recursion depth equals the file
    ''' name's length.
    ''' </summary>
    Function GetFilenameFromPath(ByVal strPath As String) As String
        Dim lcRetorno As String

        ' Returns the rightmost characters of a string up to but not including the rightmost '\'
        ' e.g. 'C:\TEMP\FRED.DOC' becomes 'FRED.DOC'

        Try

            ' And evaluates both sides; on an empty string Right$ gives "", which differs from
            ' "\", so the Len test is what stops the recursion.
            If Microsoft.VisualBasic.Right$(strPath, 1) <> "\" And Len(strPath) > 0 Then

                lcRetorno = GetFilenameFromPath(Microsoft.VisualBasic.Left$(strPath, Len(strPath) - 1)) & Microsoft.VisualBasic.Right$(strPath, 1)

            Else

                lcRetorno = ""

            End If

        Catch ex As Exception
            MsgBox("Erro em GetFilenameFromPath(): " & Chr(13) & Chr(10) & ex.Message)
            lcRetorno = ""
        End Try

        Return lcRetorno

    End Function

    ''' <summary>
    ''' Closing first lets this be called repeatedly; the driver is pointed at the active workbook's
    ''' saved file, built from folder, separator and name.
    ''' </summary>
    Public Sub OpenDB()

        If (cnn.State <> ADODB.ObjectStateEnum.adStateClosed) Then

            cnn.Close()

        End If

        cnn.ConnectionString = "Driver={Microsoft Excel Driver (*.xls, *.xlsx, *.xlsm, *.xlsb)};DBQ=" & ActiveWorkBook.Path & ActiveWorkBook.Application.PathSeparator & ActiveWorkBook.Name
        cnn.Open()

    End Sub

    ''' <summary>
    ''' ADO allows CursorLocation to be set only on a closed recordset, so the close must come
    ''' first; client-side cursors then apply to the next Open on rs.
    ''' </summary>
    Public Sub closeRS()

        If (rs.State <> ADODB.ObjectStateEnum.adStateClosed) Then

            rs.Close()

        End If

        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient

    End Sub

    ''' <summary>
    ''' Two-stage lookup on one sheet: it finds a row whose column 5 equals the description and
    ''' takes that row's column 4 code. It then finds the first row whose column 3 holds that code
    ''' and returns its column 2. If the second scan fails, the outer scan goes on to later
    ''' description matches. It returns "" when nothing matches or on error.
    ''' </summary>
    Function GetLPTabelaDeRelacionamento(ByVal lcLPDescricao As String) As String
        Dim lcRetorno, lcCodLinhaProducao As String
        Dim lnRow As Integer

        ' Esta rotima tem a finalidade de localizar o cod.da Pasta/Pavimento Primavera
        ' pela da Descrição da Linha de Produção.

        Try

            lcRetorno = ""

            lnRow = 2
            Do While lnRow <= 1000

                If ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnRow, 5) = lcLPDescricao Then

                    lcCodLinhaProducao = ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnRow, 4)

                    Dim lnRow2 As Integer = 2
                    Do While lnRow2 <= 1000

                        ' The inner scan restarts at row 2 for each matching description row and
                        ' covers the same 2–1000 range.
                        If ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnRow2, 3) = lcCodLinhaProducao Then

                            lcRetorno = ActiveWorkBook.Worksheets(LcSheetRELACIONAMENTO_PACOTES).Cells(lnRow2, 2)
                            Return lcRetorno

                        End If

                        lnRow2 += 1

                    Loop

                End If

                lnRow += 1
            Loop

        Catch ex As Exception

            MsgBox("Erro em GetLPTabelaDeRelacionamento(): " & Chr(13) & Chr(10) & ex.Message)
            lcRetorno = ""

        End Try

        Return lcRetorno
    End Function

    ''' <summary>
    ''' Writes sequential numbers into column 1, checking the name in the row above: at lnRow = 2 it
    ''' reads B1 and, if that is non-empty, sets A2 to 1; at lnRow = 3 it reads B2 and sets A3 to 2.
    ''' When the name at row k is empty, A(k) is set to 0 and the loop ends. Otherwise it stops
    ''' after row 1000.
    ''' </summary>
    Public Sub RefazCodigosLinhaDeProducao()
        Dim lcNomeLinhaDeProducao As String
        Dim lnRow As Integer
        Try
            lnRow = 2

            Do While lnRow <= 1000

                lcNomeLinhaDeProducao = ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnRow - 1, 2).Value

                If lcNomeLinhaDeProducao <> "" Then

                    ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnRow, 1).Value = lnRow - 1

                Else

                    ActiveWorkBook.Worksheets(LcSheetLinhasDeProducao).Cells(lnRow - 1, 1).Value = 0
                    Exit Do

                End If

                lnRow = lnRow + 1
            Loop

        Catch ex As Exception
            MsgBox("Erro em RefazCodigosLinhaDeProducao(): " & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Sub SalvarListBoxExcel()
        Dim lnTotalItens, lnAvisoRow As Integer
        Try
            ' After this clear, if nothing lies below row 5000, the upward End search stops at row
            ' 1, so items are written from row 2.
            ActiveWorkBook.Worksheets("AVISOS").Range("A1:A5000") = ""
            ' Count - 1 gives -1 for an empty list, so the loop body never runs.
            lnTotalItens = oFrmProgressoPrimavera.ListBox1.Items.Count() - 1
            lnAvisoRow = ActiveWorkBook.Worksheets("AVISOS").Cells(ActiveWorkBook.Worksheets("AVISOS").Rows.Count, 1).End(Excel.XlDirection.xlUp).Row

            For lnCount As Integer = 0 To lnTotalItens

                ActiveWorkBook.Worksheets("AVISOS").Cells(lnAvisoRow + 1, 1).Value = oFrmProgressoPrimavera.ListBox1.Items.Item(lnCount)
                lnAvisoRow = lnAvisoRow + 1

            Next
        Catch ex As Exception
            MsgBox("Erro em SalvarListBoxExcel(): " & Chr(13) & Chr(10) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Percentual is a fraction, for example 0.37, which sets the bar to 37. Values above 1.0 leave
    ''' the bar unchanged. DoEvents lets the form repaint inside long loops.
    ''' </summary>
    Sub AtualizaBarra(ByVal Percentual As Single)

        Try
            If Percentual * 100 <= 100 Then

                oFrmProcesso.ProgressBar1.Value = Percentual * 100

            End If

            Application.DoEvents()

        Catch ex As Exception

            MsgBox("Erro em AtualizaBarra(): " & Chr(13) & Chr(10) & ex.Message)
        End Try
    End Sub

    Sub AtualizaBarraPrimavera(ByVal lcDescLinha As String, ByVal lnNumLinha As Integer, ByVal lnTotalLinhas As Integer, _
                               ByVal lcDescServico As String, ByVal lnNumServico As Integer, ByVal lnTotalServicos As Integer, _
                               ByVal lcLocal As String, ByVal lcAviso As String)
        Dim Percentual As Double
        Try

            With oFrmProgressoPrimavera

                ' When lnTotalLinhas is 0, Percentual keeps its initial 0, so the bar width
                ' becomes 0.
                If lnTotalLinhas > 0 Then Percentual = lnNumLinha / lnTotalLinhas
                .lbNumLinha.Text = "Linha de Produção :" & Str(lnNumLinha) & " de " & Str(lnTotalLinhas)
                .lbDescLinha.Text = lcDescLinha
                .lblProcesso.Width = 700 * Percentual

                If lnTotalServicos > 0 Then Percentual = lnNumServico / lnTotalServicos Else Percentual = 0
                .lbNumServico.Text = "Serviço :" & Str(lnNumServico) & " de " & Str(lnTotalServicos)
                .LbLocal.Text = "Local : " & lcLocal

                .lbDescServico.Text = lcDescServico
                .lbProgressoServicos.Width = 700 * Percentual

                lnTotalDeRegistros = lnTotalDeRegistros + 1
                .lbTotalDeRegistros.Text = "Total de Registros : " & Str(lnTotalDeRegistros)

                If lcAviso <> "" Then .ListBox1.Items.Add(lcAviso)

                ActiveWorkBook.Application.ScreenUpdating = True
                Application.DoEvents()

            End With

        Catch ex As Exception

            MsgBox("Erro em AtualizaBarraPrimavera(): " & Chr(13) & Chr(10) & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Returns column B of the first row in C2:C400 whose value equals lnSecao. It returns "0" when
    ''' nothing matches and Nothing on error.
    ''' </summary>
    Function GetDescLocalOrcamento(ByVal lnSecao As Integer) As String
        Dim lcRetorno As String
        Dim oRange As Excel.Range
        Dim LnRow As Integer

        Try
            lcRetorno = "0"
            oRange = ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Range("C2:C400")

            ' LnRow must start at the range's first row so that it tracks the row of the current
            ' cell.
            LnRow = 2
            For Each SU_Filtro In oRange

                If lnSecao = SU_Filtro Then

                    lcRetorno = ActiveWorkBook.Worksheets(LcSheetTABELA_LOCAIS_ORCAMENTO).Cells(LnRow, 2).Value
                    Exit For

                End If

                LnRow += 1

            Next

        Catch ex As Exception
            MsgBox("Erro em GetDescLocalOrcamento(): " & Chr(13) & Chr(10) & ex.Message)
            lcRetorno = Nothing

        End Try
        Return lcRetorno
    End Function

    ''' <summary>
    ''' Same scan as GetDescLocalOrcamento, but over C5:C400 with LnRow starting at 5; it returns
    ''' "-" when nothing matches.
    ''' </summary>
    Function GetDescPavimento(ByVal lnSecao As Integer) As String
        Dim lcRetorno As String
        Dim oRange As Excel.Range
        Dim LnRow As Integer

        Try
            lcRetorno = "-"
            oRange = ActiveWorkBook.Worksheets(LcSheetCad_Locais).Range("C5:C400")

            LnRow = 5
            For Each SU_Filtro In oRange

                If lnSecao = SU_Filtro Then

                    lcRetorno = ActiveWorkBook.Worksheets(LcSheetCad_Locais).Cells(LnRow, 2).Value
                    Exit For

                End If

                LnRow += 1

            Next

        Catch ex As Exception
            MsgBox("Erro em GetDescPavimento(): " & Chr(13) & Chr(10) & ex.Message)
            lcRetorno = Nothing

        End Try
        Return lcRetorno
    End Function

    ''' <summary>
    ''' Takes the address of the cell vNumber - 1 columns right of A1 on the first worksheet, then
    ''' strips "$" and the row number. For example, 28 gives "$AB$1", then "AB1", then "AB". Column
    ''' letters hold no digits, so removing every "1" leaves only the letters.
    ''' </summary>
    Function ColLetter(ByVal vNumber) As String
        Dim lcRetorno, CellAdd As String

        Try
            lcRetorno = "" ' string to hold the column letter(s)

            ' Get the column letter from cell address
            CellAdd = ActiveWorkBook.worksheets(1).Range("A1").Offset(0, vNumber - 1).Address

            ' Trim the row number to leave only column letter(s)
            lcRetorno = Replace(CellAdd, "$", "")
            lcRetorno = Replace(lcRetorno, ActiveWorkBook.worksheets(1).Range(CellAdd).Row, "")

        Catch ex As Exception
            MsgBox("Erro em ColLetter(): " & Chr(13) & Chr(10) & ex.Message)
            lcRetorno = Nothing
        End Try

        Return lcRetorno
    End Function

End Module
