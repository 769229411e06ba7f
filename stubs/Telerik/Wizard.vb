' Stand-in for Telerik UI for WinForms: RadWizard, showing the content panel of its selected page under a header (title
' and header text) and over Back / Next / Finish / Cancel buttons.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace Telerik.WinControls.UI

    Public Class WizardPage
        Inherits RadItem
        Friend Owner As RadWizard
        Public Property ContentArea As Panel
        Public Property CustomizePageHeader As Boolean
        Public Property Header As String
        Public Property HeaderVisibility As ElementVisibility
        ''' <summary>
        ''' Icon, TitleVisibility and CustomizePageHeader are only stored: the header always shows
        ''' the title and never an icon, while Telerik draws page icons and hides the title by
        ''' TitleVisibility.
        ''' </summary>
        Public Property Icon As Image
        Public Property Title As String
        Public Property TitleVisibility As ElementVisibility

        Public Sub [Select]()
            Owner?.SelectPage(Me)
        End Sub
    End Class

    Public Class WizardWelcomePage
        Inherits WizardPage
    End Class

    Public Class WizardCompletionPage
        Inherits WizardPage
    End Class

    Public Class WizardPageCollection
        Inherits Collection(Of WizardPage)
        Private ReadOnly _owner As RadWizard

        Friend Sub New(owner As RadWizard)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As WizardPage)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
        End Sub
    End Class

    ' SelectedPage is the page being left; NextPage the one about to show.
    Public Class SelectedPageChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property SelectedPage As WizardPage
        Public ReadOnly Property NextPage As WizardPage
        Public Sub New(selectedPage As WizardPage, nextPage As WizardPage)
            Me.SelectedPage = selectedPage
            Me.NextPage = nextPage
        End Sub
    End Class

    ' SelectedPage is the page now shown.
    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property SelectedPage As WizardPage
        Public ReadOnly Property PreviousPage As WizardPage
        Public Sub New(previousPage As WizardPage, selectedPage As WizardPage)
            Me.PreviousPage = previousPage
            Me.SelectedPage = selectedPage
        End Sub
    End Class

    Public Class RadWizard
        Inherits RadControl
        Public Event SelectedPageChanging As EventHandler(Of SelectedPageChangingEventArgs)
        Public Event SelectedPageChanged As EventHandler(Of SelectedPageChangedEventArgs)
        ' Raised by the buttons; Next and Previous before the page changes.
        Public Event [Next] As EventHandler
        Public Event Previous As EventHandler
        Public Event Finish As EventHandler
        Public Event Cancel As EventHandler
        Public ReadOnly Property Pages As WizardPageCollection
        Public Property WelcomePage As WizardWelcomePage
        Public Property CompletionPage As WizardCompletionPage
        ''' <summary>
        ''' Stored only; no header icon is drawn here, unlike Telerik.
        ''' </summary>
        Public Property PageHeaderIcon As Image
        Private _selected As WizardPage
        Private _target As WizardPage
        Private _changing As Boolean
        Private ReadOnly _header As New Label With {.Dock = DockStyle.Top, .Height = 56, .Padding = New Padding(12, 8, 8, 4), .BackColor = SystemColors.Window}
        Private ReadOnly _commands As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
        Private ReadOnly _back As New Button With {.Text = "< Back", .Name = "BackButton"}
        Private ReadOnly _nextButton As New Button With {.Text = "Next >", .Name = "NextButton"}
        Private ReadOnly _finish As New Button With {.Text = "Finish", .Name = "FinishButton"}
        Private ReadOnly _cancel As New Button With {.Text = "Cancel", .Name = "CancelButton"}

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            _commands.Controls.AddRange({_cancel, _finish, _nextButton, _back})
            Controls.Add(_header)
            Controls.Add(_commands)
            AddHandler _back.Click, Sub()
                                        RaiseEvent Previous(Me, EventArgs.Empty)
                                        SelectPage(Pages(Pages.IndexOf(_selected) - 1))
                                    End Sub
            AddHandler _nextButton.Click, Sub()
                                              RaiseEvent [Next](Me, EventArgs.Empty)
                                              SelectPage(Pages(Pages.IndexOf(_selected) + 1))
                                          End Sub
            AddHandler _finish.Click, Sub() RaiseEvent Finish(Me, EventArgs.Empty)
            AddHandler _cancel.Click, Sub() RaiseEvent Cancel(Me, EventArgs.Empty)
        End Sub

        Public Overrides Sub EndInit()
            If _selected Is Nothing AndAlso Pages.Count > 0 Then SelectPage(If(WelcomePage, Pages(0)))
        End Sub

        ' A page selected from a SelectedPageChanging handler replaces the one being selected (without a second event).
        Friend Sub SelectPage(page As WizardPage)
            If _changing Then
                _target = page
                Return
            End If
            If page Is _selected Then Return
            Dim before = _selected
            Dim args As New SelectedPageChangingEventArgs(before, page)
            _target = page
            _changing = True
            Try
                RaiseEvent SelectedPageChanging(Me, args)
            Finally
                _changing = False
            End Try
            page = _target
            If args.Cancel OrElse page Is _selected Then Return
            _selected = page
            For Each p In Pages.Where(Function(x) x.ContentArea IsNot Nothing)
                p.ContentArea.Visible = p Is page
            Next
            _header.Visible = page.HeaderVisibility = ElementVisibility.Visible
            _header.Text = page.Title & vbCrLf & page.Header
            Dim index = Pages.IndexOf(page)
            _back.Enabled = index > 0
            _nextButton.Enabled = index < Pages.Count - 1
            _finish.Enabled = page Is CompletionPage OrElse index = Pages.Count - 1
            PerformLayout()
            RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(before, page))
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _selected?.ContentArea Is Nothing Then Return
            Dim top = If(_header.Visible, _header.Bottom, 0)
            _selected.ContentArea.Bounds = New Rectangle(0, top, ClientSize.Width, Math.Max(0, _commands.Top - top))
        End Sub
    End Class

End Namespace
