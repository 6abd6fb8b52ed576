' Declares the designer half of the Notepad form, which builds its controls, menus and formatting
' buttons and releases them when the form is disposed. The constructor runs InitializeComponent
' first, then sets the shortcut keys of the top-level menu items again, then attaches one shared
' handler, font_click, to twelve formatting buttons. The Friend WithEvents fields hold every
' designed control, so other partial declarations of Notepad can reach them and bind events to
' them. Three private integers at the end carry per-form state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Notepad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields stay Nothing until it creates
    ''' them and the loop and AddHandler calls below would fail on Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono registers a menu item's shortcut only when its keys are set while the item stands
        ' on its laid-out menu; InitializeComponent sets them before that, so they are set again.
        For Each item As ToolStripMenuItem In MenuStrip1.Items
            ' Each top-level item in MenuStrip1.Items must be a ToolStripMenuItem, or the For Each
            ' cast throws. Items inside drop-downs are not visited. An item with no shortcut reads
            ' Keys.None and is set back to Keys.None.
            Dim shortcut As Keys = item.ShortcutKeys
            ' Clearing to Keys.None first makes the next line a change from a different value
            ' rather than an assignment of the value the item already holds.
            item.ShortcutKeys = Keys.None
            ' The value saved on the first line of the loop is restored unchanged, so a user sees
            ' the same shortcut as before.
            item.ShortcutKeys = shortcut
        Next
        ' The buttons are the form's, so font_click is attached once, after their own handlers.
        AddHandler btn_gras.Click, AddressOf font_click
        ' AddHandler does not check for an earlier attachment, so running these lines twice on the
        ' same form would call font_click twice per click.
        AddHandler btn_italique.Click, AddressOf font_click
        AddHandler btn_souligné.Click, AddressOf font_click
        AddHandler btn_barré.Click, AddressOf font_click
        ' ButtonX1 to ButtonX4 are a different control type from the ribbon items above. Both
        ' raise Click, so one handler serves both kinds and receives the clicked control as its
        ' sender.
        AddHandler ButtonX1.Click, AddressOf font_click
        AddHandler ButtonX2.Click, AddressOf font_click
        AddHandler ButtonX3.Click, AddressOf font_click
        AddHandler ButtonX4.Click, AddressOf font_click
        ' The three alignment buttons and the bullets button share the same handler as the
        ' character-style buttons.
        AddHandler btn_aligngauche.Click, AddressOf font_click
        AddHandler btn_centre.Click, AddressOf font_click
        AddHandler btn_aligndroite.Click, AddressOf font_click
        AddHandler btn_puces.Click, AddressOf font_click
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when components.Dispose throws, so the
        ' form's own handle is still released.
        Try
            ' When disposing is False, components is left untouched and only the base class cleans
            ' up. components is Nothing when nothing was ever added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields. Assigning a new object to one of them
    ''' moves its Handles-bound handlers from the old object to the new one.
    ''' </summary>
    Friend WithEvents Item_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Duplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_CloseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Item_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Item_UpperCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item_LowerCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    ''' <summary>
    ''' The btn_ fields are ribbon items, unlike the ButtonX fields. Each one the constructor lists
    ''' also gets font_click.
    ''' </summary>
    Friend WithEvents btn_gras As mRibbon.RibbonItem
    Friend WithEvents btn_italique As mRibbon.RibbonItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_souligné As mRibbon.RibbonItem
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_barré As mRibbon.RibbonItem
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonX10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txt_remplace As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chk_casse As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txt_recherche As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents chk_Case As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txt_Find As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ColorPickerButton2 As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents ColorPickerButton1 As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonX14 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonX13 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX15 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX17 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ButtonX18 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RibbonButton1 As mRibbon.RibbonButton
    Friend WithEvents RibbonButton2 As mRibbon.RibbonButton

    ''' <summary>
    ''' A class-level Dim is a private instance field, so each Notepad form keeps its own count,
    ''' starting at 0.
    ''' </summary>
    Dim nbOnglet As Integer = 0
    ''' <summary>
    ''' removedTabIndex and checkPrint have no initializer, so they also start at 0 on each new
    ''' form.
    ''' </summary>
    Dim removedTabIndex As Integer
    ''' <summary>
    ''' Like nbOnglet, this field is private, so only code inside Notepad's partial declarations can
    ''' read or change it.
    ''' </summary>
    Dim checkPrint As Integer
End Class
