' Stand-in for Telerik UI for WinForms: RadForm, RadMessageBox, the theme and shape components and the shared enums
' (Telerik.WinControls, .Themes, .Enumerations, .Tests, .OldShapeEditor).
Imports System.ComponentModel

Namespace Telerik.WinControls.UI

    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize
        Public Property ThemeName As String
        Public ReadOnly Property RootElement As New RootRadElement()
        ''' <summary>
        ''' Both empty, and ThemeName is only stored, so the form never takes a Telerik theme.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum CheckType
        None
        CheckBox
    End Enum

    Public Enum MaskType
        None
        Numeric
    End Enum

    Public Enum RadDirection
        Down
    End Enum

    Public Enum ScrollState
        AutoHide
        AlwaysHide
    End Enum

    Public Enum StripViewItemFitMode
        None
    End Enum

End Namespace

Namespace Telerik.WinControls

    ' Shows a MessageBox. With the environment variable PCP_AUTO_ANSWER set (e.g. "Yes") nothing is shown and that
    ' answer is returned, so unattended runs never block.
    Public NotInheritable Class RadMessageBox
        Private Sub New()
        End Sub

        Public Shared Function AutoAnswer() As DialogResult?
            Dim answer = Environment.GetEnvironmentVariable("PCP_AUTO_ANSWER")
            If String.IsNullOrEmpty(answer) Then Return Nothing
            Return CType([Enum].Parse(GetType(DialogResult), answer, True), DialogResult)
        End Function

        ''' <summary>
        ''' Ignored here: the boxes are plain Windows Forms MessageBoxes, so no theme applies to
        ''' them.
        ''' </summary>
        Public Shared Sub SetThemeName(themeName As String)
        End Sub

        Public Shared Function Show(text As String) As DialogResult
            Return Show(Nothing, text, "", MessageBoxButtons.OK, RadMessageIcon.None)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As RadMessageIcon) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon)
        End Function

        ''' <summary>
        ''' Unlike Telerik, which shows its own themed dialog, this returns the PCP_AUTO_ANSWER
        ''' answer when one is set and otherwise opens a standard MessageBox.
        ''' </summary>
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As RadMessageIcon) As DialogResult
            Dim answer = AutoAnswer()
            If answer.HasValue Then Return answer.Value
            Dim boxIcon = If(icon = RadMessageIcon.Question, MessageBoxIcon.Question, If(icon = RadMessageIcon.Error, MessageBoxIcon.Error, MessageBoxIcon.None))
            Return MessageBox.Show(owner, text, caption, buttons, boxIcon)
        End Function
    End Class

    Public Enum RadMessageIcon
        None
        Question
        [Error]
    End Enum

    Public Enum ClickMode
        Release
        Hover
    End Enum

    Public Enum ElementVisibility
        Visible
        Hidden
    End Enum

    Public Enum RadEasingType
        InQuad
    End Enum

    ''' <summary>
    ''' Empty, so creating any of the theme components below loads no theme, unlike Telerik's theme
    ''' components.
    ''' </summary>
    Public Class RadThemeComponentBase
        Inherits Component
    End Class

    Public Class ElementShape
        Inherits Component
    End Class

    Public Class EllipseShape
        Inherits ElementShape
    End Class

    Public Class ChamferedRectShape
        Inherits ElementShape
    End Class

End Namespace

Namespace Telerik.WinControls.Themes
    Public Class Office2013LightTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class Office2013DarkTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class Office2010BlueTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class Windows7Theme
        Inherits RadThemeComponentBase
    End Class
    Public Class Windows8Theme
        Inherits RadThemeComponentBase
    End Class
    Public Class VisualStudio2012LightTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class VisualStudio2012DarkTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class TelerikMetroBlueTheme
        Inherits RadThemeComponentBase
    End Class
    Public Class TelerikMetroTouchTheme
        Inherits RadThemeComponentBase
    End Class
End Namespace

Namespace Telerik.WinControls.Tests
    Public Class DonutShape
        Inherits ElementShape
    End Class
    Public Class MediaShape
        Inherits ElementShape
    End Class
End Namespace

Namespace Telerik.WinControls.OldShapeEditor
    Public Class CustomShape
        Inherits ElementShape
        Public Property Dimension As Rectangle
    End Class
End Namespace

Namespace Telerik.WinControls.Enumerations
    Public Enum SortStyle
        None
        Descending
    End Enum

    Public Enum StripViewAlignment
        Top
        Bottom
    End Enum

    Public Enum ToggleState
        Off
        [On]
        Indeterminate
    End Enum
End Namespace
