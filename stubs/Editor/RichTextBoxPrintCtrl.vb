' Stand-in for the RichTextBoxPrintCtrl control: the editor of each document tab, a RichTextBox that
' prints its text page by page, measured and drawn with the page's Graphics in the control's Font.
Imports System.Drawing.Printing

Public Class RichTextBoxPrintCtrl
    Inherits RichTextBox

    ' At most this much text is laid out for one page; more never fits on a page in a readable font.
    Private Const MaxCharsPerPage As Integer = 20000

    ' Draws the text from charFrom (up to charTo) inside e's margin bounds, as much of it as fits,
    ' and returns the index of the first character not printed: always past charFrom while there is
    ' text left, so that paging ends.
    Public Function Print(charFrom As Integer, charTo As Integer, e As PrintPageEventArgs) As Integer
        Dim all = Text
        charTo = Math.Min(charTo, all.Length)
        If charFrom >= charTo Then Return charTo
        Dim part = all.Substring(charFrom, Math.Min(charTo - charFrom, MaxCharsPerPage))
        Dim area As RectangleF = e.MarginBounds
        Dim fitted, linesFilled As Integer
        ' Mono's PostScript printer Graphics (its visible clip is empty) places and measures text in
        ' points but clips the box as hundredths of an inch, losing the lines below: work in points,
        ' scaled from 1/100 inch.
        If e.Graphics.IsVisibleClipEmpty Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        End If
        Using format As New StringFormat(StringFormatFlags.LineLimit), brush As New SolidBrush(ForeColor)
            e.Graphics.MeasureString(part, Font, area.Size, format, fitted, linesFilled)
            fitted = Math.Max(fitted, 1)
            e.Graphics.DrawString(part.Substring(0, fitted), Font, brush, area, format)
        End Using
        Return charFrom + fitted
    End Function

End Class
