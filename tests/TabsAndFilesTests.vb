Imports System.Reflection

''' <summary>Document tabs and files: new, open, save, close, close all, duplicate, drop.</summary>
Public Class TabsAndFilesTests
    Implements IDisposable

    ''' <summary>
    ''' Stops the harness on the UI thread after every test, so no window or dialog is carried over
    ''' to the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf Harness.Stop)
    End Sub

    ' Runs act, answering the modal windows it opens in turn (frm_dialog each time it shows);
    ' fails when more open (closing them).
    Private Sub AnswerEach(ByVal act As Action, ByVal ParamArray answers As Action(Of Form)())
        ' Forms already open are left out, so only windows that act opens get answered.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim count = 0
        Dim waiting As Form = Nothing
        ' A Windows Forms timer ticks on the UI thread's message loop, which keeps running inside
        ' a modal dialog's own loop, so answers can run while act is blocked in ShowDialog.
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' While the last answered form is still shown, wait, so the same dialog is never
                ' answered twice.
                If waiting IsNot Nothing AndAlso Not waiting.IsDisposed AndAlso waiting.Visible Then Return
                Dim opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                waiting = opened
                If opened Is Nothing Then Return
                ' Clears waiting once that form hides, so a form that is shown again, such as
                ' frm_dialog, counts as a new window each time.
                AddHandler opened.VisibleChanged, Sub() If waiting Is opened AndAlso Not opened.Visible Then waiting = Nothing
                count += 1
                ' Windows beyond the given answers are closed so act can finish, and the count
                ' then fails the assertion below.
                If count > answers.Length Then opened.Close() Else answers(count - 1)(opened)
            End Sub
        timer.Start()
        ' act runs on this thread and returns only when every modal window it opened has closed.
        act()
        ' Disposing stops the timer, so it can't answer windows opened by later code.
        timer.Dispose()
        ' Exactly as many windows must have opened as there are answers; an empty list means none
        ' may open.
        Assert.Equal(answers.Length, count)
    End Sub

    ' Adds a message box's text to found and closes it.
    Private Function ReadMessage(ByVal found As List(Of String)) As Action(Of Form)
        ' Returns a closure so it can be passed as one of AnswerEach's answers.
        Return Sub(box)
                   found.Add(MessageText(box))
                   box.Close()
               End Sub
    End Function

    Private Function NewFolder() As String
        ' The folder holding a fresh temporary file; tests put their own files there and may
        ' delete it.
        Return Path.GetDirectoryName(TempFile("unused", ""))
    End Function

    ''' <summary>
    ''' The My.Forms default instance, so a test can click its buttons and read its label after it
    ''' closes.
    ''' </summary>
    Private Function Prompt() As Global.Notepad.frm_dialog
        Return Global.Notepad.My.MyProject.Forms.frm_dialog
    End Function

    <Fact>
    Public Sub NewTab_FromButtonPictureShortcutAndMenu_AddsASelectedNumberedTabAndCountsIt()
        OnUi(Sub()
                 Dim f = Start()
                 Dim clicks As Action() = {Sub() f.btn_nouveau.PerformClick(), Sub() ClickPicture(f.PictureBox18),
                                           Sub() Assert.True(PressKeys(Keys.Control Or Keys.N)), Sub() f.Item_New.PerformClick()}
                 ' Starts at 1 for the tab that Start opens.
                 Dim n = 1
                 For Each click In clicks
                     click()
                     n += 1
                     Assert.Equal(n, DocumentTabs().Count)
                     Assert.Same(DocumentTabs().Last(), f.Ribbon_Tab.SelectedTab)
                     Assert.Equal(Str("strNew") & " " & n, f.Ribbon_Tab.SelectedTab.Text)
                     Assert.Same(Editor(), f.Ribbon_Tab.SelectedTab.Controls.OfType(Of LineNumbers_For_RichTextBox)().Single().ParentRichTextBox)
                     Assert.Equal(n & " " & Str("strTabsOpened"), f.nbonglets.Text)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Open_FromButtonAndShortcut_LoadsTextOrRtfIntoANewTabNamedAfterTheFile()
        Dim txt = TempFile("notes.txt", "first a+b" & vbLf & "second café")
        Dim rtf = TempFile("styled.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 \b Bold\b0  plain\par}")
        OnUi(Sub()
                 Dim f = Start()
                 ' The new tab is named after the file without its extension.
                 Answer(Sub() f.btn_ouvrir.PerformClick(), ChooseFile(f.OpenFileDialog1, txt))
                 Assert.Equal(Str("strOpenFilter"), f.OpenFileDialog1.Filter)
                 Assert.Equal(2, DocumentTabs().Count)
                 Assert.Equal("notes", f.Ribbon_Tab.SelectedTab.Text)
                 Assert.Equal("first a+b" & vbLf & "second café", Editor().Text)

                 ' Ctrl+O must open a second file the same way as the button, RTF styles included.
                 Answer(Sub() PressKeys(Keys.Control Or Keys.O), ChooseFile(f.OpenFileDialog1, rtf))
                 Assert.Equal("styled", f.Ribbon_Tab.SelectedTab.Text)
                 Assert.Equal("Bold plain", Editor().Text.TrimEnd())
                 Editor().Select(0, 4)
                 Assert.True(Editor().SelectionFont.Bold)
             End Sub)
    End Sub

    <Fact>
    Public Sub Save_FromButtonAndShortcut_WritesTextOrRtfAndRenamesTheTab()
        Dim folder = NewFolder()
        Dim txt = Path.Combine(folder, "out.txt")
        Dim rtf = Path.Combine(folder, "out.rtf")
        OnUi(Sub()
                 Dim f = Start()
                 Editor().Text = "saved text"
                 Dim proposed As String = Nothing
                 Answer(Sub() f.btn_enregistrer.PerformClick(),
                        Sub(d)
                            ' Read while the dialog is open, so the name it proposes can be
                            ' checked against the tab's title.
                            proposed = f.SaveFileDialog1.FileName
                            ChooseFile(f.SaveFileDialog1, txt)(d)
                        End Sub)
                 Assert.Equal(Str("strNew") & " 1", proposed)
                 Assert.Equal(Str("strSaveFilter"), f.SaveFileDialog1.Filter)
                 ' Plain text is written with a line break added at the end, and the tab takes the
                 ' saved file's name.
                 Assert.Equal("saved text" & Environment.NewLine, IO.File.ReadAllText(txt))
                 Assert.Equal("out", f.Ribbon_Tab.SelectedTab.Text)

                 Editor().Select(0, 5)
                 Editor().SelectionFont = New Font(Editor().Font, FontStyle.Bold)
                 Answer(Sub() PressKeys(Keys.Control Or Keys.S), ChooseFile(f.SaveFileDialog1, rtf))
                 ' A .rtf name makes the save write RTF, so the bold run appears as control words.
                 Assert.Contains("\b saved\b0", IO.File.ReadAllText(rtf))

                 ' Any other extension gets the plain text.
                 Answer(Sub() f.btn_enregistrer.PerformClick(), ChooseFile(f.SaveFileDialog1, Path.Combine(folder, "out.md")))
                 ' Saved as plain text, the same way as .txt.
                 Assert.Equal("saved text" & Environment.NewLine, IO.File.ReadAllText(Path.Combine(folder, "out.md")))
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenAndSave_AFileOrFolderGoneBeforeTheReadOrWrite_SayWhatFailed()
        Dim txt = TempFile("gone.txt", "x")
        Dim folder = NewFolder()
        OnUi(Sub()
                 Dim f = Start()
                 Dim found As New List(Of String)
                 AnswerEach(Sub() f.btn_ouvrir.PerformClick(),
                            Sub(d)
                                ' The file is deleted after it is chosen but before it is read;
                                ' the open must then report strMsgboxFile and leave the editor
                                ' empty.
                                ChooseFile(f.OpenFileDialog1, txt)(d)
                                IO.File.Delete(txt)
                            End Sub, ReadMessage(found))
                 Assert.Equal("", Editor().Text)

                 Editor().Text = "text"
                 AnswerEach(Sub() f.btn_enregistrer.PerformClick(),
                            Sub(d)
                                ChooseFile(f.SaveFileDialog1, Path.Combine(folder, "lost.txt"))(d)
                                ' Deleting the folder makes the write fail, which must give
                                ' strMsgboxError.
                                Directory.Delete(folder, True)
                            End Sub, ReadMessage(found))
                 Assert.Equal({Str("strMsgboxFile"), Str("strMsgboxError")}, found)
                 ' The tab keeps the name "gone" from the failed open, so the failed save did not
                 ' rename it.
                 Assert.Equal("gone", f.Ribbon_Tab.SelectedTab.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseTab_AnEmptyTabFromButtonPictureAndMenu_ClosesAtOnceAndSelectsTheTabBefore()
        OnUi(Sub()
                 Dim f = Start()
                 Dim closes As Action() = {Sub() f.btn_suppronglet.PerformClick(), Sub() ClickPicture(f.PictureBox19),
                                           Sub() f.Item_Close.PerformClick()}
                 For Each closeTab In closes
                     f.btn_nouveau.PerformClick()
                     f.btn_nouveau.PerformClick()
                     Dim tabs = DocumentTabs()
                     ' Selects the tab before the last. On the first pass that is index 1 of 3,
                     ' and index 0 must then be selected; on the second pass it is index 2 of 4.
                     f.Ribbon_Tab.SelectedTab = tabs(tabs.Count - 2)
                     closeTab()
                     Assert.Equal(tabs.Count - 1, DocumentTabs().Count)
                     Assert.DoesNotContain(tabs(tabs.Count - 2), DocumentTabs())
                     Assert.Same(tabs(tabs.Count - 3), f.Ribbon_Tab.SelectedTab)
                     ' The count after a close uses the plural string.
                     Assert.Equal((tabs.Count - 1) & " " & Str("strTabsOpened"), f.nbonglets.Text)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosePrompt_CancelKeeps_DontSaveCloses_SaveWritesAndCloses_TheLastLeavesAFreshTab()
        Dim file = Path.Combine(NewFolder(), "kept.txt")
        OnUi(Sub()
                 Dim f = Start()
                 f.btn_nouveau.PerformClick()
                 f.btn_nouveau.PerformClick()
                 Dim tabs = DocumentTabs()
                 For Each t In tabs
                     f.Ribbon_Tab.SelectedTab = t
                     ' Each editor gets its own tab's title as text, so every tab counts as
                     ' unsaved and the saved file shows which tab was written.
                     Editor().Text = t.Text
                 Next
                 f.Ribbon_Tab.SelectedTab = tabs(1)

                 ' Cancel on the prompt keeps all three tabs; the prompt's label must quote the
                 ' tab's title.
                 Answer(Sub() f.btn_suppronglet.PerformClick(), Sub(d) Prompt().btn_cancel.PerformClick())
                 Assert.Equal(tabs, DocumentTabs())
                 Assert.Contains(Chr(34) & tabs(1).Text & Chr(34) & " " & Str("strNonSavedModif"), Prompt().lbl_task.Text)

                 ' Don't Save closes tabs(1) and selects the tab before it.
                 Answer(Sub() f.btn_suppronglet.PerformClick(), Sub(d) Prompt().btn_notsave.PerformClick())
                 Assert.Equal({tabs(0), tabs(2)}, DocumentTabs())
                 Assert.Same(tabs(0), f.Ribbon_Tab.SelectedTab)

                 ' Save opens two windows in turn: first the prompt, then the save dialog.
                 AnswerEach(Sub() f.btn_suppronglet.PerformClick(),
                            Sub(d) Prompt().btn_save.PerformClick(),
                            ChooseFile(f.SaveFileDialog1, file))
                 Assert.Equal(Str("strSaveFilter"), f.SaveFileDialog1.Filter)
                 ' The file holds tabs(0)'s text, which is its title "New 1" in the program's
                 ' language, plus a line break.
                 Assert.Equal(Str("strNew") & " 1" & Environment.NewLine, IO.File.ReadAllText(file))
                 Assert.Equal({tabs(2)}, DocumentTabs())

                 ' The last document tab, closed, leaves a fresh empty one.
                 Answer(Sub() f.btn_suppronglet.PerformClick(), Close(DialogResult.Ignore))
                 Assert.NotEqual(tabs(2), DocumentTabs().Single())
                 Assert.Equal("", Editor().Text)
                 Assert.Equal("1 " & Str("strTabOpened"), f.nbonglets.Text)
             End Sub)
    End Sub

    ' Mono cannot remove the selected last tab while Ribbon_Tab_ControlRemoved renames nbonglets.
    <Fact>
    Public Sub CloseTab_TheSelectedRightmostTab_SelectsTheTabBeforeAndCounts()
        OnUi(Sub()
                 Dim f = Start()
                 f.btn_nouveau.PerformClick()
                 f.btn_nouveau.PerformClick()
                 Dim tabs = DocumentTabs()
                 ' No prompt is expected here because the tabs are empty; the selected tab is the
                 ' rightmost one just added.
                 f.btn_suppronglet.PerformClick()
                 Assert.Equal({tabs(0), tabs(1)}, DocumentTabs())
                 Assert.Same(tabs(1), f.Ribbon_Tab.SelectedTab)
                 Assert.Equal("2 " & Str("strTabsOpened"), f.nbonglets.Text)
             End Sub)
    End Sub

    ' Mono shows no page after removing the selected first tab.
    <Fact>
    Public Sub CloseTab_TheFirstOfThree_ShowsTheNextTabsPageAndEditor()
        OnUi(Sub()
                 Dim f = Start()
                 f.btn_nouveau.PerformClick()
                 f.btn_nouveau.PerformClick()
                 Dim tabs = DocumentTabs()
                 ' Only the second tab gets text, so the editor shown afterwards can be identified
                 ' by it.
                 f.Ribbon_Tab.SelectedTab = tabs(1)
                 Editor().Text = "second"
                 f.Ribbon_Tab.SelectedTab = tabs(0)
                 f.btn_suppronglet.PerformClick()
                 Assert.Equal({tabs(1), tabs(2)}, DocumentTabs())
                 Assert.Same(tabs(1), f.Ribbon_Tab.SelectedTab)
                 ' The next tab's page and editor must really be shown, not only selected.
                 Assert.True(tabs(1).Visible)
                 Assert.True(Editor().Visible)
                 Assert.Equal("second", Editor().Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseTab_TheLastEmptyTab_AndCloseAllOfEmptyTabs_LeaveOneFreshTab()
        OnUi(Sub()
                 Dim f = Start()
                 Dim first = DocumentTabs().Single()
                 ' Closing the only empty tab must replace it with a different empty tab.
                 ClickPicture(f.PictureBox19)
                 Assert.NotSame(first, DocumentTabs().Single())
                 Assert.Equal("", Editor().Text)
                 f.btn_nouveau.PerformClick()
                 Dim tabs = DocumentTabs()
                 ' Empty tabs close without a prompt; Intersect being empty shows that every
                 ' original tab was replaced.
                 f.Item_CloseAll.PerformClick()
                 Assert.Empty(tabs.Intersect(DocumentTabs()))
                 Assert.Same(DocumentTabs().Single(), f.Ribbon_Tab.SelectedTab)
                 Assert.Equal("", Editor().Text)
                 Assert.Equal("1 " & Str("strTabOpened"), f.nbonglets.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosePrompt_SaveThenCancelOrAFailedWrite_KeepsTheTabAndItsText()
        Dim folder = NewFolder()
        OnUi(Sub()
                 Dim f = Start()
                 Dim kept = DocumentTabs().Single()
                 Editor().Text = "keep me"
                 Dim found As New List(Of String)
                 ' OK on the prompt leads to the save dialog; cancelling that must keep the tab.
                 AnswerEach(Sub() f.btn_suppronglet.PerformClick(), Close(DialogResult.OK), Close(DialogResult.Cancel))
                 ' A save whose folder is gone must report the error and keep both the tab and its
                 ' text.
                 AnswerEach(Sub() f.btn_suppronglet.PerformClick(), Close(DialogResult.OK),
                            Sub(d)
                                ChooseFile(f.SaveFileDialog1, Path.Combine(folder, "lost.txt"))(d)
                                Directory.Delete(folder, True)
                            End Sub, ReadMessage(found))
                 Assert.Equal({Str("strMsgboxError")}, found)
                 Assert.Equal({kept}, DocumentTabs())
                 Assert.Equal("keep me", Editor().Text)
             End Sub)
    End Sub

    ' On Mono, For Each over the live TabPages would stop early as CloseTab shrinks them.
    <Fact>
    Public Sub CloseAll_FromTheMenu_AsksForEachTabWithText()
        OnUi(Sub()
                 Dim f = Start()
                 f.btn_nouveau.PerformClick()
                 f.btn_nouveau.PerformClick()
                 Dim tabs = DocumentTabs()
                 For Each t In tabs
                     f.Ribbon_Tab.SelectedTab = t
                     Editor().Text = "text"
                 Next
                 ' One prompt per tab with text, each answered with Ignore; afterwards none of the
                 ' three tabs remain.
                 AnswerEach(Sub() f.Item_CloseAll.PerformClick(),
                            Close(DialogResult.Ignore), Close(DialogResult.Ignore), Close(DialogResult.Ignore))
                 Assert.Empty(tabs.Intersect(DocumentTabs()))
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseWindow_AsksForEachTabWithText_SavesAny_CancelKeepsTheWindow()
        Dim file = Path.Combine(NewFolder(), "last.md")
        OnUi(Sub()
                 Dim f = Start()
                 Editor().Text = "unsaved"
                 f.btn_nouveau.PerformClick()
                 Editor().Text = "second"
                 ' Cancel on the first prompt stops the close, so the window stays visible with
                 ' both tabs.
                 AnswerEach(Sub() f.Close(), Close(DialogResult.Cancel))
                 Assert.True(f.Visible)
                 Assert.Equal(2, DocumentTabs().Count)
                 ' OK on the first tab's prompt saves it through the dialog, and Ignore on the
                 ' second lets the window close.
                 AnswerEach(Sub() f.Close(), Close(DialogResult.OK), ChooseFile(f.SaveFileDialog1, file), Close(DialogResult.Ignore))
                 ' Like .txt, .md gets plain text with a line break added at the end.
                 Assert.Equal("unsaved" & Environment.NewLine, IO.File.ReadAllText(file))
                 Assert.False(f.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Duplicate_FromTheMenu_OpensANewTabWithACopyOfTheText()
        OnUi(Sub()
                 Dim f = Start()
                 Editor().Text = "one" & vbLf & "two"
                 Editor().Select(0, 3)
                 Editor().SelectionFont = New Font(Editor().Font, FontStyle.Bold)
                 ' The copy opens as a second tab and is selected.
                 f.Item_Duplicate.PerformClick()
                 Assert.Same(DocumentTabs()(1), f.Ribbon_Tab.SelectedTab)
                 ' Mono's RichTextBox pastes the copied RTF with its closing paragraph mark.
                 Assert.Equal("one" & vbLf & "two", Editor().Text.TrimEnd())
                 ' The bold run must survive the copy.
                 Editor().Select(0, 3)
                 Assert.True(Editor().SelectionFont.Bold)
             End Sub)
    End Sub

    <Fact>
    Public Sub Duplicate_AnRtfFileEndingWithALineBreak_CopiesItsTextAndStyles()
        Dim rtf = TempFile("styled.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 \b Bold\b0  and \i slanted\i0\par}")
        OnUi(Sub()
                 Dim f = Start(rtf)
                 f.Item_Duplicate.PerformClick()
                 Assert.Equal(2, DocumentTabs().Count)
                 Assert.Equal("Bold and slanted", Editor().Text.TrimEnd())
                 Editor().Select(0, 4)
                 Assert.True(Editor().SelectionFont.Bold)
                 ' In "Bold and slanted", offset 9 with length 7 covers "slanted".
                 Editor().Select(9, 7)
                 Assert.True(Editor().SelectionFont.Italic)
             End Sub)
    End Sub

    <Fact>
    Public Sub Drop_TextOrRtfOnTheEditor_LoadsItIntoTheCurrentTab()
        Dim txt = TempFile("dropped.html", "<p>C++ a+b café</p>")
        Dim rtf = TempFile("dropped.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 \i Slanted\i0  a+b\par}")
        OnUi(Sub()
                 Dim f = Start()
                 ' Dropped text goes into the current tab, which is named with the full file name,
                 ' extension included.
                 DropFiles(Editor(), txt)
                 Assert.Equal(1, DocumentTabs().Count)
                 Assert.Equal("dropped.html", f.Ribbon_Tab.SelectedTab.Text)
                 Assert.Equal("<p>C++ a+b café</p>", Editor().Text)

                 ' A second drop replaces the same tab's contents, here with RTF and its italic
                 ' run.
                 DropFiles(Editor(), rtf)
                 Assert.Equal("dropped.rtf", f.Ribbon_Tab.SelectedTab.Text)
                 Assert.Equal("Slanted a+b", Editor().Text.TrimEnd())
                 Editor().Select(0, 7)
                 Assert.True(Editor().SelectionFont.Italic)
             End Sub)
    End Sub

    <Fact>
    Public Sub Drop_AnImageGoesThroughTheClipboard_AnUnknownTypeIsRefused()
        Dim image = Path.Combine(NewFolder(), "dot.png")
        Using b As New Bitmap(2, 2)
            b.Save(image, Imaging.ImageFormat.Png)
        End Using
        Dim other = TempFile("data.csv", "a,b")
        OnUi(Sub()
                 Start()
                 ' Text is put on the clipboard first; after the image is dropped it is gone,
                 ' which shows the image passed through the clipboard. AnswerEach with no answers
                 ' fails if any window opens.
                 Clipboard.SetText("before")
                 AnswerEach(Sub() DropFiles(Editor(), image))
                 Assert.False(Clipboard.ContainsText())
                 ' A .csv file must be refused with the strMsgboxNoType message.
                 Assert.Equal(Str("strMsgboxNoType"), Message(Sub() DropFiles(Editor(), other)))
             End Sub)
    End Sub

End Class
