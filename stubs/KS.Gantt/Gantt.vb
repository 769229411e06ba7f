' Stand-in for the KS.Gantt chart control (customised build with the line-of-balance members): it keeps the tasks,
' groups and dependencies the program adds, paints them on a day scale and raises the events the program handles.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports KS.Gantt.Calendars

Namespace KS.Gantt

    ' State of one task, for undo/redo and for dragging.
    Friend Class Foto
        Public ReadOnly Tarefa As TaskItem
        Public ReadOnly Inicio As Date
        Public ReadOnly Duracao As TimeSpan
        Public ReadOnly Linha As Integer

        Public Sub New(t As TaskItem)
            Tarefa = t
            Inicio = t.StartDate
            Duracao = t.Duration
            Linha = t.RowIndex
        End Sub
    End Class

    Public Class Gantt
        Inherits Control
        Implements ISupportInitialize

        Public Enum SelectionModes
            SelectedItems
            Bar
            MultiRow
        End Enum

        Public Enum ItemTextDisplayModes
            AsTooltip
            AsText
        End Enum

        Public Event AfterAddDependency As EventHandler(Of GanttItemTargetEventArgs)
        Public Event AfterRemoveDependency As EventHandler(Of GanttItemTargetEventArgs)
        Public Event DeletingItem As EventHandler(Of GanttItemCancelEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of GanttItemMouseEventArgs)
        Public Event ItemHover As EventHandler(Of GanttItemEventArgs)
        Public Event ItemsMoved As EventHandler
        Public Event ItemsResized As EventHandler
        Public Event MovingItem As EventHandler(Of GanttItemEventArgs)
        Public Event ScrollChanged As EventHandler

        ' Height of the date header; the rows start below it.
        Private Const Topo As Integer = 40

        Private ReadOnly _vScroll As New System.Windows.Forms.VScrollBar With {.Dock = DockStyle.Right}
        Private ReadOnly _hScroll As New HScrollBar With {.Dock = DockStyle.Bottom}
        Private ReadOnly _dica As New ToolTip
        Private ReadOnly _printing As KS.Gantt.Printing
        Private _weekend As New HeaderFormatStyle
        Private _inicio As Date = Date.Today.AddDays(-7)   ' first day shown
        Private _faixa As Date                             ' first day the horizontal bar reaches
        Private _dia As Single = 18                       ' pixels per day
        Private _suspenso, _barrasSujas, _ajustando As Boolean
        Private _novaVista As Boolean = True
        Private ReadOnly _desfazer As New Stack(Of List(Of Foto))
        Private ReadOnly _refazer As New Stack(Of List(Of Foto))
        ' Mouse: 0 none, 1 moving, 2 resizing, 3 drawing a dependency.
        Private _arraste As Integer
        Private _origem, _ponto As Point
        Private _pego, _sobre As TaskItem
        Private _antes As List(Of Foto)
        Private _mudou As Boolean

        ' Set by the designers only.
        Public Property AllowItemAddNew As Boolean
        Public Property CriticalPathLineStyle As LineStyle
        Public Property Granularity As Granularities
        Public Property GridLineStyle As LineStyle
        Public Property PercentBarDeflate As Size = New Size(0, 4)
        Public Property ResourceViewItemComparer As IComparer
        Public Property ShowHappinessIcon As Boolean
        Public Property TodayLineStyle As LineStyle
        Public Property WeekPrefix As String = "Semana "
        Public Property ShowIcons As Boolean

        ' Members of the line-of-balance build.
        Public Property CodigoGrupoLB As String = ""
        Public Property CodigoLinhaDeBalanco As String = ""
        Public Property QtdLinhasPorSecao As Integer
        Public Property AlturaDivaoSecoes As Integer = 1
        Public Property ExbirDescricaoPacote As Boolean
        Public ReadOnly Property LayoutLogic As New LayoutLogic

        Public Property AutoArrangeRowsOnUpdate As Boolean
        Public Property AutoMoveItemsOnUpdate As Boolean
        Public Property BarHeight As Integer = 14
        Public Property RowHeight As Integer = 24
        Public Property StartDate As Date = Date.Today.AddMonths(-1)
        Public Property EndDate As Date = Date.Today.AddMonths(2)
        Public Property ItemTextDisplay As ItemTextDisplayModes = ItemTextDisplayModes.AsText
        Public Property SelectionMode As SelectionModes
        Public ReadOnly Property CalendarList As New CalendarCollection
        Public ReadOnly Property Tasks As TaskItemCollection
        Public ReadOnly Property Groups As GroupItemCollection
        Public ReadOnly Property SelectedItems As GanttItemCollection

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Tasks = New TaskItemCollection(Me)
            Groups = New GroupItemCollection(Me)
            SelectedItems = New GanttItemCollection(Me)
            _printing = New KS.Gantt.Printing(Me)
            Controls.Add(_hScroll)
            Controls.Add(_vScroll)
            AddHandler _hScroll.ValueChanged, AddressOf Rolou
            AddHandler _vScroll.ValueChanged, AddressOf Rolou
        End Sub

        Public ReadOnly Property Printing As KS.Gantt.Printing
            Get
                Return _printing
            End Get
        End Property

        Public Property WeekendFormatStyle As HeaderFormatStyle
            Get
                Return _weekend
            End Get
            Set(value As HeaderFormatStyle)
                If value IsNot Nothing Then _weekend = value
            End Set
        End Property

        Public ReadOnly Property BarAreaTop As Integer
            Get
                Return Topo
            End Get
        End Property

        Public ReadOnly Property vScrollBar As System.Windows.Forms.VScrollBar
            Get
                Return _vScroll
            End Get
        End Property

        Public ReadOnly Property ScrollOffsetY As Integer
            Get
                Return -_vScroll.Value
            End Get
        End Property

        ' Earliest start and latest end of the tasks (the timeline when there are none).
        Public ReadOnly Property MinDate As Date
            Get
                If Tasks.Count = 0 Then Return StartDate
                Return Tasks.Lista.Min(Function(t) t.StartDate)
            End Get
        End Property

        Public ReadOnly Property MaxDate As Date
            Get
                If Tasks.Count = 0 Then Return EndDate
                Return Tasks.Lista.Max(Function(t) t.EndDate)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Data"

        Public Function AddTask(start As Date, [end] As Date, text As String) As TaskItem
            Dim t As New TaskItem With {.Text = text, .StartDate = start, .Duration = [end] - start}
            Tasks.Add(t)
            Return t
        End Function

        Public Function AddGroup(text As String, Optional rowIndex As Integer = 0) As GroupItem
            Dim g As New GroupItem With {.Text = text, .RowIndex = rowIndex}
            Groups.Add(g)
            Return g
        End Function

        Public Sub ClearData()
            Tasks.Clear()
            Groups.Clear()
        End Sub

        Friend Sub ItemChanged()
            _barrasSujas = True
            If Not _suspenso Then Invalidate()
        End Sub

        ' After Tasks.Clear: nothing selected, no history, the next load picks its own view.
        Friend Sub Esvaziado()
            SelectedItems.Clear()
            _desfazer.Clear()
            _refazer.Clear()
            _novaVista = True
            ItemChanged()
        End Sub

        Public Sub SuspendItemLayout()
            _suspenso = True
        End Sub

        ' Arranges the rows when asked to (outside the line-of-balance mode), shows the tasks on the first load,
        ' and repaints.
        Public Sub ResumeItemLayout()
            _suspenso = False
            If AutoArrangeRowsOnUpdate AndAlso Not LayoutLogic.ModoLinhaDeBalanco Then ArrumarLinhas()
            If _novaVista AndAlso Tasks.Count > 0 Then
                _inicio = MinDate.Date.AddDays(-3)
                _novaVista = False
            End If
            ItemChanged()
        End Sub

        Private Sub ArrumarLinhas()
            Dim linha = 0
            For Each g In Groups.Lista
                If g.Parent Is Nothing OrElse g.Parent.Owner Is Nothing Then Colocar(g, linha)
            Next
            For Each t In Tasks.Lista
                If t.Parent Is Nothing OrElse t.Parent.Owner Is Nothing Then
                    t.RowIndex = linha
                    linha += 1
                End If
            Next
        End Sub

        Private Sub Colocar(item As GanttItem, ByRef linha As Integer)
            If item.Owner Is Nothing Then Return
            item.RowIndex = linha
            linha += 1
            If TypeOf item Is GroupItem Then
                For Each f In DirectCast(item, GroupItem).Filhos
                    Colocar(f, linha)
                Next
            End If
        End Sub

        ' Moves each task that has predecessors to the first date its relations allow: ASAP tasks to exactly that
        ' date, the others only later when they start too early. Delays in working days skip the calendar's
        ' non-working days.
        Public Sub AutoMoveItems()
            MoverItens(Nothing)
        End Sub

        Private Sub MoverItens(fixos As ICollection(Of TaskItem))
            Dim porChave As New Dictionary(Of String, TaskItem)
            For Each t In Tasks.Lista
                If t.Key IsNot Nothing AndAlso Not porChave.ContainsKey(t.Key) Then porChave(t.Key) = t
            Next
            For passo = 0 To Tasks.Count
                Dim mudou = False
                For Each t In Tasks.Lista
                    If t.Dependencies.Count = 0 OrElse (fixos IsNot Nothing AndAlso fixos.Contains(t)) Then Continue For
                    Dim limite = Date.MinValue
                    For i = 0 To t.Dependencies.Count - 1
                        Dim r = t.Dependencies(i)
                        Dim p As TaskItem = Nothing
                        If r.TaskKey Is Nothing OrElse Not porChave.TryGetValue(r.TaskKey, p) OrElse p Is t Then Continue For
                        Dim tipo = If(r.TaskRelationType, "EndStart")
                        Dim d = SomarDias(If(tipo.StartsWith("Start"), p.StartDate, p.EndDate), r.DelayDays, r.DelayDurationType)
                        If tipo.EndsWith("End") Then d -= t.Duration
                        If d > limite Then limite = d
                    Next
                    If limite = Date.MinValue Then Continue For
                    Dim novo = If(t.ASAP OrElse limite > t.StartDate, limite, t.StartDate)
                    If novo <> t.StartDate Then
                        t.StartDate = novo
                        mudou = True
                    End If
                Next
                If Not mudou Then Exit For
            Next
        End Sub

        Private Function SomarDias(d As Date, dias As Double, tipo As String) As Date
            If tipo Is Nothing OrElse tipo.IndexOf("Working", StringComparison.OrdinalIgnoreCase) < 0 Then Return d.AddDays(dias)
            Dim n = CInt(Math.Round(dias)), passo = Math.Sign(n)
            Dim limite = 3660
            While n <> 0 AndAlso limite > 0
                d = d.AddDays(passo)
                If DiaUtil(d) Then n -= passo
                limite -= 1
            End While
            While Not DiaUtil(d) AndAlso limite > 0
                d = d.AddDays(1)
                limite -= 1
            End While
            Return d
        End Function

        Friend Function DiaUtil(d As Date) As Boolean
            If CalendarList.Count > 0 Then Return CalendarList(0).DiaUtil(d)
            Return d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday
        End Function

