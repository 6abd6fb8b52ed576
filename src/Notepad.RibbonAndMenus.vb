' Event handlers for the form's ribbon, shortcut buttons and menu. Most text actions loop over the
' controls of Ribbon_Tab.SelectedTab and act on each RichTextBoxPrintCtrl found, so they reach
' only the editor on the selected page and do nothing when that page holds none. New, open, save
' and close actions hand off to the class's newtab, open, save and CloseTab. Page setup, preview
' and print all use the one PrintDocument1, so settings made in one carry to the others. The skin
' buttons recolour the ribbon and record the choice in the current user's registry.
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Win32
Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

#Region " Toolbar "

    ''' <summary>
    ''' The combo's items must be FontFamily objects, since SelectedItem is cast straight to one;
    ''' only the family changes, and the size and style come from the current selection font.
    ''' </summary>
    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            ' A selection mixing fonts has no SelectionFont, and is left as it is.
            If TypeOf (Elem) Is RichTextBoxPrintCtrl AndAlso Elem.SelectionFont IsNot Nothing Then
                ' Elem is an Object here, so SelectionFont and the other members below are bound
                ' at run time; this needs Option Strict Off. CSng keeps the size as it is, 10.5
                ' included.
                Elem.SelectionFont = New Font(CType(ComboBox1.SelectedItem, FontFamily), CSng(Elem.SelectionFont.Size), CType(Elem.SelectionFont.Style, FontStyle))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Changes only the size, keeping the family and style of the current selection font, and skips
    ''' a selection that mixes fonts.
    ''' </summary>
    Private Sub ComboBox2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedValueChanged
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl AndAlso Elem.SelectionFont IsNot Nothing Then
                ' Single.Parse reads the item's text in the current culture, so an item "12" gives
                ' a 12-point font.
                Elem.SelectionFont = New Font(CType(Elem.SelectionFont.FontFamily, FontFamily), Single.Parse(ComboBox2.SelectedItem.ToString), CType(Elem.SelectionFont.Style, FontStyle))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clear empties the whole text of the editor on the selected page, not just the selection.
    ''' </summary>
    Private Sub btn_effacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_effacer.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Clear()
            End If
        Next
    End Sub

    ''' <summary>
    ''' SelectionAlignment applies to the paragraph holding the caret or to every paragraph the
    ''' selection touches; the centre and right buttons below work the same way.
    ''' </summary>
    Private Sub btn_aligngauche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aligngauche.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectionAlignment = HorizontalAlignment.Left
            End If
        Next

    End Sub

    Private Sub btn_centre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_centre.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectionAlignment = HorizontalAlignment.Center
            End If
        Next
    End Sub

    Private Sub btn_aligndroite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_aligndroite.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectionAlignment = HorizontalAlignment.Right
            End If
        Next
    End Sub

    ''' <summary>
    ''' Toggles bullets, using the button's pressed state, not the text, to choose between turning
    ''' them on and off.
    ''' </summary>
    Private Sub btn_puces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_puces.Click
        If btn_puces.IsPressed = False Then
            btn_puces.IsPressed = True
            For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
                If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                    ' BulletIndent is set only when bullets are turned on; turning them off leaves
                    ' the indent at 10 pixels.
                    Elem.BulletIndent = 10
                    Elem.SelectionBullet = True
                End If
            Next
        Else
            If btn_puces.IsPressed = True Then
                For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
                    If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                        ' The pressed state is cleared inside the loop, so it goes back to
                        ' unpressed only when the selected page holds an editor.
                        btn_puces.IsPressed = False
                        Elem.SelectionBullet = False
                    End If

                Next
            End If
        End If
    End Sub

    Private Sub btn_suppronglet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_suppronglet.Click
        CloseTab()
    End Sub

    ''' <summary>
    ''' Undo and Redo use each editor's own history, so they never cross from one tab to another.
    ''' </summary>
    Private Sub Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Annuler.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Undo()
            End If
        Next
    End Sub

    Private Sub Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Suivant.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Redo()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each click builds a new find-and-replace window rather than reusing an open one; the search
    ''' button selects tab 1 of its ribbon and the replace button tab 2.
    ''' </summary>
    Private Sub btn_recherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_recherche.Click
        Dim l_find As New frm_findandreplace
        l_find.Show()
        l_find.RibbonControl1.SelectTab(1)
        l_find.BringToFront()
    End Sub

    Private Sub btn_remplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remplace.Click
        Dim l_find As New frm_findandreplace
        l_find.Show()
        l_find.RibbonControl1.SelectTab(2)
        l_find.BringToFront()
    End Sub

