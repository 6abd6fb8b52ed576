' Stand-in for the mRibbon control library's RibbonControl: a TabControl whose tab headers and
' pages are painted in the colours of one colour scheme shared by every ribbon.

Namespace mRibbon

    Public Enum ColorScheme
        Blue
        Black
        Silver
        Gray
        [Default]
    End Enum

    Public Class RibbonControl
        Inherits TabControl

        ' Shared: a skin change reaches every ribbon, each repaints when it is invalidated.
        Public Shared Property ColorScheme As ColorScheme = Global.mRibbon.ColorScheme.Blue
        ' The page colour of the Default scheme.
        Public Shared Property Color As Drawing.Color = SystemColors.Control

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
            SetStyle(ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        ' The colours of the current scheme: the strip behind the tab headers, and the pages (with
        ' the selected tab header).
        Friend Shared Function SchemeColors() As (Strip As Drawing.Color, Page As Drawing.Color)
            Select Case ColorScheme
                Case Global.mRibbon.ColorScheme.Blue : Return (Drawing.Color.FromArgb(191, 219, 255), Drawing.Color.FromArgb(219, 232, 249))
                Case Global.mRibbon.ColorScheme.Black : Return (Drawing.Color.FromArgb(83, 83, 83), Drawing.Color.FromArgb(210, 210, 210))
                Case Global.mRibbon.ColorScheme.Silver : Return (Drawing.Color.FromArgb(208, 212, 221), Drawing.Color.FromArgb(233, 235, 240))
                Case Global.mRibbon.ColorScheme.Gray : Return (Drawing.Color.FromArgb(150, 150, 150), Drawing.Color.FromArgb(222, 222, 222))
                Case Else : Return (Shade(Color, 0.1F), Color)
            End Select
        End Function

        ' Black or white, whichever reads better on the given background.
        Friend Shared Function TextColorOn(back As Drawing.Color) As Drawing.Color
            Return If(back.GetBrightness() < 0.5F, Drawing.Color.White, Drawing.Color.Black)
        End Function

        ' The colour darkened by the given fraction, for headers, frames and captions.
        Friend Shared Function Shade(c As Drawing.Color, fraction As Single) As Drawing.Color
            Return Drawing.Color.FromArgb(CInt(c.R * (1 - fraction)), CInt(c.G * (1 - fraction)), CInt(c.B * (1 - fraction)))
        End Function

        ' The ribbon paints itself: the strip in the scheme's colour, then each tab header through
        ' OnDrawItem (the platform's own painting would leave the strip in the system colour).
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using brush As New SolidBrush(SchemeColors().Strip)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
            For i = 0 To TabCount - 1
                Dim state = If(i = SelectedIndex, DrawItemState.Selected, DrawItemState.None)
                OnDrawItem(New DrawItemEventArgs(e.Graphics, Font, GetTabRect(i), i, state))
            Next
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim back = If((e.State And DrawItemState.Selected) <> 0, SchemeColors().Page, Shade(SchemeColors().Strip, 0.08F))
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, Font, e.Bounds, TextColorOn(back),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            MyBase.OnDrawItem(e)
        End Sub

        ' The page shows the scheme too, so invalidating the ribbon repaints its selected page.
        Protected Overrides Sub OnInvalidated(e As InvalidateEventArgs)
            MyBase.OnInvalidated(e)
            If SelectedTab IsNot Nothing Then SelectedTab.Invalidate(True)
        End Sub

    End Class

End Namespace
