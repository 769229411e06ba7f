' Stand-in for Telerik UI for WinForms: RadPageView, a row of tabs (drawn by the control itself, at the top or the
' bottom) over pages of which the selected one is shown.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.Primitives

    ' The tab strip of a RadPageView (reached through GetChildAt(0)).
    Public Class StripViewElement
        Inherits RadItem
        Friend Owner As Control
        Private _alignment As StripViewAlignment
        ''' <summary>
        ''' ItemFitMode is only stored: TabRects sizes every tab by its text whatever the value,
        ''' while in Telerik it decides how the tabs fill the strip.
        ''' </summary>
        Public Property ItemFitMode As UI.StripViewItemFitMode
        Public Property StripAlignment As StripViewAlignment
            Get
                Return _alignment
            End Get
            Set(value As StripViewAlignment)
                _alignment = value
                Owner.PerformLayout()
                Owner.Invalidate()
            End Set
        End Property
    End Class

End Namespace

Namespace Telerik.WinControls.UI

    Public Class RadPageViewPage
        Inherits Panel
        Public Property Description As String
        Public Property ItemSize As SizeF
        Public Property Title As String

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Parent?.PerformLayout()
            Parent?.Invalidate()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Parent?.Invalidate()
        End Sub
    End Class

    ' Pages added here go into the view's Controls and the reverse.
    Public Class RadPageViewPageCollection
        Inherits Collection(Of RadPageViewPage)
        Private ReadOnly _owner As RadPageView

        Friend Sub New(owner As RadPageView)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadPageViewPage)
            MyBase.InsertItem(index, item)
            If item.Parent IsNot _owner Then _owner.Controls.Add(item)
            item.Visible = False
            If _owner.SelectedPage Is Nothing Then _owner.SelectedPage = item
            _owner.PerformLayout()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class RadPageViewCancelEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Page As RadPageViewPage
        Public Sub New(page As RadPageViewPage)
            Me.Page = page
        End Sub
    End Class

    Public Class RadPageViewIndexChangingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class RadPageViewIndexChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RadPageView
        Inherits RadControl
        Public Event SelectedPageChanging As EventHandler(Of RadPageViewCancelEventArgs)
        Public Event SelectedPageChanged As EventHandler
        ' Raised by Telerik when a page moves to another position; pages never move here.
        Public Event PageIndexChanging As EventHandler(Of RadPageViewIndexChangingEventArgs)
        Public Event PageIndexChanged As EventHandler(Of RadPageViewIndexChangedEventArgs)

        Public ReadOnly Property Pages As RadPageViewPageCollection
        Private ReadOnly _strip As New Primitives.StripViewElement()
        Private _selected As RadPageViewPage

        Public Sub New()
            Pages = New RadPageViewPageCollection(Me)
            _strip.Owner = Me
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        ''' <summary>
        ''' The index is ignored and the strip always comes back, while Telerik returns the root
        ''' element's child at that index.
        ''' </summary>
        Public Function GetChildAt(index As Integer) As RadElement
            Return _strip
        End Function

        Public Property SelectedPage As RadPageViewPage
            Get
                Return _selected
            End Get
            Set(value As RadPageViewPage)
                If value Is _selected Then Return
                Dim args As New RadPageViewCancelEventArgs(value)
                RaiseEvent SelectedPageChanging(Me, args)
                If args.Cancel Then Return
                _selected = value
                For Each page In Pages
                    page.Visible = page Is value
                Next
                PerformLayout()
                Invalidate()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, RadPageViewPage)
            If page IsNot Nothing AndAlso Not Pages.Contains(page) Then Pages.Add(page)
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim page = TryCast(e.Control, RadPageViewPage)
            If page Is Nothing OrElse Not Pages.Remove(page) Then Return
            If page Is _selected Then SelectedPage = Pages.FirstOrDefault()
            PerformLayout()
            Invalidate()
        End Sub

        Private ReadOnly Property TabHeight As Integer
            Get
                Return Font.Height + 10
            End Get
        End Property

        ' One rectangle per page; tabs wrap to further rows when the width runs out.
        Private Function TabRects(ByRef stripHeight As Integer) As List(Of Rectangle)
            Dim rects As New List(Of Rectangle)
            Dim x = 0, row = 0
            For Each page In Pages
                Dim w = TextRenderer.MeasureText(page.Text, Font).Width + 16
                If x > 0 AndAlso x + w > ClientSize.Width Then
                    x = 0
                    row += 1
                End If
                rects.Add(New Rectangle(x, row * TabHeight, w, TabHeight))
                x += w
            Next
            stripHeight = If(rects.Count = 0, 0, (row + 1) * TabHeight)
            ' Only Bottom moves the strip; Left and Right are drawn at the top here, while Telerik
            ' places the strip on that side.
            If _strip.StripAlignment = StripViewAlignment.Bottom Then
                Dim offset = ClientSize.Height - stripHeight
                rects = rects.Select(Function(r) New Rectangle(r.X, r.Y + offset, r.Width, r.Height)).ToList()
            End If
            Return rects
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim stripHeight As Integer
            TabRects(stripHeight)
            Dim top = If(_strip.StripAlignment = StripViewAlignment.Bottom, 0, stripHeight)
            For Each page In Pages
                page.Bounds = New Rectangle(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - stripHeight))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim stripHeight As Integer
            Dim rects = TabRects(stripHeight)
            For i = 0 To rects.Count - 1
                Dim page = Pages(i)
                e.Graphics.FillRectangle(If(page Is _selected, SystemBrushes.Window, SystemBrushes.ControlLight), rects(i))
                e.Graphics.DrawRectangle(SystemPens.ControlDark, rects(i))
                TextRenderer.DrawText(e.Graphics, page.Text, Font, rects(i), If(page.Enabled, ForeColor, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim rects = TabRects(0)
            For i = 0 To rects.Count - 1
                If rects(i).Contains(e.Location) AndAlso Pages(i).Enabled Then SelectedPage = Pages(i)
            Next
        End Sub
    End Class

End Namespace
