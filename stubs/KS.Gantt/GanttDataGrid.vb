' Stand-in for KS.Gantt's printing helper and its data grid: the chart printed onto one page, and the rows of a
' chart listed beside it (name, start, end), scrolling with it.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace KS.Gantt

    Public Class Printing
        Private ReadOnly _gantt As Gantt
        Private ReadOnly _documento As New PrintDocument
        Private _paisagem As Boolean ' the orientation chosen without a printer (Mono's PageSettings then throws)

        Friend Sub New(gantt As Gantt)
            _gantt = gantt
            AddHandler _documento.PrintPage, AddressOf Imprimir
        End Sub

        Private Sub Imprimir(sender As Object, e As PrintPageEventArgs)
            _gantt.DesenharPagina(e.Graphics, e.MarginBounds)
            e.HasMorePages = False
        End Sub

        ' Without an installed printer the page is drawn on an A4-sized image shown in a plain window.
        Public Sub PrintPreview()
            If Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PCP_AUTO_ANSWER")) Then Return
            If PrinterSettings.InstalledPrinters.Count > 0 Then
                Using d As New PrintPreviewDialog With {.Document = _documento}
                    d.ShowDialog(_gantt)
                End Using
                Return
            End If
            Dim w = If(_paisagem, 1169, 827), h = 1996 - w
            Using bmp As New Bitmap(w, h), g = Graphics.FromImage(bmp),
                  frm As New Form With {.Text = "Print preview", .Size = New Size(900, 700), .AutoScroll = True, .BackColor = Color.Gray}
                g.Clear(Color.White)
                Imprimir(_documento, New PrintPageEventArgs(g, New Rectangle(60, 60, w - 120, h - 120), New Rectangle(0, 0, w, h), Nothing))
                frm.Controls.Add(New PictureBox With {.Image = bmp, .Size = bmp.Size, .Location = New Point(10, 10)})
                frm.ShowDialog(_gantt)
            End Using
        End Sub

        ' Without an installed printer only the orientation is asked.
        Public Sub PrintPageSetup()
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                _paisagem = MessageBox.Show(_gantt, "Landscape orientation? (No: portrait)", "Page setup", MessageBoxButtons.YesNo) = DialogResult.Yes
                Return
            End If
            Using d As New PageSetupDialog With {.Document = _documento}
                d.ShowDialog(_gantt)
            End Using
        End Sub
    End Class

    Public Class GanttDataGrid
        Inherits Control
        Implements ISupportInitialize

        Private _gantt As Gantt

        Public Property GroupRowColor As BackgroundStyle
        Public Property HeaderBackground As BackgroundStyle
        Public Property RowColor As BackgroundStyle
        Public Property TaskColumns As GanttDataColumnCollection

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property GanttControl As Gantt
            Get
                Return _gantt
            End Get
            Set(value As Gantt)
                If _gantt IsNot Nothing Then RemoveHandler _gantt.Paint, AddressOf GanttPintou
                _gantt = value
                If _gantt IsNot Nothing Then AddHandler _gantt.Paint, AddressOf GanttPintou
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub GanttPintou(sender As Object, e As PaintEventArgs)
            Invalidate()
        End Sub

        Private Shared Function Cor(estilo As BackgroundStyle, padrao As Color) As Color
            Return If(estilo Is Nothing OrElse estilo.Color.IsEmpty, padrao, estilo.Color)
        End Function

        ' One line per chart row, at the chart's height and scroll position; groups bold, children indented.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            If _gantt Is Nothing Then Return
            Dim topo = _gantt.BarAreaTop, alt = _gantt.RowHeight, dy = _gantt.DeslocamentoY
            Dim colData = 85, colNome = Math.Max(60, Width - 2 * colData)
            Using negrito As New Font(Font, FontStyle.Bold), grupo As New SolidBrush(Cor(GroupRowColor, Color.FromArgb(236, 241, 250))),
                  linha As New SolidBrush(Cor(RowColor, BackColor))
                Dim itens = _gantt.ItensPorLinha()
                For r = 0 To itens.Length - 1
                    Dim y = topo + r * alt - dy
                    If y + alt < topo OrElse y > Height Then Continue For
                    Dim item = itens(r)
                    g.FillRectangle(If(TypeOf item Is GroupItem, grupo, linha), 0, y, Width, alt)
                    g.DrawLine(Pens.Gainsboro, 0, y + alt, Width, y + alt)
                    If item Is Nothing Then Continue For
                    Dim nivel = 0, p = item.Parent
                    While p IsNot Nothing
                        nivel += 1
                        p = p.Parent
                    End While
                    Dim f = If(TypeOf item Is GroupItem, negrito, Font), ty = y + (alt - f.Height) / 2.0F
                    g.DrawString(item.Text, f, Brushes.Black, New RectangleF(4 + nivel * 12, ty, colNome - 8 - nivel * 12, f.Height))
                    g.DrawString(item.StartDateForDisplay, Font, Brushes.Black, colNome + 2, ty)
                    g.DrawString(item.EndDateForDisplay, Font, Brushes.Black, colNome + colData + 2, ty)
                Next
            End Using
            Using cabecalho As New SolidBrush(Cor(HeaderBackground, SystemColors.Control))
                g.FillRectangle(cabecalho, 0, 0, Width, topo)
            End Using
            g.DrawLine(Pens.Gray, 0, topo, Width, topo)
            g.DrawString("Nome", Font, Brushes.Black, 4, topo - Font.Height - 4)
            g.DrawString("Início", Font, Brushes.Black, colNome + 2, topo - Font.Height - 4)
            g.DrawString("Fim", Font, Brushes.Black, colNome + colData + 2, topo - Font.Height - 4)
            g.DrawLine(Pens.Gray, colNome, 0, colNome, Height)
            g.DrawLine(Pens.Gray, colNome + colData, 0, colNome + colData, Height)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If _gantt IsNot Nothing Then _gantt.Rolar(e.Delta)
            MyBase.OnMouseWheel(e)
        End Sub
    End Class

End Namespace
