' Stand-in for Excel's drawing objects (Shapes, Shape, FillFormat, LineFormat, TextFrame, Characters) and the
' Microsoft.Office.Core enums they take. Shapes live in memory only: the .xlsx files do not keep them.
Namespace Microsoft.Office.Core

    Public Enum MsoAutoShapeType
        msoShapeRectangle = 1
    End Enum

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum

End Namespace

Namespace Microsoft.Office.Interop.Excel

    Public Class Shapes
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of Shape)

        Public Function AddShape(Type As Core.MsoAutoShapeType, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim s As New Shape(Me) With {.Name = "Rectangle " & (Items.Count + 1)}
            Items.Add(s)
            Return s
        End Function

        ' A copy, so that a For Each may delete shapes.
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Shape
        Private ReadOnly _owner As Shapes
        Public Property Name As String
        Public ReadOnly Property Fill As New FillFormat
        Public ReadOnly Property Line As New LineFormat
        Public ReadOnly Property TextFrame As New TextFrame

        Friend Sub New(owner As Shapes)
            _owner = owner
        End Sub

        Public Sub Delete()
            _owner.Items.Remove(Me)
        End Sub
    End Class

    Public Class FillFormat
        Public Property Transparency As Single
    End Class

    Public Class LineFormat
        Public Property Visible As Core.MsoTriState = Core.MsoTriState.msoTrue
    End Class

    Public Class TextFrame
        Private ReadOnly _characters As New Characters

        Public Function Characters() As Characters
            Return _characters
        End Function
    End Class

    Public Class Characters
        Public ReadOnly Property Font As New Font(Nothing)
        Public Property Text As String
    End Class

End Namespace
