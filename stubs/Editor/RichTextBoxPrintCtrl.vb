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
        Using format As New StringFormat(StringFormatFlags.LineLimit), brush As New SolidBrush(ForeColor)
            e.Graphics.MeasureString(part, Font, area.Size, format, fitted, linesFilled)
            fitted = Math.Max(fitted, 1)
            e.Graphics.DrawString(part.Substring(0, fitted), Font, brush, area, format)
        End Using
        Return charFrom + fitted
    End Function

    ' Mono's RichTextBox gives text set through SelectedText the format of the character before the
    ' selection; on Windows it takes that of the first selected character. So on Mono the text takes
    ' the place of the rest of the selection, just after that character, which then goes.
    Public Shadows Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(value As String)
            ' Mono miscounts a selection that holds a line break, so such a selection is left to it.
            Dim start = SelectionStart, selected = MyBase.SelectedText
            If selected = "" OrElse selected.Contains(vbLf) OrElse Type.GetType("Mono.Runtime") Is Nothing Then
                MyBase.SelectedText = value
                Return
            End If
            [Select](start + 1, selected.Length - 1)
            MyBase.SelectedText = value
            [Select](start, 1)
            MyBase.SelectedText = ""
            [Select](start + value.Length, 0)
        End Set
    End Property

End Class
