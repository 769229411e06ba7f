' Stand-in for Telerik UI for WinForms (Telerik.WinControls.UI): grid rows, cells, row collections,
' view info and the grid's event arguments.
Imports System.ComponentModel

Namespace Telerik.WinControls.UI

    ' A row of a template. A bound row reads and writes its DataRowView's fields; an unbound row
    ' (made by Rows.NewRow) keeps its values by column name.
    Public Class GridViewRowInfo
        Friend ReadOnly Template As GridViewTemplate
        Friend Owner As GridViewRowCollection
        Friend Bound As DataRowView
        Friend Children As GridViewRowCollection
        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(template As GridViewTemplate)
            Me.Template = template
        End Sub

        ''' <summary>
        ''' A new collection, with new cell objects, is built on each read, so two reads of the same
        ''' cell give different objects. Telerik keeps one cell collection per row.
        ''' </summary>
        Public ReadOnly Property Cells As GridViewCellInfoCollection
            Get
                Return New GridViewCellInfoCollection(Me)
            End Get
        End Property

        Public ReadOnly Property DataBoundItem As Object
            Get
                Return Bound
            End Get
        End Property

        Public ReadOnly Property HierarchyLevel As Integer
            Get
                Return Template.Level
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Items.IndexOf(Me))
            End Get
        End Property

        Public ReadOnly Property ViewInfo As GridViewInfo
            Get
                Return If(Owner Is Nothing, Nothing, Owner.View)
            End Get
        End Property

        Public Sub Delete()
            If Bound IsNot Nothing Then
                If Bound.Row.RowState <> DataRowState.Deleted AndAlso Bound.Row.RowState <> DataRowState.Detached Then Bound.Row.Delete()
            ElseIf Owner IsNot Nothing Then
                Dim rows = Owner
                rows.Items.Remove(Me)
                Owner = Nothing
                rows.Changed()
            End If
        End Sub

        Private Function BoundRow(c As GridViewDataColumn) As DataRow
            If Bound Is Nothing OrElse Not Bound.Row.Table.Columns.Contains(c.Field) Then Return Nothing
            Return Bound.Row
        End Function

        Friend Function GetValue(c As GridViewDataColumn) As Object
            Dim r = BoundRow(c)
            If r IsNot Nothing Then
                If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then Return Nothing
                Return r(c.Field)
            End If
            Dim v As Object = Nothing
            Values.TryGetValue(c.Name, v)
            Return v
        End Function

        ' Writes a value; a change on a row shown by the grid raises CellValueChanged, as in Telerik.
        Friend Sub SetValue(c As GridViewDataColumn, value As Object)
            Dim old = GetValue(c)
            If Object.Equals(old, value) OrElse (IsDBNull(old) AndAlso value Is Nothing) Then Return
            Dim r = BoundRow(c)
            If r IsNot Nothing Then
                r(c.Field) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso r.Table.Columns(c.Field).DataType IsNot GetType(String)), DBNull.Value, value)
            Else
                Values(c.Name) = value
                If Owner IsNot Nothing Then Owner.Changed()
            End If
            If Owner IsNot Nothing AndAlso Template.Grid IsNot Nothing Then Template.Grid.OnCellValueChanged(c, GetValue(c), Me)
        End Sub

        ' The rows of the child template (the first one when none is named) under this row, asked for
        ' through RowSourceNeeded once.
        Public ReadOnly Property ChildRows(Optional t As GridViewTemplate = Nothing) As GridViewRowCollection
            Get
                If t Is Nothing AndAlso Template.Templates.Count > 0 Then t = Template.Templates(0)
                If Children Is Nothing OrElse Children.Template IsNot t Then
                    If t Is Nothing OrElse t.HierarchyDataProvider Is Nothing Then Return Nothing
                    Children = New GridViewRowCollection(t, Me)
                    t.Grid.LoadChildren(Children)
                End If
                Return Children
            End Get
        End Property
    End Class

    Public Class GridViewCellInfo
        Private ReadOnly _row As GridViewRowInfo
        Private ReadOnly _column As GridViewDataColumn

        Friend Sub New(row As GridViewRowInfo, column As GridViewDataColumn)
            _row = row
            _column = column
        End Sub

        Public Property Value As Object
            Get
                Return _row.GetValue(_column)
            End Get
            Set(value As Object)
                _row.SetValue(_column, value)
            End Set
        End Property
    End Class

    Public Class GridViewCellInfoCollection
        Private ReadOnly _row As GridViewRowInfo

        Friend Sub New(row As GridViewRowInfo)
            _row = row
        End Sub

        ' Cells by column name; Nothing when the template has no such column.
        Default Public ReadOnly Property Item(name As String) As GridViewCellInfo
            Get
                Dim c = _row.Template.Columns(name)
                Return If(c Is Nothing, Nothing, New GridViewCellInfo(_row, c))
            End Get
        End Property
    End Class

    Public Class GridViewRowCollection
        Friend ReadOnly Items As New List(Of GridViewRowInfo)
        Friend ReadOnly Template As GridViewTemplate
        Friend ReadOnly Parent As GridViewRowInfo
        Friend ReadOnly View As GridViewInfo

        Friend Sub New(template As GridViewTemplate, parent As GridViewRowInfo)
            Me.Template = template
            Me.Parent = parent
            View = New GridViewInfo(Me)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridViewRowInfo
            Get
                Return Items(index)
            End Get
        End Property

        Public Function NewRow() As GridViewRowInfo
            Return Template.NewRowInfo()
        End Function

        Public Sub RemoveAt(index As Integer)
            Items(index).Delete()
        End Sub

        ''' <summary>
        ''' Friend here, so only code in this assembly can add rows. Telerik's Rows.Add is public.
        ''' </summary>
        Friend Sub Add(row As GridViewRowInfo)
            row.Owner = Me
            Items.Add(row)
        End Sub

        Friend Sub Changed()
            If Template.Grid IsNot Nothing Then Template.Grid.RowsChanged(Me)
        End Sub
    End Class

    Public Class GridViewSelectedRowsCollection
        Implements IEnumerable(Of GridViewRowInfo)
        Private ReadOnly _rows As List(Of GridViewRowInfo)

        Friend Sub New(rows As List(Of GridViewRowInfo))
            _rows = rows
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridViewRowInfo
            Get
                Return _rows(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridViewRowInfo) Implements IEnumerable(Of GridViewRowInfo).GetEnumerator
            Return _rows.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _rows.GetEnumerator()
        End Function
    End Class

    ' The rows shown together with a row (the master rows, or the children of one parent row).
    Public Class GridViewInfo
        Private ReadOnly _rows As GridViewRowCollection

        Friend Sub New(rows As GridViewRowCollection)
            _rows = rows
        End Sub

        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return _rows
            End Get
        End Property

        ' Child rows are asked for again; master rows are redrawn.
        Public Sub Refresh()
            Dim grid = _rows.Template.Grid
            If grid Is Nothing Then Return
            If _rows.Parent IsNot Nothing Then grid.LoadChildren(_rows) Else _rows.Changed()
        End Sub
    End Class

    Public Interface IRowView
        Sub UpdateView()
    End Interface

    Public Class GridViewCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As GridViewColumn
        Public ReadOnly Property Value As Object
        Public ReadOnly Property Row As GridViewRowInfo
        Friend Sub New(column As GridViewColumn, value As Object, Optional row As GridViewRowInfo = Nothing)
            Me.Column = column
            Me.Value = value
            Me.Row = row
        End Sub
    End Class

    Public Class GridViewRowEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As GridViewRowInfo
        Friend Sub New(row As GridViewRowInfo)
            Me.Row = row
        End Sub
    End Class

    Public Class GridViewRowCancelEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Rows As GridViewRowInfo()
        Friend Sub New(rows As GridViewRowInfo())
            Me.Rows = rows
        End Sub
    End Class

    Public Class GridViewRowSourceNeededEventArgs
        Inherits EventArgs
        Public ReadOnly Property ParentRow As GridViewRowInfo
        Public ReadOnly Property SourceCollection As IList(Of GridViewRowInfo)
        Public ReadOnly Property Template As GridViewTemplate
        Friend Sub New(parentRow As GridViewRowInfo, template As GridViewTemplate, source As IList(Of GridViewRowInfo))
            Me.ParentRow = parentRow
            Me.Template = template
            SourceCollection = source
        End Sub
    End Class

    ''' <summary>
    ''' Empty here, so a CreateRow handler can neither read nor replace the row element being made,
    ''' as Telerik's arguments allow.
    ''' </summary>
    Public Class GridViewCreateRowEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Empty here, so a CreateRowInfo handler cannot supply its own row object, as it can through
    ''' Telerik's RowInfo property.
    ''' </summary>
    Public Class GridViewCreateRowInfoEventArgs
        Inherits EventArgs
    End Class

End Namespace
