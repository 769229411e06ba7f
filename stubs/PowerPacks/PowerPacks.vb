' Stand-in for Visual Basic PowerPacks (Microsoft.VisualBasic.PowerPacks): a ShapeContainer control that draws its
' shapes, and the RectangleShape drawn as an outlined rectangle.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component
        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape

        Friend Overrides Sub Draw(g As Graphics)
            ' Always a black one-pixel outline with no fill in this stub; the PowerPacks
            ' RectangleShape has BorderColor, BorderWidth and FillStyle properties for these.
            g.DrawRectangle(Pens.Black, New Rectangle(Location, Size))
        End Sub
    End Class

    Public Class ShapeCollection
        Friend ReadOnly Items As New List(Of Shape)
        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            Items.AddRange(shapes)
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In Shapes.Items
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
