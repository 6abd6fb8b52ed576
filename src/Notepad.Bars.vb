Imports DevComponents.DotNetBar
Imports mrbbar
Imports System.Security.Permissions
Imports System.Reflection
Imports System.Resources
Imports mRibbon.LayoutOrientation
Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

#Region "Ribbon Actions"

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The editor is focused before selecting so the match shows, since a RichTextBox hides its
        ' selection while unfocused by default. ftb is Object, so calls on it are late-bound and
        ' resolved at run time.
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ' The message is built from resource strings placed around the search text. A
                ' missing key gives Nothing, which & treats as an empty string.
                Dim rm As _
             New ResourceManager("Notepad.NotepadStrings", _
                                 GetType(frm_findandreplace).Assembly)
                Dim startIndex As Integer
                Dim compareCase As CompareMethod
                If chk_Case.Checked Then
                    compareCase = CompareMethod.Binary
                Else
                    compareCase = CompareMethod.Text
                End If
                ' InStr counts from 1, so finding "c" in "abcabc" gives 3, which becomes Select(2,
                ' 1) below. Binary compare is case-sensitive and Text compare is not. An empty
                ' search text matches at the start position, so it is never reported as missing.
                startIndex = InStr(1, ftb.Text, txt_Find.Text, compareCase)
                ' If match is not found, InStr returns zero.
                If startIndex = 0 Then
                    MessageBox.Show(rm.GetString("str") & txt_Find.Text & _
                         rm.GetString("strNotFound"), rm.GetString("strNoMatches"), _
                         MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Exit Sub stops at the first editor without a match, so any later editors on
                    ' the tab are not searched.
                    Exit Sub
                End If
                ' Select the located string in the search area, giving focus
                ' to the TextBox control containing the search area.
                ftb.Select((startIndex - 1), Me.txt_Find.Text.Length)
                ftb.ScrollToCaret()
                Focus()
            End If
        Next
    End Sub
    Private Sub ButtonX6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                Dim startIndex As Integer = ftb.SelectionStart
                ' SelectionStart is 0-based and InStr is 1-based, so adding 2 starts the search
                ' one character after the current selection start. With "c" selected in "abcabc"
                ' (SelectionStart 2), the search starts at 4, finds 6 and selects (5, 1). The
                ' search does not wrap: past the last match InStr returns 0 and the not-found
                ' message shows.
                startIndex += 2
                Dim rm As _
              New ResourceManager("Notepad.NotepadStrings", _
                                  GetType(frm_findandreplace).Assembly)
                Dim compareCase As CompareMethod
                If chk_Case.Checked Then
                    compareCase = CompareMethod.Binary
                Else
                    compareCase = CompareMethod.Text
                End If
                startIndex = InStr(startIndex, ftb.Text, txt_Find.Text, compareCase)
                ' If match is not found, InStr returns zero.
                If startIndex = 0 Then
                    MessageBox.Show(rm.GetString("str") & txt_Find.Text & _
rm.GetString("strNotFound"), rm.GetString("strNoMatches"), _
MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Select the located string in the search area, giving focus
                ' to the TextBox control containing the search area.
                ftb.Select((startIndex - 1), Me.txt_Find.Text.Length)
                ftb.ScrollToCaret()
                Focus()
            End If
        Next
    End Sub
    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        newtab()
    End Sub
    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        CloseTab()
    End Sub
    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        ' Only direct children of the selected tab are scanned, and every RichTextBoxPrintCtrl
        ' among them gets the command.
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.Copy()
            End If
        Next
    End Sub
    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.Paste()
            End If
        Next
    End Sub
    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.Cut()
            End If
        Next
    End Sub
    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                Dim startIndex As Integer = ftb.SelectionStart
                startIndex += 2
                Dim rm As _
                  New ResourceManager("Notepad.NotepadStrings", _
                                      GetType(frm_findandreplace).Assembly)
                Dim compareCase As CompareMethod
                If chk_casse.Checked Then
                    compareCase = CompareMethod.Binary
                Else
                    compareCase = CompareMethod.Text
                End If
                ' This is the same find-next as ButtonX6_Click_1, but it uses the replace panel's
                ' search box and case option and leaves focus on the editor.
                startIndex = InStr(startIndex, ftb.Text, txt_recherche.Text, compareCase)
                ' If match is not found, InStr returns zero.
                If startIndex = 0 Then
                    MessageBox.Show(rm.GetString("str") & txt_recherche.Text & _
rm.GetString("strNotFound"), rm.GetString("strNoMatches"), _
MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Select the located string in the search area, giving focus
                ' to the TextBox control containing the search area.
                ftb.Select((startIndex - 1), Me.txt_recherche.Text.Length)
                ftb.ScrollToCaret()
            End If
        Next
    End Sub
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        ' These are built once outside the loop, since they do not depend on which editor is being
        ' searched.
        Dim rm As _
          New ResourceManager("Notepad.NotepadStrings", _
                              GetType(frm_findandreplace).Assembly)
        Dim compareCase As CompareMethod
        If chk_casse.Checked Then
            compareCase = CompareMethod.Binary
        Else
            compareCase = CompareMethod.Text
        End If
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then

                ' This always searches from the first character, so it finds the first match
                ' wherever the caret is.
                Dim startIndex = InStr(1, ftb.Text, txt_recherche.Text, compareCase)
                ' If match is not found, InStr returns zero.
                If startIndex = 0 Then
                    MessageBox.Show(rm.GetString("str") & txt_recherche.Text & _
rm.GetString("strNotFound"), rm.GetString("strNoMatches"), _
MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Select the located string in the search area, giving focus
                ' to the TextBox control containing the search area.
                ftb.Select((startIndex - 1), Me.txt_recherche.Text.Length)
                ftb.ScrollToCaret()
            End If
        Next
    End Sub
    Private Sub ButtonX9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX9.Click
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ' Replace the search text with the contents of the
                ' replacement text box.
                If ftb.SelectedText.Length <> 0 AndAlso String.Compare(ftb.SelectedText, txt_recherche.Text, Not chk_casse.Checked) = 0 Then
                    ' Only a selection that matches txt_recherche, as an earlier find leaves it,
                    ' is overwritten. With any other selection, or none, only the next match is
                    ' searched for.
                    ftb.SelectedText = Me.txt_remplace.Text
                End If
                ' Track the start of the word to be replaced for the methods
                ' of the ftb object. Add one (InStr counts from 1), as the insertion point
                ' becomes the first character after the replaced word.
                Dim startIndex As Integer = ftb.SelectionStart
                startIndex += 1

                Dim rm As _
                  New ResourceManager("Notepad.NotepadStrings", _
                                      GetType(frm_findandreplace).Assembly)
                Dim compareCase As CompareMethod
                If chk_casse.Checked Then
                    compareCase = CompareMethod.Binary
                Else
                    compareCase = CompareMethod.Text
                End If
                startIndex = InStr(startIndex, ftb.Text, txt_recherche.Text, compareCase)
                ' If match is not found, InStr returns zero.
                If startIndex = 0 Then
                    MessageBox.Show(rm.GetString("str") & txt_recherche.Text & _
                         rm.GetString("strNotFound"), rm.GetString("strNoMatches"), _
                         MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' Select the located string in the search area, giving focus
                ' to the TextBox control containing the search area.
                ftb.Select((startIndex - 1), Me.txt_recherche.Text.Length)
                ftb.ScrollToCaret()
            End If
        Next

    End Sub
    Private Sub ButtonX10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX10.Click
        Dim start As Integer
        Dim length As Integer
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ftb.focus()
            End If
        Next
        For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
            If TypeOf ftb Is RichTextBoxPrintCtrl Then
                ' Replace the search text with the contents of the
                ' replacement text box.
                start = ftb.SelectionStart
                length = ftb.SelectionLength
                ' Every match in the text is replaced, so the formatting stays. chk_casse decides
                ' the case, as for ButtonX9. Both the search and replacement texts are trimmed
                ' first.
                ReplaceAll(ftb, Trim(txt_recherche.Text), Trim(txt_remplace.Text), chk_casse.Checked)
                ftb.SelectionStart = start
                ftb.SelectionLength = length
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces every match of findText in the editor's text, each found with InStr, selected and
    ''' overwritten, so that the formatting and the RTF codes stay. matchCase picks Binary compare,
    ''' else Text. An empty findText changes nothing.
    ''' </summary>
    Friend Sub ReplaceAll(ByVal ftb As Object, ByVal findText As String, ByVal replaceText As String, ByVal matchCase As Boolean)
        If findText = "" Then Exit Sub
        Dim compareCase As CompareMethod = If(matchCase, CompareMethod.Binary, CompareMethod.Text)
        Dim startIndex As Integer = InStr(1, ftb.Text, findText, compareCase)
        Do While startIndex <> 0
            ftb.Select((startIndex - 1), findText.Length)
            ftb.SelectedText = replaceText
            ' The search goes on after the replacement, so a replacement holding the search text
            ' is not replaced again.
            startIndex = InStr(startIndex + replaceText.Length, ftb.Text, findText, compareCase)
        Loop
    End Sub
    Private Sub ButtonX18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX18.Click
        Form3.Show()
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The panels follow the saved settings only when this timer ticks. The buttons below only
        ' save "Yes" or "No", so their effect shows on the next tick. Any value other than "Yes"
        ' hides a panel.
        If My.Settings.Find = "Yes" Then
            Me.Panel2.Visible = True
        Else
            Me.Panel2.Visible = False
        End If
        If My.Settings.Replace = "Yes" Then
            Me.Panel3.Visible = True
        Else
            Me.Panel3.Visible = False
        End If
        If My.Settings.Main = "Yes" Then
            Me.Panel4.Visible = True
        Else
            Me.Panel4.Visible = False
        End If
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' This hides the find panel through Timer2_Tick, and Save keeps the choice for the next
        ' run.
        My.Settings.Find = "No"
        My.Settings.Save()
    End Sub
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        My.Settings.Replace = "No"
        My.Settings.Save()
    End Sub
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        My.Settings.Main = "No"
        My.Settings.Save()
    End Sub
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Me.OpenFileDialog2.ShowDialog()

    End Sub
    Private Sub OpenFileDialog2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk
        AddImage()
    End Sub
    Private Sub AddImage()
        ' FileOk fires while the dialog is still open. Any failure, such as a file that is not an
        ' image, is swallowed and nothing is inserted.
        Dim theimage As Image
        Try
            ' Méthode avec boîte de dialogue
            theimage = Image.FromFile(Me.OpenFileDialog2.FileName)
            For Each ftb As Object In Me.Ribbon_Tab.SelectedTab.Controls
                If TypeOf ftb Is RichTextBoxPrintCtrl Then
                    ' The image goes in through the clipboard, replacing whatever the user had
                    ' copied. Paste then embeds it at the caret of each editor on the tab.
                    Clipboard.SetImage(theimage)
                    ftb.Paste()
                End If
            Next
        Catch s As Exception
        End Try
    End Sub
    Private Sub RibbonButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton1.Click
        My.Settings.Find = "Yes"
        My.Settings.Save()
    End Sub
    Private Sub RibbonButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonButton2.Click
        My.Settings.Replace = "Yes"
        My.Settings.Save()
    End Sub
#End Region
End Class
