' Stand-in for Microsoft Visual Basic Power Packs' ShapeContainer, Shape and LineShape: lines drawn
' on the control that holds the container. The container itself is never shown, so it covers none
' of the controls beside it.

Namespace Microsoft.VisualBasic.PowerPacks

    Public Class ShapeContainer
        Inherits Control

        Private WithEvents host As Control

        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            MyBase.SetVisibleCore(False)
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            host = Parent
            If host IsNot Nothing Then host.Invalidate()
        End Sub

        ' The shapes' coordinates are the container's, which sits at Location in its parent.
        Private Sub PaintShapes(sender As Object, e As PaintEventArgs) Handles host.Paint
            Dim state = e.Graphics.Save()
            e.Graphics.TranslateTransform(Left, Top)
            For Each item In Shapes
                item.Draw(e.Graphics)
            Next
            e.Graphics.Restore(state)
        End Sub

    End Class

    Public MustInherit Class Shape

        Public Property Name As String = ""

        Friend MustOverride Sub Draw(g As Graphics)

    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            g.DrawLine(SystemPens.ControlDark, X1, Y1, X2, Y2)
        End Sub

    End Class

End Namespace
