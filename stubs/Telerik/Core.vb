' Stand-in for Telerik UI for WinForms (Telerik.WinControls): the base classes of the controls and elements.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Telerik.WinControls

    Public Class RadObject
        Inherits Component
    End Class

    ' An element is not a control: it lives in a control's Items and is shown by it.
    Public Class RadElement
        Inherits RadObject
        ''' <summary>
        ''' Plain stored properties. Setting any of them changes no layout or painting here, while
        ''' in Telerik they drive the element's layout and rendering.
        ''' </summary>
        Public Property Name As String
        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property Alignment As ContentAlignment
        Public Property AngleTransform As Single
        Public Property AutoSize As Boolean
        Public Property AutoSizeMode As RadAutoSizeMode
        Public Property ClipDrawing As Boolean
        Public Property DefaultSize As Size
        Public Property FlipText As Boolean
        Public Property Font As Font
        Public Property Margin As Padding
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property ScaleTransform As SizeF
        Public Property ShouldPaint As Boolean = True
        Public Property SmoothingMode As SmoothingMode
        Public Property StretchHorizontally As Boolean
        Public Property StretchVertically As Boolean
        Public Property TextOrientation As Orientation
        Public Property Tag As Object

        Private _text As String = ""
        Public Event TextChanged As EventHandler
        Public Overridable Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If _text <> value Then
                    _text = value
                    OnTextChanged(EventArgs.Empty)
                End If
            End Set
        End Property
        Protected Overridable Sub OnTextChanged(e As EventArgs)
            RaiseEvent TextChanged(Me, e)
        End Sub

        Private _enabled As Boolean = True
        Public Event EnabledChanged As EventHandler
        Public Overridable Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                If _enabled <> value Then
                    _enabled = value
                    RaiseEvent EnabledChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property
    End Class

    Public Class RootRadElement
        Inherits RadElement
        Public Property ApplyShapeToControl As Boolean
    End Class

    ' A clickable element (button, menu item, ...). The control that shows it calls PerformClick.
    Public Class RadItem
        Inherits RadElement
        Public Event Click As EventHandler
        Public Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub
        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
    End Class

    Public Class RadControl
        Inherits ScrollableControl
        Implements ISupportInitialize
        Public Property ThemeName As String
        Public ReadOnly Property RootElement As New RootRadElement()
        ''' <summary>
        ''' Both do nothing, and ThemeName is only stored, so no theme is ever applied, unlike
        ''' Telerik's RadControl.
        ''' </summary>
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum RadAutoSizeMode
        [Auto]
        FitToAvailableSize
        WrapAroundChildren
    End Enum

End Namespace
