' Stand-in for Microsoft.VisualBasic.PowerPacks (the Visual Basic Power Packs), which no registry
' serves. It holds only what frmAPSDE_DATA_Request.Designer.vb calls: a ShapeContainer that paints
' the lines in its Shapes collection, and a LineShape with its two end points.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String

        Friend MustOverride Sub Draw(ByVal Graphics As Graphics)
        Friend MustOverride Sub Scale(ByVal Factor As SizeF)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(ByVal Graphics As Graphics)
            Graphics.DrawLine(SystemPens.ControlText, X1, Y1, X2, Y2)
        End Sub

        Friend Overrides Sub Scale(ByVal Factor As SizeF)
            X1 = CInt(X1 * Factor.Width)
            X2 = CInt(X2 * Factor.Width)
            Y1 = CInt(Y1 * Factor.Height)
            Y2 = CInt(Y2 * Factor.Height)
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New List(Of Shape)

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each Item As Shape In Shapes
                Item.Draw(e.Graphics)
            Next
        End Sub

        ' The lines move with the form when it scales to its font, as the controls beside them do.
        Protected Overrides Sub ScaleControl(ByVal Factor As SizeF, ByVal Specified As BoundsSpecified)
            MyBase.ScaleControl(Factor, Specified)
            For Each Item As Shape In Shapes
                Item.Scale(Factor)
            Next
        End Sub
    End Class

End Namespace
