' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI): grid templates. The master template
' binds a DataTable/DataView through a private DataView (sorted by the group and sort descriptors);
' child templates get their rows from RadGridView.RowSourceNeeded.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Telerik.WinControls.Data

Namespace Telerik.WinControls.UI

    Public Class GridViewTemplate
        Implements ISupportInitialize

        Friend Parent As GridViewTemplate
        Friend OwnerGrid As RadGridView
        Private _allowAdd As Boolean = True
        Private _autoSize As GridViewAutoSizeColumnsMode
        Private _provider As GridViewEventDataProvider

        Public Sub New()
            Columns = New GridViewColumnCollection(Me)
            Rows = New GridViewRowCollection(Me, Nothing)
            Templates = New GridViewTemplateCollection(Me)
        End Sub

        Public Property AddNewRowPosition As SystemRowPosition
        Public Property AllowCellContextMenu As Boolean = True
        Public Property AllowColumnHeaderContextMenu As Boolean = True
        Public Property AllowColumnReorder As Boolean = True
        Public Property AllowDeleteRow As Boolean = True
        Public Property AllowDragToGroup As Boolean = True
        Public Property AllowEditRow As Boolean = True
        Public Property AllowRowReorder As Boolean
        Public Property AllowSearchRow As Boolean
        Public Property AutoGenerateColumns As Boolean = True
        Public Property ClipboardCopyMode As GridViewClipboardCopyMode
        Public Property ClipboardPasteMode As GridViewClipboardPasteMode
        Public Property EnableAlternatingRowColor As Boolean
        Public Property EnableCustomFiltering As Boolean
        Public Property EnableCustomGrouping As Boolean
        Public Property EnableCustomSorting As Boolean
        ''' <summary>
        ''' These switches, like AllowSearchRow and ShowFilteringRow, are only stored in this stub,
        ''' which never draws a filter row or a search row, unlike RadGridView, which shows a filter
        ''' row when filtering is enabled.
        ''' </summary>
        Public Property EnableFiltering As Boolean
        Public Property EnableGrouping As Boolean = True
        Public Property EnableSorting As Boolean = True
        Public Property MultiSelect As Boolean
        Public Property ShowFilteringRow As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowHeaderCellButtons As Boolean
        Public Property ViewDefinition As TableViewDefinition
        Public ReadOnly Property GroupDescriptors As New GroupDescriptorCollection()
        Public ReadOnly Property SortDescriptors As New SortDescriptorCollection()
        Public ReadOnly Property SummaryRowsBottom As New GridViewSummaryRowItemCollection()
        Public ReadOnly Property Columns As GridViewColumnCollection
        Public ReadOnly Property Rows As GridViewRowCollection
        Public ReadOnly Property Templates As GridViewTemplateCollection

        Public Property AllowAddNewRow As Boolean
            Get
                Return _allowAdd
            End Get
            Set(value As Boolean)
                _allowAdd = value
                Changed()
            End Set
        End Property

        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
            Get
                Return _autoSize
            End Get
            Set(value As GridViewAutoSizeColumnsMode)
                _autoSize = value
                Changed()
            End Set
        End Property

        ' With an event data provider the child rows come from RadGridView.RowSourceNeeded.
        Public Property HierarchyDataProvider As GridViewEventDataProvider
            Get
                Return _provider
            End Get
            Set(value As GridViewEventDataProvider)
                _provider = value
                If Grid IsNot Nothing Then Grid.ScheduleChildren()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend ReadOnly Property Grid As RadGridView
            Get
                Return If(Parent IsNot Nothing, Parent.Grid, OwnerGrid)
            End Get
        End Property

        Friend ReadOnly Property Level As Integer
            Get
                Return If(Parent Is Nothing, 0, Parent.Level + 1)
            End Get
        End Property

        Friend Sub Changed()
            _eval = Nothing
            If Grid IsNot Nothing Then Grid.TemplateChanged(Me)
        End Sub

        Friend Sub ColumnsChanged()
            Changed()
        End Sub

        Friend Function NewRowInfo() As GridViewRowInfo
            Dim row As New GridViewRowInfo(Me)
            If Grid IsNot Nothing Then Grid.OnRowInfoCreated()
            Return row
        End Function

#Region "Binding (master template)"
        Friend DataSource As Object
        Friend View As DataView
        Friend UserSort As String
        Private ReadOnly _rowMap As New Dictionary(Of DataRow, GridViewRowInfo)

        Friend ReadOnly Property Table As DataTable
            Get
                Return If(View Is Nothing, Nothing, View.Table)
            End Get
        End Property

        ''' <summary>
        ''' Only a DataTable or a DataView gives rows here. Any other source, such as a list or a
        ''' BindingSource, is kept as DataSource but leaves the master template with no rows.
        ''' RadGridView binds those sources too.
        ''' </summary>
        Friend Sub Bind(source As Object)
            If View IsNot Nothing Then RemoveHandler View.ListChanged, AddressOf OnListChanged
            DataSource = source
            _rowMap.Clear()
            UserSort = Nothing
            Dim dv = TryCast(source, DataView)
            Dim table = If(dv IsNot Nothing, dv.Table, TryCast(source, DataTable))
            View = If(table Is Nothing, Nothing, New DataView(table, If(dv Is Nothing, "", dv.RowFilter), "", DataViewRowState.CurrentRows))
            If View IsNot Nothing Then
                If AutoGenerateColumns Then GenerateColumns(table)
                ApplySort()
                AddHandler View.ListChanged, AddressOf OnListChanged
            End If
            Changed()
            Rebuild()
        End Sub

        ' Adds a column for each field no column shows yet, and drops those added for an earlier source.
        Private Sub GenerateColumns(table As DataTable)
            For Each c In Columns.Where(Function(x) x.Generated).ToList()
                Columns.Remove(c)
            Next
            Dim added As New List(Of GridViewDataColumn)
            For Each dc As DataColumn In table.Columns
                If Columns.Any(Function(x) String.Equals(x.Field, dc.ColumnName, StringComparison.OrdinalIgnoreCase)) Then Continue For
                Dim t = dc.DataType
                Dim c As GridViewDataColumn
                If t Is GetType(Boolean) Then
                    c = New GridViewCheckBoxColumn()
                ElseIf t Is GetType(Date) Then
                    c = New GridViewDateTimeColumn()
                ElseIf t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) Then
                    c = New GridViewDecimalColumn()
                Else
                    c = New GridViewTextBoxColumn()
                End If
                c.Name = dc.ColumnName
                c.FieldName = dc.ColumnName
                c.HeaderText = dc.ColumnName
                c.IsAutoGenerated = True
                c.Generated = True
                added.Add(c)
            Next
            If added.Count > 0 Then Columns.AddRange(added.ToArray())
        End Sub

        ' Group fields first, then the user's header-click sort or the sort descriptors.
        Friend Sub ApplySort()
            ' Group descriptors only put their fields first in the sort order, so grouped rows end
            ' up next to each other. The stub shows no group header rows and cannot collapse
            ' groups, unlike RadGridView.
            If View Is Nothing Then Return
            Dim fields As New List(Of String)
            For Each g In GroupDescriptors
                For Each s In g.GroupNames
                    fields.Add(s.PropertyName)
                Next
            Next
            If UserSort IsNot Nothing Then
                fields.Add(UserSort)
            Else
                fields.AddRange(SortDescriptors.Select(Function(s) s.PropertyName))
            End If
            fields = fields.Where(Function(f) f IsNot Nothing AndAlso View.Table.Columns.Contains(f.Split(" "c)(0))).ToList()
            Try
                View.Sort = String.Join(", ", fields.Select(Function(f) If(f.Contains(" "), f, "[" & f & "]")))
            Catch ex As Exception
                View.Sort = ""
            End Try
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Rows.Changed()
            Else
                Rebuild()
            End If
        End Sub

        ' The master rows follow the view; each DataRow keeps its GridViewRowInfo.
        Private Sub Rebuild()
            Rows.Items.Clear()
            If View IsNot Nothing Then
                For i = 0 To View.Count - 1
                    Dim drv = View(i)
                    Dim row As GridViewRowInfo = Nothing
                    If Not _rowMap.TryGetValue(drv.Row, row) Then
                        row = NewRowInfo()
                        _rowMap(drv.Row) = row
                    End If
                    row.Bound = drv
                    row.Owner = Rows
                    Rows.Items.Add(row)
                Next
            End If
            Rows.Changed()
        End Sub

        Friend Function RowOf(r As DataRow) As GridViewRowInfo
            Dim row As GridViewRowInfo = Nothing
            _rowMap.TryGetValue(r, row)
            Return row
        End Function
