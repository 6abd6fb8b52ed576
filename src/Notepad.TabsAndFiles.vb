' Manages the editor's document tabs: opening a file into a tab, saving the selected tab, closing
' tabs with a save prompt, and the form events that start and end a session. Every routine works
' on the rich text box found among the controls of Ribbon_Tab.SelectedTab, so the target tab must
' be selected first, as FormClosing does for each page. The first page is left out of the tab
' counts and the closing loop. CloseTab passes removal to RemoveSelectedTab, which records
' removedTabIndex for the ControlRemoved handler; that handler then corrects the selection and the
' nbonglets label, while ControlAdded updates the label and selects the last page.
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports mRibbon
Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

#Region "sub & function"

    Private Sub open()
        ' Each routine builds its own ResourceManager over the NotepadStrings resources, and the
        ' dialog filters and messages come from there.
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        OpenFileDialog1.Filter = rm.GetString("strOpenFilter")
        ' newtab runs only after OK, so a cancelled dialog adds no tab; the loop below then relies
        ' on that new tab being the selected one.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            newtab()
            Dim TextFileName As String = Me.OpenFileDialog1.FileName
            For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                    Dim sr As StreamReader
                    Try

                        ' The parser reads the whole file in one ReadToEnd, decoded as UTF-8 unless a
                        ' byte order mark says otherwise.
                        Using tfp As New FileIO.TextFieldParser(TextFileName, New UTF8Encoding(), detectEncoding:=True)
                            Dim fileText As String
                            fileText = tfp.ReadToEnd
                            sr = New StreamReader(TextFileName)
                            Select Case IO.Path.GetExtension(TextFileName)
                                Case ".txt", ".htm", ".html", ".xhtml"
                                    ' Setting Text replaces the whole content, so markup in .htm
                                    ' and .html files shows as plain text.
                                    ctrl.text = fileText
                                    sr.Close()
                                    tfp.Close()
                                Case ".rtf"
                                    ' Assigning Rtf parses the text as RTF, and a file that is not
                                    ' valid RTF throws, which the Catch below reports.
                                    ctrl.rtf = fileText
                                    sr.Close()
                                    tfp.Close()
                                ' Any other extension leaves the new box empty, though the tab is
                                ' still renamed after the Try.
                                Case Else
                                    sr.Close()
                            End Select
                        End Using
                    Catch ex As Exception
                        ' After a read error the new tab stays open and empty, and it still takes
                        ' the file's name on the next line.
                        MsgBox(rm.GetString("strMsgboxFile"), Microsoft.VisualBasic.MsgBoxStyle.Critical)
                    Finally
                    End Try
                    ' Example: opening notes.txt gives the tab the title notes.
                    Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileNameWithoutExtension(TextFileName)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected tab under a name the user picks; unlike CloseTab, it leaves the tab open.
    ''' </summary>
    Private Sub save()
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        Try
            For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                    SaveFileDialog1.Filter = rm.GetString("strSaveFilter")

                    SaveFileDialog1.DefaultExt = "txt"
                    ' The tab title seeds the file name, so a tab opened from notes.txt proposes
                    ' notes, and DefaultExt appends .txt when the user types no extension.
                    SaveFileDialog1.FileName = Ribbon_Tab.SelectedTab.Text
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                        Dim path As String = SaveFileDialog1.FileName

                        ' StreamWriter(path) overwrites an existing file and writes UTF-8 without
                        ' a byte order mark; WriteLine adds a line break after the content.
                        Dim sw As StreamWriter = New StreamWriter(path)
                        ' The extension decides what is written: .rtf gets the RTF, any other the
                        ' plain text unchanged.
                        Select Case IO.Path.GetExtension(path)
                            Case ".txt", ".htm", ".html", ".xhtml"
                                With sw
                                    .WriteLine(ctrl.Text)
                                    .Close()
                                End With
                            Case ".rtf"
                                With sw
                                    .WriteLine(ctrl.Rtf)
                                    .Close()
                                End With
                            ' Unknown extensions are written as plain text, the same as .txt.
                            Case Else
                                With sw
                                    .WriteLine(ctrl.Text)
                                    .Close()
                                End With
                        End Select
                        Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileNameWithoutExtension(path)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Every failure in this routine ends here, and the tab title stays unchanged when the
            ' failure comes before the rename.
            MsgBox(rm.GetString("strMsgboxError"), MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save the selected tab before closing it. The frm_dialog result decides: Ignore
    ''' discards the text, OK saves and then closes, and any other result leaves the tab as it is.
    ''' </summary>
    Private Sub CloseTab()
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' Errors outside the inner save block reach the outer Catch, which shows no message.
        Try
            For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                    ' totaltab is read before any removal (see RemoveSelectedTab).
                    Dim totaltab As Integer = Ribbon_Tab.TabCount
                    ' In Visual Basic a string compared with Nothing counts as equal when it is
                    ' empty, so an empty box skips the prompt and closes at once through the
                    ' ElseIf branch.
                    If Not ctrl.Text = Nothing Then
                        With frm_dialog

                            ' The prompt shows the tab title in quotes, then the unsaved-changes
                            ' text and, on a new line, the question.
                            .lbl_task.Text = ControlChars.Quote & Ribbon_Tab.SelectedTab.Text & ControlChars.Quote & Space(1) & rm.GetString("strNonSavedModif") & _
                                                 vbCrLf & rm.GetString("strWhatDo")

                            .ShowDialog()
                        End With

                        If frm_dialog.DialogResult = Windows.Forms.DialogResult.Ignore Then
                            RemoveSelectedTab(totaltab)

                        ElseIf frm_dialog.DialogResult = Windows.Forms.DialogResult.OK Then

                            Try
                                SaveFileDialog1.Filter = rm.GetString("strSaveFilter")

                                SaveFileDialog1.DefaultExt = "txt"
                                SaveFileDialog1.FileName = Ribbon_Tab.SelectedTab.Text
                                ' These save steps repeat those in save, so any change to the
                                ' written format belongs in both places.
                                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                                    Dim path As String = SaveFileDialog1.FileName

                                    Dim sw As StreamWriter = New StreamWriter(path)
                                    Select Case IO.Path.GetExtension(path)
                                        Case ".txt", ".htm", ".html", ".xhtml"
                                            With sw
                                                .WriteLine(ctrl.Text)
                                                .Close()
                                            End With
                                        Case ".rtf"
                                            With sw
                                                .WriteLine(ctrl.Rtf)
                                                .Close()
                                            End With
                                        Case Else
                                            With sw
                                                .WriteLine(ctrl.Text)
                                                .Close()
                                            End With
                                    End Select
                                    Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileNameWithoutExtension(path)
                                    ' The tab is removed only once the file is written: Cancel in the save
                                    ' dialog, or a failed write, keeps it open with its text.
                                    RemoveSelectedTab(totaltab)
                                End If
                            Catch ex As Exception
                                MsgBox(rm.GetString("strMsgboxError"), MsgBoxStyle.Critical)
                            End Try
                        End If
                    ElseIf ctrl.Text = Nothing Then
                        RemoveSelectedTab(totaltab)
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected tab. totaltab is the page count read before, so 2 means one page is left
    ''' afterwards and newtab adds another tab. The page before is selected ahead of the removal: Mono
    ''' cannot remove the selected last tab while its ControlRemoved handler renames nbonglets, and
    ''' shows no page after removing the selected first tab, so the tab after it is selected once it
    ''' is gone.
    ''' </summary>
    Private Sub RemoveSelectedTab(ByVal totaltab As Integer)
        ' Example: with pages 0 to 3, page 3 selected and totaltab 4, page 2 is selected, page 3
        ' is removed, and ControlRemoved selects page 2 again because removedTabIndex is 3. With
        ' page 1 selected, page 0 is selected, page 1 is removed, and the check below selects
        ' index 1, the page that followed it.
        removedTabIndex = Ribbon_Tab.SelectedIndex
        Ribbon_Tab.SelectedIndex = removedTabIndex - 1
        Ribbon_Tab.TabPages.RemoveAt(removedTabIndex)
        If removedTabIndex = 1 And totaltab > 2 Then Ribbon_Tab.SelectedIndex = removedTabIndex
        ' A totaltab of 2 means the closed tab was the only document, so a fresh empty tab
        ' replaces it and the window never shows only the first page.
        If totaltab = 2 Then
            newtab()
        End If
    End Sub

    ''' <summary>
    ''' Loads FName into the box of the tab already selected, without creating a tab; the reading
    ''' and extension rules are the same as in open.
    ''' </summary>
    Private Function OuvrirFichier(ByVal FName As String) As Boolean
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then

                Dim sr As StreamReader
                Try

                    Using tfp As New FileIO.TextFieldParser(FName, New UTF8Encoding(), detectEncoding:=True)
                        Dim fileText As String
                        fileText = tfp.ReadToEnd
                        sr = New StreamReader(FName)
                        Select Case IO.Path.GetExtension(FName)
                            Case ".txt", ".htm", ".html", ".xhtml"
                                ctrl.text = fileText
                                sr.Close()
                                tfp.Close()
                            Case ".rtf"
                                ctrl.rtf = fileText
                                sr.Close()
                                tfp.Close()
                            Case Else
                                sr.Close()
                        End Select
                    End Using
                Catch ex As Exception
                    MsgBox(rm.GetString("strMsgboxFile"), Microsoft.VisualBasic.MsgBoxStyle.Critical)
                Finally
                End Try
                ' As in open, the title is set even when reading failed.
                Ribbon_Tab.SelectedTab.Text = IO.Path.GetFileNameWithoutExtension(FName)
            End If
        Next
    End Function

