
''' <summary>The find-and-replace window, the find and replace bars, and showing the bars.</summary>
Public Class FindReplaceTests
    Implements IDisposable

    ' Replacing all goes through the RTF, after which Mono's editor ends the text with a line break.
    Private Const Text As String = "Apple pie" & vbLf & "an apple tart, APPLE juice"

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf Harness.Stop)
    End Sub

    Private Shared Sub AssertSelected(ByVal word As String)
        Assert.Equal(Text.IndexOf(word), Editor().SelectionStart)
        Assert.Equal(word, Editor().SelectedText)
    End Sub

    ''' <summary>The message for a text that is not there, with its caption.</summary>
    Private Shared Sub AssertNotFound(ByVal act As Action, ByVal word As String)
        Dim message As String = Nothing
        Dim caption = Answer(act, Sub(box)
                                      message = MessageText(box)
                                      box.Close()
                                  End Sub)
        Assert.Equal(Str("strNoMatches"), caption)
        Assert.Equal(Str("str") & word & Str("strNotFound"), message)
    End Sub

    Private Shared Function LastWindow() As Global.Notepad.frm_findandreplace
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
                 Assert.Equal(1, w.RibbonControl1.SelectedIndex)
                 w.txt_Find.Text = "apple"
                 w.btn_recherche.PerformClick()
                 AssertSelected("Apple")
                 w.btn_Next.PerformClick()
                 AssertSelected("apple")
                 w.btn_Next.PerformClick()
                 AssertSelected("APPLE")
                 AssertNotFound(Sub() w.btn_Next.PerformClick(), "apple")
                 w.chk_Case.Checked = True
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
                 w.btn_remplacer.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, APPLE juice", Editor().Text)
                 Assert.Equal(Editor().Text.IndexOf("APPLE"), Editor().SelectionStart)
                 w.chk_casse.Checked = True
                 AssertNotFound(Sub() w.btn_rechercher.PerformClick(), "apple")
                 w.txt_recherche.Text = "pear "
                 w.txt_remplace.Text = " plum"
                 w.btn_ttremplacer.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an plum tart, APPLE juice", Editor().Text.TrimEnd())
                 w.Close()

                 Dim windows = Application.OpenForms.OfType(Of Global.Notepad.frm_findandreplace)().Count()
                 Assert.True(PressKeys(Keys.Control Or Keys.F))
                 Assert.True(PressKeys(Keys.Control Or Keys.H))
                 Assert.Equal(windows + 2, Application.OpenForms.OfType(Of Global.Notepad.frm_findandreplace)().Count())
             End Sub)
    End Sub

    <Fact>
    Public Sub FindBar_FindsFirstAndNext_MatchesCase_Hides()
        OnUi(Sub()
                 Settings.Find = "Yes"
                 Start()
                 Editor().Text = Text
                 Main.txt_Find.Text = "apple"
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
                 Main.txt_Find.Text = "plum"
                 AssertNotFound(Sub() ClickPicture(Main.PictureBox2), "plum")

                 ClickPicture(Main.PictureBox3)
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
                 ClickPicture(Main.PictureBox4)
                 AssertSelected("Apple")
                 Main.ButtonX8.PerformClick()
                 AssertSelected("apple")
                 Main.ButtonX9.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, APPLE juice", Editor().Text)
                 Assert.Equal(Editor().Text.IndexOf("APPLE"), Editor().SelectionStart)
                 AssertNotFound(Sub() Main.ButtonX8.PerformClick(), "apple")
                 Main.chk_casse.Checked = True
                 AssertNotFound(Sub() ClickPicture(Main.PictureBox4), "apple")
                 Main.txt_recherche.Text = "APPLE"
                 Main.ButtonX10.PerformClick()
                 Assert.Equal("Apple pie" & vbLf & "an pear tart, pear juice", Editor().Text.TrimEnd())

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
                 Dim bars = Application.OpenForms.OfType(Of Global.Notepad.Form3)().Single()
                 Assert.True(bars.chk_find.Checked)
                 Assert.True(bars.chk_replace.Checked)
                 Assert.False(bars.chk_main.Checked)
                 bars.chk_main.Checked = True
                 bars.chk_find.Checked = False
                 LetTimersTick()
                 Assert.False(Main.Panel2.Visible)
                 Assert.True(Main.Panel4.Visible)

                 Harness.Stop()
                 Settings.Reload()
                 Start()
                 Assert.False(Main.Panel2.Visible)
                 Assert.True(Main.Panel3.Visible)
                 Assert.True(Main.Panel4.Visible)
             End Sub)
    End Sub

End Class