#End Region

#Region "Summaries and conditional formatting"
        ' The summary text under a column, e.g. Sum with "R$ {0:0.00}".
        Friend Function SummaryText(columnName As String, rows As GridViewRowCollection) As String
            For Each sr In SummaryRowsBottom
                For Each it In sr
                    If Not String.Equals(it.Name, columnName, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim col = Columns(columnName)
                    Dim values As New List(Of Double)
                    If rows IsNot Nothing AndAlso col IsNot Nothing Then
                        For Each r In rows.Items
                            Dim v = r.GetValue(col)
                            If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then values.Add(CDbl(v))
                        Next
                    End If
                    ' Only Max is computed as its own aggregate; every other aggregate function,
                    ' such as Count, Avg or Min, falls through to the sum. RadGridView computes
                    ' each of these aggregates as named, so summary text here can differ from the
                    ' real grid's.
                    Dim result As Double = If(it.Aggregate = GridAggregateFunction.Max, If(values.Count = 0, 0, values.Max()), values.Sum())
                    Return String.Format(If(String.IsNullOrEmpty(it.FormatString), "{0}", it.FormatString), result)
                Next
            Next
            Return ""
        End Function

        Private _eval As DataTable
        Private ReadOnly _exprColumns As New Dictionary(Of String, DataColumn)

        ' Evaluates a formatting expression on one row through a one-row scratch table whose columns
        ' are the template's column names.
        Friend Function Matches(f As ExpressionFormattingObject, row As GridViewRowInfo) As Boolean
            If String.IsNullOrEmpty(f.Expression) Then Return False
            Try
                If _eval Is Nothing Then
                    _eval = New DataTable()
                    _exprColumns.Clear()
                    For Each c In Columns
                        If _eval.Columns.Contains(c.Name) Then Continue For
                        Dim t = If(Table IsNot Nothing AndAlso Table.Columns.Contains(c.Field), Table.Columns(c.Field).DataType, GetType(Object))
                        _eval.Columns.Add(c.Name, t)
                    Next
                    _eval.Rows.Add(_eval.NewRow())
                End If
                Dim er = _eval.Rows(0)
                For Each c In Columns
                    Dim v = row.GetValue(c)
                    er(c.Name) = If(v Is Nothing, DBNull.Value, v)
                Next
                Dim ec As DataColumn = Nothing
                If Not _exprColumns.TryGetValue(f.Expression, ec) Then
                    ec = _eval.Columns.Add("expr" & _exprColumns.Count, GetType(Boolean), f.Expression)
                    _exprColumns(f.Expression) = ec
                End If
                Dim result = er(ec)
                Return Not IsDBNull(result) AndAlso CBool(result)
            Catch ex As Exception
                Return False
            End Try
        End Function
#End Region
    End Class

    Public Class MasterGridViewTemplate
        Inherits GridViewTemplate
    End Class

    Public Class GridViewTemplateCollection
        Inherits Collection(Of GridViewTemplate)
        Private ReadOnly _owner As GridViewTemplate

        Friend Sub New(owner As GridViewTemplate)
            _owner = owner
        End Sub

        Public Sub AddRange(templates As GridViewTemplate())
            For Each t In templates
                Add(t)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridViewTemplate)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
            If _owner.Grid IsNot Nothing Then _owner.Grid.TemplatesChanged()
        End Sub
    End Class

    ' Marks a child template whose rows are supplied by the RowSourceNeeded event.
    Public Class GridViewEventDataProvider
        Friend ReadOnly Template As GridViewTemplate
        Public Sub New(template As GridViewTemplate)
            Me.Template = template
        End Sub
    End Class

    Public Class TableViewDefinition
    End Class

End Namespace
