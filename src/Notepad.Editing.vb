' Wires the ribbon's editing commands to whichever RichTextBoxPrintCtrl sits in the currently
' selected tab; most handlers walk Ribbon_Tab.SelectedTab.Controls and act on each control of that
' type. font_click copies the selection's font style, alignment and bullet state into the ribbon
' buttons' IsPressed flags, and the style toggle handlers later read those flags to decide whether
' to set or clear a style bit, so the buttons must be synced before a toggle. Printing shares the
' checkPrint character offset: BeginPrint resets it and each PrintPage call continues from it.
' Dropped files are loaded as text, RTF or a pasted image according to their extension.
Imports mRibbon

Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Catch swallows everything; when the selection spans several fonts SelectionFont is
    ''' Nothing, so reading Bold throws and the alignment and bullet buttons below are also left at
    ''' their previous state.
    ''' </summary>
    Private Sub font_click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                Try
                    btn_gras.IsPressed = ctrl.SelectionFont.Bold
                    btn_italique.IsPressed = ctrl.SelectionFont.Italic
                    btn_souligné.IsPressed = ctrl.SelectionFont.Underline
                    btn_barré.IsPressed = ctrl.SelectionFont.Strikeout

                    ' Each comparison yields a Boolean, so at most one of the three alignment
                    ' buttons ends up pressed.
                    btn_aligngauche.IsPressed = ctrl.SelectionAlignment = HorizontalAlignment.Left
                    btn_centre.IsPressed = ctrl.SelectionAlignment = HorizontalAlignment.Center
                    btn_aligndroite.IsPressed = ctrl.SelectionAlignment = HorizontalAlignment.Right
                    btn_puces.IsPressed = ctrl.SelectionBullet
                Catch ex As Exception

                End Try
            End If
            ' Runs once per control in the tab, matched or not, so the ribbon redraws with the new
            ' pressed states.
            Ribbon_Options.Invalidate()
        Next
    End Sub

    Private Sub Ribbon_Options_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Ribbon_Options.Selecting
        ' Looks up localized strings by base name in this assembly; GetString returns Nothing for
        ' a missing key.
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        If e.TabPage.Name = "TabPage1" Then
            ' Major version 6 is Vista; XP reports 5, so it gets the strNoVista message instead of
            ' the about box.
            If Environment.OSVersion.Version.Major >= 6 Then
                Dim winAbout As New AboutBox
                ' Show is modeless, so the editor stays usable while the about box is open;
                ' BringToFront raises it above the main form.
                winAbout.Show()
                winAbout.BringToFront()
            Else
                MsgBox(rm.GetString("strNoVista"))
            End If
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        ' Resetting the offset makes every print job start at the first character rather than
        ' where the previous job stopped.
        checkPrint = 0
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ' The returned value is treated as the next character offset; e.g. with 5000
                ' characters, a first page ending at 2100 sets HasMorePages, PrintPage is raised
                ' again from 2100, and a return of 5000 ends the job.
                checkPrint = ctrl.Print(checkPrint, ctrl.TextLength, e)
                If checkPrint < ctrl.TextLength Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            End If
        Next
    End Sub

    Private Sub Editor_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only file drops get the Copy effect; with None the cursor shows no-drop and DragDrop is
        ' not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Editor_DragDrop(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs)
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        ' Load each dropped file into the selected tab according to its extension.
        For Each filePath As String In _
            e.Data.GetData(DataFormats.FileDrop)

            ' The extension keeps its leading dot and its case, which is why the image list spells
            ' out .JPG and .JPEG separately.
            Select Case IO.Path.GetExtension(filePath)

                Case ".txt", ".htm", ".html", ".xhtml"
                    ' The tab title becomes the bare file name, e.g. docs\a.txt gives a.txt, even
                    ' if no editor control is found.
                    Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileName(filePath)
                    For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                            Dim file As New IO.StreamReader(filePath)
                            ' With detectEncoding set, a byte order mark overrides the UTF-8
                            ' default.
                            Using reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath, New System.Text.UTF8Encoding(), detectEncoding:=True)
                                ' Text replaces the whole content as plain text, so HTML markup
                                ' appears literally rather than rendered.
                                ctrl.Text = reader.ReadToEnd()
                                file.Close()
                                reader.Close()
                            End Using
                        End If
                    Next
                Case ".rtf"
                    Ribbon_Tab.SelectedTab.Text = System.IO.Path.GetFileName(filePath)
                    For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                            Dim file As New IO.StreamReader(filePath)
                            Using reader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath, New System.Text.UTF8Encoding(), detectEncoding:=True)
                                ' The rtf property parses RTF markup into formatted content;
                                ' content that is not valid RTF makes the setter throw
                                ' ArgumentException, which nothing here catches.
                                ctrl.rtf = reader.ReadToEnd()
                                file.Close()
                                reader.Close()
                            End Using
                        End If
                    Next
                Case ".jpg", ".JPG", ".jpeg", ".JPEG", ".png", ".tiff", ".tga", ".gif", ".jhf", ".bmp", ".tif"
                    ' The image goes through the clipboard so the control's own Paste can insert
                    ' it, which replaces whatever the user had copied.
                    Dim img As Image = Image.FromFile(filePath)
                    Clipboard.SetDataObject(img)

                    ' The Bitmap format is checked first; if the control refuses it, nothing is
                    ' inserted and no message is shown.
                    Dim MyFormat As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
                    For Each ctrl In Ribbon_Tab.SelectedTab.Controls
                        If TypeOf ctrl Is RichTextBoxPrintCtrl Then

                            If ctrl.CanPaste(MyFormat) Then
                                ctrl.Paste(MyFormat)

                            End If
                        End If
                    Next

                Case Else
                    ' Raised once per unsupported file, so dropping three such files shows three
                    ' boxes while the other files still load.
                    MsgBox(rm.GetString("strMsgboxNoType"), MsgBoxStyle.Information)
            End Select
        Next
    End Sub

    Private Sub Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copier.Click
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ' Copy, Paste and Cut act on the control's own selection and the system clipboard.
                ctrl.Copy()
            End If
        Next
    End Sub
    Private Sub Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Coller.Click
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ctrl.Paste()
            End If
        Next
    End Sub
    Private Sub Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Couper.Click
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ctrl.Cut()
            End If
        Next
    End Sub

    Private Sub btn_nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_nouveau.Click
        newtab()
    End Sub

    Private Sub btn_ouvrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ouvrir.Click
        open()
    End Sub

    Private Sub btn_enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_enregistrer.Click
        save()
    End Sub
   
    Private Sub RibbonGroup3_OnPopup(ByVal sender As Object) Handles RibbonGroup3.OnPopup
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                ' SelectionFont is Nothing when the selection mixes fonts, so the dialog then
                ' starts without a preset font.
                If (ctrl.SelectionFont IsNot Nothing) Then
                    FontDialog1.Font = ctrl.SelectionFont
                Else
                    FontDialog1.Font = Nothing
                End If
                FontDialog1.ShowApply = True
                ' Only OK applies the chosen font; a font the control rejects is reported with
                ' strFalseFont instead of propagating.
                If (FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Try
                        ctrl.SelectionFont = FontDialog1.Font
                    Catch ex As Exception
                        MsgBox(rm.GetString("strFalseFont"))
                    End Try
                End If
            End If

        Next
    End Sub

    Private Sub btn_gras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_gras.Click
        Dim font As System.Drawing.Font
        Dim newStyle As System.Drawing.FontStyle

        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                Try
                    ' When the selection mixes fonts this is Nothing and font.Style throws, so the
                    ' swallowed exception leaves the text unchanged.
                    font = ctrl.SelectionFont
                    newStyle = font.Style
                    ' The direction of the toggle comes from the button's pressed state, not from
                    ' the font, so font_click must have synced the buttons first. Or sets the
                    ' flag's bit and And Not clears it, e.g. Italic (2) Or Bold (1) = 3.
                    If btn_gras.IsPressed = False Then
                        newStyle = newStyle Or FontStyle.Bold
                    Else
                        newStyle = newStyle And Not FontStyle.Bold
                    End If
                    ' The new Font keeps family, size and every other style bit; only Bold
                    ' changes.
                    ctrl.selectionfont = New Font(font.fontfamily, font.Size, newStyle)
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub

    Private Sub btn_italique_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_italique.Click
        Dim font As System.Drawing.Font
        Dim newStyle As FontStyle


        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                Try
                    ' Same pattern as bold with Italic (2); e.g. Bold Or Italic = 3, and 3 And Not
                    ' Italic = 1 restores plain bold.
                    font = ctrl.SelectionFont
                    newStyle = font.Style
                    If btn_italique.IsPressed = False Then
                        newStyle = newStyle Or FontStyle.Italic
                    Else
                        newStyle = newStyle And Not FontStyle.Italic
                    End If
                    ' The replacement font applies to the whole selection, so the style is applied
                    ' uniformly across it.
                    ctrl.selectionfont = New Font(font.fontfamily, font.Size, newStyle)
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

    Private Sub btn_souligné_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_souligné.Click
        Dim font As System.Drawing.Font
        Dim newStyle As FontStyle

        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                Try
                    ' Underline is bit 4; e.g. Bold Or Underline = 5, and clearing it gives 1
                    ' again.
                    font = ctrl.SelectionFont
                    newStyle = font.Style
                    If btn_souligné.IsPressed = False Then
                        newStyle = newStyle Or FontStyle.Underline
                    Else
                        newStyle = newStyle And Not FontStyle.Underline
                    End If
                    ctrl.selectionfont = New Font(font.fontfamily, font.Size, newStyle)
                Catch ex As Exception

                End Try
            End If
        Next

    End Sub

    Private Sub btn_barré_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_barré.Click
        Dim font As System.Drawing.Font
        Dim newStyle As System.Drawing.FontStyle

        For Each ctrl In Ribbon_Tab.SelectedTab.Controls
            If TypeOf ctrl Is RichTextBoxPrintCtrl Then
                Try
                    font = ctrl.SelectionFont
                    ' Strikeout is bit 8; e.g. Italic Or Strikeout = 10, and 10 And Not Strikeout
                    ' = 2.
                    newStyle = font.Style
                    If btn_barré.IsPressed = False Then
                        newStyle = newStyle Or FontStyle.Strikeout
                    Else
                        newStyle = newStyle And Not FontStyle.Strikeout
                    End If
                    ' As in the other toggles, a Nothing font or a style the family lacks throws
                    ' and is silently ignored.
                    ctrl.selectionfont = New Font(font.fontfamily, font.Size, newStyle)
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

End Class
