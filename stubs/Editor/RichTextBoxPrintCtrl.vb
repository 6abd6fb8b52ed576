' Stand-in for the RichTextBoxPrintCtrl control: the editor of each document tab, a RichTextBox that
' prints its text page by page, measured and drawn with the page's Graphics in the control's Font.
Imports System.Drawing.Printing
Imports System.Reflection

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

    ' The members below help where Mono's RichTextBox acts unlike Windows', and only on Mono.
    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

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
            If selected = "" OrElse selected.Contains(vbLf) OrElse Not OnMono Then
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

    ' Mono's RichTextBox puts the caret one line past the RTF that it pastes (its own copies end
    ' with \par): past the empty last line of a text ending with a line break, Document.PositionCaret
    ' throws NullReferenceException and leaves the document suspended. For a paste that ends at the
    ' end of the last text line, a character added at the very end gives the caret a line to go to.
    ' Overloads, not Shadows, keeps Paste(DataFormats.Format) for the callers that name a format.
    Public Overloads Sub Paste()
        Dim start = SelectionStart, ending = start + SelectionLength
        If Not OnMono OrElse ending <> TextLength - 1 OrElse Not Text.EndsWith(vbLf) OrElse Not Clipboard.ContainsText(TextDataFormat.Rtf) Then
            MyBase.Paste()
            Return
        End If
        AppendText(" ")
        Dim before = TextLength
        [Select](start, ending - start)
        MyBase.Paste()
        Dim caret = ending + TextLength - before
        [Select](TextLength - 1, 1)
        MyBase.SelectedText = ""
        [Select](caret, 0)
    End Sub

    ' Mono's SelectAll selects nothing when an RTF text ends with a line break, so that Copy puts
    ' an RTF without text on the clipboard.
    Public Shadows Sub SelectAll()
        MyBase.SelectAll()
        If SelectionLength < TextLength Then [Select](0, TextLength)
    End Sub

    ' Mono's SelectionFont goes by its private field selection_length, which only Select and
    ' SelectionLength set (else -1): for a selection made with the mouse or the keys it gives the
    ' font of the run before the selection. The font is read with the field set to the real length;
    ' where the selection mixes fonts, that read is Nothing and Mono's present value is kept, so the
    ' font and size pickers still apply to such a selection. Windows has no such field.
    Private Shared ReadOnly MonoSelectionLength As FieldInfo = GetType(TextBoxBase).GetField("selection_length", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public Shadows Property SelectionFont As Font
        Get
            Dim kept = If(MonoSelectionLength Is Nothing, SelectionLength, CInt(MonoSelectionLength.GetValue(Me)))
            If kept = SelectionLength Then Return MyBase.SelectionFont
            Dim present = MyBase.SelectionFont
            MonoSelectionLength.SetValue(Me, SelectionLength)
            Dim real = MyBase.SelectionFont
            MonoSelectionLength.SetValue(Me, kept)
            Return If(real, present)
        End Get
        Set(value As Font)
            MyBase.SelectionFont = value
        End Set
    End Property

End Class
