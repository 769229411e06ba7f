' Stand-in for Telerik UI for WinForms: the simple editors (button, label, text boxes, date picker, spin editor, check
' and radio buttons), each showing the matching Windows Forms control, and the containers (panel, group box, split panels).
Imports System.ComponentModel
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.UI

    Friend Module Alignment
        ' The TextRenderer flags that place text as the ContentAlignment does.
        Function TextFlags(alignment As ContentAlignment) As TextFormatFlags
            Dim name = alignment.ToString()
            Return TextFormatFlags.WordBreak Or
                If(name.EndsWith("Center"), TextFormatFlags.HorizontalCenter, If(name.EndsWith("Right"), TextFormatFlags.Right, TextFormatFlags.Left)) Or
                If(name.StartsWith("Middle"), TextFormatFlags.VerticalCenter, If(name.StartsWith("Bottom"), TextFormatFlags.Bottom, TextFormatFlags.Top))
        End Function
    End Module

    ' A Rad control that shows one Windows Forms control filling it, sharing its Text, clicks and keys.
    Public MustInherit Class RadHostControl(Of T As {Control, New})
        Inherits RadControl
        Protected ReadOnly Inner As New T

        Protected Sub New()
            Inner.Dock = DockStyle.Fill
            Controls.Add(Inner)
            AddHandler Inner.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler Inner.Click, Sub(s, e) OnClick(e)
            AddHandler Inner.KeyDown, Sub(s, e) OnKeyDown(e)
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, "", Inner.Text)
            End Get
            Set(value As String)
                If Inner IsNot Nothing Then Inner.Text = value
            End Set
        End Property
    End Class

    Public Class RadButton
        Inherits RadHostControl(Of Button)
        Public Property Image As Image
            Get
                Return Inner.Image
            End Get
            Set(value As Image)
                Inner.Image = value
            End Set
        End Property
    End Class

    Public Class RadLabel
        Inherits RadHostControl(Of Label)
    End Class

    Public Class RadTextBox
        Inherits RadHostControl(Of TextBox)
        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
        End Sub
        Public Property MaxLength As Integer
            Get
                Return Inner.MaxLength
            End Get
            Set(value As Integer)
                Inner.MaxLength = value
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return Inner.ReadOnly
            End Get
            Set(value As Boolean)
                Inner.ReadOnly = value
            End Set
        End Property
        Public Sub Clear()
            Inner.Clear()
        End Sub
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Inner.Focus()
        End Sub
        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Inner.BackColor = BackColor
        End Sub
    End Class

    ' Numeric mask: Value is the number in the text, shown with Mask as a format ("C2", or "{0:...}").
    Public Class RadMaskedEditBox
        Inherits RadHostControl(Of TextBox)
        Public Property Mask As String = ""
        ''' <summary>
        ''' Stored but never read. Value always reads the text as a number and uses Mask only as a
        ''' .NET format string, whatever MaskType holds. In Telerik, MaskType chooses how Mask is
        ''' interpreted.
        ''' </summary>
        Public Property MaskType As MaskType

        Public Sub New()
            AddHandler Inner.Leave, Sub() Value = Value
        End Sub

        Public Property Value As Object
            Get
                Dim digits = New String(Inner.Text.Where(Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse
                    Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator.Contains(c)).ToArray())
                Dim number As Double
                Double.TryParse(digits, number)
                Return number
            End Get
            Set(value As Object)
                Dim number = CDbl(value)
                Inner.Text = If(Mask.Contains("{"), String.Format(Mask, number), number.ToString(Mask))
            End Set
        End Property
    End Class

    ' Value may hold a date the picker cannot show (e.g. Date.MinValue as "empty"): the picker is then left blank.
    Public Class RadDateTimePicker
        Inherits RadHostControl(Of DateTimePicker)
        Private _value As Date = Date.Today

        Public Sub New()
            Inner.Format = DateTimePickerFormat.Long
            AddHandler Inner.ValueChanged, Sub()
                                               _value = Inner.Value
                                               Inner.Format = DateTimePickerFormat.Long
                                           End Sub
        End Sub

        Public Property Value As Date
            Get
                Return _value
            End Get
            Set(value As Date)
                If value >= Inner.MinDate AndAlso value <= Inner.MaxDate Then
                    Inner.Value = value
                    Inner.Format = DateTimePickerFormat.Long
                Else
                    Inner.Format = DateTimePickerFormat.Custom
                    Inner.CustomFormat = " "
                End If
                _value = value
            End Set
        End Property
    End Class

    Public Class RadSpinEditor
        Inherits RadHostControl(Of NumericUpDown)
        Public Property Maximum As Decimal
            Get
                Return Inner.Maximum
            End Get
            Set(value As Decimal)
                Inner.Maximum = value
            End Set
        End Property
        ''' <summary>
        ''' Read-only in this stub, unlike Telerik's RadSpinEditor, whose Value can also be set.
        ''' </summary>
        Public ReadOnly Property Value As Decimal
            Get
                Return Inner.Value
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Carries no data here, unlike Telerik's StateChangedEventArgs, which reports the new
    ''' ToggleState. Handlers must read the state from the sender.
    ''' </summary>
    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RadCheckBox
        Inherits RadHostControl(Of CheckBox)
        Public Event ToggleStateChanged As EventHandler(Of StateChangedEventArgs)

        Public Sub New()
            AddHandler Inner.CheckStateChanged, Sub() RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs())
        End Sub

        ''' <summary>
        ''' Read-only here, while Telerik's RadCheckBox also lets Checked be set. Set CheckState or
        ''' ToggleState instead.
        ''' </summary>
        Public ReadOnly Property Checked As Boolean
            Get
                Return Inner.Checked
            End Get
        End Property
        Public Property CheckState As CheckState
            Get
                Return Inner.CheckState
            End Get
            Set(value As CheckState)
                Inner.CheckState = value
            End Set
        End Property
        Public Property ToggleState As ToggleState
            Get
                Return CType(Inner.CheckState, ToggleState)
            End Get
            Set(value As ToggleState)
                Inner.CheckState = CType(value, CheckState)
            End Set
        End Property
    End Class

    ' Each radio button sits in its own host, so checking one unchecks the other RadRadioButtons of the same parent.
    Public Class RadRadioButton
        Inherits RadHostControl(Of RadioButton)

        Public Sub New()
            AddHandler Inner.CheckedChanged,
                Sub()
                    If Inner.Checked AndAlso Parent IsNot Nothing Then
                        For Each other In Parent.Controls.OfType(Of RadRadioButton)().Where(Function(r) r IsNot Me)
                            other.ToggleState = ToggleState.Off
                        Next
                    End If
                End Sub
        End Sub

        ''' <summary>
        ''' Read-only here, while Telerik's RadRadioButton also lets IsChecked be set. Set
        ''' CheckState or ToggleState instead.
        ''' </summary>
        Public ReadOnly Property IsChecked As Boolean
            Get
                Return Inner.Checked
            End Get
        End Property
        Public Property CheckState As CheckState
            Get
                Return If(Inner.Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Inner.Checked = value = CheckState.Checked
            End Set
        End Property
        Public Property ToggleState As ToggleState
            Get
                Return If(Inner.Checked, ToggleState.On, ToggleState.Off)
            End Get
            Set(value As ToggleState)
                Inner.Checked = value = ToggleState.On
            End Set
        End Property
    End Class

    ' A panel that shows its Text (at TextAlignment) inside a thin border.
    Public Class RadPanel
        Inherits RadControl
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleLeft

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFlags(TextAlignment))
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

    ' A container drawn as a group box with HeaderText; its children keep their own positions.
    Public Class RadGroupBox
        Inherits RadControl
        Public Property HeaderText As String

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim header = TextRenderer.MeasureText(If(HeaderText, ""), Font)
            Dim top = header.Height \ 2
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, top, Width - 1, Height - top - 1)
            TextRenderer.DrawText(e.Graphics, HeaderText, Font, New Point(8, 0), ForeColor, BackColor)
        End Sub
    End Class

    Public Class SplitPanelSizeInfo
        Public Property AutoSizeScale As SizeF
        ''' <summary>
        ''' Only stored: the layout in RadSplitContainer never reads it. In Telerik, this pixel
        ''' correction is applied to the panel's size.
        ''' </summary>
        Public Property SplitterCorrection As Size
    End Class

    Public Class SplitPanel
        Inherits RadControl
        Public ReadOnly Property SizeInfo As New SplitPanelSizeInfo()
    End Class

    ' Lays its SplitPanels side by side (Orientation Vertical) or one above the other (Horizontal): each gets an equal
    ' share corrected by its SizeInfo.AutoSizeScale. Dragging the gap between two panels moves the split.
    Public Class RadSplitContainer
        Inherits SplitPanel
        Private _orientation As Orientation = Orientation.Vertical
        Private _splitterWidth As Integer = 4
        Private _drag As Integer = -1
        Private _dragStart As Point

        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                PerformLayout()
            End Set
        End Property

        Public Property SplitterWidth As Integer
            Get
                Return _splitterWidth
            End Get
            Set(value As Integer)
                _splitterWidth = value
                PerformLayout()
            End Set
        End Property

        Private ReadOnly Property Panels As List(Of SplitPanel)
            Get
                Return Controls.OfType(Of SplitPanel)().Where(Function(p) p.Visible).ToList()
            End Get
        End Property

        Private ReadOnly Property Vertical As Boolean
            Get
                Return _orientation = Orientation.Vertical
            End Get
        End Property

        Private ReadOnly Property Available As Integer
            Get
                Return Math.Max(0, If(Vertical, ClientSize.Width, ClientSize.Height) - _splitterWidth * Math.Max(0, Panels.Count - 1))
            End Get
        End Property

        Private Function ShareScale(p As SplitPanel) As Single
            Return If(Vertical, p.SizeInfo.AutoSizeScale.Width, p.SizeInfo.AutoSizeScale.Height)
        End Function

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim list = Panels
            Dim total = If(Vertical, ClientSize.Width, ClientSize.Height)
            Dim pos = 0
            For i = 0 To list.Count - 1
                Dim size = Math.Max(0, If(i = list.Count - 1, total - pos, CInt(Available * (1.0F / list.Count + ShareScale(list(i))))))
                list(i).Bounds = If(Vertical, New Rectangle(pos, 0, size, ClientSize.Height), New Rectangle(0, pos, ClientSize.Width, size))
                pos += size + _splitterWidth
            Next
        End Sub

        ' Index of the panel whose trailing gap is under the mouse, or -1.
        Private Function GapAt(location As Point) As Integer
            Dim list = Panels
            For i = 0 To list.Count - 2
                Dim edge = If(Vertical, list(i).Right, list(i).Bottom)
                Dim at = If(Vertical, location.X, location.Y)
                If at >= edge AndAlso at < edge + _splitterWidth Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            _drag = GapAt(e.Location)
            _dragStart = e.Location
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Cursor = If(_drag >= 0 OrElse GapAt(e.Location) >= 0, If(Vertical, Cursors.VSplit, Cursors.HSplit), Cursors.Default)
            If _drag < 0 OrElse Available = 0 Then Return
            Dim delta = CSng(If(Vertical, e.X - _dragStart.X, e.Y - _dragStart.Y)) / Available
            Dim list = Panels
            Shift(list(_drag), delta)
            Shift(list(_drag + 1), -delta)
            _dragStart = e.Location
            PerformLayout()
        End Sub

        Private Sub Shift(p As SplitPanel, delta As Single)
            Dim s = p.SizeInfo.AutoSizeScale
            p.SizeInfo.AutoSizeScale = If(Vertical, New SizeF(s.Width + delta, s.Height), New SizeF(s.Width, s.Height + delta))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _drag = -1
        End Sub
    End Class

End Namespace
