' Stand-in for Microsoft.VisualBasic.PowerPacks (Visual Basic Power Packs), which no package
' registry serves. Only the members the designers call: a ShapeContainer control that draws
' the RectangleShapes and LineShapes added to it.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Friend MustOverride Sub Zeichnen(g As Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property Location As Point
        Public Property Size As Size
        Public Property BackColor As Color = Color.Transparent

        Friend Overrides Sub Zeichnen(g As Graphics)
            Dim r As New Rectangle(Location, Size)
            ' This stub fills the rectangle whenever BackColor is not fully transparent; the
            ' PowerPacks RectangleShape fills with BackColor only when its BackStyle is Opaque, a
            ' property this stub does not have.
            If BackColor.A > 0 Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Zeichnen(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes.Liste
                s.Zeichnen(e.Graphics)
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Friend ReadOnly Liste As New List(Of Shape)
        Private ReadOnly Container As ShapeContainer

        Friend Sub New(c As ShapeContainer)
            Container = c
        End Sub

        Public Sub AddRange(shapes As Shape())
            Liste.AddRange(shapes)
            Container.Invalidate()
        End Sub
    End Class

End Namespace
