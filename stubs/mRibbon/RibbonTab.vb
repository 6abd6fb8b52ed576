' Stand-in for the mRibbon control library's RibbonTab: a tab page whose background is the page
' colour of the current RibbonControl.ColorScheme.

Namespace mRibbon

    Public Class RibbonTab
        Inherits TabPage

        Public Overrides Property BackColor As Color
            Get
                Return RibbonControl.SchemeColors().Page
            End Get
            Set(value As Color)
                MyBase.BackColor = value
            End Set
        End Property

        ' Painted here, as UseVisualStyleBackColor would otherwise paint a themed background.
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Using brush As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End Sub

    End Class

End Namespace
