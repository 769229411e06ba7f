' Stand-in for FastReport.Preview.PreviewControl: shows the pages of a prepared report one below the other and prints
' them; also the preview window Report.Show opens, and the laid-out page the two share.
Namespace FastReport.Preview

    Public Class PreviewControl
        Inherits UserControl

        Public Property PageOffset As Point = New Point(10, 10)
        ''' <summary>
        ''' UIStyle is only stored, while the real control uses it to restyle its toolbar and status
        ''' bar.
        ''' </summary>
        Public Property UIStyle As Utils.UIStyle
        Private _pages As New List(Of PreparedPage)

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
        End Sub

        Friend Sub ShowPages(pages As List(Of PreparedPage))
            _pages = pages
            OnResize(EventArgs.Empty)
        End Sub

        ' The pages are drawn at the scale that shows a whole page in the control's height, at most their own size.
        Private ReadOnly Property Escala As Single
            Get
                Return If(_pages.Count = 0, 1, Math.Min(1, (ClientSize.Height - 2 * PageOffset.Y) / _pages(0).Height))
            End Get
        End Property

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Dim z = Escala
            AutoScrollMinSize = New Size(CInt(z * _pages.Select(Function(p) p.Width).DefaultIfEmpty(0).Max()) + 2 * PageOffset.X,
                                         CInt(_pages.Sum(Function(p) z * p.Height + PageOffset.Y)) + PageOffset.Y)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim z = Escala
            Dim y As Single = PageOffset.Y + AutoScrollPosition.Y
            For Each p In _pages
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(PageOffset.X + AutoScrollPosition.X, y)
                e.Graphics.ScaleTransform(z, z)
                e.Graphics.FillRectangle(Brushes.White, 0, 0, p.Width, p.Height)
                e.Graphics.DrawRectangle(Pens.Gray, 0, 0, p.Width, p.Height)
                p.Draw(e.Graphics, 0, 0)
                y += z * p.Height + PageOffset.Y
            Next
        End Sub

        Friend Sub Print()
            If _pages.Count = 0 Then Return
            Dim i = 0
            Using doc As New Printing.PrintDocument, dlg As New PrintDialog With {.Document = doc}
                AddHandler doc.PrintPage, Sub(s, e)
                                              e.Graphics.ScaleTransform(100 / 96.0F, 100 / 96.0F)
                                              _pages(i).Draw(e.Graphics, 0, 0)
                                              i += 1
                                              e.HasMorePages = i < _pages.Count
                                          End Sub
                If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
            End Using
        End Sub

    End Class

    ' A laid-out page: texts placed in pixels (1/96 inch).
    Friend Class PreparedPage
        Public Width, Height As Single
        Public ReadOnly Items As New List(Of PreparedItem)

        Public Sub Draw(g As Graphics, x As Single, y As Single)
            For Each it In Items
                Dim parts = If(it.Font, "Arial, 10pt").Split(","c)
                Dim style = If(it.Font IsNot Nothing AndAlso it.Font.Contains("Bold"), FontStyle.Bold, FontStyle.Regular)
                Using f As New Font(parts(0).Trim(), If(parts.Length > 1, CSng(Val(parts(1))), 10.0F), style), sf As New StringFormat With {.Alignment = it.Align}
                    g.DrawString(it.Text, f, Brushes.Black, New RectangleF(x + it.Bounds.X, y + it.Bounds.Y, it.Bounds.Width, it.Bounds.Height), sf)
                End Using
            Next
        End Sub
    End Class

    Friend Class PreparedItem
        Public Bounds As RectangleF
        Public Text, Font As String
        Public Align As StringAlignment
    End Class

    ' The window Report.Show opens: a toolbar to print or close, over the preview control.
    Friend Class PreviewForm
        Inherits Form

        Public Sub New(title As String, pages As List(Of PreparedPage))
            Dim preview As New PreviewControl With {.Dock = DockStyle.Fill, .BackColor = SystemColors.AppWorkspace}
            Dim bar As New ToolStrip
            bar.Items.Add("Imprimir", Nothing, Sub() preview.Print())
            bar.Items.Add("Fechar", Nothing, Sub() Close())
            Controls.Add(preview)
            Controls.Add(bar)
            Text = title
            ' The working area, as frmPrincipal sizes itself (maximizing needs a window manager).
            StartPosition = FormStartPosition.Manual
            Bounds = Screen.PrimaryScreen.WorkingArea
            preview.ShowPages(pages)
        End Sub
    End Class

End Namespace