#End Region

#Region " File task "

    Private Sub btn_miseenpage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_miseenpage.Click
        ' Binding the document lets the dialog edit PrintDocument1's default page settings, which
        ' preview and printing then use.
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub btn_aperçu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_aperçu.Click
        ' Mono's preview prints through a controller that Mono's print dialog has wrapped, and leaves
        ' its own controller on the document: preview with a plain one, then put the kept one back.
        Dim kept = PrintDocument1.PrintController
        PrintDocument1.PrintController = New System.Drawing.Printing.StandardPrintController()
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
        ' ShowDialog is modal, so the kept controller is put back only after the preview window
        ' closes.
        PrintDocument1.PrintController = kept
    End Sub

    Private Sub btn_imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_imprimer.Click
        PrintDialog1.Document = PrintDocument1

        ' Printing happens only when the user confirms; Cancel or closing the dialog prints
        ' nothing.
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

#End Region

#Region " Options "

    ''' <summary>
    ''' The three skin buttons write Skin as a string under the same key: "0" for blue, "1" for
    ''' gray, "2" for default.
    ''' </summary>
    Private Sub btn_bleu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_bleu.Click
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Blue
        ' Both ribbons are invalidated so they repaint at once with the new colours.
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        ' CreateSubKey opens the key or creates it if absent, and Close releases the handle after
        ' the one value is written.
        With Registry.CurrentUser.CreateSubKey("Software\Notepad .NET")
            .SetValue("Skin", "0")
            .Close()
        End With
    End Sub

    Private Sub btn_gris_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_gris.Click
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Gray
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        With Registry.CurrentUser.CreateSubKey("Software\Notepad .NET")
            .SetValue("Skin", "1")
            .Close()
        End With
    End Sub

    Private Sub btn_default_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_default.Click
        ' Only the default skin resets the ribbon's base colour, to the system control colour,
        ' before switching scheme.
        mRibbon.RibbonControl.Color = System.Drawing.SystemColors.Control
        mRibbon.RibbonControl.ColorScheme = mRibbon.ColorScheme.Default
        Ribbon_Options.Invalidate()
        Ribbon_Tab.Invalidate()

        With Registry.CurrentUser.CreateSubKey("Software\Notepad .NET")
            .SetValue("Skin", "2")
            .Close()
        End With
    End Sub

    Private Sub btn_Parametres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region " Shortcut button "

    Private Sub Nshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nshortcut.Click
        newtab()
    End Sub

    Private Sub Oshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Oshortcut.Click
        open()
    End Sub

    Private Sub Sshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sshortcut.Click
        save()
    End Sub

    ''' <summary>
    ''' Unlike the search and replace ribbon buttons, this shortcut and the next open the window
    ''' without choosing a tab, so it shows its own starting tab.
    ''' </summary>
    Private Sub Fshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fshortcut.Click
        Dim l_find As New frm_findandreplace
        l_find.Show()
        l_find.BringToFront()
    End Sub

    Private Sub Hshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Hshortcut.Click
        Dim l_find As New frm_findandreplace
        l_find.Show()
        l_find.BringToFront()
    End Sub

    ''' <summary>
    ''' Same steps as btn_imprimer: bind the shared document, then print only on OK.
    ''' </summary>
    Private Sub Pshortcut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pshortcut.Click
        PrintDialog1.Document = PrintDocument1

        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

#End Region

#Region "Menu"

    Private Sub Item_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_New.Click
        newtab()
    End Sub

    ''' <summary>
    ''' Copies the current text through the clipboard into a new tab, so whatever the clipboard held
    ''' before is replaced.
    ''' </summary>
    Private Sub Item_Duplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Duplicate.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectAll()
                Elem.Copy()
                Elem.DeselectAll()
            End If
        Next
        ' The paste goes to whichever page is selected once newtab returns, so this depends on
        ' newtab selecting the page it adds.
        newtab()
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Paste()
            End If
        Next
    End Sub

    Private Sub Item_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Close.Click
        CloseTab()
    End Sub

    Private Sub Item_CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_CloseAll.Click
        ' A copy of the pages, since CloseTab removes them from the collection.
        For Each Tab As TabPage In Me.Ribbon_Tab.TabPages.Cast(Of TabPage)().ToList()
            ' CloseTab is called once per page present at the start; the loop variable is not
            ' passed, so which page each call closes is left to CloseTab.
            CloseTab()
        Next
    End Sub

    Private Sub Item_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Cut.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Cut()
            End If
        Next
    End Sub

    Private Sub Item_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Copy.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Copy()
            End If
        Next
    End Sub

    Private Sub Item_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_Paste.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.Paste()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the selection with an upper-case copy made in the current culture; with nothing
    ''' selected the text is empty and nothing changes.
    ''' </summary>
    Private Sub Item_UpperCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_UpperCase.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectedText = Elem.SelectedText.ToUpper
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as the upper-case item, using ToLower in the current culture.
    ''' </summary>
    Private Sub Item_LowerCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Item_LowerCase.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Elem.SelectedText = Elem.SelectedText.ToLower
            End If
        Next
    End Sub

