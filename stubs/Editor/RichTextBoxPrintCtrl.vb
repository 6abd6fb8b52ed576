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

    ' Mono's RichTextBox puts the caret one line past the RTF that it pastes (its own copies end
    ' with \par): past the empty last line of a text ending with a line break, Document.PositionCaret
    ' throws NullReferenceException and leaves the document suspended. For a paste that ends at the
    ' end of the last text line, a character added at the very end gives the caret a line to go to.
    ' Overloads, not Shadows, keeps Paste(DataFormats.Format) for the callers that name a format.
    Public Overloads Sub Paste()
        Dim start = SelectionStart, ending = start + SelectionLength
        If Type.GetType("Mono.Runtime") Is Nothing OrElse ending <> TextLength - 1 OrElse Not Text.EndsWith(vbLf) OrElse Not Clipboard.ContainsText(TextDataFormat.Rtf) Then
            MyBase.Paste()
            Return
        End If
        AppendText(" ")
        Dim before = TextLength
        [Select](start, ending - start)
        MyBase.Paste()
        Dim caret = ending + TextLength - before
        [Select](TextLength - 1, 1)
        SelectedText = ""
        [Select](caret, 0)
    End Sub

    ' Mono's SelectAll selects nothing when an RTF text ends with a line break, so that Copy puts
    ' an RTF without text on the clipboard.
    Public Shadows Sub SelectAll()
        MyBase.SelectAll()
        If SelectionLength < TextLength Then [Select](0, TextLength)
    End Sub

End Class
