
''' <summary>The find-and-replace window, the find and replace bars, and showing the bars.</summary>
Public Class FindReplaceTests
    Implements IDisposable

    ''' <summary>
    ''' String.IndexOf is case-sensitive, so each spelling names one place in Text: "Apple" at 0,
    ''' "apple" at 13, "APPLE" at 25 and "tart" at 19.
    ''' </summary>
    Private Const Text As String = "Apple pie" & vbLf & "an apple tart, APPLE juice"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The same per-test teardown as in the editing tests: every open form is disposed on the
        ' UI thread.
        OnUi(AddressOf Harness.Stop)
    End Sub

    Private Shared Sub AssertSelected(ByVal word As String)
        Assert.Equal(Text.IndexOf(word), Editor().SelectionStart)
        Assert.Equal(word, Editor().SelectedText)
    End Sub

    ''' <summary>The message for a text that is not there, with its caption.</summary>
    Private Shared Sub AssertNotFound(ByVal act As Action, ByVal word As String)
        Dim message As String = Nothing
        ' The callback fills message before Answer returns, and Answer itself returns the box's
        ' caption.
        Dim caption = Answer(act, Sub(box)
                                      message = MessageText(box)
                                      box.Close()
                                  End Sub)
        Assert.Equal(Str("strNoMatches"), caption)
        ' The expected message is three resource texts joined around the word, read in the current
        ' UI culture.
        Assert.Equal(Str("str") & word & Str("strNotFound"), message)
    End Sub

    Private Shared Function LastWindow() As Global.Notepad.frm_findandreplace
        ' Last takes the newest such window in OpenForms and throws InvalidOperationException when
        ' none is open.
        Return Application.OpenForms.OfType(Of Global.Notepad.frm_findandreplace)().Last()
    End Function

    <Fact>
    Public Sub Window_FindsTheFirstAndNextMatches_ReplacesOneOrAll()
        OnUi(Sub()
                 Start()
                 Editor().Text = Text
                 Main.Ribbon_Options.SelectedTab = Main.TabPage2
                 Main.btn_recherche.PerformClick()
                 Dim w = LastWindow()
                 ' The find button is expected to open the window on page 1, and the replace
                 ' button below on page 2.
                 Assert.Equal(1, w.RibbonControl1.SelectedIndex)
                 w.txt_Find.Text = "apple"
                 w.btn_recherche.PerformClick()
                 AssertSelected("Apple")
                 w.btn_Next.PerformClick()
                 AssertSelected("apple")
                 w.btn_Next.PerformClick()
                 AssertSelected("APPLE")
                 ' A fourth search passes "APPLE" and finds nothing, so the no-match box must
                 ' appear.
                 AssertNotFound(Sub() w.btn_Next.PerformClick(), "apple")
                 w.chk_Case.Checked = True
                 ' With Match case ticked, the search starts again from the top and skips "Apple"
                 ' to land on "apple" at 13.
                 w.btn_recherche.PerformClick()
                 AssertSelected("apple")
                 w.Close()

                 Main.btn_remplace.PerformClick()
                 w = LastWindow()
                 Assert.Equal(2, w.RibbonControl1.SelectedIndex)
                 w.txt_recherche.Text = "apple"
                 w.txt_remplace.Text = "pear"
                 w.btn_rechercher.PerformClick()
                 AssertSelected("Apple")
                 w.btn_suivant.PerformClick()
                 AssertSelected("apple")
                 ' Replacing one swaps the selected "apple" for "pear" and is expected to select
                 ' the next case-insensitive match, "APPLE", now one character earlier.
                 w.btn_remplacer.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, APPLE juice", Editor().Text)
                 Assert.Equal(Editor().Text.IndexOf("APPLE"), Editor().SelectionStart)
                 w.chk_casse.Checked = True
                 ' With case ticked, no lowercase "apple" is left after the replacement.
                 AssertNotFound(Sub() w.btn_rechercher.PerformClick(), "apple")
                 w.txt_recherche.Text = "pear "
                 w.txt_remplace.Text = " plum"
                 ' The fields carry padding spaces, yet the expected text keeps single spaces
                 ' around "plum", as if "pear" had been replaced by "plum" with the spaces
                 ' ignored.
                 w.btn_ttremplacer.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an plum tart, APPLE juice", Editor().Text)
                 w.Close()

                 Dim windows = Application.OpenForms.OfType(Of Global.Notepad.frm_findandreplace)().Count()
                 Assert.True(PressKeys(Keys.Control Or Keys.F))
                 Assert.True(PressKeys(Keys.Control Or Keys.H))
                 ' Both key combinations must be handled (ProcessCmdKey returns True), and each
                 ' must open one more window.
                 Assert.Equal(windows + 2, Application.OpenForms.OfType(Of Global.Notepad.frm_findandreplace)().Count())
             End Sub)
    End Sub

    ' The ribbon's buttons leave the focus in the editor, which shows its selection only while focused.
    <Fact>
    Public Sub Window_FromTheRibbon_ShowsTheMatchInTheFocusedEditor()
        OnUi(Sub()
                 Start()
                 Editor().Text = Text
                 Main.Ribbon_Options.SelectedTab = Main.TabPage2
                 Editor().Focus()
                 ' The mouse pressed and released on the ribbon button, as a user clicks it.
                 For Each msg In {&H201, &H202}
                     ' &H201 and &H202 are WM_LBUTTONDOWN and WM_LBUTTONUP; wParam 1 marks the
                     ' left button as down, and lParam zero is the point (0, 0).
                     CallProtected(Main.btn_recherche, GetType(Control), "WndProc", Windows.Forms.Message.Create(Main.btn_recherche.Handle, msg, New IntPtr(1), IntPtr.Zero))
                 Next
                 Dim w = LastWindow()
                 w.txt_Find.Text = "tart"
                 w.btn_recherche.PerformClick()
                 AssertSelected("tart")
                 Assert.True(Editor().Focused)
             End Sub)
    End Sub

    ' Replace all once ran over the RTF, rewriting its codes, and took no heed of Match case.
    <Fact>
    Public Sub ReplaceAll_FromWindowAndBar_ChangesTheTextOnly_MatchingCaseAsTicked()
        OnUi(Sub()
                 ' Set before Start, so the main form shows its replace bar when it starts.
                 Settings.Replace = "Yes"
                 Start()
                 Main.btn_remplace.PerformClick()
                 Dim w = LastWindow()
                 ' The first replacer works through the window and the second through the main
                 ' form's bar; both take the same three arguments.
                 Dim replacers As Action(Of String, String, Boolean)() = {
                     Sub(find, replacement, matchCase)
                         w.txt_recherche.Text = find
                         w.txt_remplace.Text = replacement
                         w.chk_casse.Checked = matchCase
                         w.btn_ttremplacer.PerformClick()
                     End Sub,
                     Sub(find, replacement, matchCase)
                         Main.txt_recherche.Text = find
                         Main.txt_remplace.Text = replacement
                         Main.chk_casse.Checked = matchCase
                         Main.ButtonX10.PerformClick()
                     End Sub}
                 For Each replaceAll In replacers
                     Editor().Text = "cat Cat cat dog CAT cat"
                     ' The text holds five "cat"s in three spellings: without Match case all five
                     ' become "bird", and with it only the three lowercase ones.
                     replaceAll("cat", "bird", False)
                     Assert.Equal("bird bird bird dog bird bird", Editor().Text)
                     Editor().Text = "cat Cat cat dog CAT cat"
                     replaceAll("cat", "bird", True)
                     Assert.Equal("bird Cat bird dog CAT bird", Editor().Text)

                     ' The text reads "a red fox", a break, then "golf par end". "red" is bold,
                     ' "golf" has colour 1 (red) and the rest is black. The control words \par,
                     ' \f0 and \fonttbl contain "par" and "f".
                     Editor().Rtf = "{\rtf1\ansi{\fonttbl{\f0 Arial;}}{\colortbl ;\red255\green0\blue0;}\f0\fs20 a \b red\b0  fox\par \cf1 golf\cf0  par end}"
                     For Each pair In {({"red", "blue"}), ({"par", "golf"}), ({"f", "ph"}), ({"zebra", "x"})}
                         ' The no-match pair "zebra" runs without Answer, so Replace all on a
                         ' missing word must open no modal window, or OnUi times out.
                         replaceAll(pair(0), pair(1), False)
                     Next
                     ' The pairs apply in order: red→blue, then par→golf, then every f→ph, which
                     ' changes both "golf"s.
                     Assert.Equal("a blue phox" & vbLf & "golph golph end", Editor().Text)
                     ' Index 2 is "blue", which took the place of the bold "red".
                     Editor().Select(2, 4)
                     Assert.True(Editor().SelectionFont.Bold)
                     ' The first "golph" starts at 12, just after "a blue phox" and the break, and
                     ' keeps the red of the original "golf".
                     Editor().Select(12, 5)
                     Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), Editor().SelectionColor.ToArgb())
                     ' The second "golph" at 18 replaced the black "par" and stays black.
                     Editor().Select(18, 5)
                     Assert.Equal(Color.Black.ToArgb(), Editor().SelectionColor.ToArgb())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub FindBar_FindsFirstAndNext_MatchesCase_Hides()
        OnUi(Sub()
                 ' Set before Start, so the main form shows its find bar when it starts.
                 Settings.Find = "Yes"
                 Start()
                 Editor().Text = Text
                 Main.txt_Find.Text = "apple"
                 ' PictureBox2 starts a search from the top, and ButtonX6 finds the next match.
                 ClickPicture(Main.PictureBox2)
                 AssertSelected("Apple")
                 Main.ButtonX6.PerformClick()
                 AssertSelected("apple")
                 Main.ButtonX6.PerformClick()
                 AssertSelected("APPLE")
                 AssertNotFound(Sub() Main.ButtonX6.PerformClick(), "apple")
                 Main.chk_Case.Checked = True
                 ClickPicture(Main.PictureBox2)
                 AssertSelected("apple")
                 ' A word that is not in the text gets the no-match box, which names that word.
                 Main.txt_Find.Text = "plum"
                 AssertNotFound(Sub() ClickPicture(Main.PictureBox2), "plum")

                 ClickPicture(Main.PictureBox3)
                 ' The bar is closed through the timer that polls the bars, so the setting and the
                 ' panel change only after the timers tick.
                 LetTimersTick()
                 Assert.Equal("No", Settings.Find)
                 Assert.False(Main.Panel2.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceBar_FindsReplacesOneOrAll_MatchesCase_Hides()
        OnUi(Sub()
                 Settings.Replace = "Yes"
                 Start()
                 Editor().Text = Text
                 Main.txt_recherche.Text = "apple"
                 Main.txt_remplace.Text = "pear"
                 ' PictureBox4 searches from the top, ButtonX8 finds the next match and ButtonX9
                 ' replaces the selected match.
                 ClickPicture(Main.PictureBox4)
                 AssertSelected("Apple")
                 Main.ButtonX8.PerformClick()
                 AssertSelected("apple")
                 Main.ButtonX9.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, APPLE juice", Editor().Text)
                 Assert.Equal(Editor().Text.IndexOf("APPLE"), Editor().SelectionStart)
                 ' After the replacement "APPLE" is selected, and no lowercase "apple" remains
                 ' past it.
                 AssertNotFound(Sub() Main.ButtonX8.PerformClick(), "apple")
                 Main.chk_casse.Checked = True
                 AssertNotFound(Sub() ClickPicture(Main.PictureBox4), "apple")
                 Main.txt_recherche.Text = "APPLE"
                 ' With case ticked, Replace all on "APPLE" changes only that spelling and leaves
                 ' "Apple" as it is.
                 Main.ButtonX10.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, pear juice", Editor().Text)

                 ClickPicture(Main.PictureBox7)
                 LetTimersTick()
                 Assert.Equal("No", Settings.Replace)
                 Assert.False(Main.Panel3.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Bars_ShownFromTheirButtonsAndForm3_ComeBackAtTheNextStart()
        OnUi(Sub()
                 Settings.Find = "No"
                 Settings.Replace = "No"
                 ' Both bars start hidden and Panel4 shown, so each change below is caused by the
                 ' presses.
                 Settings.Main = "Yes"
                 Start()
                 Main.RibbonButton1.PerformClick()
                 Main.RibbonButton2.PerformClick()
                 ClickPicture(Main.PictureBox8)
                 LetTimersTick()
                 Assert.True(Main.Panel2.Visible)
                 Assert.True(Main.Panel3.Visible)
                 Assert.False(Main.Panel4.Visible)

                 Main.ButtonX18.PerformClick()
                 ' Form3 was opened without Answer, so it is shown non-modally and the press has
                 ' already returned; Single fails unless exactly one such form is open.
                 Dim bars = Application.OpenForms.OfType(Of Global.Notepad.Form3)().Single()
                 ' The check boxes are expected to mirror the current bars: find and replace
                 ' shown, Panel4 hidden.
                 Assert.True(bars.chk_find.Checked)
                 Assert.True(bars.chk_replace.Checked)
                 Assert.False(bars.chk_main.Checked)
                 bars.chk_main.Checked = True
                 bars.chk_find.Checked = False
                 ' The check box changes reach the panels through the timer, so they are checked
                 ' only after it ticks.
                 LetTimersTick()
                 Assert.False(Main.Panel2.Visible)
                 Assert.True(Main.Panel4.Visible)

                 Harness.Stop()
                 ' Reload reads the saved settings back, so the next start can only show these
                 ' bars if the program saved the check box changes.
                 Settings.Reload()
                 Start()
                 Assert.False(Main.Panel2.Visible)
                 Assert.True(Main.Panel3.Visible)
                 Assert.True(Main.Panel4.Visible)
             End Sub)
    End Sub

End Class
