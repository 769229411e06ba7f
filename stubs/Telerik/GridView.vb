' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI.RadGridView): a control hosting a
' DataGridView in virtual mode over the master template's rows; when the master template has a child
' template, a second DataGridView below shows the child rows of the current row.
Imports System.Drawing.Printing

Namespace Telerik.WinControls.UI

    Public Class RadGridView
        Inherits RadControl

        Private ReadOnly _master As New MasterGridViewTemplate()
        Friend ReadOnly MainHost As GridHost
        Friend ChildHost As GridHost
        Friend Active As GridHost
        Private _splitter As Splitter
        Private _splitMoved, _childrenPending, _loadingChildren, _readOnly As Boolean

        Public Event CellClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CellDoubleClick As EventHandler(Of GridViewCellEventArgs)
        Public Event CellValueChanged As EventHandler(Of GridViewCellEventArgs)
        Public Event CreateRow As EventHandler(Of GridViewCreateRowEventArgs)
        Public Event CreateRowInfo As EventHandler(Of GridViewCreateRowInfoEventArgs)
        Public Event RowSourceNeeded As EventHandler(Of GridViewRowSourceNeededEventArgs)
        Public Event UserAddedRow As EventHandler(Of GridViewRowEventArgs)
        Public Event UserDeletedRow As EventHandler(Of GridViewRowEventArgs)
        Public Event UserDeletingRow As EventHandler(Of GridViewRowCancelEventArgs)

        Public Sub New()
            _master.OwnerGrid = Me
            MainHost = New GridHost(Me, _master) With {.Source = _master.Rows}
            Active = MainHost
            Controls.Add(MainHost)
        End Sub

        ''' <summary>
        ''' These settings are only stored in this stub: it shows no group panel, does not size rows
        ''' to their content, and ignores the Enter key mode and fast scrolling, unlike RadGridView,
        ''' which acts on each of them.
        ''' </summary>
        Public Property AutoSizeRows As Boolean
        Public Property EnableCustomFiltering As Boolean
        Public Property EnableCustomGrouping As Boolean
        Public Property EnableCustomSorting As Boolean
        Public Property EnableFastScrolling As Boolean
        Public Property EnterKeyMode As RadGridViewEnterKeyMode
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowHeaderCellButtons As Boolean
        Public Property ShowItemToolTips As Boolean = True

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                RebuildHosts()
            End Set
        End Property

        Public ReadOnly Property MasterTemplate As MasterGridViewTemplate
            Get
                Return _master
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _master.DataSource
            End Get
            Set(value As Object)
                _master.Bind(value)
            End Set
        End Property

        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return _master.Rows
            End Get
        End Property

        Public ReadOnly Property Templates As GridViewTemplateCollection
            Get
                Return _master.Templates
            End Get
        End Property

        ' The current row of the part last used (master or child rows); the parent row when the
        ' child part has no rows.
        Public ReadOnly Property CurrentRow As GridViewRowInfo
            Get
                Dim r = Active.CurrentInfo
                If r Is Nothing AndAlso Active IsNot MainHost Then r = MainHost.CurrentInfo
                Return r
            End Get
        End Property

        Public ReadOnly Property CurrentView As IRowView
            Get
                Return Active
            End Get
        End Property

        Public ReadOnly Property SelectedRows As GridViewSelectedRowsCollection
            Get
                Return New GridViewSelectedRowsCollection(Active.SelectedInfos())
            End Get
        End Property

        Public Function BeginEdit() As Boolean
            Return Active.BeginEdit(True)
        End Function

        Public Function EndEdit() As Boolean
            Dim ok = MainHost.EndEdit()
            If ChildHost IsNot Nothing Then ok = ChildHost.EndEdit() AndAlso ok
            Return ok
        End Function

        Public Overrides Sub EndInit()
            RebuildHosts()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            MainHost.ContextMenuStrip = ContextMenuStrip
            If ChildHost IsNot Nothing Then ChildHost.ContextMenuStrip = ContextMenuStrip
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If ChildHost IsNot Nothing AndAlso Not _splitMoved Then ChildHost.Height = Math.Max(60, Height * 2 \ 5)
        End Sub

#Region "Plumbing used by templates, rows and hosts"
        Private Iterator Function Hosts() As IEnumerable(Of GridHost)
            Yield MainHost
            If ChildHost IsNot Nothing Then Yield ChildHost
        End Function

        Private Sub RebuildHosts()
            For Each h In Hosts()
                h.BuildColumns()
            Next
        End Sub

        Friend Sub TemplateChanged(t As GridViewTemplate)
            For Each h In Hosts()
                If h.Template Is t Then h.BuildColumns()
            Next
        End Sub

        Friend Sub TemplatesChanged()
            If ChildHost IsNot Nothing OrElse _master.Templates.Count = 0 Then Return
            ' Only the first child template gets a part, shown as a separate grid docked below the
            ' master with a splitter; templates added after it get no part. RadGridView instead
            ' shows child rows nested under an expanded parent row.
            ChildHost = New GridHost(Me, _master.Templates(0)) With {.Dock = DockStyle.Bottom, .Height = Math.Max(60, Height * 2 \ 5), .ContextMenuStrip = ContextMenuStrip}
            _splitter = New Splitter() With {.Dock = DockStyle.Bottom}
            AddHandler _splitter.SplitterMoved, Sub() _splitMoved = True
            Controls.Add(_splitter)
            Controls.Add(ChildHost)
            ScheduleChildren()
        End Sub

        Friend Sub RowsChanged(rows As GridViewRowCollection)
            For Each h In Hosts()
                If h.Source Is rows Then h.RefreshRows()
            Next
            If rows Is _master.Rows Then ScheduleChildren()
        End Sub

        ' Shows the child rows of the master's current row, once the grid is on screen. The child
        ' part is visible while its template has an event data provider.
        Friend Sub ScheduleChildren()
            If ChildHost Is Nothing Then Return
            ChildHost.Visible = ChildHost.Template.HierarchyDataProvider IsNot Nothing
            _splitter.Visible = ChildHost.Visible
            If _childrenPending OrElse Not IsHandleCreated Then Return
            _childrenPending = True
            BeginInvoke(New MethodInvoker(Sub()
                                              _childrenPending = False
                                              ShowChildren()
                                          End Sub))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ScheduleChildren()
        End Sub

        Friend Sub ShowChildren()
            If ChildHost Is Nothing OrElse _loadingChildren Then Return
            Dim parent = MainHost.CurrentInfo
            _loadingChildren = True
            Try
                Dim rows = If(parent Is Nothing, Nothing, parent.ChildRows(ChildHost.Template))
                If ChildHost.Source IsNot rows Then
                    ChildHost.Source = rows
                    ChildHost.RefreshRows()
                End If
            Finally
                _loadingChildren = False
            End Try
        End Sub

        ' Fills a child row collection through RowSourceNeeded.
        Friend Sub LoadChildren(rows As GridViewRowCollection)
            Dim list As New List(Of GridViewRowInfo)
            RaiseEvent RowSourceNeeded(Me, New GridViewRowSourceNeededEventArgs(rows.Parent, rows.Template, list))
            rows.Items.Clear()
            For Each r In list
                rows.Add(r)
            Next
            rows.Changed()
        End Sub

        Friend Sub OnRowInfoCreated()
            ' Both events are raised with arguments built without the new row, so a handler cannot
            ' see or replace the row being created. RadGridView passes the new row info with
            ' CreateRowInfo.
            RaiseEvent CreateRowInfo(Me, New GridViewCreateRowInfoEventArgs())
            RaiseEvent CreateRow(Me, New GridViewCreateRowEventArgs())
        End Sub

        Friend Sub OnCellValueChanged(c As GridViewColumn, value As Object, row As GridViewRowInfo)
            RaiseEvent CellValueChanged(Me, New GridViewCellEventArgs(c, value, row))
        End Sub

        Friend Sub OnCellClick(c As GridViewColumn, value As Object, twice As Boolean)
            If twice Then
                RaiseEvent CellDoubleClick(Me, New GridViewCellEventArgs(c, value))
            Else
                RaiseEvent CellClick(Me, New GridViewCellEventArgs(c, value))
            End If
        End Sub

        Friend Sub OnUserAddedRow(row As GridViewRowInfo)
            RaiseEvent UserAddedRow(Me, New GridViewRowEventArgs(row))
        End Sub

        ' Delete key: UserDeletingRow (cancelable), the rows' Delete, then UserDeletedRow.
        Friend Sub DeleteRows(rows As List(Of GridViewRowInfo))
            If rows.Count = 0 Then Return
            Dim e As New GridViewRowCancelEventArgs(rows.ToArray())
            RaiseEvent UserDeletingRow(Me, e)
            If e.Cancel Then Return
            For Each r In rows
                r.Delete()
            Next
            RaiseEvent UserDeletedRow(Me, New GridViewRowEventArgs(rows(0)))
        End Sub

        Friend Sub RaiseClick(e As EventArgs, twice As Boolean)
            If twice Then OnDoubleClick(e) Else OnClick(e)
        End Sub
#End Region

#Region "Printing"
        ' A print preview of the master rows as a table, with the summary row at the end.
        Public Sub PrintPreview()
            Dim cols = _master.Columns.Where(Function(c) c.IsVisible).ToList()
            Dim rows = _master.Rows.Items.ToList()
            Dim nextRow = 0
            ShowPrintPreview(Me, Sub(s, e)
                                     Dim g = e.Graphics
                                     Dim area = e.MarginBounds
                                     Dim total = Math.Max(1, cols.Sum(Function(c) c.Width))
                                     Dim lineH = CInt(Font.GetHeight(g)) + 6
                                     Dim y = area.Top
                                     Using bold As New Font(Font, FontStyle.Bold)
                                         Dim drawLine = Sub(texts As IList(Of String), f As Font, back As Brush)
                                                            Dim x = area.Left
                                                            If back IsNot Nothing Then g.FillRectangle(back, area.Left, y, area.Width, lineH)
                                                            For i = 0 To cols.Count - 1
                                                                Dim w = CInt(area.Width * cols(i).Width / total)
                                                                g.DrawString(texts(i), f, Brushes.Black, New RectangleF(x + 2, y + 3, w - 4, lineH - 4))
                                                                g.DrawRectangle(Pens.Gray, x, y, w, lineH)
                                                                x += w
                                                            Next
                                                            y += lineH
                                                        End Sub
                                         drawLine(cols.Select(Function(c) If(c.HeaderText, c.Name)).ToList(), bold, Brushes.Gainsboro)
                                         While nextRow < rows.Count AndAlso y + lineH <= area.Bottom
                                             Dim r = rows(nextRow)
                                             drawLine(cols.Select(Function(c) c.FormatValue(r.GetValue(c))).ToList(), Font, Nothing)
                                             nextRow += 1
                                         End While
                                         e.HasMorePages = nextRow < rows.Count
                                         If Not e.HasMorePages AndAlso _master.SummaryRowsBottom.Count > 0 AndAlso y + lineH <= area.Bottom Then
                                             drawLine(cols.Select(Function(c) _master.SummaryText(c.Name, _master.Rows)).ToList(), bold, Brushes.WhiteSmoke)
                                         End If
                                     End Using
                                 End Sub, Sub() nextRow = 0)
        End Sub

        ' The print preview dialog; without an installed printer the pages are drawn on A4-sized
        ' images shown in a plain window.
        Friend Shared Sub ShowPrintPreview(owner As Control, printPage As PrintPageEventHandler, Optional begin As Action = Nothing)
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                If begin IsNot Nothing Then begin()
                Using frm As New Form() With {.Text = "Print preview", .Width = 900, .Height = 700, .StartPosition = FormStartPosition.CenterScreen}
                    Dim pages As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
                    frm.Controls.Add(pages)
                    Dim more = True
                    While more AndAlso pages.Controls.Count < 100
                        Dim bmp As New Bitmap(827, 1169)
                        Using g = Graphics.FromImage(bmp)
                            g.Clear(Color.White)
                            Dim e As New PrintPageEventArgs(g, New Rectangle(60, 60, 707, 1049), New Rectangle(0, 0, 827, 1169), Nothing)
                            printPage(owner, e)
                            more = e.HasMorePages
                        End Using
                        pages.Controls.Add(New PictureBox() With {.Image = bmp, .Size = bmp.Size, .Margin = New Padding(10)})
                    End While
                    frm.ShowDialog(owner.FindForm())
                    For Each pb In pages.Controls.OfType(Of PictureBox)()
                        pb.Image.Dispose()
                    Next
                End Using
                Return
            End If
            Using doc As New PrintDocument(), dlg As New PrintPreviewDialog()
                AddHandler doc.PrintPage, printPage
                If begin IsNot Nothing Then AddHandler doc.BeginPrint, Sub() begin()
                dlg.Document = doc
                dlg.Width = 900
                dlg.Height = 700
                dlg.ShowDialog(owner.FindForm())
            End Using
        End Sub
#End Region
    End Class

    ' One part of a RadGridView: a DataGridView in virtual mode showing a row collection of a
    ' template, with an add-new row (when allowed) and a summary row (when defined) at the bottom.
    Friend Class GridHost
        Inherits DataGridView
        Implements IRowView

        Private ReadOnly _grid As RadGridView
        Friend ReadOnly Template As GridViewTemplate
        Friend Source As GridViewRowCollection
        Private ReadOnly _cols As New List(Of GridViewDataColumn)
        Private ReadOnly _types As New List(Of Type)
        Private ReadOnly _pending As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private _bold As Font
        Private _lastRow As Integer = -1

        Friend Sub New(grid As RadGridView, template As GridViewTemplate)
            _grid = grid
            Me.Template = template
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            RowHeadersWidth = 24
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            Dock = DockStyle.Fill
        End Sub

        Private ReadOnly Property DataCount As Integer
            Get
                Return If(Source Is Nothing, 0, Source.Count)
            End Get
        End Property

        Private ReadOnly Property NewIndex As Integer
            Get
                Return If(Source IsNot Nothing AndAlso Template.AllowAddNewRow AndAlso Not [ReadOnly], DataCount, -1)
            End Get
        End Property

        Private ReadOnly Property SumIndex As Integer
            Get
                Return If(Template.SummaryRowsBottom.Count > 0, DataCount + If(NewIndex >= 0, 1, 0), -1)
            End Get
        End Property

        Friend Sub BuildColumns()
            If IsCurrentCellInEditMode Then CancelEdit()
            If RowCount > 0 Then RowCount = 0
            Columns.Clear()
            _cols.Clear()
            _types.Clear()
            Dim fill = Template.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
            For Each c In Template.Columns
                ' Every column becomes either a check box cell or a text cell, so date and decimal
                ' columns are edited as plain text and parsed back later. RadGridView gives these
                ' columns a date picker and a spin editor.
                Dim dc As DataGridViewColumn = If(TypeOf c Is GridViewCheckBoxColumn, New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
                dc.Name = c.Name
                dc.HeaderText = If(c.HeaderText, c.Name)
                dc.Visible = c.IsVisible
                dc.ReadOnly = c.ReadOnly
                dc.MinimumWidth = Math.Max(2, c.MinWidth)
                dc.Width = Math.Max(dc.MinimumWidth, c.Width)
                dc.FillWeight = Math.Max(1, Math.Min(1000, c.Width))
                dc.SortMode = DataGridViewColumnSortMode.Programmatic
                dc.ValueType = If(TypeOf c Is GridViewCheckBoxColumn, GetType(Boolean), GetType(String))
                _types.Add(c.ValueTypeIn(Template.Table))
                dc.DefaultCellStyle.Alignment = CType(CInt(c.TextAlignment), DataGridViewContentAlignment)
                Columns.Add(dc)
                _cols.Add(c)
            Next
            AutoSizeColumnsMode = If(fill, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            [ReadOnly] = _grid.ReadOnly OrElse Not Template.AllowEditRow
            MultiSelect = Template.MultiSelect
            AlternatingRowsDefaultCellStyle.BackColor = If(Template.EnableAlternatingRowColor, Color.FromArgb(241, 245, 251), Color.Empty)
            RefreshRows()
        End Sub

        Friend Sub RefreshRows()
            If Columns.Count > 0 Then
                Dim n = DataCount + If(NewIndex >= 0, 1, 0) + If(SumIndex >= 0, 1, 0)
                Try
                    If RowCount <> n Then RowCount = n
                Catch ex As InvalidOperationException
                    If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf RefreshRows))
                End Try
            End If
            Invalidate()
        End Sub

        Private Sub UpdateView() Implements IRowView.UpdateView
            RefreshRows()
        End Sub

        Friend ReadOnly Property CurrentInfo As GridViewRowInfo
            Get
                If DataCount = 0 Then Return Nothing
                If CurrentCell Is Nothing Then Return Source(0)
                Return If(CurrentCell.RowIndex < DataCount, Source(CurrentCell.RowIndex), Nothing)
            End Get
        End Property

        Friend Function SelectedInfos() As List(Of GridViewRowInfo)
            Dim idx As New List(Of Integer)
            For Each r As DataGridViewRow In SelectedRows
                If r.Index >= 0 AndAlso r.Index < DataCount Then idx.Add(r.Index)
            Next
            idx.Sort()
            Dim list = idx.Select(Function(i) Source(i)).ToList()
            If list.Count = 0 AndAlso CurrentInfo IsNot Nothing Then list.Add(CurrentInfo)
            Return list
        End Function

        ' Cells get their text already formatted (check boxes a Boolean), so an edit comes back as text.
        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim c = _cols(e.ColumnIndex)
            Dim v As Object = Nothing
            If e.RowIndex < DataCount Then
                v = Source(e.RowIndex).GetValue(c)
            ElseIf e.RowIndex = NewIndex Then
                _pending.TryGetValue(c.Name, v)
            ElseIf e.RowIndex = SumIndex Then
                e.Value = If(TypeOf c Is GridViewCheckBoxColumn, CObj(False), Template.SummaryText(c.Name, Source))
                Return
            End If
            If TypeOf c Is GridViewCheckBoxColumn Then
                Dim b = False
                Try
                    If v IsNot Nothing AndAlso Not IsDBNull(v) Then b = CBool(v)
                Catch ex As InvalidCastException
                End Try
                e.Value = b
            Else
                e.Value = c.FormatValue(v)
            End If
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            Dim c = _cols(e.ColumnIndex)
            Dim v As Object
            Try
                v = ParseValue(e.Value, _types(e.ColumnIndex))
            Catch ex As Exception
                Return
            End Try
            If e.RowIndex < DataCount Then
                Source(e.RowIndex).SetValue(c, v)
            ElseIf e.RowIndex = NewIndex Then
                _pending(c.Name) = v
            End If
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If e.RowIndex = SumIndex Then
                If _bold Is Nothing Then _bold = New Font(Font, FontStyle.Bold)
                e.CellStyle.BackColor = SystemColors.Control
                e.CellStyle.Font = _bold
            ElseIf e.RowIndex = NewIndex Then
                e.CellStyle.BackColor = Color.FromArgb(250, 250, 240)
            ElseIf e.RowIndex < DataCount Then
                For Each f In _cols(e.ColumnIndex).ConditionalFormattingObjectList
                    If Not Template.Matches(f, Source(e.RowIndex)) Then Continue For
                    If Not f.CellBackColor.IsEmpty Then e.CellStyle.BackColor = f.CellBackColor
                    If Not f.CellForeColor.IsEmpty Then e.CellStyle.ForeColor = f.CellForeColor
                    If f.CellFont IsNot Nothing Then e.CellStyle.Font = f.CellFont
                Next
            End If
        End Sub

        ' Reads an edited text back as the column's type, dropping a format's prefix or suffix
        ' ("R$ 1,50" -> 1.5). The DataGridView columns carry text, so parsing is done here.
        Private Shared Function ParseValue(value As Object, t As Type) As Object
            If Not TypeOf value Is String OrElse t Is GetType(String) OrElse t Is GetType(Object) Then Return value
            Dim s = CStr(value).Trim()
            If s = "" Then Return DBNull.Value
            If t Is GetType(Date) Then Return Date.Parse(s)
            Return Convert.ChangeType(System.Text.RegularExpressions.Regex.Replace(s, "[^0-9,.\-]", ""), t)
        End Function

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub CommitNewRow()
            If _pending.Count = 0 OrElse Source Is Nothing Then Return
            Dim values = _pending.ToList()
            _pending.Clear()
            Dim row As GridViewRowInfo
            Try
                If Template.Table IsNot Nothing Then
                    Dim dr = Template.Table.NewRow()
                    For Each kv In values
                        Dim c = Template.Columns(kv.Key)
                        If c IsNot Nothing AndAlso dr.Table.Columns.Contains(c.Field) AndAlso kv.Value IsNot Nothing Then dr(c.Field) = kv.Value
                    Next
                    dr.Table.Rows.Add(dr)
                    row = Template.RowOf(dr)
                Else
                    row = Template.NewRowInfo()
                    For Each kv In values
                        row.Values(kv.Key) = kv.Value
                    Next
                    Source.Add(row)
                    Source.Changed()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
            If row IsNot Nothing Then _grid.OnUserAddedRow(row)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Delete AndAlso Not IsCurrentCellInEditMode AndAlso Not [ReadOnly] AndAlso Template.AllowDeleteRow Then
                e.Handled = True
                _grid.DeleteRows(SelectedInfos())
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            ' Header-click sorting works only when the master is bound to a table, because the
            ' sort is applied through the template's DataView. Rows in an unbound or child
            ' collection stay in their order, unlike RadGridView, which sorts unbound rows too.
            If Template.View Is Nothing OrElse Not Template.EnableSorting OrElse e.Button <> MouseButtons.Left Then Return
            Dim field = _cols(e.ColumnIndex).Field
            Dim desc = Template.UserSort = field
            Template.UserSort = If(desc, field & " DESC", field)
            Template.ApplySort()
            Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = If(desc, SortOrder.Descending, SortOrder.Ascending)
        End Sub

        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            _grid.Active = Me
            MyBase.OnCellMouseDown(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            _grid.Active = Me
            MyBase.OnEnter(e)
        End Sub

        ' Leaving the add-new row with values typed commits it as a new row (a DataRow when bound).
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim r = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            If r <> _lastRow AndAlso _lastRow = NewIndex AndAlso _pending.Count > 0 AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf CommitNewRow))
            _lastRow = r
            If Template.Level = 0 Then _grid.ShowChildren()
        End Sub

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < DataCount AndAlso e.ColumnIndex >= 0 Then _grid.OnCellClick(_cols(e.ColumnIndex), Source(e.RowIndex).GetValue(_cols(e.ColumnIndex)), False)
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < DataCount AndAlso e.ColumnIndex >= 0 Then _grid.OnCellClick(_cols(e.ColumnIndex), Source(e.RowIndex).GetValue(_cols(e.ColumnIndex)), True)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            _grid.RaiseClick(e, False)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            _grid.RaiseClick(e, True)
        End Sub
    End Class

End Namespace
