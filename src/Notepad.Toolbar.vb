' Handlers for the Notepad form's ribbon toolbar. Most of them look up every RichTextBoxPrintCtrl
' among the controls of Ribbon_Tab's selected tab and apply one edit to its selection through
' late-bound calls on Object: font style, family and size, colours, bullets, alignment, indent,
' zoom, undo and redo, or inserted dates. The printing handlers all pass the same PrintDocument1
' to the print, preview and page setup dialogs, so a page setup choice carries over to later
' prints and previews. Timer1 polls the editor so the undo and redo menu items stay in step with
' it.
Imports System.Drawing.Printing

Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        ' The member is looked up at run time because obj is an Object. Each matching editor in
        ' the tab gets the change, so a tab holding two editors changes both.
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                Try
                    ' RichTextBox gives Nothing for SelectionFont when the selection mixes fonts.
                    ' Reading _font.Style then throws, the empty Catch takes it, and the text
                    ' stays as it was.
                    Dim _font As Font = obj.SelectionFont
                    Dim _style As FontStyle = _font.Style

                    ' The button's pressed state decides whether strikeout is added or removed;
                    ' font_click brings it up to date from the selected text after each click.
                    If btn_barré.IsPressed = False Then
                        ' Or sets only the strikeout bit and keeps the others, e.g. Bold (1) Or
                        ' Strikeout (8) gives 9, bold with strikeout.
                        _style = _style Or FontStyle.Strikeout
                    Else
                        ' And Not clears only the strikeout bit, e.g. 9 And Not 8 gives 1, bold
                        ' alone.
                        _style = _style And Not FontStyle.Strikeout
                    End If

                    ' Family and size come from the old font, so only the style changes across the
                    ' whole selection.
                    obj.selectionfont = New Font(_font.FontFamily, _font.Size, _style)
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        ' The document is attached before the dialog opens, so the printer and options picked in
        ' it are stored in PrintDocument1's settings, which Print then uses.
        PrintDialog1.Document = PrintDocument1

        If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        ' Mono's preview prints through a controller that Mono's print dialog has wrapped, and leaves
        ' its own controller on the document: preview with a plain one, then put the kept one back.
        Dim kept = PrintDocument1.PrintController
        PrintDocument1.PrintController = New StandardPrintController()
        PrintPreviewDialog1.Document = PrintDocument1
        ' ShowDialog is modal, so the controller is put back only after the preview window closes.
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = kept
    End Sub

    Private Sub ButtonItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem2.Click
        ' Page setup edits the document's own page settings, so margins and orientation picked
        ' here also hold for the print and preview buttons.
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.ShowDialog()
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        ' Show opens the form modeless, so the editor stays usable while it is open.
        AboutBox.Show()
    End Sub

    ''' <summary>
    ''' Availability is polled on each tick because no editor event is used for it. If the tab holds
    ''' several editors, the last one in the loop decides. With none, both items keep their state.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                If obj.CanRedo Then
                    RedoToolStripMenuItem.Enabled = True
                Else
                    RedoToolStripMenuItem.Enabled = False
                End If

                If obj.CanUndo Then
                    UndoToolStripMenuItem.Enabled = True
                Else
                    UndoToolStripMenuItem.Enabled = False
                End If
            End If
        Next
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ColorPickerButton1_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    obj.selectioncolor = ColorPickerButton1.SelectedColor
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                obj.SelectionFont = New Font(CType(ComboBox1.SelectedItem, FontFamily), CInt(obj.SelectionFont.Size), CType(obj.SelectionFont.Style, FontStyle))
            End If
        Next
    End Sub

    Private Sub ComboBoxEx1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEx1.SelectedIndexChanged
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            ' As in ComboBox1_SelectedValueChanged: a selection mixing fonts is left as it is.
            If TypeOf obj Is RichTextBoxPrintCtrl AndAlso obj.SelectionFont IsNot Nothing Then
                ' The chosen item is cast to FontFamily, so the combo's items must be FontFamily
                ' objects, or the cast throws. Nothing catches it here. CSng keeps a fractional
                ' size such as 10.5.
                obj.SelectionFont = New Font(CType(ComboBoxEx1.SelectedItem, FontFamily), CSng(obj.SelectionFont.Size), CType(obj.SelectionFont.Style, FontStyle))
            End If
        Next
    End Sub

    Private Sub ColorPickerButton1_SelectedColorChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorPickerButton1.SelectedColorChanged
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    ' An exception from any editor is swallowed and ends the loop, so editors
                    ' after it are skipped.
                    obj.selectioncolor = ColorPickerButton1.SelectedColor
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorPickerButton2_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorPickerButton2.SelectedColorChanged
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    ' This sets the highlight behind the selected text, not the text colour, which
                    ' ColorPickerButton1 sets.
                    obj.selectionbackcolor = ColorPickerButton2.SelectedColor
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBoxEx2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEx2.SelectedIndexChanged
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl AndAlso obj.SelectionFont IsNot Nothing Then

                ' The item's text is parsed under the current culture, e.g. "12" gives 12.0. Text
                ' that is not a number throws FormatException, which nothing here catches.
                obj.SelectionFont = New Font(CType(obj.SelectionFont.FontFamily, FontFamily), Single.Parse(ComboBoxEx2.SelectedItem.ToString), CType(obj.SelectionFont.Style, FontStyle))
            End If
        Next
    End Sub

    Private Sub ButtonX14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX14.Click
        ' Unlike strikeout, this handler flips the button's pressed state itself, so it works as a
        ' toggle.
        If btn_puces.IsPressed = False Then
            btn_puces.IsPressed = True

            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    ' The indent is set before bullets are switched on, so new bullets use a
                    ' 10-pixel gap between bullet and text.
                    obj.BulletIndent = 10
                    obj.SelectionBullet = True
                End If
            Next

        ElseIf btn_puces.IsPressed = True Then
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    ' In this branch the button is released only when the tab holds an editor. The
                    ' other branch presses it whether or not one is found.
                    btn_puces.IsPressed = False
                    obj.SelectionBullet = False
                End If
            Next
        End If
    End Sub

    Private Sub ButtonX11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX11.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' RichTextBox aligns whole paragraphs, so every paragraph touched by the
                ' selection, or the caret's paragraph, is aligned.
                obj.SelectionAlignment = HorizontalAlignment.Left
            End If
        Next
    End Sub

    Private Sub ButtonX12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX12.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                obj.SelectionAlignment = HorizontalAlignment.Center
            End If
        Next
    End Sub

    Private Sub ButtonX13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX13.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                obj.SelectionAlignment = HorizontalAlignment.Right
            End If
        Next
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Setting SelectedText replaces the selection or, when nothing is selected,
                ' inserts at the caret. The Date is converted to text by Visual Basic's rules
                ' under the current culture, so both date and time appear.
                obj.SelectedText = DateTime.Now
            End If
        Next
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Now.Date has a midnight time part, which Visual Basic's Date-to-text conversion
                ' leaves out, so only the date is inserted.
                obj.SelectedText = (Now.Date)
            End If
        Next
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    With obj
                        ' Each click adds 0.2 to the zoom, e.g. 1.0 becomes 1.2 and then 1.4.
                        ' RichTextBox rejects values of 64 or more with an exception, which the
                        ' empty Catch swallows, so the zoom stops growing.
                        .ZoomFactor += 0.2F
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonX17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX17.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Clear removes all the text of each editor, not just the selection.
                obj.Clear()
            End If
        Next
    End Sub

    Private Sub ButtonX15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX15.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Each click moves the left indent of the selected paragraphs 5 pixels further in.
                ' ButtonX16 takes it back by the same step.
                obj.SelectionIndent += 5
            End If
        Next
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    With obj
                        ' Each click takes 0.2 off the zoom, e.g. 1.0 becomes 0.8. Five clicks
                        ' from 1.0 reach about zero, below the smallest zoom RichTextBox accepts,
                        ' 1/64. The setter then throws, the Catch swallows it, and the zoom stays
                        ' at its last value.
                        .ZoomFactor -= 0.2F
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        Try
            For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
                If TypeOf obj Is RichTextBoxPrintCtrl Then
                    ' 1.0 is normal size, so this undoes any zoom-in or zoom-out.
                    obj.ZoomFactor = 1.0F
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Undo runs on each editor in the tab. Timer1 greys this item out when the editor
                ' reports nothing to undo.
                obj.Undo()
            End If
        Next
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Redo works the same way, and Timer1 tracks CanRedo for this item.
                obj.Redo()
            End If
        Next
    End Sub

    Private Sub ButtonX16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX16.Click
        For Each obj As Object In Ribbon_Tab.SelectedTab.Controls
            If TypeOf obj Is RichTextBoxPrintCtrl Then
                ' Each click moves the indent back 5 pixels, undoing one ButtonX15 step.
                obj.SelectionIndent -= 5
            End If
        Next
    End Sub

    Private Sub ButtonX18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
