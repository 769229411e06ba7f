' Stand-in for Telerik UI for WinForms: RadListView as a drawn column of items, each ItemSize high, scrolled by its
' element's Scroller (ListViewElement.ViewElement.Scroller.ScrollOffset).
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls.UI

    Public Class ListViewDataItem
        Public Property Text As String
        Public Property BackColor As Color = Color.Empty
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class ListViewDataItemCollection
        Inherits Collection(Of ListViewDataItem)
        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Overloads Sub Add(text As String)
            Add(New ListViewDataItem(text))
        End Sub

        Public Sub AddRange(items As ListViewDataItem())
            For Each entry In items
                Add(entry)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ListViewDataItem)
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ItemScroller
        Friend Owner As Control
        Private _offset As Integer
        Public Property ScrollOffset As Integer
            Get
                Return _offset
            End Get
            Set(value As Integer)
                _offset = value
                Owner.Invalidate()
            End Set
        End Property
        Public Sub UpdateScrollValue()
            Owner.Invalidate()
        End Sub
    End Class

    Public Class BaseListViewElement
        Inherits RadElement
        Public ReadOnly Property Scroller As New ItemScroller()
    End Class

    Public Class RadListViewElement
        Inherits RadItem
        Public ReadOnly Property ViewElement As New BaseListViewElement()
    End Class

    Public Class RadListView
        Inherits RadControl
        Public ReadOnly Property Items As ListViewDataItemCollection
        Public ReadOnly Property ListViewElement As New RadListViewElement()
        Public Property AllowColumnReorder As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowEdit As Boolean
        Public Property AllowRemove As Boolean
        Public Property HorizontalScrollState As ScrollState
        Public Property VerticalScrollState As ScrollState
        Public Property ShowGridLines As Boolean
        Private _itemSize As New Size(200, 20)
        Private _itemSpacing As Integer
        Private _selectedIndex As Integer = -1

        Public Sub New()
            Items = New ListViewDataItemCollection(Me)
            ListViewElement.ViewElement.Scroller.Owner = Me
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        ''' <summary>
        ''' The index is ignored and the list element always comes back, while Telerik returns the
        ''' root element's child at that index.
        ''' </summary>
        Public Function GetChildAt(index As Integer) As RadElement
            Return ListViewElement
        End Function

        Public Property ItemSize As Size
            Get
                Return _itemSize
            End Get
            Set(value As Size)
                _itemSize = value
                Invalidate()
            End Set
        End Property

        Public Property ItemSpacing As Integer
            Get
                Return _itemSpacing
            End Get
            Set(value As Integer)
                _itemSpacing = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                _selectedIndex = value
                Invalidate()
            End Set
        End Property

        ' Items fill the width, one under the other, moved up by the scroll offset.
        Private Function ItemRect(index As Integer) As Rectangle
            Return New Rectangle(0, index * (_itemSize.Height + _itemSpacing) - ListViewElement.ViewElement.Scroller.ScrollOffset,
                                 ClientSize.Width - 1, _itemSize.Height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i = 0 To Items.Count - 1
                Dim item = Items(i)
                Dim r = ItemRect(i)
                Dim back = If(i = _selectedIndex, SystemColors.Highlight, If(item.BackColor.IsEmpty, SystemColors.Window, item.BackColor))
                Using brush As New SolidBrush(back)
                    e.Graphics.FillRectangle(brush, r)
                End Using
                If ShowGridLines Then e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(e.Graphics, item.Text, Font, r,
                                      If(i = _selectedIndex, SystemColors.HighlightText, SystemColors.ControlText), TextFlags(item.TextAlignment))
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            For i = 0 To Items.Count - 1
                If ItemRect(i).Contains(e.Location) Then SelectedIndex = i
            Next
        End Sub
    End Class

End Namespace
