Imports System.Reflection
Imports Align = System.Windows.Forms.HorizontalAlignment

' Editing and formatting: each job run from its controls on the current tab's editor.
Public Class EditingTests
    Implements IDisposable

    ''' <summary>
    ''' Body is 18 characters: "one two" at 0–6, the line feed at 7 and "three four" at 8–17.
    ''' Select(4, 9) therefore takes "two", the line break and "three", and indices 4 and 12 are the
    ''' first and last letters of that span.
    ''' </summary>
    Private Const Body As String = "one two" & vbLf & "three four"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the test class after each test, so every open form is disposed here on
        ' the UI thread. The next Begin then starts from a fresh main form.
        OnUi(AddressOf Harness.Stop)
    End Sub

    ' Starts the program, shows the ribbon's Home page as a user does, and types Body.
    Private Shared Function Begin() As RichTextBoxPrintCtrl
        Start()
        ' Editor() looks up the selected page of Ribbon_Tab, not Ribbon_Options, so switching the
        ' ribbon page does not change which editor is returned.
        Main.Ribbon_Options.SelectedTab = Main.TabPage2
        ' Setting Text replaces any content with plain text in the editor's own font, so the index
        ' checks in each test start from one known layout.
        Editor().Text = Body
        Return Editor()
    End Function

    ' Clicks a control; a PictureBox has no PerformClick, so its protected OnClick is raised.
    Private Shared Sub Press(c As Object)
        If TypeOf c Is PictureBox Then
            ClickPicture(c)
        Else
            ' c is typed Object, so this call is late-bound at run time; an object without a
            ' PerformClick method throws MissingMemberException here.
            c.PerformClick()   ' a Button or a ToolStripItem
        End If
    End Sub

    ' The font at index i, read from a copy of the editor so that its selection stays put.
    Private Shared Function FontAt(ed As RichTextBox, i As Integer) As Font
        ' The Rtf copy carries both text and formatting, and selecting in it leaves ed's selection
        ' and caret untouched. A test can therefore read several indices and then go on pressing
        ' buttons on its own selection; Using disposes the copy.
        Using copy As New RichTextBox With {.Rtf = ed.Rtf}
            copy.Select(i, 1) : Return copy.SelectionFont
        End Using
    End Function

    ' The style buttons: ribbon, toolbar and the style that they toggle.
    Private Shared Function StyleJobs() As (mRibbon.RibbonItem, Button, FontStyle)()
        ' Item1 also goes into the tests' Button arrays beside the toolbar button, and its
        ' IsPressed is checked as the ribbon's view of the style named by Item3.
        Return {(Main.btn_gras, Main.ButtonX1, FontStyle.Bold), (Main.btn_italique, Main.ButtonX2, FontStyle.Italic),
            (Main.btn_souligné, Main.ButtonX3, FontStyle.Underline), (Main.btn_barré, Main.ButtonX4, FontStyle.Strikeout)}
    End Function

    ' Selects as the keys do: the caret put at start, then Shift+Right pressed length times
    ' (Mono reads Shift from its X keyboard state).
    Private Shared Sub SelectWithKeys(ed As RichTextBox, start As Integer, length As Integer)
        ' This reflection only works on Mono's X11 backend: elsewhere Type.GetType returns Nothing
        ' and the chained GetField call throws.
        Dim x11 = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms").GetField("Keyboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' key_state_table is indexed by virtual key code, so the entry at Keys.ShiftKey is the one
        ' the editor reads when it checks for Shift.
        Dim state = CType(x11.GetType().GetField("key_state_table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(x11), Byte())
        ' Select(start, 0) puts the caret at start with nothing selected, so the selection grows
        ' from there.
        ed.Select(start, 0) : state(Keys.ShiftKey) = &H80
        For i = 1 To length
            ' &H100 is WM_KEYDOWN, and wParam carries the Right key code. Sent straight to
            ' TextBoxBase's WndProc, each message moves the caret one character with Shift held;
            ' for example, start 4 and length 3 select "two".
            CallProtected(ed, GetType(TextBoxBase), "WndProc", Windows.Forms.Message.Create(ed.Handle, &H100, New IntPtr(Keys.Right), IntPtr.Zero))
        Next
        ' Shift is released again; otherwise later key messages in the same process would still
        ' read it as held.
        state(Keys.ShiftKey) = 0
    End Sub

    ' Opens FontDialog1 from RibbonGroup3's launcher; work uses the dialog's parts.
    Private Shared Sub OpenFontDialog(work As Action)
        ' The launcher's click shows the dialog modally and blocks until it closes. Answer's timer
        ' meanwhile calls work, which must close the dialog with OK or Cancel, or OnUi times out
        ' after 60 seconds. The form handed to the callback is ignored, because the parts are read
        ' through Main.FontDialog1.
        Answer(Sub() Main.RibbonGroup3.LauncherButton.PerformClick(), Sub(f) work())
    End Sub

    Private Shared Function Part(Of T)(name As String) As T
        ' Reads a private instance field of FontDialog by name from Main.FontDialog1. An absent
        ' name makes GetField return Nothing and the call throw, and a field of another type fails
        ' the cast to T.
        Return CType(GetType(FontDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.FontDialog1), T)
    End Function

    <Fact>
    Public Sub CutCopyPaste_FromRibbonQuickBarAndContextMenu()
        OnUi(Sub()
            ' Each set is a function, so its controls are read after Begin has started a new main
            ' form. Main returns the default instance that Start replaces, so an array built
            ' beforehand would still hold the previous form's controls.
            Dim sets As Func(Of Object())() = {Function() {Main.Couper, Main.Copier, Main.Coller},
                Function() {Main.PictureBox16, Main.PictureBox15, Main.PictureBox17},
                Function() {Main.Item_Cut, Main.Item_Copy, Main.Item_Paste}}
            For Each controls In sets
                Dim ed = Begin()
                ' controls() is called once for each of the three items, and every call reads the
                ' current form.
                Dim cut = controls()(0), copy = controls()(1), paste = controls()(2)
                ed.Select(4, 9) : Press(copy)
                Assert.Equal("two" & vbLf & "three", Clipboard.GetText())
                Assert.Equal(Body, ed.Text)
                ' Cutting "one " leaves "two" at index 0 and the caret there, so the paste at 0
                ' that follows must restore Body exactly.
                ed.Select(0, 4) : Press(cut)
                Assert.Equal("one ", Clipboard.GetText())
                Assert.Equal("two" & vbLf & "three four", ed.Text)
                ed.Select(0, 0) : Press(paste)
                Assert.Equal(Body, ed.Text)
                ' With an empty selection, cut and copy must leave the text as it was; the
                ' clipboard is not checked here.
                ed.Select(2, 0) : Press(cut) : Press(copy)
                Assert.Equal(Body, ed.Text)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub Paste_AtTheEndOfTheLastLine_OfATextEndingWithALineBreak()
        OnUi(Sub()
            For i = 0 To 2
                Dim ed = Begin()
                ' The text now ends in a line feed (19 characters), and Body.Length is the
                ' position after "four", before that break. The expected result puts the pasted
                ' "two" there, and the "!" typed next shows the caret left just after it.
                ed.Text = Body & vbLf
                ed.Select(4, 3) : Press(Main.Copier)
                ' i picks Coller, Item_Paste or PictureBox17 from an array built in each round, so
                ' the control belongs to the form that Begin has just started.
                ed.Select(Body.Length, 0) : Press(New Object() {Main.Coller, Main.Item_Paste, Main.PictureBox17}(i))
                ed.SelectedText = "!"   ' the program goes on, the caret after the pasted text
                Assert.Equal(Body & "two!" & vbLf, ed.Text)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub UndoRedo_FromRibbonAndMenu_ItemsEnabledOnlyWhileTheEditorCan()
        OnUi(Sub()
            Dim ed = Begin()
            Dim undo = Main.UndoToolStripMenuItem, redo = Main.RedoToolStripMenuItem
            ' LetTimersTick pumps messages for about 300 ms so that the form's polling timer can
            ' update the menu items. The assertion expects the Text set in Begin to leave nothing
            ' to undo.
            LetTimersTick() : Assert.False(undo.Enabled) : Assert.False(redo.Enabled)
            ' Typing "!" at the end through SelectedText gives exactly one undoable step.
            ed.Select(ed.TextLength, 0) : ed.SelectedText = "!"
            Press(Main.Annuler) : Assert.Equal(Body, ed.Text)
            Press(Main.Suivant) : Assert.Equal(Body & "!", ed.Text)
            ' After the redo there is something to undo and nothing left to redo.
            LetTimersTick() : Assert.True(undo.Enabled) : Assert.False(redo.Enabled)
            Press(undo) : Assert.Equal(Body, ed.Text)
            LetTimersTick() : Assert.True(redo.Enabled)
            Press(redo) : Assert.Equal(Body & "!", ed.Text)
            ' The new tab becomes the selected one, so the menu items must now follow its empty
            ' editor and not the previous one.
            Press(Main.Item_New) : LetTimersTick()   ' the new tab's editor has nothing to undo
            Assert.False(undo.Enabled) : Assert.False(redo.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub UpperAndLowerCase_FromContextMenu()
        OnUi(Sub()
            Dim ed = Begin()
            ' The nine characters from index 4 are "two", the line feed and "three"; only the
            ' letters change case.
            ed.Select(4, 9) : Press(Main.Item_UpperCase)
            Assert.Equal("one TWO" & vbLf & "THREE four", ed.Text)
            ' The 13 characters from index 0 cover "one TWO", the break and "THREE", so lowering
            ' them gives back Body.
            ed.Select(0, 13) : Press(Main.Item_LowerCase)
            Assert.Equal(Body, ed.Text)
            ' With an empty selection neither item may change anything.
            ed.Select(2, 0) : Press(Main.Item_UpperCase) : Press(Main.Item_LowerCase)
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub Clear_FromRibbonAndToolbar_EmptiesTheEditor()
        OnUi(Sub()
            Dim ed = Begin()
            For Each button In New Object() {Main.btn_effacer, Main.ButtonX17}
                For Each length In {4, 0}
                    ' Each button is pressed with a four-character selection and then with none at
                    ' index 2; both cases are expected to empty the whole editor.
                    ed.Text = Body : ed.Select(2, length) : Press(button)
                    Assert.Equal("", ed.Text)
                Next
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub Styles_EachButtonTogglesTheSelectionsStyle_ASecondClickTakesItOff()
        OnUi(Sub()
            Dim ed = Begin()
            For Each j In StyleJobs()
                For Each button In New Button() {j.Item1, j.Item2}
                    ' The span crosses the line break, and the checks at indices 4 and 12 cover
                    ' both of its ends.
                    ed.Select(4, 9) : Press(button)
                    Assert.All({4, 12}, Sub(i) Assert.Equal(j.Item3, FontAt(ed, i).Style))
                    Assert.True(j.Item1.IsPressed)
                    Press(button)   ' same selection: off again (bold twice once gave italic)
                    Assert.All({4, 12}, Sub(i) Assert.Equal(FontStyle.Regular, FontAt(ed, i).Style))
                    Assert.False(j.Item1.IsPressed)
                    ' With only a caret at 2, the text must not change, and the ribbon item must
                    ' agree with the style of the font at the caret.
                    ed.Select(2, 0) : Press(button)
                    Assert.Equal(Body, ed.Text)
                    Assert.Equal(ed.SelectionFont.Style.HasFlag(j.Item3), j.Item1.IsPressed)
                    ' The style is given to "two" directly, without any button, so the next press
                    ' meets text that already carries it.
                    ed.Select(4, 3) : ed.SelectionFont = New Font(ed.Font, j.Item3)
                    j.Item1.IsPressed = False   ' as another tab's plain text left it
                    Press(button)   ' the style stays (bold on bold once gave italic)
                    Assert.Equal(j.Item3, FontAt(ed, 4).Style)
                    ' "two" is still selected, so this puts it back to the editor's font and the
                    ' next job starts from plain text.
                    ed.SelectionFont = ed.Font
                Next
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub Styles_OnAWordSelectedWithTheKeys_ToggleShowAndCombine_AMixedSelectionTakesASize()
        OnUi(Sub()
            Dim ed = Begin()
            For Each j In StyleJobs()
                For Each button In New Button() {j.Item1, j.Item2}
                    ' The selection is made through key messages rather than Select, so the
                    ' program sees it change as it does when a user selects with the keyboard.
                    SelectWithKeys(ed, 4, 3) : Press(button)
                    Assert.Equal(j.Item3, FontAt(ed, 4).Style)
                    Assert.True(j.Item1.IsPressed)
                    Press(button)
                    Assert.Equal(FontStyle.Regular, FontAt(ed, 4).Style)
                    Assert.False(j.Item1.IsPressed)
                Next
            Next
            ' Bold from the ribbon and italic from the toolbar are expected to add up on "two".
            SelectWithKeys(ed, 4, 3) : Press(Main.btn_gras) : Press(Main.ButtonX2)
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic, FontAt(ed, 4).Style)
            SelectWithKeys(ed, 2, 4) : Main.ComboBox2.SelectedItem = 20   ' "e tw": two fonts
            ' Index 2 was plain and index 5 bold italic before the size was picked; only the size
            ' is checked at both.
            Assert.All({2, 5}, Sub(i) Assert.Equal(20.0F, FontAt(ed, i).Size))
        End Sub)
    End Sub

    <Fact>
    Public Sub Styles_RibbonShowsTheSelectionsStyles_AndTogglesCombine()
        OnUi(Sub()
            Dim ed = Begin()
            ed.Select(4, 3) : Press(Main.ButtonX1) : Press(Main.btn_italique)
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic, ed.SelectionFont.Style)
            ' No timers are let tick between these selections, so the ribbon items must update as
            ' soon as the selection moves: plain on "one", bold and italic on "two".
            ed.Select(0, 3) : Assert.Equal({False, False}, {Main.btn_gras.IsPressed, Main.btn_italique.IsPressed})
            ed.Select(4, 3) : Assert.Equal({True, True}, {Main.btn_gras.IsPressed, Main.btn_italique.IsPressed})
            ' The toolbar bold removes only bold and keeps italic, and the ribbon bold adds it
            ' back.
            Press(Main.ButtonX1) : Assert.Equal(FontStyle.Italic, ed.SelectionFont.Style)
            Press(Main.btn_gras) : Assert.Equal(FontStyle.Bold Or FontStyle.Italic, ed.SelectionFont.Style)
        End Sub)
    End Sub

    <Fact>
    Public Sub FontAndSize_FromRibbonAndToolbarPickers_KeepTheOtherTraits()
        OnUi(Sub()
            Dim ed = Begin()
            ' The font of "o" at index 0 lies outside every selection in this test and must come
            ' out unchanged at the end.
            Dim rest = FontAt(ed, 0)
            ' Bold is set first so that the pickers must keep the style when they change the
            ' family and size.
            ed.Select(4, 9) : Press(Main.ButtonX1)
            ' Two families other than the starting one are taken from ComboBox1's items, which are
            ' FontFamily objects; families(1) needs at least two of them.
            Dim families = Main.ComboBox1.Items.Cast(Of FontFamily)().Where(Function(f) f.Name <> rest.Name).Take(2).ToList()
            Main.ComboBox2.SelectedItem = 20
            Main.ComboBox1.SelectedItem = families(0)
            Assert.All({4, 12}, Sub(i) Assert.Equal(New Font(families(0), 20, FontStyle.Bold), FontAt(ed, i)))
            ' The toolbar pickers get the same check with a second family and size 24.
            Main.ComboBoxEx2.SelectedItem = 24
            Main.ComboBoxEx1.SelectedItem = families(1)
            Assert.All({4, 12}, Sub(i) Assert.Equal(New Font(families(1), 24, FontStyle.Bold), FontAt(ed, i)))
            Assert.Equal(rest, FontAt(ed, 0))
            ' With only a caret, neither picker may change the text.
            ed.Select(2, 0) : Main.ComboBox2.SelectedItem = 30 : Main.ComboBoxEx1.SelectedItem = families(0)
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub FontDialog_FromTheLauncher_ShowsTheSelectionsFont_OkAppliesTheChoice()
        OnUi(Sub()
            Dim ed = Begin()
            ed.Select(4, 9)
            ' "before" is the span's font: the editor's own font, since Begin set plain text.
            Dim before = ed.SelectionFont, shown As Font = Nothing, chosen As String = Nothing
            OpenFontDialog(Sub()
                shown = Main.FontDialog1.Font
                Dim fonts = Part(Of ListBox)("fontListBox"), sizes = Part(Of ListBox)("fontsizeListBox")
                ' Picks whichever of the first two entries is not selected now, and the NotEqual
                ' check below confirms that the chosen family differs from the one shown.
                fonts.SelectedIndex = If(fonts.SelectedIndex = 0, 1, 0)
                chosen = fonts.Text
                ' The index of the "20" entry, found by exact text.
                sizes.SelectedIndex = sizes.FindStringExact("20")
                Part(Of ListBox)("fontstyleListBox").SelectedIndex = 1   ' Bold
                Part(Of Button)("okButton").PerformClick()
            End Sub)
            Assert.Equal(before, shown)
            Assert.NotEqual(before.Name, chosen)
            Assert.All({4, 12}, Sub(i) Assert.Equal(New Font(chosen, 20, FontStyle.Bold), FontAt(ed, i)))
            ed.Select(0, 3)
            ' "one" still has the original font, so Cancel must leave it as "before".
            OpenFontDialog(Sub() Part(Of Button)("cancelButton").PerformClick())
            Assert.Equal(before, ed.SelectionFont)
            ed.Select(2, 0)
            ' OK with only a caret must not alter the text.
            OpenFontDialog(Sub() Part(Of Button)("okButton").PerformClick())
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub Colours_FromThePickers_SetTextColourAndHighlight()
        OnUi(Sub()
            Dim ed = Begin()
            ed.Select(4, 9)
            ' Setting SelectedColor is expected to apply at once: the first picker sets the text
            ' colour and the second the highlight.
            Main.ColorPickerButton1.SelectedColor = Color.Red
            Main.ColorPickerButton2.SelectedColor = Color.Yellow
            For Each i In {4, 12}
                ed.Select(i, 1)
                ' Colours are compared through ToArgb because Color.Equals also compares how a
                ' colour was made, so a named Color.Red would not equal the same ARGB value read
                ' back from the editor.
                Assert.Equal({Color.Red.ToArgb(), Color.Yellow.ToArgb()}, {ed.SelectionColor.ToArgb(), ed.SelectionBackColor.ToArgb()})
            Next
            ed.Select(0, 1) : Assert.Equal(Color.Black.ToArgb(), ed.SelectionColor.ToArgb())
            ed.Select(2, 0) : Main.ColorPickerButton1.SelectedColor = Color.Blue
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub Alignment_FromRibbonAndToolbar_AlignsTheSelectedParagraphs()
        OnUi(Sub()
            Dim ed = Begin()
            ' The first three jobs use the ribbon items and the last three the toolbar buttons,
            ' each ending on Left.
            Dim jobs As (Button, Align)() = {(Main.btn_centre, Align.Center), (Main.btn_aligndroite, Align.Right),
                (Main.btn_aligngauche, Align.Left), (Main.ButtonX12, Align.Center), (Main.ButtonX13, Align.Right), (Main.ButtonX11, Align.Left)}
            For Each j In jobs
                ed.Select(4, 9) : Press(j.Item1)
                If TypeOf j.Item1 Is mRibbon.RibbonItem Then
                    ' After a ribbon press, exactly one of the three alignment items may be
                    ' pressed, and it must be the one just used.
                    Assert.Equal({j.Item1}, {Main.btn_aligngauche, Main.btn_centre, Main.btn_aligndroite}.Where(Function(b) b.IsPressed))
                End If
                ' Indices 0 and 12 lie in the first and second paragraphs, and the selection
                ' touches both, so both paragraphs must take the alignment.
                For Each i In {0, 12}
                    ed.Select(i, 0) : Assert.Equal(j.Item2, ed.SelectionAlignment)
                Next
            Next
            ed.Select(12, 0) : Press(Main.ButtonX12)   ' nothing selected: the caret's paragraph only
            Assert.Equal(Align.Center, ed.SelectionAlignment)
            ' The first paragraph keeps the Left set by the last job, because the caret press only
            ' touches the second.
            ed.Select(1, 0) : Assert.Equal(Align.Left, ed.SelectionAlignment)
        End Sub)
    End Sub

    <Fact>
    Public Sub BulletsAndIndent_RunToTheEditor_TheBulletButtonFollows()
        OnUi(Sub()
            Dim ed = Begin()
            ed.Select(4, 9) : Press(Main.btn_puces)
            ' The ribbon bullet button is expected to set a bullet indent of 10.
            Assert.Equal(10, ed.BulletIndent)
            Assert.Equal(ed.SelectionBullet, Main.btn_puces.IsPressed)
            ' The indent is cleared so that the check after the toolbar presses shows ButtonX14
            ' setting it again.
            ed.BulletIndent = 0
            Dim was = Main.btn_puces.IsPressed
            ' The toolbar button toggles bullets, and the ribbon item is expected to follow it
            ' each time.
            Press(Main.ButtonX14) : Assert.Equal(Not was, Main.btn_puces.IsPressed)
            Press(Main.ButtonX14) : Assert.Equal(was, Main.btn_puces.IsPressed)
            Assert.Equal(10, ed.BulletIndent)
            ' ButtonX15 and ButtonX16 are pressed on the span and then at a bare caret; only the
            ' unchanged text is checked.
            Press(Main.ButtonX15) : Press(Main.ButtonX16)
            ed.Select(2, 0) : Press(Main.ButtonX15) : Press(Main.ButtonX16)
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub Zoom_FromTheQuickBar_StepsByAFifthAndResets()
        OnUi(Sub()
            Dim ed = Begin()
            ' A fresh editor starts at 1.0, and each step is 0.2: 1.0, 1.2, 1.4, back to 1.2, then
            ' reset to 1.0. The values are compared to 4 decimal places.
            Press(Main.PictureBox9) : Assert.Equal(1.2, ed.ZoomFactor, 4)
            Press(Main.PictureBox9) : Assert.Equal(1.4, ed.ZoomFactor, 4)
            Press(Main.PictureBox10) : Assert.Equal(1.2, ed.ZoomFactor, 4)
            Press(Main.PictureBox14) : Assert.Equal(1.0, ed.ZoomFactor, 4)
        End Sub)
    End Sub

    <Fact>
    Public Sub InsertDateAndTime_FromTheQuickBar_AtTheCaret()
        OnUi(Sub()
            Dim ed = Begin()
            ' The lower bound is one second early, so a stamp whose text drops fractions of a
            ' second still falls in range.
            Dim before = Date.Now.AddSeconds(-1)
            ed.Select(8, 0) : Press(Main.PictureBox11)
            ' The inserted length is what the text grew by. For example, a 19-character stamp
            ' gives a TextLength of 37, so 19 characters are read from index 8.
            Dim stamp = ed.Text.Substring(8, ed.TextLength - Body.Length)
            Assert.Equal(Body.Insert(8, stamp), ed.Text)
            ' CDate parses the stamp with the current culture, the same culture in which it was
            ' presumably formatted.
            Assert.InRange(CDate(stamp), before, Date.Now)
            ed.Text = Body
            ed.Select(4, 3) : Press(Main.PictureBox12)   ' replaces the selection
            ' "two" was replaced, so the inserted length is the growth plus 3. For example, a
            ' 10-character date gives 18 − 3 + 10 = 25 and 25 − 18 + 3 = 10.
            Dim day = ed.Text.Substring(4, ed.TextLength - Body.Length + 3)
            Assert.Equal("one " & day & vbLf & "three four", ed.Text)
            Assert.Equal(Date.Today, CDate(day))
            ' No colon means that only the date was inserted, without a time.
            Assert.DoesNotContain(":", day)
        End Sub)
    End Sub

    <Fact>
    Public Sub InsertPicture_FromTheQuickBar_PastesTheImageThroughTheClipboard_ElseChangesNothing()
        ' Each file is written to its own new temp folder; png is created empty here and then
        ' overwritten with real PNG data on the next line.
        Dim png = TempFile("dot.png", ""), txt = TempFile("note.txt", "no image")
        Using b As New Bitmap(4, 4) : b.Save(png, Imaging.ImageFormat.Png) : End Using
        OnUi(Sub()
            Dim ed = Begin()
            ' insert presses PictureBox13 and hands the file dialog it opens to reply.
            Dim insert = Sub(reply As Action(Of Form)) Answer(Sub() Press(Main.PictureBox13), reply)
            ed.Select(4, 0) : insert(ChooseFile(Main.OpenFileDialog2, png))
            Assert.True(Clipboard.ContainsImage())
            Assert.Equal(Body, ed.Text)   ' Mono's RichTextBox shows no pictures
            ' The clipboard is set to known text, so the checks below show that neither cancelling
            ' nor choosing a file that is not an image replaces it.
            Clipboard.SetText("mine")
            insert(Close(DialogResult.Cancel))
            insert(ChooseFile(Main.OpenFileDialog2, txt))
            Assert.Equal("mine", Clipboard.GetText())
            Assert.Equal(Body, ed.Text)
        End Sub)
    End Sub

End Class
