' Stand-in for DevComponents DotNetBar's BaseItem and ButtonItem: the sub items of a ButtonX, each
' with a Text shown in the button's drop-down and a Click raised when it is chosen there.

Namespace DevComponents.DotNetBar

    Public Class BaseItem
        Inherits Component

        Public Event Click As EventHandler

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property GlobalItem As Boolean

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

    End Class

    Public Class ButtonItem
        Inherits BaseItem
    End Class

End Namespace