#End Region

#Region "Handles"

    Private Sub Notepad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' CloseTab works only on the selected tab, so each document tab is selected and offered for
        ' saving in turn; a tab that stays open (Cancel) cancels the close.
        For Each Tab As TabPage In Ribbon_Tab.TabPages.Cast(Of TabPage)().Skip(1).ToList()
            ' CloseTab reads Ribbon_Tab.SelectedTab, so each page must be selected first; the loop
            ' walks a copy made by ToList, so removing pages inside the loop does not disturb it.
            Ribbon_Tab.SelectedTab = Tab
            CloseTab()
            ' When the last document tab closes, RemoveSelectedTab adds a fresh tab, but that page
            ' is not in the copied list, so it is not offered and the form still closes.
            If Ribbon_Tab.TabPages.Contains(Tab) Then
                e.Cancel = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts the timers, creates the first document tab, fills the font lists from that tab's box,
    ''' applies the saved skin, opens any files named on the command line and sets panel visibility
    ''' from the settings.
    ''' </summary>
    Private Sub Notepad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'tab
        Timer2.Start()
        Timer1.Start()
        newtab()
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ' Both font lists hold FontFamily objects shown by their Name, so FindStringExact
                ' below matches on family names.
                For Each fnt As FontFamily In FontFamily.Families
                    ComboBox1.DisplayMember = "Name"
                    ComboBox1.Items.Add(fnt)
                    ComboBoxEx1.DisplayMember = "Name"
                    ComboBoxEx1.Items.Add(fnt)
                Next
                ' The loop yields 6, 8, up to 72, which is 34 entries.
                For currentfont As Integer = 6 To 72 Step 2
                    ComboBox2.Items.Add(currentfont)
                    ComboBoxEx2.Items.Add(currentfont)
                Next
                ComboBox1.SelectedIndex = ComboBox1.FindStringExact(ctrl.SelectionFont.Name)
                ComboBoxEx1.SelectedIndex = ComboBoxEx1.FindStringExact(ctrl.SelectionFont.Name)
                ' FindStringExact compares against the size as text: a 10-point font finds "10",
                ' while 8.25 or an odd size finds nothing, returns -1 and leaves the size lists
                ' with no selection.
                ComboBox2.SelectedIndex = ComboBox2.FindStringExact(ctrl.SelectionFont.Size)
                ComboBoxEx2.SelectedIndex = ComboBoxEx2.FindStringExact(ctrl.SelectionFont.Size)
            End If
        Next
        'Skin

        Dim getreg As String = Registry.GetValue("HKEY_CURRENT_USER\Software\Notepad .NET", "Skin", "")

        ' The values are those the skin buttons save: 0 selects Blue (btn_bleu) and 1 selects Gray
        ' (btn_gris); any other value, such as 2 (btn_default), resets the colour to the system
        ' control colour and uses Default.
        Select Case getreg
            Case 0
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Blue
                ' Invalidating both ribbons makes them repaint with the new scheme at once.
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
            Case 1
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Gray
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
            Case Else
                mRibbon.RibbonControl.Color = SystemColors.Control
                mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Default
                Ribbon_Options.Invalidate()
                Ribbon_Tab.Invalidate()
        End Select

        ' Each argument loads into whichever tab is selected, which is the one newtab created
        ' above, and no new tab is made per argument, so each later file that reads replaces the
        ' text of the one before.
        If My.Application.CommandLineArgs.Count <> 0 Then
            For Each arg As String In My.Application.CommandLineArgs
                OuvrirFichier(arg)
            Next
        End If
        ColorPickerButton1.SelectedColor = Color.Black

        ' Each panel shows only when its setting is exactly "Yes", and any other value hides it.
        If My.Settings.Find = "Yes" Then
            Panel2.Visible = True
        Else
            Panel2.Visible = False
        End If
        If My.Settings.Replace = "Yes" Then
            Panel3.Visible = True
        Else
            Panel3.Visible = False
        End If
        If My.Settings.Main = "Yes" Then
            Panel4.Visible = True
        Else
            Panel4.Visible = False
        End If
    End Sub

    Private Sub Ribbon_Tab_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Ribbon_Tab.ControlRemoved
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        ' The removed page is already out of TabCount here, so, as in the added handler, the
        ' document tabs are all pages but nbonglets; when tp is 0 the label keeps its old text.
        Dim tp As Integer = Ribbon_Tab.TabCount - 1
        ' Example: the first page plus two documents before a removal leaves TabCount at 2, so tp
        ' is 1 and the singular text is used.
        If tp = 1 Then
            nbonglets.Text = tp & Space(1) & rm.GetString("strTabOpened")
        ElseIf tp > 1 Then
            nbonglets.Text = tp & Space(1) & rm.GetString("strTabsOpened")
        End If
        ' removedTabIndex holds the index of the tab CloseTab just removed, so the selection moves
        ' to the tab before it, but only when that index was above 1.
        If removedTabIndex > 1 Then
            Ribbon_Tab.SelectTab(removedTabIndex - 1)
        End If
    End Sub

    ''' <summary>
    ''' Runs for every page added. It counts documents the same way as the removal handler, selects
    ''' the last page (normally the one just added) and increments nbOnglet.
    ''' </summary>
    Private Sub Ribbon_Tab_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Ribbon_Tab.ControlAdded
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)

        Dim tp As Integer = Ribbon_Tab.TabCount - 1
        If tp = 1 Then
            nbonglets.Text = tp & Space(1) & rm.GetString("strTabOpened")
        ElseIf tp > 1 Then
            nbonglets.Text = tp & Space(1) & rm.GetString("strTabsOpened")
        End If

        ' Example: the first page plus three documents gives TabCount 4, so tp is 3, the plural
        ' text is used and index 3 is selected.
        Ribbon_Tab.SelectTab(tp)
        nbOnglet += 1


    End Sub

    ''' <summary>
    ''' Copies the formatting at the caret onto the ribbon buttons: bold, italic, underline,
    ''' strikeout, the three alignments and bullets.
    ''' </summary>
    Private Sub TxtCtrlRtfSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls ' parcours de tous les contrôles de l'onglet
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then ' si le contrôle est une richtexbox

                Try
                    ' SelectionFont is Nothing when the selection mixes fonts. This first line
                    ' then throws and the Catch ignores it, so no button changes state, the
                    ' alignment buttons included.
                    btn_gras.IsPressed = ctrl.SelectionFont.Bold
                    btn_italique.IsPressed = ctrl.SelectionFont.Italic
                    btn_souligné.IsPressed = ctrl.SelectionFont.Underline
                    btn_barré.IsPressed = ctrl.SelectionFont.Strikeout
                    btn_aligngauche.IsPressed = (ctrl.SelectionAlignment = HorizontalAlignment.Left)
                    btn_centre.IsPressed = (ctrl.SelectionAlignment = HorizontalAlignment.Center)
                    btn_aligndroite.IsPressed = (ctrl.SelectionAlignment = HorizontalAlignment.Right)
                    btn_puces.IsPressed = ctrl.SelectionBullet
                Catch ex As Exception

                End Try

            End If
            ' The ribbon is repainted once for every control on the tab, not only for the text
            ' box, so the new pressed states show.
            Ribbon_Options.Invalidate()
        Next
    End Sub

#End Region

End Class
