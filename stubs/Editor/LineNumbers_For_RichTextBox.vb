' Stand-in for the LineNumbers_For_RichTextBox control: a margin beside a RichTextBox that draws the
' number of each visible line of its ParentRichTextBox level with that line, with optional grid,
' border and margin lines over a plain or gradient background.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class LineNumbers_For_RichTextBox
    Inherits Control

    Public Enum LineNumberDockSide
        None = 0
        Left = 1
        Right = 2
        Height = 4
    End Enum

    Private WithEvents rtb As RichTextBox
    Private _autoSizing As Boolean
    Private _dockSide As LineNumberDockSide = LineNumberDockSide.Left

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    ' When True, none of the margin's own background (colour or gradient) is painted: what lies
    ' behind it shows through.
    Public Property _SeeThroughMode_ As Boolean
    Public Property Show_LineNrs As Boolean = True
    Public Property Show_GridLines As Boolean
    Public Property Show_BorderLines As Boolean
    Public Property Show_MarginLines As Boolean = True
    Public Property Show_BackgroundGradient As Boolean
    Public Property BackgroundGradient_AlphaColor As Color = Color.Transparent
    Public Property BackgroundGradient_BetaColor As Color = Color.LightSteelBlue
    Public Property BackgroundGradient_Direction As LinearGradientMode = LinearGradientMode.Horizontal
    Public Property BorderLines_Color As Color = Color.SlateGray
    Public Property BorderLines_Style As DashStyle = DashStyle.Solid
    Public Property BorderLines_Thickness As Single = 1
    Public Property GridLines_Color As Color = Color.SlateGray
    Public Property GridLines_Style As DashStyle = DashStyle.Solid
    Public Property GridLines_Thickness As Single = 1
    Public Property MarginLines_Color As Color = Color.SlateGray
    Public Property MarginLines_Style As DashStyle = DashStyle.Solid
    Public Property MarginLines_Thickness As Single = 1
    ' The edge the margin line is drawn on: Left or Right.
    Public Property MarginLines_Side As LineNumberDockSide = LineNumberDockSide.Right
    Public Property LineNrs_Alignment As ContentAlignment = ContentAlignment.TopRight
    Public Property LineNrs_AntiAlias As Boolean = True
    Public Property LineNrs_AsHexadecimal As Boolean
    Public Property LineNrs_ClippedByItemRectangle As Boolean = True
    ' Pads each number with zeros to as many digits as the last line's number.
    Public Property LineNrs_LeadingZeroes As Boolean
    Public Property LineNrs_Offset As Size

    ' The text box whose lines are numbered; the margin follows its typing, scrolling and resizing.
    Public Property ParentRichTextBox As RichTextBox
        Get
            Return rtb
        End Get
        Set(value As RichTextBox)
            rtb = value
            FollowParent()
        End Set
    End Property

    ' When True, the margin is as wide as the widest line number plus its padding.
    Public Property AutoSizing As Boolean
        Get
            Return _autoSizing
        End Get
        Set(value As Boolean)
            _autoSizing = value
            FollowParent()
        End Set
    End Property

    ' Where an undocked margin places itself against ParentRichTextBox: on its Left or Right, or
    ' only level with it and as high (Height); None leaves it where it is.
    Public Property DockSide As LineNumberDockSide
        Get
            Return _dockSide
        End Get
        Set(value As LineNumberDockSide)
            _dockSide = value
            FollowParent()
        End Set
    End Property

    Private Sub ParentRichTextBoxChanged(sender As Object, e As EventArgs) Handles rtb.TextChanged, rtb.VScroll,
            rtb.Resize, rtb.Move, rtb.ContentsResized, rtb.FontChanged
        FollowParent()
    End Sub

    Private Sub FollowParent()
        If rtb Is Nothing Then Return
        If AutoSizing Then
            Using g = CreateGraphics()
                Dim widest = g.MeasureString(NumberText(LineCount(), LineCount()), Font).Width
                Width = CInt(Math.Ceiling(widest)) + Padding.Horizontal + CInt(Math.Ceiling(MarginLines_Thickness)) + 2
            End Using
        End If
        If Dock = DockStyle.None AndAlso rtb.Parent Is Parent Then
            Select Case DockSide
                Case LineNumberDockSide.Left : SetBounds(rtb.Left - Width, rtb.Top, Width, rtb.Height)
                Case LineNumberDockSide.Right : SetBounds(rtb.Right, rtb.Top, Width, rtb.Height)
                Case LineNumberDockSide.Height : SetBounds(Left, rtb.Top, Width, rtb.Height)
            End Select
        End If
        Invalidate()
    End Sub

    Private Function LineCount() As Integer
        Return rtb.GetLineFromCharIndex(rtb.TextLength) + 1
    End Function

    Private Function NumberText(number As Integer, lastNumber As Integer) As String
        Dim format = If(LineNrs_AsHexadecimal, "X", "D")
        Dim result = number.ToString(format)
        If LineNrs_LeadingZeroes Then result = result.PadLeft(lastNumber.ToString(format).Length, "0"c)
        Return result
    End Function

    Private Shared Function MakePen(color As Color, thickness As Single, style As DashStyle) As Pen
        Return New Pen(color, thickness) With {.DashStyle = style}
    End Function

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        If _SeeThroughMode_ Then
            If Parent Is Nothing Then Return
            Dim state = e.Graphics.Save()
            e.Graphics.TranslateTransform(-Left, -Top)
            InvokePaintBackground(Parent, New PaintEventArgs(e.Graphics, Bounds))
            e.Graphics.Restore(state)
            Return
        End If
        MyBase.OnPaintBackground(e)
        If Show_BackgroundGradient AndAlso Width > 0 AndAlso Height > 0 Then
            Using brush As New LinearGradientBrush(ClientRectangle, BackgroundGradient_AlphaColor, BackgroundGradient_BetaColor, BackgroundGradient_Direction)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g = e.Graphics
        If rtb IsNot Nothing AndAlso (Show_LineNrs OrElse Show_GridLines) Then DrawLineItems(g)
        If Show_MarginLines AndAlso (MarginLines_Side = LineNumberDockSide.Left OrElse MarginLines_Side = LineNumberDockSide.Right) Then
            Dim x = If(MarginLines_Side = LineNumberDockSide.Left, 0, Width - 1)
            Using pen = MakePen(MarginLines_Color, MarginLines_Thickness, MarginLines_Style)
                g.DrawLine(pen, x, 0, x, Height)
            End Using
        End If
        If Show_BorderLines Then
            Using pen = MakePen(BorderLines_Color, BorderLines_Thickness, BorderLines_Style)
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        MyBase.OnPaint(e)
    End Sub

    ' Each visible line of the text box is an item as high as the line, level with it; its number
    ' is drawn inside it (less the padding, moved by the offset) and a grid line under it.
    Private Sub DrawLineItems(g As Graphics)
        Dim last = LineCount()
        Dim first = rtb.GetLineFromCharIndex(rtb.GetCharIndexFromPosition(Point.Empty))
        Dim dy = PointToClient(rtb.PointToScreen(Point.Empty)).Y
        Dim lastHeight = CInt(rtb.Font.GetHeight() * rtb.ZoomFactor)
        Dim a = CInt(LineNrs_Alignment)
        g.TextRenderingHint = If(LineNrs_AntiAlias, TextRenderingHint.AntiAliasGridFit, TextRenderingHint.SingleBitPerPixelGridFit)
        Using format As New StringFormat, brush As New SolidBrush(ForeColor), gridPen = MakePen(GridLines_Color, GridLines_Thickness, GridLines_Style)
            format.Alignment = If((a And &H111) <> 0, StringAlignment.Near, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Far))
            format.LineAlignment = If(a < &H10, StringAlignment.Near, If(a < &H100, StringAlignment.Center, StringAlignment.Far))
            If Not LineNrs_ClippedByItemRectangle Then format.FormatFlags = StringFormatFlags.NoClip
            Dim top = LineTop(first) + dy
            For line = first To last - 1
                If top > Height Then Exit For
                Dim bottom = If(line + 1 < last, LineTop(line + 1) + dy, top + lastHeight)
                If Show_LineNrs Then
                    Dim item As New Rectangle(Padding.Left + LineNrs_Offset.Width, top + Padding.Top + LineNrs_Offset.Height,
                                              Width - Padding.Horizontal, bottom - top - Padding.Vertical)
                    g.DrawString(NumberText(line + 1, last), Font, brush, item, format)
                End If
                If Show_GridLines Then g.DrawLine(gridPen, 0, bottom - 1, Width, bottom - 1)
                top = bottom
            Next
        End Using
    End Sub

    Private Function LineTop(line As Integer) As Integer
        Return rtb.GetPositionFromCharIndex(rtb.GetFirstCharIndexFromLine(line)).Y
    End Function

End Class
