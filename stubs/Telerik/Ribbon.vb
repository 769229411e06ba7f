' Stand-in for Telerik UI for WinForms: RadRibbonBar and its elements (tabs, groups, button groups, buttons, drop-down
' buttons, menu items, labels, drop-down lists). The bar shows them as Windows Forms controls: a tool strip with the start
' menu and the quick access items over a TabControl with one page per tab; clicking a shown item raises its Click.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Text
Imports Telerik.WinControls.Enumerations

Namespace Telerik.WinControls.UI

    Public Class RadItemOwnerCollection
        Inherits List(Of RadItem)
    End Class

    ' Text with an optional image: the base of buttons and menu items.
    Public Class RadButtonItem
        Inherits RadItem
        Public Property Image As Image
        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property TextImageRelation As TextImageRelation = TextImageRelation.ImageBeforeText
    End Class

    Public Class RadButtonElement
        Inherits RadButtonItem
        Public Property ShowBorder As Boolean = True
        Public Property SmallImage As Image
    End Class

    Public Class RadMenuItem
        Inherits RadButtonItem
    End Class

    Public Class RadMenuSeparatorItem
        Inherits RadItem
    End Class

    Public Class RadDropDownButtonElement
        Inherits RadButtonItem
        Public Property ArrowButtonMinSize As Size
        Public Property ClickMode As ClickMode
        Public Property DropDownDirection As RadDirection
        Public Property ExpandArrowButton As Boolean
        Public ReadOnly Property Items As New RadItemOwnerCollection()
    End Class

    Public Class RadLabelElement
        Inherits RadItem
        Public Property TextWrap As Boolean
    End Class

    Public Class RadOffice2007ScreenTipElement
        Inherits RadItem
        Public Property Description As String
        Public Property TemplateType As Type
        Public Property TipSize As Size
    End Class

    Public Class RibbonTab
        Inherits RadItem
        Public Property AutoEllipsis As Boolean
        Public Property DisabledTextRenderingHint As TextRenderingHint
        Public Property TextRenderingHint As TextRenderingHint
        Public Property IsSelected As Boolean
        Public ReadOnly Property Items As New RadItemOwnerCollection()
    End Class

    Public Class RadRibbonBarGroup
        Inherits RadItem
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public ReadOnly Property Items As New RadItemOwnerCollection()
    End Class

    Public Class RadRibbonBarButtonGroup
        Inherits RadItem
        Public Property Orientation As Orientation = Orientation.Horizontal
        Public ReadOnly Property Items As New RadItemOwnerCollection()
    End Class

    Public Class RadListDataItem
        Public Property Text As String = ""
        Public Property Value As Object
        Public Property ForeColor As Color = Color.Empty
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class RadListDataItemCollection
        Inherits Collection(Of RadListDataItem)
        Private ReadOnly _owner As RadDropDownListElement

        Friend Sub New(owner As RadDropDownListElement)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadListDataItem)
            MyBase.InsertItem(index, item)
            _owner.ItemsChanged()
        End Sub

        ''' <summary>
        ''' Only insertion and clearing reach the shown ComboBox; an item removed or replaced
        ''' through this collection stays listed there, while Telerik's list drops it at once.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.ItemsChanged()
        End Sub
    End Class

    ' An editable drop-down list. Text, SelectedIndex, SelectedItem and SelectedValue follow each other: selecting an
    ' item sets the text, a text that names an item selects it, clearing the items clears the selection and the text.
    ' Shown in a ribbon as a ComboBox kept in step both ways.
    Public Class RadDropDownListElement
        Inherits RadItem
        Implements ISupportInitialize
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Items As RadListDataItemCollection
        Public Property SelectedText As String
        Public Property ArrowButtonMinWidth As Integer
        Public Property AutoCompleteAppend As Object
        Public Property AutoCompleteDataSource As Object
        Public Property AutoCompleteDisplayMember As String
        Public Property AutoCompleteMode As AutoCompleteMode
        Public Property AutoCompleteSuggest As Object
        Public Property AutoCompleteValueMember As String
        Public Property DataMember As String
        ''' <summary>
        ''' DataSource, DataMember, DisplayMember and ValueMember are only stored: the items come
        ''' only from Items, while Telerik fills Items from a bound source.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DefaultValue As Object
        Public Property DisplayMember As String
        Public Property DropDownAnimationEasing As RadEasingType
        Public Property DropDownAnimationEnabled As Boolean
        Public Property EditableElementText As String
        Public Property EditorElement As Object
        Public Property EditorManager As Object
        Public Property Filter As Object
        Public Property FilterExpression As String
        Public Property Focusable As Boolean
        Public Property FormatString As String
        Public Property FormattingEnabled As Boolean
        Public Property ItemHeight As Integer
        Public Property MaxDropDownItems As Integer
        Public Property MaxLength As Integer
        Public Property MaxValue As Object
        Public Property MinValue As Object
        Public Property NullValue As Object
        Public Property OwnerOffset As Integer
        Public Property ShowImageInEditorArea As Boolean
        Public Property SortStyle As SortStyle
        Public Property Value As Object
        Public Property ValueMember As String
        Private _selectedIndex As Integer = -1
        Private _combo As ComboBox
        Private _syncing As Boolean

        Public Sub New()
            Items = New RadListDataItemCollection(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If value = _selectedIndex Then Return
                SetIndex(value)
                MyBase.Text = If(value >= 0, Items(value).Text, "")
            End Set
        End Property

        Public ReadOnly Property SelectedItem As RadListDataItem
            Get
                Return If(_selectedIndex >= 0, Items(_selectedIndex), Nothing)
            End Get
        End Property

        Public ReadOnly Property SelectedValue As Object
            Get
                Return SelectedItem?.Value
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                Dim index = Items.ToList().FindIndex(Function(i) i.Text = value)
                If index <> _selectedIndex Then SetIndex(index)
                MyBase.Text = value
            End Set
        End Property

        Private Sub SetIndex(index As Integer)
            _selectedIndex = index
            Sync(Sub() _combo.SelectedIndex = index)
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Sync(Sub() If _combo.Text <> Text Then _combo.Text = Text)
            MyBase.OnTextChanged(e)
        End Sub

        Friend Sub ItemsChanged()
            Sync(Sub()
                     _combo.Items.Clear()
                     _combo.Items.AddRange(Items.ToArray())
                 End Sub)
            If Items.Count = 0 AndAlso _selectedIndex >= 0 Then SelectedIndex = -1
        End Sub

        ' Runs a change on the shown ComboBox without feeding its events back.
        Private Sub Sync(change As Action)
            If _combo Is Nothing Then Return
            _syncing = True
            Try
                change()
            Finally
                _syncing = False
            End Try
        End Sub

        Friend Function CreateView() As ComboBox
            _combo = New ComboBox With {.Name = Name, .Width = Math.Max(150, MinSize.Width), .DrawMode = DrawMode.OwnerDrawFixed}
            Sync(Sub()
                     _combo.Items.AddRange(Items.ToArray())
                     _combo.SelectedIndex = _selectedIndex
                     _combo.Text = Text
                 End Sub)
            AddHandler _combo.SelectedIndexChanged, Sub() If Not _syncing Then SelectedIndex = _combo.SelectedIndex
            AddHandler _combo.TextChanged, Sub() If Not _syncing Then Text = _combo.Text
            AddHandler _combo.DrawItem,
                Sub(s, e)
                    e.DrawBackground()
                    If e.Index < 0 Then Return
                    Dim item = Items(e.Index)
                    TextRenderer.DrawText(e.Graphics, item.Text, e.Font, e.Bounds, If(item.ForeColor.IsEmpty, e.ForeColor, item.ForeColor),
                                          TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
                End Sub
            Return _combo
        End Function
    End Class

    Public Class RadRibbonBar
        Inherits RadControl
        Public ReadOnly Property CommandTabs As New RadItemOwnerCollection()
        Public ReadOnly Property StartMenuItems As New RadItemOwnerCollection()
        Public ReadOnly Property QuickAccessToolBarItems As New RadItemOwnerCollection()
        ''' <summary>
        ''' ExitButton and OptionsButton are never put into the start menu here, so they show
        ''' nothing and are never clicked, while Telerik places them in its application menu.
        ''' </summary>
        Public ReadOnly Property ExitButton As New RadButtonElement()
        Public ReadOnly Property OptionsButton As New RadButtonElement()
        Public Property EnableTabScrollingOnMouseWheel As Boolean
        Private ReadOnly _bar As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Dock = DockStyle.Top
            ' As Telerik's bar, it keeps its own height (the designer's size doesn't lower it): four buttons a column.
            MinimumSize = New Size(0, 190)
            Controls.Add(_tabs)
            Controls.Add(_bar)
        End Sub

        ' The items are complete once the designer has filled them in.
        Public Overrides Sub EndInit()
            ' The views are built only here, so tabs, groups or items added after this call stay
            ' unshown until EndInit runs again, while Telerik's bar shows items added at any time.
            _bar.Items.Clear()
            _tabs.TabPages.Clear()
            Dim start As New ToolStripDropDownButton("Menu") With {.Name = "StartMenu"}
            start.DropDownItems.AddRange(StartMenuItems.Select(AddressOf ToolItem).ToArray())
            _bar.Items.Add(start)
            _bar.Items.AddRange(QuickAccessToolBarItems.Select(AddressOf ToolItem).ToArray())
            For Each ribbonTab In CommandTabs.OfType(Of RibbonTab)()
                Dim page As New TabPage(Caption(ribbonTab)) With {.Name = ribbonTab.Name}
                AddHandler ribbonTab.TextChanged, Sub() page.Text = Caption(ribbonTab)
                Dim groups As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
                For Each ribbonGroup In ribbonTab.Items.OfType(Of RadRibbonBarGroup)()
                    ' The group's items (those of its button groups too) go top to bottom, and on in further columns
                    ' when its height is full, as in a ribbon; its title is drawn below them.
                    Dim box = NewFlow(FlowDirection.TopDown)
                    box.WrapContents = True
                    box.BorderStyle = BorderStyle.FixedSingle
                    box.Padding = New Padding(0, 0, 0, box.Font.Height + 2)
                    AddItems(box, ribbonGroup.Items)
                    AddHandler box.Paint, Sub(s, e) TextRenderer.DrawText(e.Graphics, ribbonGroup.Text, box.Font, New Point(0, box.ClientSize.Height - box.Font.Height - 1), SystemColors.GrayText)
                    AddHandler ribbonGroup.TextChanged, Sub() box.Invalidate()
                    groups.Controls.Add(box)
                Next
                page.Controls.Add(groups)
                _tabs.TabPages.Add(page)
                ' IsSelected is read only at this point: setting it later does not change the page
                ' and choosing a page does not update it, while in Telerik it follows the selected
                ' tab.
                If ribbonTab.IsSelected Then _tabs.SelectedTab = page
            Next
        End Sub

        Private Shared Function Caption(item As RadElement) As String
            Return If(String.IsNullOrEmpty(item.Text), item.Name, item.Text)
        End Function

        Private Shared Function NewFlow(direction As FlowDirection) As FlowLayoutPanel
            Return New FlowLayoutPanel With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .FlowDirection = direction,
                                             .WrapContents = False, .Margin = New Padding(2)}
        End Function

        Private Shared Sub AddItems(flow As FlowLayoutPanel, items As RadItemOwnerCollection)
            For Each item In items
                ' Orientation of groups and button groups is ignored: a button group's items join
                ' the group's top-to-bottom flow, while Telerik lays them out in a row or a column
                ' by Orientation.
                If TypeOf item Is RadRibbonBarButtonGroup Then AddItems(flow, DirectCast(item, RadRibbonBarButtonGroup).Items)
                Dim view = ItemView(item)
                If view Is Nothing Then Continue For
                view.Enabled = item.Enabled
                view.Margin = New Padding(1)
                AddHandler item.EnabledChanged, Sub() view.Enabled = item.Enabled
                flow.Controls.Add(view)
            Next
        End Sub

        ' The control that shows one element of a group.
        Private Shared Function ItemView(item As RadItem) As Control
            If TypeOf item Is RadDropDownListElement Then
                Return DirectCast(item, RadDropDownListElement).CreateView()
            ElseIf TypeOf item Is RadLabelElement Then
                Dim label As New Label With {.AutoSize = True, .Name = item.Name, .Text = item.Text}
                AddHandler item.TextChanged, Sub() label.Text = item.Text
                Return label
            ElseIf TypeOf item Is RadButtonItem Then
                Dim source = DirectCast(item, RadButtonItem)
                Dim button As New Button With {.AutoSize = True, .Name = item.Name, .Text = Caption(item), .Image = source.Image,
                    .ImageAlign = source.ImageAlignment, .TextImageRelation = source.TextImageRelation}
                If item.Font IsNot Nothing Then button.Font = item.Font
                If TypeOf item Is RadButtonElement AndAlso Not DirectCast(item, RadButtonElement).ShowBorder Then
                    button.FlatStyle = FlatStyle.Flat
                    button.FlatAppearance.BorderSize = 0
                End If
                AddHandler item.TextChanged, Sub() button.Text = Caption(item)
                AddHandler button.Click, Sub() item.PerformClick()
                Dim dropDown = TryCast(item, RadDropDownButtonElement)
                If dropDown IsNot Nothing Then
                    Dim menu As New ContextMenuStrip()
                    menu.Items.AddRange(dropDown.Items.Select(AddressOf ToolItem).ToArray())
                    AddHandler button.Click, Sub() menu.Show(button, New Point(0, button.Height))
                End If
                Return button
            End If
            ' Elements of any other type are left out of the group here, while Telerik shows them.
            Return Nothing
        End Function

        ' The tool strip item that shows a start menu, quick access or drop-down menu element.
        Private Shared Function ToolItem(item As RadItem) As ToolStripItem
            If TypeOf item Is RadMenuSeparatorItem Then Return New ToolStripSeparator()
            Dim view As ToolStripItem = If(TypeOf item Is RadMenuItem, New ToolStripMenuItem(), New ToolStripButton())
            view.Name = item.Name
            view.Text = Caption(item)
            view.Image = TryCast(item, RadButtonItem)?.Image
            view.Enabled = item.Enabled
            AddHandler item.TextChanged, Sub() view.Text = Caption(item)
            AddHandler item.EnabledChanged, Sub() view.Enabled = item.Enabled
            AddHandler view.Click, Sub() item.PerformClick()
            Return view
        End Function
    End Class

End Namespace
