' Builds one new editor tab on the form's Ribbon_Tab strip. Its title is a localized string
' followed by the form's nbOnglet counter, which this method reads but does not change. A
' RichTextBoxPrintCtrl fills the tab, and a line-number gutter docks on its left and is bound to
' that editor. The editor's drag-and-drop and selection events go to the form's shared handlers.
#Region "Imports"
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Text
Imports Microsoft.Win32


#End Region

Partial Class Notepad
    Inherits System.Windows.Forms.Form

#Region "new Tabs"
    Private Sub newtab()

        Dim lineNumbers As LineNumbers_For_RichTextBox
        ' Localized text comes from the "Notepad.NotepadStrings" resources embedded in the Notepad
        ' assembly.
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(Notepad).Assembly)
        'adding the new tab
        Ribbon_Tab.ContextMenuStrip = ContextMenuStrip1
        Dim rtb As RichTextBoxPrintCtrl
        Dim ribbonTab As New mRibbon.RibbonTab
        With ribbonTab
            ' The title is the strNew string, one space, then nbOnglet, so a counter value of 3
            ' makes the title end in " 3".
            .Text = rm.GetString("strNew") & Space(1) & nbOnglet 'nouv 1"
            .AllowDrop = True
        End With
        Ribbon_Tab.Controls.Add(ribbonTab)
        rtb = New RichTextBoxPrintCtrl
        With rtb
            ' Dock Fill later resizes the control to the tab, so this fixed size only applies
            ' until layout runs.
            .Size = New Drawing.Size(790, 410)
            .Parent = ribbonTab
            .ScrollBars = RichTextBoxScrollBars.ForcedVertical
            .ShortcutsEnabled = True
            .AllowDrop = True
            .Dock = DockStyle.Fill
            .BorderStyle = BorderStyle.None
            .AllowDrop = True
            .ContextMenuStrip = ContextMenuStrip2
        End With
        ' Forces the editor's window handle to exist before the gutter below is bound to it.
        rtb.CreateControl()
        lineNumbers = New LineNumbers_For_RichTextBox
        With lineNumbers
            ._SeeThroughMode_ = False
            .AutoSizing = True
            .BackgroundGradient_AlphaColor = Color.FromArgb(0, 0, 0, 0)
            .BackgroundGradient_BetaColor = Color.LightSteelBlue
            .BackgroundGradient_Direction = LinearGradientMode.Horizontal
            .BorderLines_Color = Color.SlateGray
            .BorderLines_Style = DashStyle.Dot
            .BorderLines_Thickness = 1.0F
            .Dock = DockStyle.Left
            .DockSide = LineNumbers_For_RichTextBox.LineNumberDockSide.Left
            .GridLines_Color = Color.SlateGray
            .GridLines_Style = DashStyle.Dot
            .GridLines_Thickness = 1.0F
            .LineNrs_Alignment = ContentAlignment.TopRight
            .LineNrs_AntiAlias = True
            .LineNrs_AsHexadecimal = False
            .LineNrs_ClippedByItemRectangle = True
            .LineNrs_LeadingZeroes = True
            .LineNrs_Offset = Size.Empty
            .Location = Point.Empty
            .Margin = Padding.Empty
            .MarginLines_Color = Color.SlateGray
            .MarginLines_Side = LineNumbers_For_RichTextBox.LineNumberDockSide.Right
            .MarginLines_Style = DashStyle.Dot
            .MarginLines_Thickness = 1.0F
            .Padding = New Padding(0, 0, 2, 0)
            .Show_BackgroundGradient = True
            .Show_BorderLines = False
            .Show_GridLines = True
            .Show_LineNrs = True
            .Show_MarginLines = True
            ' The starting height is the tab's height at this moment, and the width is 18 pixels.
            .Size = New Size(18, ribbonTab.Height)
            .TabIndex = 2
            .Parent = ribbonTab
            ' Ties the gutter to this tab's own editor, so each tab numbers only its own lines.
            .ParentRichTextBox = rtb
        End With
        ribbonTab.Controls.Add(lineNumbers)
        ' Every tab's editor is wired to the same form-level handlers.
        AddHandler rtb.DragEnter, AddressOf Editor_DragEnter
        AddHandler rtb.DragDrop, AddressOf Editor_DragDrop
        AddHandler rtb.SelectionChanged, AddressOf TxtCtrlRtfSelectionChanged

    End Sub

#End Region

End Class
