' Stand-in for Telerik UI for WinForms: RadTreeView on a Windows Forms TreeView, its RadTreeNodes (TreeNodes carrying
' a Value) and node collections.
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls.UI

    Public Class RadTreeNode
        Inherits TreeNode
        Public Property Value As Object
        Public Property CheckType As CheckType

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub

        Public Shadows ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return New RadTreeNodeCollection(MyBase.Nodes)
            End Get
        End Property

        Public Shadows ReadOnly Property NextNode As RadTreeNode
            Get
                Return TryCast(MyBase.NextNode, RadTreeNode)
            End Get
        End Property

        Public Shadows ReadOnly Property PrevNode As RadTreeNode
            Get
                Return TryCast(MyBase.PrevNode, RadTreeNode)
            End Get
        End Property

        Public Overrides Function Clone() As Object
            Dim copy As New RadTreeNode(Text) With {.Name = Name, .Tag = Tag, .Value = Value, .Checked = Checked, .CheckType = CheckType}
            For Each child In Nodes
                copy.Nodes.Add(DirectCast(child.Clone(), RadTreeNode))
            Next
            Return copy
        End Function
    End Class

    ' A view of a TreeView's (or a node's) child nodes as RadTreeNodes.
    Public Class RadTreeNodeCollection
        Implements IEnumerable(Of RadTreeNode)
        Private ReadOnly _nodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            _nodes = nodes
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As RadTreeNode
            Get
                Return DirectCast(_nodes(index), RadTreeNode)
            End Get
        End Property

        Public Sub Add(node As RadTreeNode)
            _nodes.Add(node)
            ShowCheckBox(node)
        End Sub

        Public Sub Insert(index As Integer, node As RadTreeNode)
            _nodes.Insert(index, node)
            ShowCheckBox(node)
        End Sub

        Private Shared Sub ShowCheckBox(node As RadTreeNode)
            ' Check boxes are turned on for the whole tree, and only when the node already belongs
            ' to one, so every node then shows a box; Telerik shows a box per node by its
            ' CheckType.
            If node.CheckType = CheckType.CheckBox AndAlso node.TreeView IsNot Nothing Then node.TreeView.CheckBoxes = True
        End Sub

        Public Sub Remove(node As RadTreeNode)
            _nodes.Remove(node)
        End Sub

        Public Sub Clear()
            _nodes.Clear()
        End Sub

        ' Position of the node with this name, or -1.
        Public Function IndexOf(name As String) As Integer
            Return _nodes.IndexOfKey(name)
        End Function

        Public Sub CopyTo(array As RadTreeNode(), index As Integer)
            _nodes.CopyTo(array, index)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of RadTreeNode) Implements IEnumerable(Of RadTreeNode).GetEnumerator
            Return _nodes.Cast(Of RadTreeNode)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class CheckedTreeNodeCollection
        Inherits ReadOnlyCollection(Of RadTreeNode)
        Friend Sub New(nodes As IList(Of RadTreeNode))
            MyBase.New(nodes)
        End Sub
    End Class

    Public Class SelectedTreeNodeCollection
        Inherits ReadOnlyCollection(Of RadTreeNode)
        Friend Sub New(nodes As IList(Of RadTreeNode))
            MyBase.New(nodes)
        End Sub
    End Class

    Public Class RadTreeViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As RadTreeNode
        Public Sub New(node As RadTreeNode)
            Me.Node = node
        End Sub
    End Class

    Public Class RadTreeView
        Inherits RadControl
        Private ReadOnly _tree As New TreeView With {.Dock = DockStyle.Fill, .HideSelection = False}
        Public Event ItemDrag As EventHandler(Of RadTreeViewEventArgs)
        ''' <summary>
        ''' AllowDragDrop and SpacingBetweenNodes are only stored here; in Telerik the first lets
        ''' the tree move nodes by drag and drop itself and the second widens the gap between nodes.
        ''' </summary>
        Public Property AllowDragDrop As Boolean
        Public Property SpacingBetweenNodes As Integer

        Public Sub New()
            Controls.Add(_tree)
            AddHandler _tree.Click, Sub(s, e) OnClick(e)
            AddHandler _tree.DragOver, Sub(s, e) OnDragOver(e)
            AddHandler _tree.ItemDrag, Sub(s, e) RaiseEvent ItemDrag(Me, New RadTreeViewEventArgs(TryCast(e.Item, RadTreeNode)))
        End Sub

        Public Overrides Property AllowDrop As Boolean
            Get
                Return _tree.AllowDrop
            End Get
            Set(value As Boolean)
                _tree.AllowDrop = value
            End Set
        End Property

        Public ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return New RadTreeNodeCollection(_tree.Nodes)
            End Get
        End Property

        Public Property SelectedNode As RadTreeNode
            Get
                Return TryCast(_tree.SelectedNode, RadTreeNode)
            End Get
            Set(value As RadTreeNode)
                _tree.SelectedNode = value
            End Set
        End Property

        Public ReadOnly Property SelectedNodes As SelectedTreeNodeCollection
            Get
                ' This holds at most the one selected node, while Telerik's SelectedNodes can hold
                ' many when MultiSelect is on.
                Return New SelectedTreeNodeCollection(If(SelectedNode Is Nothing, New RadTreeNode() {}, {SelectedNode}))
            End Get
        End Property

        ' The checked nodes at every level, in tree order.
        Public ReadOnly Property CheckedNodes As CheckedTreeNodeCollection
            Get
                Dim found As New List(Of RadTreeNode)
                Dim visit As Action(Of RadTreeNodeCollection) =
                    Sub(nodes)
                        For Each node In nodes
                            If node.Checked Then found.Add(node)
                            visit(node.Nodes)
                        Next
                    End Sub
                visit(Nodes)
                Return New CheckedTreeNodeCollection(found)
            End Get
        End Property
    End Class

End Namespace
