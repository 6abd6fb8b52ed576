''' <summary>
''' Runs find, find-next, replace and replace-all for the rich text editors placed on the selected
''' tab of the Notepad form's Ribbon_Tab. Each handler walks that tab's controls and acts on every
''' RichTextBoxPrintCtrl it meets. It searches with VB InStr, whose positions start at 1, and turns
''' each hit into a 0-based selection. The editor's selection is the only state carried between
''' clicks: find-next and replace read the selection that an earlier find left. A miss shows a
''' message built from the "Notepad.NotepadStrings" resources and ends the handler.
''' </summary>
Public Class frm_findandreplace

    Private Sub btn_rechercher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rechercher.Click
        Dim Myobj As Object
        Dim intPos As Integer
        Dim intcasse As Microsoft.VisualBasic.CompareMethod
        ' The manager is built on each click, and the message text is joined as "str" + search
        ' text + "strNotFound".
        Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)

        ' Binary compares exact characters, so case matters. Text ignores case, which is the
        ' setting when the box is unchecked.
        If chk_casse.Checked Then
            intcasse = CompareMethod.Binary
        Else
            intcasse = CompareMethod.Text
        End If
        ' Myobj is typed Object, so Text, Select, SelectedText and ScrollToCaret are resolved
        ' late, at run time, on whatever control matches.
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                ' InStr returns the 1-based position of the first match, or 0 if there is none.
                ' For example, with text "abcabc" and search "bc" it returns 2. By the InStr
                ' rules, an empty search text returns the start position, 1.
                intPos = InStr(1, Myobj.Text, Me.txt_recherche.Text, intcasse)
                If intPos = 0 Then
                    MessageBox.Show(rm.GetString("str") + Me.txt_recherche.Text + rm.GetString("strNotFound"), rm.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Exit Sub leaves the loop as well, so any later editor on the tab is not
                    ' searched after a miss.
                    Exit Sub
                End If
                ' Subtracting 1 converts to the 0-based offset that Select expects. In the
                ' "abcabc" example, Select(1, 2) highlights "bc".
                Myobj.Select(intPos - 1, Me.txt_recherche.Text.Length)
                Myobj.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    Private Sub btn_suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_suivant.Click
        Dim Myobj As Object
        Dim intPos As Integer
        Dim intcasse As Microsoft.VisualBasic.CompareMethod
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                ' SelectionStart + 1 would be the 1-based start of the current match, and the
                ' extra 1 moves the search one character past it. With "bc" selected at offset 1
                ' in "abcabc", the search starts at 3 and finds 5, so Select(4, 2) highlights the
                ' second "bc". There is no wrap: once the start passes the end of the text, InStr
                ' returns 0 and the not-found message shows.
                intPos = Myobj.SelectionStart + 2
                Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                If chk_casse.Checked Then
                    intcasse = CompareMethod.Binary
                Else
                    intcasse = CompareMethod.Text
                End If

                intPos = InStr(intPos, Myobj.Text, Me.txt_recherche.Text, intcasse)
                If intPos = 0 Then
                    MessageBox.Show(rm.GetString("str") + Me.txt_recherche.Text + rm.GetString("strNotFound"), rm.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Myobj.Select(intPos - 1, Me.txt_recherche.Text.Length)
                Myobj.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    Private Sub btn_remplacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remplacer.Click
        Dim Myobj As Object
        Dim intPos As Integer
        Dim intcasse As Microsoft.VisualBasic.CompareMethod
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                ' The selection is replaced only when it matches the search text, as a find leaves
                ' it. After that, the search continues from the resulting selection start, which
                ' follows the replaced text (+1 as InStr counts from 1).
                If Myobj.SelectedText.Length <> 0 AndAlso String.Compare(Myobj.SelectedText, Me.txt_recherche.Text, Not chk_casse.Checked) = 0 Then
                    Myobj.SelectedText = Me.txt_remplace.Text
                End If
                ' If nothing was replaced, the search begins at the selection itself. A match
                ' sitting there is then selected, and the next click replaces it.
                intPos = Myobj.SelectionStart + 1
                Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                If chk_casse.Checked Then
                    intcasse = CompareMethod.Binary
                Else
                    intcasse = CompareMethod.Text
                End If

                ' Worked case: in "abcabc" with "bc" selected, replacing with "X" gives "aXabc"
                ' and a caret at 2. The search then starts at 3, finds 4, and selects offset 3.
                intPos = InStr(intPos, Myobj.Text, Me.txt_recherche.Text, intcasse)
                If intPos = 0 Then
                    MessageBox.Show(rm.GetString("str") + Me.txt_recherche.Text + rm.GetString("strNotFound"), rm.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Myobj.Select(intPos - 1, Me.txt_recherche.Text.Length)
                Myobj.ScrollToCaret()
                Notepad.Focus()
            End If
        Next

    End Sub

    ''' <summary>
    ''' chk_casse decides the case, as for btn_remplacer. Both strings are trimmed, unlike in the
    ''' single-match handlers.
    ''' </summary>
    Private Sub btn_ttremplacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ttremplacer.Click
        Dim Myobj As Object
        Dim iTextStart As Integer
        Dim iTextLen As Integer
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                ' The offsets are stored as plain numbers before ReplaceAll runs. They are written
                ' back unchanged, whatever text the replacements moved.
                iTextStart = Myobj.SelectionStart
                iTextLen = Myobj.SelectionLength
                ' Every match in the editor's text is replaced, its formatting and the RTF codes
                ' left alone.
                Notepad.ReplaceAll(Myobj, Trim(Me.txt_recherche.Text), Trim(Me.txt_remplace.Text), chk_casse.Checked)
                ' Replacing moves the selection, so the selection saved above is put back.
                Myobj.SelectionStart = iTextStart
                Myobj.SelectionLength = iTextLen
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' This does the same search from the start of the text as btn_rechercher_Click, but it reads
    ''' the second set of controls, txt_Find and chk_Case.
    ''' </summary>
    Private Sub btn_recherche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_recherche.Click
        Dim Myobj As Object
        Dim intPos As Integer
        Dim intcasse As CompareMethod
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                If chk_Case.Checked Then
                    intcasse = CompareMethod.Binary
                Else
                    intcasse = CompareMethod.Text
                End If
                intPos = InStr(1, Myobj.Text, Me.txt_Find.Text, intcasse)

                If intPos = 0 Then
                    MessageBox.Show(rm.GetString("str") + Me.txt_Find.Text + rm.GetString("strNotFound"), rm.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Myobj.Select(intPos - 1, Me.txt_Find.Text.Length)
                Myobj.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is the find-next counterpart of btn_suivant_Click for txt_Find and chk_Case.
    ''' </summary>
    Private Sub btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Next.Click
        Dim Myobj As Object
        Dim intPos As Integer
        Dim intcasse As CompareMethod
        For Each Myobj In Notepad.Ribbon_Tab.SelectedTab.Controls
            If TypeOf Myobj Is RichTextBoxPrintCtrl Then
                ' The same +2 rule as in btn_suivant_Click skips the match that is currently
                ' selected.
                intPos = Myobj.SelectionStart + 2
                Dim rm As Resources.ResourceManager = New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_findandreplace).Assembly)
                If chk_Case.Checked Then
                    intcasse = CompareMethod.Binary
                Else
                    intcasse = CompareMethod.Text
                End If
                intPos = InStr(intPos, Myobj.Text, Me.txt_Find.Text, intcasse)

                If intPos = 0 Then
                    MessageBox.Show(rm.GetString("str") + Me.txt_Find.Text + rm.GetString("strNotFound"), rm.GetString("strNoMatches"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Myobj.Select(intPos - 1, Me.txt_Find.Text.Length)
                Myobj.ScrollToCaret()
                Notepad.Focus()
            End If
        Next
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub
End Class
