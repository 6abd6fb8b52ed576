' Stand-in for the mRibbon control library's RibbonGroup: a framed group of ribbon controls with its
' caption in a strip along the bottom and a small launcher button in the corner that raises OnPopup.

Namespace mRibbon

    Public Class RibbonGroup
        Inherits Panel

        Private Const CaptionHeight As Integer = 16

        Public Event OnPopup(ByVal sender As Object)

        ' The launcher in the bottom right corner; clicking it raises OnPopup.
        Public ReadOnly Property LauncherButton As New Button

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            With LauncherButton
                .FlatStyle = FlatStyle.Flat
                .FlatAppearance.BorderSize = 0
                .BackColor = Drawing.Color.Transparent
                .TabStop = False
                .Size = New Size(CaptionHeight - 2, CaptionHeight - 2)
            End With
            AddHandler LauncherButton.Click, Sub() RaiseEvent OnPopup(Me)
            AddHandler LauncherButton.Paint, AddressOf PaintLauncher
            Controls.Add(LauncherButton)
        End Sub

        ' The launcher's glyph: a corner with an arrow pointing into it.
        Private Sub PaintLauncher(sender As Object, e As PaintEventArgs)
            Dim r = LauncherButton.ClientRectangle
            r.Inflate(-3, -3)
            Using pen As New Pen(RibbonControl.TextColorOn(BackColor))
                e.Graphics.DrawLines(pen, {New Point(r.Left, r.Top), New Point(r.Left, r.Bottom), New Point(r.Right, r.Bottom)})
                e.Graphics.DrawLine(pen, r.Left + 2, r.Top + 2, r.Right, r.Bottom)
                e.Graphics.DrawLines(pen, {New Point(r.Right - 3, r.Bottom), New Point(r.Right, r.Bottom), New Point(r.Right, r.Bottom - 3)})
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim frame As New Rectangle(0, 0, Width - 1, Height - 1)
            Dim caption As New Rectangle(1, Height - CaptionHeight, Width - CaptionHeight - 2, CaptionHeight - 1)
            Using strip As New SolidBrush(RibbonControl.Shade(BackColor, 0.08F)), pen As New Pen(RibbonControl.Shade(BackColor, 0.3F))
                e.Graphics.FillRectangle(strip, 1, Height - CaptionHeight, Width - 2, CaptionHeight - 1)
                e.Graphics.DrawRectangle(pen, frame)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, RibbonControl.TextColorOn(BackColor),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or
                                  TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            MyBase.OnPaint(e)
        End Sub

        ' Keeps the launcher in the bottom right corner (set here rather than by anchoring, which
        ' Mono does not apply to a size set while the group's layout is suspended).
        Protected Overrides Sub OnResize(eventargs As EventArgs)
            MyBase.OnResize(eventargs)
            LauncherButton.Location = New Point(Width - CaptionHeight, Height - CaptionHeight + 1)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

    End Class

End Namespace