#End Region

#Region "Undo, zoom, scrolling"

        Private Function Fotografar() As List(Of Foto)
            Return Tasks.Lista.Select(Function(t) New Foto(t)).ToList()
        End Function

        Private Sub Registrar(estado As List(Of Foto))
            _desfazer.Push(estado)
            _refazer.Clear()
        End Sub

        Private Sub Restaurar(estado As List(Of Foto))
            For Each t In Tasks.Lista
                t.Owner = Nothing
            Next
            Tasks.Lista.Clear()
            For Each f In estado
                f.Tarefa.Owner = Me
                Tasks.Lista.Add(f.Tarefa)
                f.Tarefa.StartDate = f.Inicio
                f.Tarefa.Duration = f.Duracao
                f.Tarefa.RowIndex = f.Linha
            Next
            SelectedItems.Lista.RemoveAll(Function(i) TypeOf i Is TaskItem AndAlso i.Owner Is Nothing)
            ItemChanged()
        End Sub

        Public Sub Undo()
            If _desfazer.Count = 0 Then Return
            _refazer.Push(Fotografar())
            Restaurar(_desfazer.Pop())
        End Sub

        Public Sub Redo()
            If _refazer.Count = 0 Then Return
            _desfazer.Push(Fotografar())
            Restaurar(_refazer.Pop())
        End Sub

        Private ReadOnly Property Largura As Integer
            Get
                Return Math.Max(1, ClientSize.Width - _vScroll.Width)
            End Get
        End Property

        Private ReadOnly Property Altura As Integer
            Get
                Return Math.Max(1, ClientSize.Height - _hScroll.Height)
            End Get
        End Property

        Private Sub Zoom(fator As Single)
            Dim centro = _inicio.AddDays(Largura / 2 / _dia)
            _dia = Math.Max(1, Math.Min(200, _dia * fator))
            _inicio = centro.AddDays(-Largura / 2 / _dia).Date
            ItemChanged()
        End Sub

        Public Sub ZoomIn()
            Zoom(1.5)
        End Sub

        Public Sub ZoomOut()
            Zoom(1 / 1.5F)
        End Sub

        ' Fits all tasks into the visible width.
        Public Sub ZoomToFit()
            If Tasks.Count = 0 Then Return
            Dim dias = (MaxDate.Date - MinDate.Date).TotalDays + 2
            _dia = CSng(Math.Max(1, Math.Min(200, Largura / dias)))
            _inicio = MinDate.Date.AddDays(-1)
            _novaVista = False
            ItemChanged()
        End Sub

        Public Sub CenterNow()
            _inicio = Date.Today.AddDays(-Largura / 2 / _dia).Date
            ItemChanged()
        End Sub

        Private Function InicioFaixa() As Date
            Return If(MinDate < StartDate, MinDate, StartDate).Date.AddDays(-7)
        End Function

        Friend ReadOnly Property NumeroDeLinhas As Integer
            Get
                Dim n = 0
                For Each t In Tasks.Lista
                    n = Math.Max(n, t.RowIndex + 1)
                Next
                For Each g In Groups.Lista
                    n = Math.Max(n, g.RowIndex + 1)
                Next
                Return n
            End Get
        End Property

        ' Scroll bars: horizontal in days over the timeline and the tasks, vertical in pixels over the rows.
        Private Sub AjustarBarras()
            _barrasSujas = False
            _ajustando = True
            Dim ini = InicioFaixa()
            Dim fim = If(MaxDate > EndDate, MaxDate, EndDate).Date.AddDays(7)
            If _inicio < ini Then ini = _inicio
            If _inicio > fim Then fim = _inicio
            _faixa = ini
            _hScroll.Maximum = Math.Max(1, CInt((fim - ini).TotalDays))
            _hScroll.LargeChange = Math.Max(1, CInt(Largura / _dia))
            _hScroll.Value = Math.Min(CInt((_inicio - ini).TotalDays), _hScroll.Maximum)
            _vScroll.Maximum = NumeroDeLinhas * RowHeight + RowHeight
            _vScroll.LargeChange = Math.Max(1, Altura - Topo)
            _vScroll.SmallChange = Math.Max(1, RowHeight)
            _vScroll.Value = Math.Max(0, Math.Min(_vScroll.Value, _vScroll.Maximum - _vScroll.LargeChange + 1))
            _ajustando = False
        End Sub

        Private Sub Rolou(sender As Object, e As EventArgs)
            If Not _ajustando AndAlso sender Is _hScroll Then _inicio = _faixa.AddDays(_hScroll.Value)
            Invalidate()
            RaiseEvent ScrollChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub Rolar(delta As Integer)
            Dim v = _vScroll.Value - Math.Sign(delta) * RowHeight * 3
            _vScroll.Value = Math.Max(0, Math.Min(v, Math.Max(0, _vScroll.Maximum - _vScroll.LargeChange + 1)))
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            _barrasSujas = True
            MyBase.OnResize(e)
        End Sub

