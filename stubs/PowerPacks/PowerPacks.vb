' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), an outside
' library that can't be had here. It holds the members the designers set and draws the lines.
Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As System.Drawing.Color = System.Drawing.SystemColors.WindowText
        Friend MustOverride Sub Draw(g As System.Drawing.Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As System.Drawing.Graphics)
            Using p As New System.Drawing.Pen(BorderColor)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.Control
        Public ReadOnly Property Shapes As New ShapeCollection

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class
End Namespace
