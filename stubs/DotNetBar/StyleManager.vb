' Stand-in for DevComponents DotNetBar's StyleManager: the form's component that holds the style
' chosen for the DotNetBar controls.

Namespace DevComponents.DotNetBar

    Public Enum eStyle
        Office2010Black
    End Enum

    Public Class StyleManager
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ManagerStyle As eStyle

    End Class

End Namespace
