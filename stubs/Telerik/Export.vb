' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI.Export.ExportToExcelML): writes a grid's
' master rows (and the loaded child rows, with ExportHierarchy) as a SpreadsheetML 2003 workbook.
Imports System.Xml

Namespace Telerik.WinControls.UI.Export

    Public Class ExportToExcelML
        Private ReadOnly _grid As RadGridView
        Private Const Ss = "urn:schemas-microsoft-com:office:spreadsheet"

        Public Sub New(grid As RadGridView)
            _grid = grid
        End Sub

        Public Property ExportHierarchy As Boolean
        ''' <summary>
        ''' Stored but never read. No fonts, colors or column formats of the grid reach the file,
        ''' unlike Telerik, where this exports the grid's visual settings.
        ''' </summary>
        Public Property ExportVisualSettings As Boolean
        Public Property HiddenColumnOption As HiddenOption
        Public Property SummariesExportOption As SummariesOption

        Public Sub RunExport(fileName As String)
            Dim master = _grid.MasterTemplate
            Using w = XmlWriter.Create(fileName, New XmlWriterSettings() With {.Indent = True})
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", Ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, Ss)
                w.WriteStartElement("Styles", Ss)
                For Each st In {"h|1|", "d||dd/mm/yyyy"}
                    Dim p = st.Split("|"c)
                    w.WriteStartElement("Style", Ss)
                    w.WriteAttributeString("ss", "ID", Ss, p(0))
                    If p(1) <> "" Then
                        w.WriteStartElement("Font", Ss)
                        w.WriteAttributeString("ss", "Bold", Ss, "1")
                        w.WriteEndElement()
                    End If
                    If p(2) <> "" Then
                        w.WriteStartElement("NumberFormat", Ss)
                        w.WriteAttributeString("ss", "Format", Ss, p(2))
                        w.WriteEndElement()
                    End If
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteStartElement("Worksheet", Ss)
                ' Always named Sheet1. This exporter has no sheet-name setting, unlike Telerik's
                ' ExportToExcelML, which lets it be chosen.
                w.WriteAttributeString("ss", "Name", Ss, "Sheet1")
                w.WriteStartElement("Table", Ss)
                Dim cols = Columns(master)
                WriteRow(w, cols.Select(Function(c) CObj(If(c.HeaderText, c.Name))), "h")
                For Each r In master.Rows.Items
                    WriteRow(w, cols.Select(Function(c) r.GetValue(c)), Nothing)
                    If ExportHierarchy AndAlso r.Children IsNot Nothing AndAlso r.Children.Count > 0 Then
                        Dim childCols = Columns(r.Children.Template)
                        WriteRow(w, childCols.Select(Function(c) CObj(If(c.HeaderText, c.Name))), "h")
                        For Each cr In r.Children.Items
                            WriteRow(w, childCols.Select(Function(c) cr.GetValue(c)), Nothing)
                        Next
                    End If
                Next
                If SummariesExportOption = SummariesOption.ExportAll AndAlso master.SummaryRowsBottom.Count > 0 Then
                    WriteRow(w, cols.Select(Function(c) CObj(master.SummaryText(c.Name, master.Rows))), "h")
                End If
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
            End Using
        End Sub

        Private Function Columns(t As GridViewTemplate) As List(Of GridViewDataColumn)
            Return t.Columns.Where(Function(c) c.IsVisible OrElse HiddenColumnOption <> HiddenOption.DoNotExport).ToList()
        End Function

        Private Shared Sub WriteRow(w As XmlWriter, values As IEnumerable(Of Object), style As String)
            w.WriteStartElement("Row", Ss)
            For Each v In values
                w.WriteStartElement("Cell", Ss)
                Dim st = If(TypeOf v Is Date, "d", style)
                If st IsNot Nothing Then w.WriteAttributeString("ss", "StyleID", Ss, st)
                w.WriteStartElement("Data", Ss)
                If TypeOf v Is Date Then
                    w.WriteAttributeString("ss", "Type", Ss, "DateTime")
                    w.WriteString(CDate(v).ToString("yyyy-MM-ddTHH:mm:ss"))
                ElseIf v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso Not TypeOf v Is Boolean AndAlso IsNumeric(v) Then
                    w.WriteAttributeString("ss", "Type", Ss, "Number")
                    w.WriteString(Convert.ToDouble(v).ToString(System.Globalization.CultureInfo.InvariantCulture))
                Else
                    w.WriteAttributeString("ss", "Type", Ss, "String")
                    w.WriteString(If(v Is Nothing OrElse IsDBNull(v), "", v.ToString()))
                End If
                w.WriteEndElement()
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Sub
    End Class

    Public Enum HiddenOption
        DoNotExport
    End Enum

    Public Enum SummariesOption
        ExportAll
    End Enum

End Namespace
