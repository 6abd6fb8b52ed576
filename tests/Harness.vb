Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests on one UI thread, starts the program's main form (its default instance, as
''' My.Application does) and answers the modal windows that its controls open.
''' </summary>
Friend Module Harness

    Private uiThread As Thread
    Private invoker As Control

    ''' <summary>Runs body on the one UI thread that every test shares.</summary>
    Public Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            uiThread = New Thread(Sub()
                                      invoker = New Control()
                                      invoker.CreateControl()
                                      ready.Set()
                                      Application.Run()
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
            ready.WaitOne()
        End If
        ' A window that nothing answers would hold the UI thread: the test fails instead of hanging.
        Dim running = invoker.BeginInvoke(body)
        If Not running.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then
            Throw New TimeoutException("The UI thread is still busy: a window is waiting for an answer.")
        End If
        invoker.EndInvoke(running)
    End Sub

    ''' <summary>The program's main form, as frm_findandreplace reaches it.</summary>
    Public ReadOnly Property Main As Global.Notepad.Notepad
        Get
            Return Global.Notepad.My.MyProject.Forms.Notepad
        End Get
    End Property

    ''' <summary>
    ''' Starts a fresh main form with the given command line, as the README's start command does.
    ''' </summary>
    Public Function Start(ByVal ParamArray args As String()) As Global.Notepad.Notepad
        Global.Notepad.My.MyProject.Forms.Notepad = Nothing
        Dim app As Object = Global.Notepad.My.MyProject.Application
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>Closes the main form without its save prompt.</summary>
    Public Sub [Stop]()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot invoker Then f.Dispose()
        Next
        Global.Notepad.My.MyProject.Forms.Notepad = Nothing
    End Sub

    ''' <summary>
    ''' Runs act, and the first modal window that it opens is handed to answer, which closes it.
    ''' Returns the window's caption; fails when no window opened.
    ''' </summary>
    Public Function Answer(ByVal act As Action, ByVal answerWith As Action(Of Form)) As String
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim caption As String = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                                   If opened IsNot Nothing Then
                                       timer.Stop()
                                       caption = opened.Text
                                       answerWith(opened)
                                   End If
                               End Sub
        timer.Start()
        act()
        timer.Dispose()
        Assert.NotNull(caption)
        Return caption
    End Function

    ''' <summary>
    ''' Runs act and closes every window that it opens, the topmost first (a window that shows
    ''' further windows, such as Mono's print preview without a printer, is closed last).
    ''' Returns the windows seen.
    ''' </summary>
    Public Function DismissAll(ByVal act As Action) As List(Of Form)
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim seen As New List(Of Form)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                                   If top Is Nothing Then Return
                                   If Not seen.Contains(top) Then seen.Add(top)
                                   If top.Modal Then top.DialogResult = DialogResult.Cancel Else top.Close()
                               End Sub
        timer.Start()
        act()
        timer.Dispose()
        Return seen
    End Function

    ''' <summary>Closes a modal window with the given result.</summary>
    Public Function Close(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' Answers a file dialog as a user does who types the file's name and presses Open or Save.
    ''' The dialog runs for a moment first: Mono's makes thumbnails of the folder's images on a
    ''' thread that waits for the dialog's window, and closing it meanwhile deadlocks.
    ''' </summary>
    Public Function ChooseFile(ByVal dialog As FileDialog, ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   LetTimersTick()
                   Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = file
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The message of a message box that is shown.</summary>
    Public Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>Runs act, closes the message box that it shows and returns the message.</summary>
    Public Function Message(ByVal act As Action) As String
        Dim text As String = Nothing
        Answer(act, Sub(box)
                        text = MessageText(box)
                        box.Close()
                    End Sub)
        Return text
    End Function

    ''' <summary>
    ''' Calls a protected method of the framework's, as the framework itself does; what the call
    ''' throws is thrown as it is.
    ''' </summary>
    Public Function CallProtected(ByVal target As Object, ByVal type As Type, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Try
            Return type.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Presses a key combination in the editor, as its command keys are processed.</summary>
    Public Function PressKeys(ByVal keyData As Keys) As Boolean
        Dim msg = Windows.Forms.Message.Create(Editor().Handle, &H100, IntPtr.Zero, IntPtr.Zero)
        Return CBool(CallProtected(Editor(), GetType(Control), "ProcessCmdKey", msg, keyData))
    End Function

    ''' <summary>Clicks a control through its protected OnClick, as a PictureBox is clicked.</summary>
    Public Sub ClickPicture(ByVal box As Control)
        CallProtected(box, GetType(Control), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Drops files on a control, raising its DragEnter and DragDrop events.</summary>
    Public Sub DropFiles(ByVal target As Control, ByVal ParamArray files As String())
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        For Each name In {"OnDragEnter", "OnDragDrop"}
            CallProtected(target, GetType(Control), name, e)
        Next
    End Sub

    ''' <summary>Lets the form's timers tick: Timer1 polls undo and redo, Timer2 the bars.</summary>
    Public Sub LetTimersTick()
        For i = 1 To 15
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>The editor of the selected document tab.</summary>
    Public Function Editor() As RichTextBoxPrintCtrl
        Return Main.Ribbon_Tab.SelectedTab.Controls.OfType(Of RichTextBoxPrintCtrl)().Single()
    End Function

    ''' <summary>The document tabs: every page of Ribbon_Tab but nbonglets.</summary>
    Public Function DocumentTabs() As List(Of TabPage)
        Return Main.Ribbon_Tab.TabPages.Cast(Of TabPage)().Skip(1).ToList()
    End Function

    ''' <summary>The program's My.Settings.</summary>
    Public ReadOnly Property Settings As Global.Notepad.My.MySettings
        Get
            Return Global.Notepad.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Writes a file of the given name and text in a fresh folder.</summary>
    Public Function TempFile(ByVal name As String, ByVal text As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>A text in the NotepadStrings of the current UI culture.</summary>
    Public Function Str(ByVal key As String) As String
        Return New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Global.Notepad.Notepad).Assembly).GetString(key)
    End Function

End Module
