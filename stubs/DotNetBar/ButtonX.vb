' Stand-in for DevComponents DotNetBar's ButtonX: a flat button with orange highlights whose sub
' items, if it has any, are offered in a drop-down from an arrow strip at its right edge.

Namespace DevComponents.DotNetBar

    Public Enum eButtonColor
        OrangeWithBackground
    End Enum

    Public Enum eDotNetBarStyle
        StyleManagerControlled
        Office2007
    End Enum

    Public Enum eImagePosition
        Left
        Top
    End Enum

    Public Class ButtonX
        Inherits Button

        Private Const ArrowWidth As Integer = 12

        Private _colorTable As eButtonColor
        Private _imagePosition As eImagePosition
        Private pressedOnArrow As Boolean
        Private dropDown As ContextMenuStrip

        Public Sub New()
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            ColorTable = eButtonColor.OrangeWithBackground
        End Sub

        Public Property Style As eDotNetBarStyle

        Public ReadOnly Property SubItems As New List(Of BaseItem)

        ' The colours the button takes under the mouse and while pressed.
        Public Property ColorTable As eButtonColor
            Get
                Return _colorTable
            End Get
            Set(value As eButtonColor)
                _colorTable = value
                If value = eButtonColor.OrangeWithBackground Then
                    FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 226, 148)
                    FlatAppearance.MouseDownBackColor = Color.FromArgb(251, 180, 96)
                End If
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                Return _imagePosition
            End Get
            Set(value As eImagePosition)
                _imagePosition = value
                TextImageRelation = If(value = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            End Set
        End Property

        ' The menu of the sub items, one entry each; choosing an entry raises that item's Click.
        ' A click on the arrow strip shows it below the button.
        Public Function CreateDropDown() As ContextMenuStrip
            If dropDown IsNot Nothing Then dropDown.Dispose()
            dropDown = New ContextMenuStrip
            For Each item In SubItems
                Dim subItem = item
                dropDown.Items.Add(item.Text, Nothing, Sub() subItem.PerformClick())
            Next
            Return dropDown
        End Function

        Private Function ArrowRectangle() As Rectangle
            If SubItems.Count = 0 Then Return Rectangle.Empty
            Return New Rectangle(Width - ArrowWidth, 0, ArrowWidth, Height)
        End Function

        Protected Overrides Sub OnMouseDown(mevent As MouseEventArgs)
            pressedOnArrow = ArrowRectangle().Contains(mevent.Location)
            MyBase.OnMouseDown(mevent)
        End Sub

        ' A click on the arrow strip opens the drop-down instead of raising Click.
        Protected Overrides Sub OnClick(e As EventArgs)
            If pressedOnArrow Then
                pressedOnArrow = False
                CreateDropDown().Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            Dim arrow = ArrowRectangle()
            If arrow.IsEmpty Then Return
            Dim x = arrow.Left + arrow.Width \ 2
            Dim y = arrow.Top + arrow.Height \ 2 - 1
            Using pen As New Pen(SystemColors.ControlDark), brush As New SolidBrush(ForeColor)
                pevent.Graphics.DrawLine(pen, arrow.Left, 3, arrow.Left, Height - 4)
                pevent.Graphics.FillPolygon(brush, {New Point(x - 3, y), New Point(x + 4, y), New Point(x, y + 4)})
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso dropDown IsNot Nothing Then dropDown.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
