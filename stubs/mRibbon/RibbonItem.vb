' Stand-in for the mRibbon control library's RibbonItem and RibbonButton: flat buttons showing their
' Text and Image, drawn highlighted while IsPressed is set (the form's code sets it, a click does not).
' A click leaves the keyboard focus, and so the selection, in the document the item acts on.

Namespace mRibbon

    Public Class RibbonItem
        Inherits Button
        Implements ISupportInitialize

        Private _isPressed As Boolean
        Private initializing As Boolean

        ' Transparent by default, so that the ribbon's colours show around the item.
        Public Sub New()
            BackColor = Drawing.Color.Transparent
            FlatStyle = FlatStyle.Flat
            FlatAppearance.BorderSize = 0
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        ' Button.PerformClick clicks only a selectable control; a ribbon item is clicked all the same.
        Public Shadows Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Public Property IsPressed As Boolean
            Get
                Return _isPressed
            End Get
            Set(value As Boolean)
                _isPressed = value
                If Not initializing Then Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If IsPressed Then
                Using fill As New SolidBrush(Drawing.Color.FromArgb(70, SystemColors.Highlight)), pen As New Pen(SystemColors.Highlight)
                    pevent.Graphics.FillRectangle(fill, ClientRectangle)
                    pevent.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

        ' Between BeginInit and EndInit (the designer's initialisation) the item is not repainted.
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            Invalidate()
        End Sub

    End Class

    Public Class RibbonButton
        Inherits RibbonItem

        ' Flat: no frame until the mouse is over it; otherwise a standard raised button.
        Public Property IsFlat As Boolean
            Get
                Return FlatStyle = FlatStyle.Flat
            End Get
            Set(value As Boolean)
                FlatStyle = If(value, FlatStyle.Flat, FlatStyle.Standard)
            End Set
        End Property

    End Class

End Namespace
