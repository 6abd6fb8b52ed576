' Stand-in for DevComponents DotNetBar's ColorPickerButton: a ButtonX that lets the user pick a
' colour and shows the selected colour in a rectangle painted over the button.

Namespace DevComponents.DotNetBar

    Public Class ColorPickerButton
        Inherits ButtonX

        Private _selectedColor As Color

        Public Event SelectedColorChanged As EventHandler

        ' Where the selected colour is painted, in the button's coordinates.
        Public Property SelectedColorImageRectangle As Rectangle

        ' Setting it, in code or through the dialog, raises SelectedColorChanged.
        Public Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
            Set(value As Color)
                _selectedColor = value
                Invalidate()
                RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = SelectedColor}
                If dialog.ShowDialog(FindForm()) = DialogResult.OK Then SelectedColor = dialog.Color
            End Using
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If SelectedColor.IsEmpty OrElse SelectedColorImageRectangle.IsEmpty Then Return
            Using brush As New SolidBrush(SelectedColor)
                pevent.Graphics.FillRectangle(brush, SelectedColorImageRectangle)
            End Using
        End Sub

    End Class

End Namespace
