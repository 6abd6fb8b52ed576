Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

''' <summary>Printing, print preview, page setup, the About box and the skins.</summary>
Public Class PrintAboutSkinTests
    Implements IDisposable

    ''' <summary>
    ''' HKCU key that holds the "Skin" value; the skin test saves the value it finds there and puts
    ''' it back in its Finally block, so a run leaves the user's choice as it was.
    ''' </summary>
    Private Const SkinKey As String = "Software\Notepad .NET"

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so Harness.Stop runs on
    ''' the UI thread after every test in this class.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(AddressOf Harness.Stop)
    End Sub

    ''' <summary>
    ''' The context handle comes back through the ByRef graphics argument and is then wrapped with
    ''' Graphics.FromHdc; the returned status code is not read.
    ''' </summary>
    <DllImport("gdiplus.dll")>
    Private Shared Function GdipGetPostScriptGraphicsContext(ByVal file As String, ByVal width As Integer, ByVal height As Integer, ByVal dpiX As Double, ByVal dpiY As Double, ByRef graphics As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Called once after each raised page, so every page drawn on the PostScript Graphics is closed
    ''' before the next one starts.
    ''' </summary>
    <DllImport("gdiplus.dll")>
    Private Shared Function GdipGetPostScriptSavePage(ByVal graphics As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Raises PrintDocument1's events as PrintDocument.Print does, on pages of the given margins
    ''' drawn on a bitmap (Mono's own print controllers need an installed printer), or, given a file,
    ''' on the PostScript Graphics that Mono prints through, made as Mono makes it for a printer
    ''' (page in points, 300 dpi) and written to the file. Returns the number of pages.
    ''' </summary>
    Private Shared Function PrintPages(ByVal margins As Rectangle, Optional ByVal postScript As String = Nothing) As Integer
        ' raise invokes PrintDocument's protected On* methods by name through CallProtected, which
        ' fires whatever handlers the program attached to PrintDocument1.
        Dim doc = Main.PrintDocument1
        Dim raise = Sub(name As String, e As EventArgs) CallProtected(doc, GetType(PrintDocument), name, e)
        Dim pages = 0
        Dim printer As IntPtr
        ' Page size in points: 850 and 1100 hundredths of an inch times 72, divided by 100 with
        ' integer division, give 612 by 792.
        If postScript IsNot Nothing Then GdipGetPostScriptGraphicsContext(postScript, 850 * 72 \ 100, 1100 * 72 \ 100, 300, 300, printer)
        ' g draws either on the bitmap or on the PostScript context; the margins and page bounds
        ' passed to the handler stay in hundredths of an inch in both cases.
        Using page As New Bitmap(850, 1100), g = If(postScript Is Nothing, Graphics.FromImage(page), Graphics.FromHdc(printer))
            raise("OnBeginPrint", New PrintEventArgs())
            Dim e As PrintPageEventArgs
            ' Each page gets a new PrintPageEventArgs, so HasMorePages starts False and only the
            ' handler can keep the loop going.
            Do
                e = New PrintPageEventArgs(g, margins, New Rectangle(0, 0, 850, 1100), Nothing)
                raise("OnPrintPage", e)
                If postScript IsNot Nothing Then GdipGetPostScriptSavePage(printer)
                pages += 1
                ' A handler that always sets HasMorePages would loop forever; with this cap the
                ' test fails once the count reaches 100.
                Assert.True(pages < 100, "the pages never end")
            Loop While e.HasMorePages
        End Using
        ' The count includes the final page, the one that leaves HasMorePages False, so text that
        ' fits on one page returns 1.
        Return pages
    End Function

    ''' <summary>A print controller that counts the prints that start through it.</summary>
    Private Class CountingController
        Inherits PreviewPrintController
        ''' <summary>
        ''' Counts calls to OnStartPrint only, that is print jobs rather than pages.
        ''' </summary>
        Public Started As Integer
        ''' <summary>
        ''' Counts first and then calls the base, so a print that throws later still counts as
        ''' started.
        ''' </summary>
        Public Overrides Sub OnStartPrint(ByVal document As PrintDocument, ByVal e As PrintEventArgs)
            Started += 1
            MyBase.OnStartPrint(document, e)
        End Sub
    End Class

    ''' <summary>
    ''' Three ways to print: the ribbon button, ButtonX5 and Ctrl+P. Cancel must not begin a print,
    ''' and OK must begin exactly one; begun counts BeginPrint events.
    ''' </summary>
    <Fact>
    Public Sub Print_OkPrintsPrintDocument1_CancelPrintsNothing()
        OnUi(Sub()
                 Start()
                 Main.Ribbon_Options.SelectedTab = Main.TabPage3
                 Dim begun = 0
                 AddHandler Main.PrintDocument1.BeginPrint, Sub() begun += 1
                 ' Replaces the document's controller so a print draws to memory instead of
                 ' sending output to a device.
                 Main.PrintDocument1.PrintController = New PreviewPrintController()
                 For Each print As Action In {Sub() Main.btn_imprimer.PerformClick(), Sub() Main.ButtonX5.PerformClick(), Sub() PressKeys(Keys.Control Or Keys.P)}
                     ' Answered with Cancel, the dialog must leave BeginPrint unraised.
                     Answer(print, Close(DialogResult.Cancel))
                     Assert.Equal(0, begun)
                     Try
                         Answer(print, Close(DialogResult.OK))
                     Catch ex As InvalidPrinterException
                         ' Without an installed printer, Mono's PrintDocument.Print stops here.
                     End Try
                     ' BeginPrint has to fire before Print gives up, so the count is 1 even when
                     ' the exception is caught.
                     Assert.Equal(1, begun)
                     ' The print dialog must also be bound to PrintDocument1.
                     Assert.Same(Main.PrintDocument1, Main.PrintDialog1.Document)
                     ' Reset so that the next way of printing is counted from zero.
                     begun = 0
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPage_PagesOnThroughTheEditorsTextWithinTheMargins()
        OnUi(Sub()
                 Start()
                 Editor().Text = "one short line"
                 ' One short line prints on exactly one page.
                 Assert.Equal(1, PrintPages(New Rectangle(100, 100, 650, 900)))

                 ' 150 lines must need at least 2 pages at a height of 900. Halving the margin
                 ' height to 450 must give more pages, which shows that paging follows the margin
                 ' bounds.
                 Editor().Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "line " & i))
                 Dim fullPages = PrintPages(New Rectangle(100, 100, 650, 900))
                 Assert.True(fullPages >= 2)
                 Assert.True(PrintPages(New Rectangle(100, 100, 650, 450)) > fullPages)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrintPage_OnMonosPrinterGraphics_PrintsEveryLineOnce()
        OnUi(Sub()
                 Start()
                 Dim lines = Enumerable.Range(1, 150).Select(Function(i) "line " & i).ToList()
                 Editor().Text = String.Join(vbLf, lines)
                 ' Two sets of margins, so that the line breaks across pages are checked at more
                 ' than one page height.
                 For Each margins In {New Rectangle(100, 100, 650, 900), New Rectangle(157, 157, 536, 786)}
                     ' A new temporary PostScript file for each set of margins, so a page from the
                     ' first set can't be counted again.
                     Dim ps = TempFile("print.ps", "")
                     Assert.True(PrintPages(margins, ps) >= 2)
                     ' Each line of text drawn is a TJ of its characters in the PostScript.
                     Dim printed = IO.File.ReadAllLines(ps).Where(Function(l) l.EndsWith("]TJ")) _
                         .Select(Function(l) String.Concat(Regex.Matches(l, "\(([^)]*)\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value)))
                     ' The sequences are compared in order, so each line must appear exactly once
                     ' and in place: none lost, split or repeated at a page break.
                     Assert.Equal(lines, printed)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewThenPrint_InTurn_OnlyThePrintsGoThroughTheDocumentsController()
        OnUi(Sub()
                 Start()
                 Main.Ribbon_Options.SelectedTab = Main.TabPage3
                 For Each pair As (preview As Action, print As Action) In {(Sub() Main.btn_aperçu.PerformClick(), Sub() Main.btn_imprimer.PerformClick()),
                                                                            (Sub() Main.ButtonX5.CreateDropDown().Items(0).PerformClick(), Sub() Main.ButtonX5.PerformClick())}
                     ' Preview, print, preview, print: only the prints go through the document's own
                     ' controller, which Mono's print dialog wraps when its OK button is pressed.
                     Dim printer As New CountingController()
                     ' Both rounds share one counter, so the counts below add up from one round to
                     ' the next.
                     Main.PrintDocument1.PrintController = printer
                     For i = 1 To 2
                         ' After preview i the count must still be i - 1, which shows that the
                         ' preview did not start a job through the document's own controller.
                         DismissAll(pair.preview)
                         Assert.Equal(i - 1, printer.Started)
                         Try
                             ' Clicking the dialog's AcceptButton stands in for pressing its OK
                             ' button.
                             Answer(pair.print, Sub(f) CType(f.AcceptButton, Button).PerformClick())
                         Catch ex As InvalidPrinterException
                             ' Without an installed printer, Mono's PrintDocument.Print stops here.
                         End Try
                         ' Exactly one more start per print, even when the print then throws.
                         Assert.Equal(i, printer.Started)
                     Next
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviewAndPageSetup_OpenOnPrintDocument1()
        OnUi(Sub()
                 Start()
                 Main.Ribbon_Options.SelectedTab = Main.TabPage3
                 ' Without an installed printer, Mono's preview and page setup show an error.
                 For Each preview As Action In {Sub() Main.btn_aperçu.PerformClick(), Sub() Main.ButtonX5.CreateDropDown().Items(0).PerformClick()}
                     ' The Document is cleared first, so the assertion proves this click set it
                     ' and not an earlier one.
                     Main.PrintPreviewDialog1.Document = Nothing
                     ' DismissAll's result must include the preview dialog, so the click really
                     ' showed it.
                     Assert.Contains(Main.PrintPreviewDialog1, DismissAll(preview))
                     Assert.Same(Main.PrintDocument1, Main.PrintPreviewDialog1.Document)
                 Next
                 For Each setup As Action In {Sub() Main.btn_miseenpage.PerformClick(), Sub() Main.ButtonX5.CreateDropDown().Items(1).PerformClick()}
                     ' Cleared for the same reason as the preview dialog's Document above.
                     Main.PageSetupDialog1.Document = Nothing
                     DismissAll(setup)
                     Assert.Same(Main.PrintDocument1, Main.PageSetupDialog1.Document)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub About_OpensFromTheAboutTabAndButtonX7()
        OnUi(Sub()
                 Start()
                 ' Both ways of opening the About box must give it this localised title.
                 Dim title = Str("strAbout") & " Notepad"
                 ' TabPage2 is selected first, so that selecting TabPage1 next is a real change of
                 ' selection.
                 Main.Ribbon_Options.SelectedTab = Main.TabPage2
                 ' Major version 6 and later is Windows Vista onwards. On those versions,
                 ' selecting TabPage1 must show the AboutBox; on older ones it must show the
                 ' strNoVista message instead.
                 If Environment.OSVersion.Version.Major >= 6 Then
                     Main.Ribbon_Options.SelectedTab = Main.TabPage1
                     Dim about = Application.OpenForms.OfType(Of Global.Notepad.AboutBox)().Single()
                     Assert.True(about.Visible)
                     Assert.Equal(title, about.Text)
                     ' Refresh paints at once, so any fault in drawing the box shows up before it
                     ' closes.
                     about.Refresh()
                     about.Close()
                 Else
                     Assert.Equal(Str("strNoVista"), Message(Sub() Main.Ribbon_Options.SelectedTab = Main.TabPage1))
                 End If

                 Main.ButtonX7.PerformClick()
                 ' Single also proves that the box opened from the tab was closed and that
                 ' ButtonX7 shows the My.Forms default instance rather than a second box.
                 Assert.Same(Global.Notepad.My.MyProject.Forms.AboutBox, Application.OpenForms.OfType(Of Global.Notepad.AboutBox)().Single())
                 Assert.Equal(title, Global.Notepad.My.MyProject.Forms.AboutBox.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Skins_RepaintTheRibbonsAndComeBackAtTheNextStart()
        ' CreateSubKey opens the key or creates it; saved is Nothing when there is no "Skin" value
        ' yet.
        Dim saved = Registry.CurrentUser.CreateSubKey(SkinKey).GetValue("Skin")
        Try
            OnUi(Sub()
                     Start()
                     Main.Ribbon_Options.SelectedTab = Main.TabPage3
                     ' Each entry holds a skin button, the color scheme it must set and the string
                     ' it must store: "0", "1" or "2".
                     Dim skins = {(Main.btn_bleu, mRibbon.ColorScheme.Blue, "0"), (Main.btn_gris, mRibbon.ColorScheme.Gray, "1"), (Main.btn_default, mRibbon.ColorScheme.Default, "2")}
                     Dim strips As New List(Of Color)
                     For Each skin In skins
                         skin.Item1.PerformClick()
                         ' The click must set the ribbon's scheme and store that skin's string
                         ' under the key at once.
                         Assert.Equal(skin.Item2, mRibbon.RibbonControl.ColorScheme)
                         Assert.Equal(skin.Item3, Registry.CurrentUser.OpenSubKey(SkinKey).GetValue("Skin"))
                         Using shot As New Bitmap(Main.Ribbon_Options.Width, Main.Ribbon_Options.Height)
                             Main.Ribbon_Options.DrawToBitmap(shot, New Rectangle(Point.Empty, shot.Size))
                             ' Samples one pixel near the top-right corner of the drawn ribbon;
                             ' with three distinct colors, each skin must change what is painted.
                             strips.Add(shot.GetPixel(shot.Width - 3, 3))
                         End Using
                     Next
                     Assert.Equal(3, strips.Distinct().Count())

                     For Each skin In skins
                         ' The value is written and the scheme forced to Black before the restart,
                         ' so a pass shows that Start read the registry rather than keeping the
                         ' last scheme.
                         Registry.CurrentUser.CreateSubKey(SkinKey).SetValue("Skin", skin.Item3)
                         mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Black
                         Harness.Stop()
                         Start()
                         Assert.Equal(skin.Item2, mRibbon.RibbonControl.ColorScheme)
                     Next
                 End Sub)
        Finally
            ' With no earlier value, the value is deleted; passing False to DeleteValue means no
            ' error if it is already gone.
            If saved Is Nothing Then
                Registry.CurrentUser.CreateSubKey(SkinKey).DeleteValue("Skin", False)
            Else
                Registry.CurrentUser.CreateSubKey(SkinKey).SetValue("Skin", saved)
            End If
        End Try
    End Sub

End Class