#End Region

#Region "Painting"

        Private Function PosX(d As Date, inicio As Date, dia As Single) As Single
            Return CSng((d - inicio).TotalDays * dia)
        End Function

        Private Function Barra(t As TaskItem, inicio As Date, dia As Single, offsetY As Integer) As RectangleF
            Dim x1 = PosX(t.StartDate, inicio, dia), x2 = PosX(t.EndDate, inicio, dia)
            Dim y = Topo + t.RowIndex * RowHeight - offsetY + (RowHeight - BarHeight) \ 2
            Return New RectangleF(x1, y, Math.Max(2, x2 - x1), BarHeight)
        End Function

        Private Function BarraNaTela(t As TaskItem) As RectangleF
            Return Barra(t, _inicio, _dia, _vScroll.Value)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _barrasSujas Then AjustarBarras()
            Desenhar(e.Graphics, Largura, Altura, _inicio, _dia, _vScroll.Value)
            If _arraste = 3 AndAlso _pego IsNot Nothing Then
                Dim r = BarraNaTela(_pego)
                e.Graphics.DrawLine(Pens.Black, r.Right, r.Top + r.Height / 2, _ponto.X, _ponto.Y)
            End If
            MyBase.OnPaint(e)
        End Sub

        ' Draws the chart into g: shaded non-working days, rows and section lines, groups, dependencies, bars,
        ' the today line and the date header.
        Private Sub Desenhar(g As Graphics, largura As Integer, altura As Integer, inicio As Date, dia As Single, offsetY As Integer)
            Using fundo As New SolidBrush(BackColor)
                g.FillRectangle(fundo, 0, 0, largura, altura)
            End Using
            Dim corFolga = If(_weekend.BackgroundStyle Is Nothing OrElse _weekend.BackgroundStyle.Color.IsEmpty,
                              Color.FromArgb(232, 232, 232), _weekend.BackgroundStyle.Color)
            Dim ndias = CInt(Math.Ceiling(largura / dia)) + 1
            Using folga As New SolidBrush(corFolga)
                For i = 0 To ndias
                    If Not DiaUtil(inicio.AddDays(i)) Then g.FillRectangle(folga, i * dia, Topo - 20, dia, altura - Topo + 20)
                Next
            End Using

            g.SetClip(New Rectangle(0, Topo, largura, altura - Topo))
            Dim primeira = Math.Max(0, offsetY \ RowHeight)
            Dim ultima = Math.Min(NumeroDeLinhas, (offsetY + altura - Topo) \ RowHeight + 1)
            Using grade As New Pen(Color.FromArgb(225, 225, 225)), secao As New Pen(Color.DimGray, Math.Max(1, AlturaDivaoSecoes))
                For r = primeira To ultima
                    Dim y = Topo + (r + 1) * RowHeight - offsetY
                    Dim fimDeSecao = QtdLinhasPorSecao > 0 AndAlso (r + 1) Mod QtdLinhasPorSecao = 0
                    g.DrawLine(If(fimDeSecao, secao, grade), 0, y, largura, y)
                Next
            End Using

            ' Outside the line-of-balance mode a group row shows a band and a bar over its tasks.
            If Not LayoutLogic.ModoLinhaDeBalanco Then
                Using faixa As New SolidBrush(Color.FromArgb(236, 241, 250))
                    For Each gr In Groups.Lista
                        Dim y = Topo + gr.RowIndex * RowHeight - offsetY
                        g.FillRectangle(faixa, 0, y + 1, largura, RowHeight - 1)
                        If gr.Tarefas().Count > 0 Then
                            Dim x1 = PosX(gr.StartDate, inicio, dia), x2 = PosX(gr.EndDate, inicio, dia)
                            g.FillRectangle(Brushes.Black, x1, y + RowHeight \ 2 - 3, Math.Max(2, x2 - x1), 6)
                        End If
                    Next
                End Using
            End If

            Dim porChave As New Dictionary(Of String, TaskItem)
            For Each t In Tasks.Lista
                If t.Key IsNot Nothing AndAlso Not porChave.ContainsKey(t.Key) Then porChave(t.Key) = t
            Next
            Using seta As New Pen(Color.DimGray) With {.CustomEndCap = New AdjustableArrowCap(3, 3)}
                For Each t In Tasks.Lista
                    For i = 0 To t.Dependencies.Count - 1
                        Dim rel = t.Dependencies(i)
                        Dim p As TaskItem = Nothing
                        If rel.TaskKey Is Nothing OrElse Not porChave.TryGetValue(rel.TaskKey, p) Then Continue For
                        Dim tipo = If(rel.TaskRelationType, "EndStart")
                        Dim rp = Barra(p, inicio, dia, offsetY), rt = Barra(t, inicio, dia, offsetY)
                        g.DrawLine(seta, If(tipo.StartsWith("Start"), rp.Left, rp.Right), rp.Top + rp.Height / 2,
                                   If(tipo.EndsWith("End"), rt.Right, rt.Left), rt.Top + rt.Height / 2)
                    Next
                Next
            End Using

            For Each t In Tasks.Lista
                Dim r = Barra(t, inicio, dia, offsetY)
                If r.Bottom < Topo OrElse r.Top > altura OrElse r.Right < 0 OrElse r.Left > largura Then Continue For
                Dim cor = t.FormatStyle.BackgroundStyle.Color
                If cor.IsEmpty Then cor = Color.CornflowerBlue
                Using b As New SolidBrush(cor)
                    g.FillRectangle(b, r)
                End Using
                If t.PercentDone > 0 Then
                    Dim pr = RectangleF.Inflate(r, -PercentBarDeflate.Width / 2.0F, -PercentBarDeflate.Height / 2.0F)
                    pr.Width = CSng(pr.Width * Math.Min(100, t.PercentDone) / 100)
                    Using b As New SolidBrush(ControlPaint.Dark(cor))
                        g.FillRectangle(b, pr)
                    End Using
                End If
                If SelectedItems.Lista.Contains(t) Then
                    Using p As New Pen(Color.Black, 2)
                        g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                    End Using
                Else
                    g.DrawRectangle(Pens.DimGray, r.X, r.Y, r.Width, r.Height)
                End If
            Next

            ' Then the descriptions, over all bars, each after its own bar on the chart's background.
            For Each t In Tasks.Lista
                If ItemTextDisplay <> ItemTextDisplayModes.AsText OrElse String.IsNullOrEmpty(t.Text) Then Continue For
                Dim r = Barra(t, inicio, dia, offsetY)
                Using b As New SolidBrush(If(t.FormatStyle.ForegroundStyle.Color.IsEmpty, Color.Black, t.FormatStyle.ForegroundStyle.Color))
                    g.DrawString(t.Text, Font, b, r.Right + 2, r.Y + (r.Height - Font.Height) / 2)
                End Using
            Next

            Dim hoje = PosX(Date.Now, inicio, dia)
            Using p As New Pen(Color.Red, 2) With {.DashStyle = DashStyle.Dash}
                g.DrawLine(p, hoje, Topo, hoje, altura)
            End Using
            g.ResetClip()

            ' Header: months above, days (or weeks when the days are narrow) below.
            g.FillRectangle(SystemBrushes.Control, 0, 0, largura, 20)
            g.DrawLine(Pens.Gray, 0, 20, largura, 20)
            g.DrawLine(Pens.Gray, 0, Topo, largura, Topo)
            For i = 0 To ndias
                Dim d = inicio.AddDays(i), x0 = i * dia
                ' The first month's name only where it ends before the next month's.
                If d.Day = 1 OrElse i = 0 AndAlso
                        (Date.DaysInMonth(d.Year, d.Month) - d.Day + 1) * dia > g.MeasureString(d.ToString("MMM yyyy"), Font).Width + 2 Then
                    g.DrawLine(Pens.Gray, x0, 0, x0, 20)
                    g.DrawString(d.ToString("MMM yyyy"), Font, Brushes.Black, x0 + 2, 3)
                End If
                If dia >= 16 Then
                    g.DrawLine(Pens.LightGray, x0, 20, x0, Topo)
                    g.DrawString(d.Day.ToString(), Font, Brushes.Black, x0 + 1, 23)
                ElseIf dia * 7 >= 40 AndAlso d.DayOfWeek = DayOfWeek.Monday Then
                    g.DrawLine(Pens.LightGray, x0, 20, x0, Topo)
                    Dim semana = Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(d, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
                    g.DrawString(If(dia * 7 >= 70, WeekPrefix, "") & semana, Font, Brushes.Black, x0 + 1, 23)
                End If
            Next
        End Sub

        ' Draws what the chart shows onto another surface.
        Public Sub DrawGraphics(g As Graphics)
            Desenhar(g, Largura, Altura, _inicio, _dia, _vScroll.Value)
        End Sub

        ' Draws all rows and the whole span of the tasks, scaled into area (printing).
        Friend Sub DesenharPagina(g As Graphics, area As Rectangle)
            Dim ini = MinDate.Date.AddDays(-1)
            Dim w = CInt(((MaxDate.Date - ini).TotalDays + 2) * _dia), h = Topo + NumeroDeLinhas * RowHeight + 1
            Dim escala = Math.Min(area.Width / w, area.Height / h)
            Dim estado = g.Save()
            g.TranslateTransform(area.X, area.Y)
            g.ScaleTransform(CSng(escala), CSng(escala))
            Desenhar(g, w, h, ini, _dia, 0)
            g.Restore(estado)
        End Sub

        ' For the data grid: the item that names each row (its group, else its first task) and the scroll offset.
        Friend Function ItensPorLinha() As GanttItem()
            Dim itens(NumeroDeLinhas - 1) As GanttItem
            For Each g In Groups.Lista
                If g.RowIndex >= 0 AndAlso itens(g.RowIndex) Is Nothing Then itens(g.RowIndex) = g
            Next
            For Each t In Tasks.Lista
                If t.RowIndex >= 0 AndAlso itens(t.RowIndex) Is Nothing Then itens(t.RowIndex) = t
            Next
            Return itens
        End Function

        Friend ReadOnly Property DeslocamentoY As Integer
            Get
                Return _vScroll.Value
            End Get
        End Property

#End Region

#Region "Mouse and keys"

        Private Function TarefaEm(p As Point) As TaskItem
            If p.Y < Topo Then Return Nothing
            For i = Tasks.Count - 1 To 0 Step -1
                If BarraNaTela(Tasks(i)).Contains(p) Then Return Tasks(i)
            Next
            Return Nothing
        End Function

        Private Function NaBorda(t As TaskItem, p As Point) As Boolean
            Dim r = BarraNaTela(t)
            Return r.Width > 8 AndAlso p.X >= r.Right - 4
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            Dim t = TarefaEm(e.Location)
            If e.Button = MouseButtons.Right Then
                If t IsNot Nothing AndAlso Not SelectedItems.Lista.Contains(t) Then
                    SelectedItems.Clear()
                    SelectedItems.Add(t)
                End If
            ElseIf e.Button = MouseButtons.Left Then
                If t Is Nothing Then
                    If (ModifierKeys And Keys.Control) = 0 Then SelectedItems.Clear()
                ElseIf (ModifierKeys And Keys.Shift) <> 0 Then
                    _arraste = 3
                ElseIf (ModifierKeys And Keys.Control) <> 0 Then
                    If SelectedItems.Lista.Contains(t) Then SelectedItems.Remover(t) Else SelectedItems.Add(t)
                Else
                    If Not SelectedItems.Lista.Contains(t) Then
                        SelectedItems.Clear()
                        SelectedItems.Add(t)
                    End If
                    _arraste = If(NaBorda(t, e.Location), 2, 1)
                End If
                _pego = t
                _origem = e.Location
                _ponto = e.Location
                _antes = Fotografar()
                _mudou = False
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button = MouseButtons.Left AndAlso _arraste > 0 AndAlso _pego IsNot Nothing Then
                _ponto = e.Location
                Dim dx = CInt(Math.Round((e.X - _origem.X) / _dia))
                If _arraste = 1 Then
                    Dim dy = If(LayoutLogic.ModoLinhaDeBalanco, CInt(Math.Round((e.Y - _origem.Y) / RowHeight)), 0)
                    For Each f In _antes
                        If Not SelectedItems.Lista.Contains(f.Tarefa) Then Continue For
                        f.Tarefa.StartDate = f.Inicio.AddDays(dx)
                        f.Tarefa.RowIndex = Math.Max(0, f.Linha + dy)
                    Next
                    _mudou = _mudou OrElse dx <> 0 OrElse dy <> 0
                    RaiseEvent MovingItem(Me, New GanttItemEventArgs(_pego))
                ElseIf _arraste = 2 Then
                    Dim f = _antes.First(Function(x) x.Tarefa Is _pego)
                    _pego.Duration = TimeSpan.FromDays(Math.Max(Math.Min(1, f.Duracao.TotalDays), f.Duracao.TotalDays + dx))
                    _mudou = _mudou OrElse dx <> 0
                    RaiseEvent MovingItem(Me, New GanttItemEventArgs(_pego))
                End If
                Invalidate()
            ElseIf e.Button = MouseButtons.None Then
                Dim t = TarefaEm(e.Location)
                Cursor = If(t IsNot Nothing AndAlso NaBorda(t, e.Location), Cursors.SizeWE, Cursors.Default)
                If t IsNot _sobre Then
                    _sobre = t
                    _dica.SetToolTip(Me, If(t Is Nothing OrElse ItemTextDisplay <> ItemTextDisplayModes.AsTooltip, "",
                                            t.Text & vbCrLf & t.StartDateForDisplay & " - " & t.EndDateForDisplay))
                    If t IsNot Nothing Then RaiseEvent ItemHover(Me, New GanttItemEventArgs(t))
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim modo = _arraste
            _arraste = 0
            If modo = 3 Then
                Dim alvo = TarefaEm(e.Location)
                If alvo IsNot Nothing AndAlso alvo IsNot _pego Then LigarOuDesligar(_pego, alvo)
                Invalidate()
            ElseIf modo > 0 AndAlso _mudou Then
                Registrar(_antes)
                If modo = 1 Then
                    RaiseEvent ItemsMoved(Me, EventArgs.Empty)
                Else
                    RaiseEvent ItemsResized(Me, EventArgs.Empty)
                End If
                If AutoMoveItemsOnUpdate Then MoverItens(SelectedItems.Lista.OfType(Of TaskItem).ToList())
            End If
            MyBase.OnMouseUp(e)
        End Sub

        ' Shift-drag from one bar to another: the second follows the first, or stops following it.
        Private Sub LigarOuDesligar(pred As TaskItem, alvo As TaskItem)
            Dim existe = False
            For i = 0 To alvo.Dependencies.Count - 1
                If alvo.Dependencies(i).TaskKey = pred.Key Then existe = True
            Next
            If existe Then
                alvo.RemoveDependence(pred)
                RaiseEvent AfterRemoveDependency(Me, New GanttItemTargetEventArgs(alvo))
            Else
                alvo.AddDependence(pred)
                If AutoMoveItemsOnUpdate Then AutoMoveItems()
                RaiseEvent AfterAddDependency(Me, New GanttItemTargetEventArgs(alvo))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            _arraste = 0
            Dim t = TarefaEm(e.Location)
            If t IsNot Nothing AndAlso e.Button = MouseButtons.Left Then RaiseEvent ItemDoubleClick(Me, New GanttItemMouseEventArgs(t))
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If (ModifierKeys And Keys.Control) <> 0 Then
                If e.Delta > 0 Then ZoomIn() Else ZoomOut()
            Else
                Rolar(e.Delta)
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        ' Delete removes the selected items unless a DeletingItem handler cancels.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.Delete AndAlso SelectedItems.Count > 0 Then
                Dim a As New GanttItemCancelEventArgs
                RaiseEvent DeletingItem(Me, a)
                If Not a.Cancel Then
                    Registrar(Fotografar())
                    For Each item In SelectedItems.Lista.ToList()
                        If TypeOf item Is TaskItem Then Tasks.Remove(DirectCast(item, TaskItem)) Else Groups.Remove(DirectCast(item, GroupItem))
                    Next
                End If
            End If
            MyBase.OnKeyDown(e)
        End Sub

#End Region

#Region "Edit dialog"

        ' A small dialog for the item's text, start and end. With PCP_AUTO_ANSWER set it keeps the current values.
        Public Sub EditItem(item As GanttItem)
            If item Is Nothing OrElse Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PCP_AUTO_ANSWER")) Then Return
            Dim t = TryCast(item, TaskItem)
            Using f As New Form With {.Text = "Editar", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False,
                                      .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent,
                                      .ClientSize = New Size(330, 140)}
                Dim texto As New TextBox With {.Text = item.Text, .Location = New Point(80, 12), .Width = 235}
                Dim ini As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(80, 42), .Enabled = t IsNot Nothing}
                Dim fim As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Location = New Point(80, 72), .Enabled = t IsNot Nothing}
                If t IsNot Nothing Then
                    ini.Value = t.StartDate
                    fim.Value = t.EndDate
                End If
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(160, 105)}
                Dim cancela As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(240, 105)}
                f.Controls.AddRange(New Control() {
                    New Label With {.Text = "Texto", .Location = New Point(10, 15), .AutoSize = True}, texto,
                    New Label With {.Text = "Início", .Location = New Point(10, 45), .AutoSize = True}, ini,
                    New Label With {.Text = "Fim", .Location = New Point(10, 75), .AutoSize = True}, fim, ok, cancela})
                f.AcceptButton = ok
                f.CancelButton = cancela
                If f.ShowDialog(Me) <> DialogResult.OK Then Return
                Registrar(Fotografar())
                item.Text = texto.Text
                If t IsNot Nothing Then
                    Dim novoIni = ini.Value.Date + t.StartDate.TimeOfDay, novoFim = fim.Value.Date + t.EndDate.TimeOfDay
                    t.StartDate = novoIni
                    t.Duration = novoFim - novoIni
                    If AutoMoveItemsOnUpdate Then MoverItens({t})
                End If
            End Using
        End Sub

#End Region

    End Class

End Namespace
