' Stand-in for FastReport.Report: reads a plain .frx template, lays out the rows it is given (or that its own query
' reads) as the template's bands say, and shows the pages in a preview window that can print.
Namespace FastReport

    Public Class Report
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private Const Px As Single = 3.78F ' pixels per millimetre
        Private _frx As String = ""
        Private _template As XElement
        Private _page As XElement
        Private _pages As List(Of Preview.PreparedPage)
        Private _text As System.Text.StringBuilder
        Private _y, _left, _bottom As Single
        Private ReadOnly _rows As New Collections.Generic.Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _sums As New Collections.Generic.Dictionary(Of String, Double)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Dictionary As New Data.Dictionary
        Public ReadOnly Property Parameters As New Data.ParameterCollection

        ' The text of the last prepared report: one line per printed band, its texts separated by tabs.
        Public ReadOnly Property PreparedText As String = ""

        ' The template as a designer's resources carry it (ApplyResources sets it).
        Public Property ReportResourceString As String
            Get
                Return _frx
            End Get
            Set(value As String)
                LoadFromString(value)
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub LoadFromString(frx As String)
            _frx = frx
            _template = XElement.Parse(frx)
            Dictionary.Connections.Clear() : Dictionary.DataSources.Clear() : Dictionary.Relations.Clear() : Dictionary.Totals.Clear()
            Parameters.Clear()
            If _template.Element("Dictionary") Is Nothing Then Return
            For Each el In _template.Element("Dictionary").Elements()
                Select Case el.Name.LocalName
                    Case "TableDataSource" : Dictionary.DataSources.Add(NewSource(el))
                    Case "Parameter" : Parameters.Add(New Data.Parameter With {.Name = el.@Name, .Value = el.@Value})
                    Case "Relation" : Dictionary.Relations.Add(el)
                    Case "Total" : Dictionary.Totals.Add(el)
                    Case Else
                        If el.Name.LocalName.EndsWith("DataConnection") Then
                            Dim c As New Data.DataConnectionBase With {.ConnectionString = If(el.@ConnectionString, ""), .ConnectionStringExpression = If(el.@ConnectionStringExpression, "")}
                            For Each t In el.Elements("TableDataSource")
                                Dim s = NewSource(t)
                                s.Query = t
                                c.Sources.Add(s)
                                Dictionary.DataSources.Add(s)
                            Next
                            Dictionary.Connections.Add(c)
                        End If
                End Select
            Next
        End Sub

        Private Shared Function NewSource(el As XElement) As Data.DataSourceBase
            Return New Data.DataSourceBase With {.Name = el.@Name, .Enabled = (el.@Enabled = "true")}
        End Function

        Public Sub RegisterData(table As DataTable, name As String)
            Dim s = GetDataSource(name)
            If s Is Nothing Then
                s = New Data.DataSourceBase With {.Name = name}
                Dictionary.DataSources.Add(s)
            End If
            s.Table = table
        End Sub

        Public Function GetDataSource(name As String) As Data.DataSourceBase
            Return Dictionary.DataSources.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub SetParameterValue(name As String, value As Object)
            Dim p = Parameters.FirstOrDefault(Function(x) x.Name = name)
            If p Is Nothing Then
                p = New Data.Parameter With {.Name = name}
                Parameters.Add(p)
            End If
            p.Value = value
        End Sub

        ' Prepares the report and shows it; with PCP_AUTO_ANSWER set (unattended runs) it only prepares it.
        Public Sub Show()
            Prepare()
            If Environment.GetEnvironmentVariable("PCP_AUTO_ANSWER") <> "" Then Return
            Using f As New Preview.PreviewForm(If(_template?.Attribute("ReportInfo.Name")?.Value, "Relatório"), _pages)
                f.ShowDialog()
            End Using
        End Sub

        Private Sub Prepare()
            _pages = New List(Of Preview.PreparedPage)
            _text = New System.Text.StringBuilder
            _sums.Clear()
            If _template Is Nothing Then Return
            For Each c In Dictionary.Connections
                For Each s In c.Sources.Where(Function(x) x.Enabled)
                    s.Table = RunQuery(c, s)
                Next
            Next
            For Each page In _template.Elements("ReportPage")
                _page = page
                _rows.Clear()
                NewPage(False)
                PrintBand(page.Element("ReportTitleBand"))
                PrintBand(page.Element("PageHeaderBand"))
                For Each b In ChildBands(page)
                    _rows.Clear()
                    PrintData(b, Nothing)
                Next
                PrintBand(page.Element("ReportSummaryBand"))
            Next
            _PreparedText = _text.ToString()
        End Sub

        Private Sub NewPage(header As Boolean)
            Dim p As New Preview.PreparedPage With {.Width = Num(_page, "PaperWidth", 210) * Px, .Height = Num(_page, "PaperHeight", 297) * Px}
            _pages.Add(p)
            _left = Num(_page, "LeftMargin", 10) * Px
            _y = Num(_page, "TopMargin", 10) * Px
            _bottom = p.Height - Num(_page, "BottomMargin", 10) * Px
            If header Then PrintBand(_page.Element("PageHeaderBand"))
        End Sub

        ' A band prints its TextObjects at the current height; a total printed on it starts again afterwards.
        Private Sub PrintBand(band As XElement)
            If band Is Nothing Then Return
            Dim h = Num(band, "Height", 0)
            If _y + h > _bottom AndAlso _pages.Last().Items.Count > 0 Then NewPage(True)
            Dim texts As New List(Of String)
            ' Only TextObject elements are laid out. Pictures, lines, shapes and the other report
            ' objects that FastReport draws on a band are left out here.
            For Each t In band.Elements("TextObject")
                Dim s = Expand(t.@Text, t)
                texts.Add(s)
                _pages.Last().Items.Add(New Preview.PreparedItem With {
                    .Bounds = New RectangleF(_left + Num(t, "Left", 0), _y + Num(t, "Top", 0), Num(t, "Width", 100), Num(t, "Height", 18)),
                    .Text = s, .Font = t.@Font,
                    .Align = If(t.@HorzAlign = "Right", StringAlignment.Far, If(t.@HorzAlign = "Center", StringAlignment.Center, StringAlignment.Near))})
            Next
            _y += h
            _text.AppendLine(String.Join(vbTab, texts))
            For Each tot In Dictionary.Totals.Where(Function(x) x.@PrintOn = band.@Name)
                _sums(tot.@Name) = 0
            Next
        End Sub

        ' A DataBand prints once per row (then its nested bands); a GroupHeaderBand once per value of its Condition,
        ' in the order the rows come, with its nested bands over that group's rows and its GroupFooterBand after them.
        Private Sub PrintData(band As XElement, rows As List(Of DataRow))
            Dim data = If(band.Name.LocalName = "DataBand", band, band.Descendants("DataBand").First())
            Dim src = data.@DataSource
            If rows Is Nothing Then rows = SourceRows(src)
            If band.Name.LocalName = "DataBand" Then
                For Each r In rows
                    _rows(src) = r
                    For Each tot In Dictionary.Totals.Where(Function(x) x.@Evaluator = band.@Name)
                        Dim v = Value(tot.@Expression)
                        _sums(tot.@Name) = Sum(tot.@Name) + If(tot.@TotalType = "Count", 1, If(IsNumeric(v), CDbl(v), 0))
                    Next
                    PrintBand(band)
                    For Each child In ChildBands(band)
                        PrintData(child, Nothing)
                    Next
                Next
            Else
                ' Groups keep the order in which their first rows arrive, whereas FastReport's
                ' GroupHeaderBand sorts the rows by its condition unless its SortOrder says
                ' otherwise.
                For Each g In rows.GroupBy(Function(r)
                                               _rows(src) = r
                                               Return Expand(band.@Condition, Nothing)
                                           End Function)
                    _rows(src) = g.First()
                    PrintBand(band)
                    For Each child In ChildBands(band)
                        PrintData(child, g.ToList())
                    Next
                    _rows(src) = g.Last()
                    PrintBand(band.Element("GroupFooterBand"))
                Next
            End If
        End Sub

        Private Shared Function ChildBands(el As XElement) As IEnumerable(Of XElement)
            Return el.Elements().Where(Function(e) e.Name.LocalName = "DataBand" OrElse e.Name.LocalName = "GroupHeaderBand").ToList()
        End Function

        ' The rows of a source; a Relation whose parent row is being printed keeps the child rows that match it.
        Private Function SourceRows(src As String) As List(Of DataRow)
            Dim s = GetDataSource(src)
            If s Is Nothing OrElse Not s.Enabled OrElse s.Table Is Nothing Then Return New List(Of DataRow)
            Dim rows = s.Table.Rows.Cast(Of DataRow)().ToList()
            For Each rel In Dictionary.Relations.Where(Function(x) x.@ChildDataSource = src AndAlso _rows.ContainsKey(x.@ParentDataSource))
                Dim parent = _rows(rel.@ParentDataSource)
                Dim pc = rel.@ParentColumns.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                Dim cc = rel.@ChildColumns.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                rows = rows.Where(Function(r) Enumerable.Range(0, pc.Length).All(Function(i) r(cc(i)).ToString() = parent(pc(i)).ToString())).ToList()
            Next
            Return rows
        End Function

        ' A bracketed name: Source.Column of the row being printed, a total, a parameter, or Date.
        Private Function Token(name As String) As Object
            Dim dot = name.IndexOf("."c)
            If dot > 0 AndAlso _rows.ContainsKey(name.Substring(0, dot)) Then
                Dim r = _rows(name.Substring(0, dot))
                Return If(r.Table.Columns.Contains(name.Substring(dot + 1)), r(name.Substring(dot + 1)), Nothing)
            End If
            If Dictionary.Totals.Any(Function(x) x.@Name = name) Then Return Sum(name)
            Dim p = Parameters.FirstOrDefault(Function(x) x.Name = name)
            If p IsNot Nothing Then Return p.Value
            If name = "Date" Then Return Date.Now
            Return Nothing
        End Function

        Private Function Value(expr As String) As Object
            Dim m = System.Text.RegularExpressions.Regex.Match(If(expr, ""), "^\[([^\[\]]+)\]$")
            Return If(m.Success, Token(m.Groups(1).Value), Expand(expr, Nothing))
        End Function

        Private Function Expand(s As String, fmt As XElement) As String
            ' Only plain bracketed names are replaced, and a name that nothing matches gives empty
            ' text. FastReport compiles whatever stands in brackets as an expression, including
            ' system variables such as page numbers. So here [A.B * 2] looks for a column named "B
            ' * 2", finds none and prints as empty, where FastReport would evaluate it.
            Return System.Text.RegularExpressions.Regex.Replace(If(s, ""), "\[([^\[\]]+)\]", Function(m) Formatted(Token(m.Groups(1).Value), fmt))
        End Function

        ' FastReport's Format attributes: Number, Currency (Format.DecimalDigits), Date (Format.Format).
        Private Shared Function Formatted(v As Object, t As XElement) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If t Is Nothing Then Return v.ToString()
            Dim f = If(t.Attribute("Format.Format")?.Value, "")
            Dim digits = If(t.Attribute("Format.DecimalDigits")?.Value, "2")
            ' Only these three Format kinds get their own format string. Kinds FastReport also
            ' formats, such as Percent or Boolean, fall back here to Format.Format when it is set,
            ' else to plain ToString.
            Select Case t.@Format
                Case "Number" : f = "N" & digits
                Case "Currency" : f = "C" & digits
                Case "Date" : If f = "" Then f = "d"
            End Select
            If f <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(f, Nothing)
            Return v.ToString()
        End Function

        Private Function Sum(name As String) As Double
            Dim v As Double
            _sums.TryGetValue(name, v)
            Return v
        End Function

        Private Shared Function Num(el As XElement, name As String, def As Single) As Single
            Dim a = el.Attribute(name)
            Return If(a Is Nothing, def, CSng(Val(a.Value)))
        End Function

        ' Runs a template's own query on PostgreSQL, with its CommandParameters taken from the report's parameters.
        Private Function RunQuery(c As Data.DataConnectionBase, s As Data.DataSourceBase) As DataTable
            Dim t As New DataTable(s.Name)
            Dim cs = If(c.ConnectionStringExpression <> "", Expand(c.ConnectionStringExpression, Nothing), c.ConnectionString)
            ' Every connection element, whatever its type, is opened with Npgsql here, while
            ' FastReport opens it with the connection class that the element names.
            Using cn As New Npgsql.NpgsqlConnection(PgConnectionString(cs)), cmd As New Npgsql.NpgsqlCommand(s.Query.@SelectCommand, cn)
                cmd.CommandTimeout = c.CommandTimeout
                For Each p In s.Query.Elements("CommandParameter")
                    cmd.Parameters.AddWithValue(p.@Name, Convert.ChangeType(Value(p.@Expression), Type.GetType(If(p.@DataType, "System.String"))))
                Next
                Using da As New Npgsql.NpgsqlDataAdapter(cmd)
                    da.Fill(t)
                End Using
            End Using
            Return t
        End Function

        ' ADO (SQL Server) style keys are renamed for Npgsql; Npgsql's own keys pass as they are.
        Private Shared Function PgConnectionString(cs As String) As String
            Dim a As New Global.System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = cs}
            Dim b As New Global.System.Data.Common.DbConnectionStringBuilder
            For Each k As String In a.Keys
                Select Case k.ToLowerInvariant()
                    Case "provider", "persist security info"
                    Case "data source" : b("Host") = a(k)
                    Case "initial catalog" : b("Database") = a(k)
                    Case Else : b(k) = a(k)
                End Select
            Next
            Return b.ConnectionString
        End Function

    End Class

End Namespace
