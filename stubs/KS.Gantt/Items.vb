' Stand-in for KS.Gantt (customised build): the chart's items, their collections, dependencies, styles and event
' arguments, as the program reaches them.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Xml

Namespace KS.Gantt

    Public Enum GanttItemType
        Task
        Group
    End Enum

    Public Enum Granularities
        Days
    End Enum

    ' A bar (task) or a row header (group) of the chart.
    Public MustInherit Class GanttItem
        Friend Owner As Gantt
        Friend Parent As GroupItem
        Private _text As String = ""
        Private _row As Integer

        Public Property Key As String = Guid.NewGuid().ToString("N")
        Public Property Description As String = ""
        Public ReadOnly Property Properties As New PropertyCollection
        Public MustOverride ReadOnly Property ItemType As GanttItemType
        Public MustOverride Property StartDate As Date
        Public MustOverride ReadOnly Property EndDate As Date

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public Property RowIndex As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                _row = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property StartDateForDisplay As String
            Get
                Return StartDate.ToString("dd/MM/yyyy")
            End Get
        End Property

        Public ReadOnly Property EndDateForDisplay As String
            Get
                Return EndDate.ToString("dd/MM/yyyy")
            End Get
        End Property

        Public ReadOnly Property ParentItemKey As String
            Get
                Return If(Parent Is Nothing, "", Parent.Key)
            End Get
        End Property

        Public Sub SetProperty(name As String, value As Object)
            Properties(name) = value
        End Sub

        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.ItemChanged()
        End Sub
    End Class

    ' A bar: start plus duration; the end follows from them.
    Public Class TaskItem
        Inherits GanttItem

        Public Enum DurationTypes
            Working
            CalendarDuration
            Days
        End Enum

        Public Enum TaskTypes
            FixedUnits
            Normal
            FixedDateTask
        End Enum

        Private _start As Date = Date.Today
        Private _duration As TimeSpan = TimeSpan.FromDays(1)

        Public Property ASAP As Boolean
        Public Property DurationType As DurationTypes = DurationTypes.Days
        Public Property TaskType As TaskTypes = TaskTypes.Normal
        Public Property PercentDone As Double
        Public ReadOnly Property Dependencies As New TaskRelationCollection
        Public ReadOnly Property FormatStyle As New TaskFormatStyle

        Public Overrides ReadOnly Property ItemType As GanttItemType
            Get
                Return GanttItemType.Task
            End Get
        End Property

        Public Overrides Property StartDate As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _start = value
                Changed()
            End Set
        End Property

        Public Overrides ReadOnly Property EndDate As Date
            Get
                Return _start + _duration
            End Get
        End Property

        Public Property Duration As TimeSpan
            Get
                Return _duration
            End Get
            Set(value As TimeSpan)
                _duration = If(value < TimeSpan.Zero, TimeSpan.Zero, value)
                Changed()
            End Set
        End Property

        Public ReadOnly Property DurationDays As Double
            Get
                Return _duration.TotalDays
            End Get
        End Property

        ' Makes this task follow pred (end to start, no delay).
        Public Sub AddDependence(pred As TaskItem)
            Dependencies.Add(New TaskRelation With {.TaskKey = pred.Key})
            Changed()
        End Sub

        Public Sub RemoveDependence(pred As TaskItem)
            Dependencies.RemoverChave(pred.Key)
            Changed()
        End Sub

        Public Sub Recalculate(force As Boolean)
            Changed()
        End Sub
    End Class

    ' A row header; its children are placed under it when the chart arranges its rows.
    Public Class GroupItem
        Inherits GanttItem
        Friend ReadOnly Filhos As New List(Of GanttItem)

        Public Overrides ReadOnly Property ItemType As GanttItemType
            Get
                Return GanttItemType.Group
            End Get
        End Property

        ' The span of the tasks below the group.
        Public Overrides Property StartDate As Date
            Get
                Dim d = Date.MaxValue
                For Each t In Tarefas()
                    If t.StartDate < d Then d = t.StartDate
                Next
                Return If(d = Date.MaxValue, Date.Today, d)
            End Get
            Set(value As Date)
            End Set
        End Property

        Public Overrides ReadOnly Property EndDate As Date
            Get
                Dim d = Date.MinValue
                For Each t In Tarefas()
                    If t.EndDate > d Then d = t.EndDate
                Next
                Return If(d = Date.MinValue, Date.Today, d)
            End Get
        End Property

        Public Sub AddChild(child As GanttItem)
            If child.Parent IsNot Nothing Then child.Parent.Filhos.Remove(child)
            child.Parent = Me
            Filhos.Add(child)
            Changed()
        End Sub

        Friend Function Tarefas() As List(Of TaskItem)
            Dim lista As New List(Of TaskItem)
            For Each f In Filhos
                If TypeOf f Is GroupItem Then
                    lista.AddRange(DirectCast(f, GroupItem).Tarefas())
                ElseIf f.Owner IsNot Nothing Then
                    lista.Add(DirectCast(f, TaskItem))
                End If
            Next
            Return lista
        End Function
    End Class

    ' Free named values of an item (CODIGO, LOCAL, MINROWINDEX...). A missing name reads as Nothing.
    Public Class PropertyCollection
        Private ReadOnly _valores As New Dictionary(Of String, Object)

        Default Public Property Item(name As String) As Object
            Get
                Dim v As Object = Nothing
                _valores.TryGetValue(name, v)
                Return v
            End Get
            Set(value As Object)
                _valores(name) = value
            End Set
        End Property

        Public Function ContainsKey(name As String) As Boolean
            Return _valores.ContainsKey(name)
        End Function
    End Class

    ' The chart's tasks or groups: adding, removing or clearing one tells the chart to redraw.
    Public MustInherit Class GanttItemCollection(Of T As GanttItem)
        Protected ReadOnly _gantt As Gantt
        Friend ReadOnly Lista As New List(Of T)

        Friend Sub New(gantt As Gantt)
            _gantt = gantt
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return Lista(index)
            End Get
        End Property

        Friend Sub Add(i As T)
            i.Owner = _gantt
            Lista.Add(i)
            _gantt.ItemChanged()
        End Sub

        Public Sub Remove(i As T)
            If Not Lista.Remove(i) Then Return
            i.Owner = Nothing
            _gantt.SelectedItems.Remover(i)
            _gantt.ItemChanged()
        End Sub

        Protected Sub Esvazia()
            For Each i In Lista
                i.Owner = Nothing
            Next
            Lista.Clear()
        End Sub
    End Class

    Public Class TaskItemCollection
        Inherits GanttItemCollection(Of TaskItem)

        Friend Sub New(gantt As Gantt)
            MyBase.New(gantt)
        End Sub

        Public Sub Clear()
            Esvazia()
            _gantt.Esvaziado()
        End Sub

        Public Function IndexOf(t As TaskItem) As Integer
            Return Lista.IndexOf(t)
        End Function

        ' Gives the task a new key and points the relations that named the old key at the new one.
        Public Sub ChangeItemKey(t As TaskItem, key As Object)
            Dim antiga = t.Key, nova = CStr(key)
            t.Key = nova
            For Each outra In Lista
                For i = 0 To outra.Dependencies.Count - 1
                    If outra.Dependencies(i).TaskKey = antiga Then outra.Dependencies(i).TaskKey = nova
                Next
            Next
        End Sub

        Public Sub Recalculate(force As Boolean)
            _gantt.ItemChanged()
        End Sub
    End Class

    Public Class GroupItemCollection
        Inherits GanttItemCollection(Of GroupItem)

        Friend Sub New(gantt As Gantt)
            MyBase.New(gantt)
        End Sub

        Public Sub Clear()
            Esvazia()
            _gantt.SelectedItems.Clear()
            _gantt.ItemChanged()
        End Sub
    End Class

    ' The selection.
    Public Class GanttItemCollection
        Private ReadOnly _gantt As Gantt
        Friend ReadOnly Lista As New List(Of GanttItem)

        Friend Sub New(gantt As Gantt)
            _gantt = gantt
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GanttItem
            Get
                Return Lista(index)
            End Get
        End Property

        Public Sub Add(item As GanttItem)
            If item Is Nothing OrElse Lista.Contains(item) Then Return
            Lista.Add(item)
            _gantt.Invalidate()
        End Sub

        Public Sub Clear()
            Lista.Clear()
            _gantt.Invalidate()
        End Sub

        Friend Sub Remover(item As GanttItem)
            If Lista.Remove(item) Then _gantt.Invalidate()
        End Sub
    End Class

    ' One predecessor link of a task. TaskKey is the predecessor's Key; the kinds are kept as the names the XML
    ' carries (EndStart, StartStart, EndEnd, StartEnd; FullWorkingDays; Hard).
    Public Class TaskRelation
        Friend Chave As String = Guid.NewGuid().ToString("N")
        Public Property TaskKey As String
        Public Property DelayDays As Double
        Public Property DelayDurationType As String = "FullWorkingDays"
        Public Property TaskRelationMode As String = "Hard"
        Public Property TaskRelationType As String = "EndStart"
    End Class

    ' The predecessors of a task, with the XML form stored in PREDECESSORES. A relation added for a predecessor
    ' already present replaces the earlier one.
    Public Class TaskRelationCollection
        Private ReadOnly _lista As New List(Of TaskRelation)

        Public ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TaskRelation
            Get
                Return _lista(index)
            End Get
        End Property

        Public Sub Add(r As TaskRelation)
            Dim i = _lista.FindIndex(Function(x) x.TaskKey = r.TaskKey)
            If i >= 0 Then _lista(i) = r Else _lista.Add(r)
        End Sub

        Public Sub Remove(r As TaskRelation)
            _lista.Remove(r)
        End Sub

        Public Sub Clear()
            _lista.Clear()
        End Sub

        Friend Sub RemoverChave(key As String)
            _lista.RemoveAll(Function(x) x.TaskKey = key)
        End Sub

        ' The relations as XML, or "" when there are none.
        Public Function GetXML() As String
            If _lista.Count = 0 Then Return ""
            Dim raiz = <ArrayOfTaskRelation xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" xmlns:xsd="http://www.w3.org/2001/XMLSchema"/>
            For Each r In _lista
                raiz.Add(<TaskRelation Key=<%= r.Chave %>>
                             <Task><%= r.TaskKey %></Task>
                             <DelayDays><%= r.DelayDays.ToString(CultureInfo.InvariantCulture) %></DelayDays>
                             <DelayDurationType><%= r.DelayDurationType %></DelayDurationType>
                             <TaskRelationMode><%= r.TaskRelationMode %></TaskRelationMode>
                             <TaskRelationType><%= r.TaskRelationType %></TaskRelationType>
                         </TaskRelation>)
            Next
            Return "<?xml version=""1.0""?>" & raiz.ToString(SaveOptions.DisableFormatting)
        End Function

        ' Reads relations from XML into a new collection; this one is left as it is.
        Public Function SetXML(xml As String) As TaskRelationCollection
            Dim nova As New TaskRelationCollection
            If String.IsNullOrWhiteSpace(xml) Then Return nova
            Dim doc As New XmlDocument
            doc.LoadXml(xml)
            For Each n As XmlElement In doc.GetElementsByTagName("TaskRelation")
                Dim r As New TaskRelation
                If n.HasAttribute("Key") Then r.Chave = n.GetAttribute("Key")
                r.TaskKey = Texto(n, "Task", "").Trim()
                r.DelayDays = Double.Parse(Texto(n, "DelayDays", "0"), CultureInfo.InvariantCulture)
                r.DelayDurationType = Texto(n, "DelayDurationType", r.DelayDurationType).Trim()
                r.TaskRelationMode = Texto(n, "TaskRelationMode", r.TaskRelationMode).Trim()
                r.TaskRelationType = Texto(n, "TaskRelationType", r.TaskRelationType).Trim()
                nova.Add(r)
            Next
            Return nova
        End Function

        Private Shared Function Texto(n As XmlElement, nome As String, padrao As String) As String
            Dim filho = n.Item(nome)
            Return If(filho Is Nothing, padrao, filho.InnerText)
        End Function
    End Class

    Public Class LayoutLogic
        ' True: rows are the line-of-balance rows the program sets; False: groups and their items get rows in order.
        Public Property ModoLinhaDeBalanco As Boolean = True
    End Class

    Public Class ResourceItemComparerByName
        Implements IComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Return String.Compare(If(x, "").ToString(), If(y, "").ToString(), StringComparison.CurrentCulture)
        End Function
    End Class

    Public Class BaseItemTextProperties
    End Class

    ' Styles: plain serializable classes so a .resx can hold them.
    <Serializable>
    Public Class BackgroundStyle
        Public Property Color As Color
        Public Property GlossColor As Color
    End Class

    <Serializable>
    Public Class GlossyBackgroundStyle
        Inherits BackgroundStyle
    End Class

    <Serializable>
    Public Class HeaderFormatStyle
        Public Property BackgroundStyle As BackgroundStyle = New BackgroundStyle
    End Class

    <Serializable>
    Public Class LineStyle
    End Class

    <Serializable>
    Public Class GanttDataColumnCollection
    End Class

    Public Class TaskFormatStyle
        Public ReadOnly Property BackgroundStyle As New BackgroundStyle With {.Color = Color.CornflowerBlue}
        Public ReadOnly Property ForegroundStyle As New BackgroundStyle With {.Color = Color.Black}
    End Class

    Public Class GanttItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As GanttItem

        Public Sub New(item As GanttItem)
            Me.Item = item
        End Sub
    End Class

    Public Class GanttItemMouseEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As GanttItem

        Public Sub New(item As GanttItem)
            Me.Item = item
        End Sub
    End Class

    Public Class GanttItemTargetEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As GanttItem

        Public Sub New(item As GanttItem)
            Me.Item = item
        End Sub
    End Class

    Public Class GanttItemCancelEventArgs
        Inherits CancelEventArgs
    End Class

End Namespace