#End Region

#Region "Button double shortcut gras/italic/..."

    Private Sub GroupPanel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Bold shortcut button; it changes only the Bold flag of the current selection font.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Try
                    ' For a selection mixing fonts SelectionFont is Nothing, so reading its Style
                    ' throws; the empty Catch then leaves that editor unchanged.
                    Dim fontActuel As Font = Elem.SelectionFont
                    Dim nouveauStyle As FontStyle = fontActuel.Style

                    ' The pressed state of btn_gras, not fontActuel.Style, decides whether Bold is
                    ' set or cleared; the other flags stay. font_click, which the constructor
                    ' attaches after this handler, brings the states up to date after each click,
                    ' as it does for the ribbon buttons.
                    If Me.btn_gras.IsPressed = False Then
                        ' Example: a Bold Italic selection has Style 3; with btn_gras unpressed,
                        ' Or Bold keeps it at 3.
                        nouveauStyle = nouveauStyle Or FontStyle.Bold
                    Else
                        ' With btn_gras pressed, And Not Bold turns Style 3 into 2, leaving Italic
                        ' alone.
                        nouveauStyle = nouveauStyle And Not FontStyle.Bold
                    End If
                    ' The new font keeps the family and size, so only the style flags differ from
                    ' before.
                    Elem.selectionfont = New Font(fontActuel.FontFamily, fontActuel.Size, nouveauStyle)
                Catch ex As Exception
                End Try
            End If
        Next


    End Sub

    ''' <summary>
    ''' Italic shortcut button; its steps and its handling of mixed-font selections match the bold
    ''' button above.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Try
                    Dim fontActuel As Font = Elem.SelectionFont
                    Dim nouveauStyle As FontStyle = fontActuel.Style

                    ' The same rule holds for Italic (2): the button state decides, and font_click
                    ' keeps it in step with the text.
                    If Me.btn_italique.IsPressed = False Then
                        nouveauStyle = nouveauStyle Or FontStyle.Italic
                    Else
                        nouveauStyle = nouveauStyle And Not FontStyle.Italic
                    End If
                    Elem.selectionfont = New Font(fontActuel.FontFamily, fontActuel.Size, nouveauStyle)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Underline shortcut button; its steps and its handling of mixed-font selections match the
    ''' bold button above.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        For Each Elem In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf (Elem) Is RichTextBoxPrintCtrl Then
                Try
                    Dim fontActuel As Font = Elem.SelectionFont
                    Dim nouveauStyle As FontStyle = fontActuel.Style

                    ' The same rule holds for Underline (4): the button state decides, and
                    ' font_click keeps it in step with the text.
                    If Me.btn_souligné.IsPressed = False Then
                        nouveauStyle = nouveauStyle Or FontStyle.Underline
                    Else
                        nouveauStyle = nouveauStyle And Not FontStyle.Underline
                    End If
                    Elem.selectionfont = New Font(fontActuel.FontFamily, fontActuel.Size, nouveauStyle)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

#End Region

End Class
