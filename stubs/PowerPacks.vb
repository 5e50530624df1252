' Stand-in for Microsoft.VisualBasic.PowerPacks, which no registry serves: only the line shapes
' that frmDXFliterCtryLst.Designer.vb uses. The container draws its lines on its parent's surface
' and stays hidden itself, so it covers none of the parent's controls; the lines scale with the
' form, as the controls beside them do.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then AddHandler Parent.Paint, AddressOf PaintShapes
        End Sub

        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each item As Shape In Shapes
                item.Scale(factor)
            Next
        End Sub

        Private Sub PaintShapes(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each item As Shape In Shapes
                item.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Public Property Name As String

        Friend MustOverride Sub Draw(ByVal g As Graphics)
        Friend MustOverride Sub Scale(ByVal factor As SizeF)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(ByVal g As Graphics)
            g.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        End Sub

        Friend Overrides Sub Scale(ByVal factor As SizeF)
            X1 = CInt(X1 * factor.Width)
            X2 = CInt(X2 * factor.Width)
            Y1 = CInt(Y1 * factor.Height)
            Y2 = CInt(Y2 * factor.Height)
        End Sub
    End Class

End Namespace
