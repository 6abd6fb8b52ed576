Imports Microsoft.Win32

''' <summary>The start: the main window as My.Application opens it, with and without a file.</summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Stops the harness on the UI thread after every test, so each test's Start begins from a
    ''' closed window.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf Harness.Stop)
    End Sub

    <Fact>
    Public Sub Start_OpensOneNewTabFillsThePickersAndFollowsTheSettings()
        OnUi(Sub()
                 ' Set before Start so that startup reads them; the assertions at the end expect
                 ' Find "Yes" to show Panel2, Replace "No" to hide Panel3 and Main "Yes" to show
                 ' Panel4.
                 Settings.Find = "Yes"
                 Settings.Replace = "No"
                 Settings.Main = "Yes"
                 Dim f = Start()

                 Assert.Equal(1, DocumentTabs().Count)
                 Assert.Same(DocumentTabs()(0), f.Ribbon_Tab.SelectedTab)
                 Assert.Equal(Str("strNew") & " 1", f.Ribbon_Tab.SelectedTab.Text)
                 Assert.Equal("1 " & Str("strTabOpened"), f.nbonglets.Text)
                 Assert.Single(f.Ribbon_Tab.SelectedTab.Controls.OfType(Of LineNumbers_For_RichTextBox)())
                 Assert.Equal(FontFamily.Families.Length, f.ComboBox1.Items.Count)
                 Assert.Equal(FontFamily.Families.Length, f.ComboBoxEx1.Items.Count)
                 ' Range(3, 34) gives 3 to 36; doubled, that makes the 34 font sizes from 6 to 72
                 ' in steps of 2.
                 Dim sizes = Enumerable.Range(3, 34).Select(Function(i) i * 2).ToList()
                 Assert.Equal(sizes, f.ComboBox2.Items.Cast(Of Integer)().ToList())
                 Assert.Equal(sizes, f.ComboBoxEx2.Items.Cast(Of Integer)().ToList())
                 Assert.True(f.Panel2.Visible)
                 Assert.False(f.Panel3.Visible)
                 Assert.True(f.Panel4.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub Start_WithATextOrRtfFile_ShowsItInTheTab()
        ' The text holds "+", an accented letter and a trailing LF, so any change made while
        ' reading it shows up in the exact comparison.
        Dim txt = TempFile("letter.txt", "Dear reader, C++ a+b café," & vbLf & "two lines." & vbLf)
        Dim rtf = TempFile("bold.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs20 \b Bold\b0  plain\par}")
        OnUi(Sub()
                 Start(txt)
                 Assert.Equal("Dear reader, C++ a+b café," & vbLf & "two lines." & vbLf, Editor().Text)
                 Assert.Equal("letter", Main.Ribbon_Tab.SelectedTab.Text)
                 ' Stopped between the two starts so the RTF start begins with a fresh window.
                 Harness.Stop()

                 Start(rtf)
                 ' TrimEnd allows for the paragraph mark the RichTextBox keeps at the end; the tab
                 ' is named after the file without its extension.
                 Assert.Equal("Bold plain", Editor().Text.TrimEnd())
                 Assert.Equal("bold", Main.Ribbon_Tab.SelectedTab.Text)
                 Editor().Select(0, 4)
                 Assert.True(Editor().SelectionFont.Bold)
             End Sub)
    End Sub

    <Fact>
    Public Sub Start_UnderAGermanUi_TitlesAndCountsTheTabsInGerman()
        OnUi(Sub()
                 ' The UI culture is restored in Finally, so later tests on this thread don't run
                 ' in German.
                 Dim ui = Threading.Thread.CurrentThread.CurrentUICulture
                 Try
                     Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("de-DE")
                     Dim f = Start()
                     Assert.Equal("Neu 1", f.Ribbon_Tab.SelectedTab.Text)
                     Assert.Equal("1 Registerkarte geöffnet", f.nbonglets.Text)
                 Finally
                     Threading.Thread.CurrentThread.CurrentUICulture = ui
                 End Try
             End Sub)
    End Sub

End Class
