Partial Class Notepad
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Notepad))
        Me.Ribbon_Options = New mRibbon.RibbonControl
        Me.TabPage1 = New mRibbon.RibbonTab
        Me.TabPage2 = New mRibbon.RibbonTab
        Me.RibbonGroup1 = New mRibbon.RibbonGroup
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.RibbonGroup5 = New mRibbon.RibbonGroup
        Me.RibbonGroup7 = New mRibbon.RibbonGroup
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.RibbonGroup8 = New mRibbon.RibbonGroup
        Me.RibbonGroup3 = New mRibbon.RibbonGroup
        Me.btn_barré = New mRibbon.RibbonItem
        Me.btn_gras = New mRibbon.RibbonItem
        Me.btn_italique = New mRibbon.RibbonItem
        Me.btn_souligné = New mRibbon.RibbonItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.btn_puces = New mRibbon.RibbonItem
        Me.btn_aligndroite = New mRibbon.RibbonItem
        Me.btn_centre = New mRibbon.RibbonItem
        Me.btn_aligngauche = New mRibbon.RibbonItem
        Me.btn_effacer = New mRibbon.RibbonButton
        Me.Coller = New mRibbon.RibbonButton
        Me.Copier = New mRibbon.RibbonItem
        Me.Couper = New mRibbon.RibbonItem
        Me.TabPage3 = New mRibbon.RibbonTab
        Me.RibbonGroup4 = New mRibbon.RibbonGroup
        Me.btn_imprimer = New mRibbon.RibbonButton
        Me.btn_aperçu = New mRibbon.RibbonButton
        Me.btn_miseenpage = New mRibbon.RibbonButton
        Me.RibbonGroup2 = New mRibbon.RibbonGroup
        Me.btn_default = New mRibbon.RibbonItem
        Me.btn_gris = New mRibbon.RibbonItem
        Me.btn_bleu = New mRibbon.RibbonItem
        Me.ButtonX14 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX12 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX11 = New DevComponents.DotNetBar.ButtonX
        Me.btn_ouvrir = New mRibbon.RibbonButton
        Me.btn_enregistrer = New mRibbon.RibbonButton
        Me.btn_nouveau = New mRibbon.RibbonButton
        Me.btn_suppronglet = New mRibbon.RibbonButton
        Me.Suivant = New mRibbon.RibbonItem
        Me.Annuler = New mRibbon.RibbonItem
        Me.btn_remplace = New mRibbon.RibbonButton
        Me.btn_recherche = New mRibbon.RibbonButton
        Me.Ribbon_Tab = New mRibbon.RibbonControl
        Me.nbonglets = New mRibbon.RibbonTab
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Nshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.Oshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.Sshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.Fshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.Hshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.Pshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.ButtonX18 = New DevComponents.DotNetBar.ButtonX
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Item_New = New System.Windows.Forms.ToolStripMenuItem
        Me.Item_Duplicate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Item_Close = New System.Windows.Forms.ToolStripMenuItem
        Me.Item_CloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.Item_Cut = New System.Windows.Forms.ToolStripMenuItem
        Me.Item_Copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Item_Paste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Item_UpperCase = New System.Windows.Forms.ToolStripMenuItem
        Me.Item_LowerCase = New System.Windows.Forms.ToolStripMenuItem
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.ButtonX16 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX15 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX17 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX13 = New DevComponents.DotNetBar.ButtonX
        Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ColorPickerButton1 = New DevComponents.DotNetBar.ColorPickerButton
        Me.ColorPickerButton2 = New DevComponents.DotNetBar.ColorPickerButton
        Me.ComboBoxEx1 = New DevComponents.DotNetBar.Controls.ComboBoxEx
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.ButtonX10 = New DevComponents.DotNetBar.ButtonX
        Me.ButtonX9 = New DevComponents.DotNetBar.ButtonX
        Me.txt_remplace = New System.Windows.Forms.TextBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX
        Me.chk_casse = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.txt_recherche = New System.Windows.Forms.TextBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.chk_Case = New DevComponents.DotNetBar.Controls.CheckBoxX
        Me.txt_Find = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.RibbonButton1 = New mRibbon.RibbonButton
        Me.RibbonButton2 = New mRibbon.RibbonButton
        Me.Ribbon_Options.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.RibbonGroup3.SuspendLayout()
        CType(Me.btn_barré, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_gras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_italique, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_souligné, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_puces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_aligndroite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_centre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_aligngauche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Copier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Couper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.RibbonGroup4.SuspendLayout()
        Me.RibbonGroup2.SuspendLayout()
        CType(Me.btn_default, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_gris, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_bleu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Suivant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Annuler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Ribbon_Tab.SuspendLayout()
        Me.nbonglets.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ribbon_Options
        '
        Me.Ribbon_Options.Controls.Add(Me.TabPage1)
        Me.Ribbon_Options.Controls.Add(Me.TabPage2)
        Me.Ribbon_Options.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.Ribbon_Options, "Ribbon_Options")
        Me.Ribbon_Options.Name = "Ribbon_Options"
        Me.Ribbon_Options.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RibbonGroup1)
        Me.TabPage2.Controls.Add(Me.RichTextBox1)
        Me.TabPage2.Controls.Add(Me.RibbonGroup5)
        Me.TabPage2.Controls.Add(Me.RibbonGroup7)
        Me.TabPage2.Controls.Add(Me.ComboBox1)
        Me.TabPage2.Controls.Add(Me.RibbonGroup8)
        Me.TabPage2.Controls.Add(Me.RibbonGroup3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.ComboBox2)
        Me.TabPage2.Controls.Add(Me.btn_puces)
        Me.TabPage2.Controls.Add(Me.btn_aligndroite)
        Me.TabPage2.Controls.Add(Me.btn_centre)
        Me.TabPage2.Controls.Add(Me.btn_aligngauche)
        Me.TabPage2.Controls.Add(Me.btn_effacer)
        Me.TabPage2.Controls.Add(Me.Coller)
        Me.TabPage2.Controls.Add(Me.Copier)
        Me.TabPage2.Controls.Add(Me.Couper)
        Me.TabPage2.Controls.Add(Me.btn_recherche)
        Me.TabPage2.Controls.Add(Me.btn_remplace)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RibbonGroup1
        '
        resources.ApplyResources(Me.RibbonGroup1, "RibbonGroup1")
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.TabStop = False
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.Name = "RichTextBox1"
        '
        'RibbonGroup5
        '
        resources.ApplyResources(Me.RibbonGroup5, "RibbonGroup5")
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.TabStop = False
        '
        'RibbonGroup7
        '
        resources.ApplyResources(Me.RibbonGroup7, "RibbonGroup7")
        Me.RibbonGroup7.Name = "RibbonGroup7"
        Me.RibbonGroup7.TabStop = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'RibbonGroup8
        '
        resources.ApplyResources(Me.RibbonGroup8, "RibbonGroup8")
        Me.RibbonGroup8.Name = "RibbonGroup8"
        Me.RibbonGroup8.TabStop = False
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Controls.Add(Me.btn_barré)
        Me.RibbonGroup3.Controls.Add(Me.btn_gras)
        Me.RibbonGroup3.Controls.Add(Me.btn_italique)
        Me.RibbonGroup3.Controls.Add(Me.btn_souligné)
        resources.ApplyResources(Me.RibbonGroup3, "RibbonGroup3")
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.TabStop = False
        '
        'btn_barré
        '
        Me.btn_barré.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_barré, "btn_barré")
        Me.btn_barré.IsPressed = False
        Me.btn_barré.Name = "btn_barré"
        Me.btn_barré.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_barré, resources.GetString("btn_barré.ToolTip"))
        '
        'btn_gras
        '
        Me.btn_gras.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_gras, "btn_gras")
        Me.btn_gras.IsPressed = False
        Me.btn_gras.Name = "btn_gras"
        Me.btn_gras.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_gras, resources.GetString("btn_gras.ToolTip"))
        '
        'btn_italique
        '
        Me.btn_italique.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_italique, "btn_italique")
        Me.btn_italique.IsPressed = False
        Me.btn_italique.Name = "btn_italique"
        Me.btn_italique.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_italique, resources.GetString("btn_italique.ToolTip"))
        '
        'btn_souligné
        '
        Me.btn_souligné.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_souligné, "btn_souligné")
        Me.btn_souligné.IsPressed = False
        Me.btn_souligné.Name = "btn_souligné"
        Me.btn_souligné.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_souligné, resources.GetString("btn_souligné.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'btn_puces
        '
        Me.btn_puces.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_puces, "btn_puces")
        Me.btn_puces.IsPressed = False
        Me.btn_puces.Name = "btn_puces"
        Me.btn_puces.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_puces, resources.GetString("btn_puces.ToolTip"))
        '
        'btn_aligndroite
        '
        Me.btn_aligndroite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_aligndroite, "btn_aligndroite")
        Me.btn_aligndroite.IsPressed = False
        Me.btn_aligndroite.Name = "btn_aligndroite"
        Me.btn_aligndroite.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_aligndroite, resources.GetString("btn_aligndroite.ToolTip"))
        '
        'btn_centre
        '
        Me.btn_centre.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_centre, "btn_centre")
        Me.btn_centre.IsPressed = False
        Me.btn_centre.Name = "btn_centre"
        Me.btn_centre.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_centre, resources.GetString("btn_centre.ToolTip"))
        '
        'btn_aligngauche
        '
        Me.btn_aligngauche.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_aligngauche, "btn_aligngauche")
        Me.btn_aligngauche.IsPressed = False
        Me.btn_aligngauche.Name = "btn_aligngauche"
        Me.btn_aligngauche.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_aligngauche, resources.GetString("btn_aligngauche.ToolTip"))
        '
        'btn_effacer
        '
        Me.btn_effacer.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_effacer, "btn_effacer")
        Me.btn_effacer.IsFlat = True
        Me.btn_effacer.IsPressed = False
        Me.btn_effacer.Name = "btn_effacer"
        Me.ToolTip1.SetToolTip(Me.btn_effacer, resources.GetString("btn_effacer.ToolTip"))
        '
        'Coller
        '
        Me.Coller.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Coller, "Coller")
        Me.Coller.IsFlat = True
        Me.Coller.IsPressed = False
        Me.Coller.Name = "Coller"
        Me.ToolTip1.SetToolTip(Me.Coller, resources.GetString("Coller.ToolTip"))
        '
        'Copier
        '
        Me.Copier.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Copier, "Copier")
        Me.Copier.IsPressed = False
        Me.Copier.Name = "Copier"
        Me.Copier.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Copier, resources.GetString("Copier.ToolTip"))
        '
        'Couper
        '
        Me.Couper.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Couper, "Couper")
        Me.Couper.IsPressed = False
        Me.Couper.Name = "Couper"
        Me.Couper.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Couper, resources.GetString("Couper.ToolTip"))
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.RibbonGroup4)
        Me.TabPage3.Controls.Add(Me.RibbonGroup2)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Controls.Add(Me.btn_imprimer)
        Me.RibbonGroup4.Controls.Add(Me.btn_aperçu)
        Me.RibbonGroup4.Controls.Add(Me.btn_miseenpage)
        resources.ApplyResources(Me.RibbonGroup4, "RibbonGroup4")
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.TabStop = False
        '
        'btn_imprimer
        '
        resources.ApplyResources(Me.btn_imprimer, "btn_imprimer")
        Me.btn_imprimer.IsFlat = True
        Me.btn_imprimer.IsPressed = False
        Me.btn_imprimer.Name = "btn_imprimer"
        Me.ToolTip1.SetToolTip(Me.btn_imprimer, resources.GetString("btn_imprimer.ToolTip"))
        '
        'btn_aperçu
        '
        resources.ApplyResources(Me.btn_aperçu, "btn_aperçu")
        Me.btn_aperçu.IsFlat = True
        Me.btn_aperçu.IsPressed = False
        Me.btn_aperçu.Name = "btn_aperçu"
        Me.ToolTip1.SetToolTip(Me.btn_aperçu, resources.GetString("btn_aperçu.ToolTip"))
        '
        'btn_miseenpage
        '
        resources.ApplyResources(Me.btn_miseenpage, "btn_miseenpage")
        Me.btn_miseenpage.IsFlat = True
        Me.btn_miseenpage.IsPressed = False
        Me.btn_miseenpage.Name = "btn_miseenpage"
        Me.ToolTip1.SetToolTip(Me.btn_miseenpage, resources.GetString("btn_miseenpage.ToolTip"))
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Controls.Add(Me.btn_default)
        Me.RibbonGroup2.Controls.Add(Me.btn_gris)
        Me.RibbonGroup2.Controls.Add(Me.btn_bleu)
        resources.ApplyResources(Me.RibbonGroup2, "RibbonGroup2")
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.TabStop = False
        '
        'btn_default
        '
        resources.ApplyResources(Me.btn_default, "btn_default")
        Me.btn_default.IsPressed = False
        Me.btn_default.Name = "btn_default"
        Me.btn_default.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_default, resources.GetString("btn_default.ToolTip"))
        '
        'btn_gris
        '
        resources.ApplyResources(Me.btn_gris, "btn_gris")
        Me.btn_gris.IsPressed = False
        Me.btn_gris.Name = "btn_gris"
        Me.btn_gris.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_gris, resources.GetString("btn_gris.ToolTip"))
        '
        'btn_bleu
        '
        resources.ApplyResources(Me.btn_bleu, "btn_bleu")
        Me.btn_bleu.IsPressed = False
        Me.btn_bleu.Name = "btn_bleu"
        Me.btn_bleu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btn_bleu, resources.GetString("btn_bleu.ToolTip"))
        '
        'ButtonX14
        '
        Me.ButtonX14.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX14.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX14.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX14.Image = CType(resources.GetObject("ButtonX14.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX14, "ButtonX14")
        Me.ButtonX14.Name = "ButtonX14"
        Me.ButtonX14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX12
        '
        Me.ButtonX12.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX12.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX12.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX12.Image = CType(resources.GetObject("ButtonX12.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX12, "ButtonX12")
        Me.ButtonX12.Name = "ButtonX12"
        Me.ButtonX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX11
        '
        Me.ButtonX11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX11.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX11.Image = CType(resources.GetObject("ButtonX11.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX11, "ButtonX11")
        Me.ButtonX11.Name = "ButtonX11"
        Me.ButtonX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_ouvrir
        '
        Me.btn_ouvrir.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_ouvrir, "btn_ouvrir")
        Me.btn_ouvrir.IsFlat = True
        Me.btn_ouvrir.IsPressed = False
        Me.btn_ouvrir.Name = "btn_ouvrir"
        Me.ToolTip1.SetToolTip(Me.btn_ouvrir, resources.GetString("btn_ouvrir.ToolTip"))
        '
        'btn_enregistrer
        '
        Me.btn_enregistrer.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_enregistrer, "btn_enregistrer")
        Me.btn_enregistrer.IsFlat = True
        Me.btn_enregistrer.IsPressed = False
        Me.btn_enregistrer.Name = "btn_enregistrer"
        Me.ToolTip1.SetToolTip(Me.btn_enregistrer, resources.GetString("btn_enregistrer.ToolTip"))
        '
        'btn_nouveau
        '
        Me.btn_nouveau.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_nouveau, "btn_nouveau")
        Me.btn_nouveau.IsFlat = True
        Me.btn_nouveau.IsPressed = False
        Me.btn_nouveau.Name = "btn_nouveau"
        Me.ToolTip1.SetToolTip(Me.btn_nouveau, resources.GetString("btn_nouveau.ToolTip"))
        '
        'btn_suppronglet
        '
        Me.btn_suppronglet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_suppronglet, "btn_suppronglet")
        Me.btn_suppronglet.IsFlat = True
        Me.btn_suppronglet.IsPressed = False
        Me.btn_suppronglet.Name = "btn_suppronglet"
        Me.ToolTip1.SetToolTip(Me.btn_suppronglet, resources.GetString("btn_suppronglet.ToolTip"))
        '
        'Suivant
        '
        Me.Suivant.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Suivant, "Suivant")
        Me.Suivant.IsPressed = False
        Me.Suivant.Name = "Suivant"
        Me.Suivant.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Suivant, resources.GetString("Suivant.ToolTip"))
        '
        'Annuler
        '
        Me.Annuler.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Annuler, "Annuler")
        Me.Annuler.IsPressed = False
        Me.Annuler.Name = "Annuler"
        Me.Annuler.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Annuler, resources.GetString("Annuler.ToolTip"))
        '
        'btn_remplace
        '
        Me.btn_remplace.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_remplace, "btn_remplace")
        Me.btn_remplace.IsFlat = True
        Me.btn_remplace.IsPressed = False
        Me.btn_remplace.Name = "btn_remplace"
        Me.ToolTip1.SetToolTip(Me.btn_remplace, resources.GetString("btn_remplace.ToolTip"))
        '
        'btn_recherche
        '
        Me.btn_recherche.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_recherche, "btn_recherche")
        Me.btn_recherche.IsFlat = True
        Me.btn_recherche.IsPressed = False
        Me.btn_recherche.Name = "btn_recherche"
        Me.ToolTip1.SetToolTip(Me.btn_recherche, resources.GetString("btn_recherche.ToolTip"))
        '
        'Ribbon_Tab
        '
        Me.Ribbon_Tab.AllowDrop = True
        Me.Ribbon_Tab.Controls.Add(Me.nbonglets)
        resources.ApplyResources(Me.Ribbon_Tab, "Ribbon_Tab")
        Me.Ribbon_Tab.Name = "Ribbon_Tab"
        Me.Ribbon_Tab.SelectedIndex = 0
        '
        'nbonglets
        '
        Me.nbonglets.AllowDrop = True
        Me.nbonglets.Controls.Add(Me.MenuStrip1)
        resources.ApplyResources(Me.nbonglets, "nbonglets")
        Me.nbonglets.Name = "nbonglets"
        Me.nbonglets.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Nshortcut, Me.Oshortcut, Me.Sshortcut, Me.Fshortcut, Me.Hshortcut, Me.Pshortcut})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'Nshortcut
        '
        Me.Nshortcut.Name = "Nshortcut"
        resources.ApplyResources(Me.Nshortcut, "Nshortcut")
        '
        'Oshortcut
        '
        Me.Oshortcut.Name = "Oshortcut"
        resources.ApplyResources(Me.Oshortcut, "Oshortcut")
        '
        'Sshortcut
        '
        Me.Sshortcut.Name = "Sshortcut"
        resources.ApplyResources(Me.Sshortcut, "Sshortcut")
        '
        'Fshortcut
        '
        Me.Fshortcut.Name = "Fshortcut"
        resources.ApplyResources(Me.Fshortcut, "Fshortcut")
        '
        'Hshortcut
        '
        Me.Hshortcut.Name = "Hshortcut"
        resources.ApplyResources(Me.Hshortcut, "Hshortcut")
        '
        'Pshortcut
        '
        Me.Pshortcut.Name = "Pshortcut"
        resources.ApplyResources(Me.Pshortcut, "Pshortcut")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox11, "PictureBox11")
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox11, resources.GetString("PictureBox11.ToolTip"))
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox12, "PictureBox12")
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox12, resources.GetString("PictureBox12.ToolTip"))
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox13, "PictureBox13")
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox13, resources.GetString("PictureBox13.ToolTip"))
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox14, "PictureBox14")
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox14, resources.GetString("PictureBox14.ToolTip"))
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox4, resources.GetString("PictureBox4.ToolTip"))
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX6.Image = CType(resources.GetObject("ButtonX6.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX6, "ButtonX6")
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolTip1.SetToolTip(Me.ButtonX6, resources.GetString("ButtonX6.ToolTip"))
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox15, "PictureBox15")
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox15, resources.GetString("PictureBox15.ToolTip"))
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox16, "PictureBox16")
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, resources.GetString("PictureBox16.ToolTip"))
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX7.Image = CType(resources.GetObject("ButtonX7.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX7, "ButtonX7")
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolTip1.SetToolTip(Me.ButtonX7, resources.GetString("ButtonX7.ToolTip"))
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX5.Image = CType(resources.GetObject("ButtonX5.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX5, "ButtonX5")
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX5.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1, Me.ButtonItem2})
        Me.ToolTip1.SetToolTip(Me.ButtonX5, resources.GetString("ButtonX5.ToolTip"))
        '
        'ButtonItem1
        '
        Me.ButtonItem1.GlobalItem = False
        Me.ButtonItem1.Name = "ButtonItem1"
        resources.ApplyResources(Me.ButtonItem1, "ButtonItem1")
        '
        'ButtonItem2
        '
        Me.ButtonItem2.GlobalItem = False
        Me.ButtonItem2.Name = "ButtonItem2"
        resources.ApplyResources(Me.ButtonItem2, "ButtonItem2")
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, resources.GetString("PictureBox10.ToolTip"))
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox9, resources.GetString("PictureBox9.ToolTip"))
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox17, "PictureBox17")
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox17, resources.GetString("PictureBox17.ToolTip"))
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox18, "PictureBox18")
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox18, resources.GetString("PictureBox18.ToolTip"))
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox19, "PictureBox19")
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox19, resources.GetString("PictureBox19.ToolTip"))
        '
        'ButtonX18
        '
        Me.ButtonX18.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX18.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX18.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX18.Image = CType(resources.GetObject("ButtonX18.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX18, "ButtonX18")
        Me.ButtonX18.Name = "ButtonX18"
        Me.ButtonX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ToolTip1.SetToolTip(Me.ButtonX18, resources.GetString("ButtonX18.ToolTip"))
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item_New, Me.Item_Duplicate, Me.ToolStripSeparator1, Me.Item_Close, Me.Item_CloseAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ContextMenuStrip1.ShowCheckMargin = True
        '
        'Item_New
        '
        resources.ApplyResources(Me.Item_New, "Item_New")
        Me.Item_New.Name = "Item_New"
        '
        'Item_Duplicate
        '
        Me.Item_Duplicate.Name = "Item_Duplicate"
        resources.ApplyResources(Me.Item_Duplicate, "Item_Duplicate")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Item_Close
        '
        resources.ApplyResources(Me.Item_Close, "Item_Close")
        Me.Item_Close.Name = "Item_Close"
        '
        'Item_CloseAll
        '
        resources.ApplyResources(Me.Item_CloseAll, "Item_CloseAll")
        Me.Item_CloseAll.Name = "Item_CloseAll"
        '
        'ContextMenuStrip2
        '
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator3, Me.Item_Cut, Me.Item_Copy, Me.Item_Paste, Me.ToolStripSeparator2, Me.Item_UpperCase, Me.Item_LowerCase})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        resources.ApplyResources(Me.UndoToolStripMenuItem, "UndoToolStripMenuItem")
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        resources.ApplyResources(Me.RedoToolStripMenuItem, "RedoToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'Item_Cut
        '
        resources.ApplyResources(Me.Item_Cut, "Item_Cut")
        Me.Item_Cut.Name = "Item_Cut"
        '
        'Item_Copy
        '
        resources.ApplyResources(Me.Item_Copy, "Item_Copy")
        Me.Item_Copy.Name = "Item_Copy"
        '
        'Item_Paste
        '
        resources.ApplyResources(Me.Item_Paste, "Item_Paste")
        Me.Item_Paste.Name = "Item_Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Item_UpperCase
        '
        Me.Item_UpperCase.Name = "Item_UpperCase"
        resources.ApplyResources(Me.Item_UpperCase, "Item_UpperCase")
        '
        'Item_LowerCase
        '
        Me.Item_LowerCase.Name = "Item_LowerCase"
        resources.ApplyResources(Me.Item_LowerCase, "Item_LowerCase")
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Black
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX2, "ButtonX2")
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX3, "ButtonX3")
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel2
        '
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.RibbonButton1)
        Me.GroupPanel2.Controls.Add(Me.RibbonButton2)
        Me.GroupPanel2.Controls.Add(Me.ButtonX18)
        Me.GroupPanel2.Controls.Add(Me.ButtonX16)
        Me.GroupPanel2.Controls.Add(Me.ButtonX15)
        Me.GroupPanel2.Controls.Add(Me.ButtonX17)
        Me.GroupPanel2.Controls.Add(Me.ButtonX14)
        Me.GroupPanel2.Controls.Add(Me.ButtonX13)
        Me.GroupPanel2.Controls.Add(Me.ButtonX11)
        Me.GroupPanel2.Controls.Add(Me.ButtonX12)
        Me.GroupPanel2.Controls.Add(Me.ComboBoxEx2)
        Me.GroupPanel2.Controls.Add(Me.ColorPickerButton1)
        Me.GroupPanel2.Controls.Add(Me.ColorPickerButton2)
        Me.GroupPanel2.Controls.Add(Me.ComboBoxEx1)
        Me.GroupPanel2.Controls.Add(Me.ButtonX7)
        Me.GroupPanel2.Controls.Add(Me.ButtonX5)
        Me.GroupPanel2.Controls.Add(Me.btn_suppronglet)
        Me.GroupPanel2.Controls.Add(Me.btn_enregistrer)
        Me.GroupPanel2.Controls.Add(Me.btn_ouvrir)
        Me.GroupPanel2.Controls.Add(Me.btn_nouveau)
        Me.GroupPanel2.Controls.Add(Me.ButtonX4)
        Me.GroupPanel2.Controls.Add(Me.ButtonX3)
        Me.GroupPanel2.Controls.Add(Me.ButtonX2)
        Me.GroupPanel2.Controls.Add(Me.Suivant)
        Me.GroupPanel2.Controls.Add(Me.ButtonX1)
        Me.GroupPanel2.Controls.Add(Me.Annuler)
        Me.GroupPanel2.Controls.Add(Me.ShapeContainer1)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.Class = ""
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.StyleMouseDown.Class = ""
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.Class = ""
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonX16
        '
        Me.ButtonX16.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX16.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX16.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX16.Image = CType(resources.GetObject("ButtonX16.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX16, "ButtonX16")
        Me.ButtonX16.Name = "ButtonX16"
        Me.ButtonX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX15
        '
        Me.ButtonX15.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX15.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX15.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX15.Image = CType(resources.GetObject("ButtonX15.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX15, "ButtonX15")
        Me.ButtonX15.Name = "ButtonX15"
        Me.ButtonX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX17
        '
        Me.ButtonX17.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX17.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX17.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX17, "ButtonX17")
        Me.ButtonX17.Name = "ButtonX17"
        Me.ButtonX17.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX13
        '
        Me.ButtonX13.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX13.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX13.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX13.Image = CType(resources.GetObject("ButtonX13.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ButtonX13, "ButtonX13")
        Me.ButtonX13.Name = "ButtonX13"
        Me.ButtonX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ComboBoxEx2
        '
        Me.ComboBoxEx2.DisplayMember = "Text"
        Me.ComboBoxEx2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEx2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEx2, "ComboBoxEx2")
        Me.ComboBoxEx2.Name = "ComboBoxEx2"
        Me.ComboBoxEx2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ColorPickerButton1
        '
        Me.ColorPickerButton1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ColorPickerButton1.BackColor = System.Drawing.Color.Transparent
        Me.ColorPickerButton1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ColorPickerButton1.Image = CType(resources.GetObject("ColorPickerButton1.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.ColorPickerButton1, "ColorPickerButton1")
        Me.ColorPickerButton1.Name = "ColorPickerButton1"
        Me.ColorPickerButton1.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.ColorPickerButton1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ColorPickerButton2
        '
        Me.ColorPickerButton2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ColorPickerButton2.BackColor = System.Drawing.Color.Transparent
        Me.ColorPickerButton2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ColorPickerButton2.Image = CType(resources.GetObject("ColorPickerButton2.Image"), System.Drawing.Image)
        Me.ColorPickerButton2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        resources.ApplyResources(Me.ColorPickerButton2, "ColorPickerButton2")
        Me.ColorPickerButton2.Name = "ColorPickerButton2"
        Me.ColorPickerButton2.SelectedColorImageRectangle = New System.Drawing.Rectangle(8, 13, 14, 2)
        Me.ColorPickerButton2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ComboBoxEx1
        '
        Me.ComboBoxEx1.DisplayMember = "Text"
        Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEx1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEx1, "ComboBoxEx1")
        Me.ComboBoxEx1.Name = "ComboBoxEx1"
        Me.ComboBoxEx1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX4, "ButtonX4")
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        resources.ApplyResources(Me.LineShape3, "LineShape3")
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupPanel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupPanel3)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'GroupPanel3
        '
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.PictureBox7)
        Me.GroupPanel3.Controls.Add(Me.ButtonX10)
        Me.GroupPanel3.Controls.Add(Me.ButtonX9)
        Me.GroupPanel3.Controls.Add(Me.txt_remplace)
        Me.GroupPanel3.Controls.Add(Me.PictureBox6)
        Me.GroupPanel3.Controls.Add(Me.ButtonX8)
        Me.GroupPanel3.Controls.Add(Me.txt_recherche)
        Me.GroupPanel3.Controls.Add(Me.PictureBox4)
        Me.GroupPanel3.Controls.Add(Me.PictureBox5)
        Me.GroupPanel3.Controls.Add(Me.chk_casse)
        Me.GroupPanel3.Name = "GroupPanel3"
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.Class = ""
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.StyleMouseDown.Class = ""
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.StyleMouseOver.Class = ""
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PictureBox7
        '
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'ButtonX10
        '
        Me.ButtonX10.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX10.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX10.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX10, "ButtonX10")
        Me.ButtonX10.Name = "ButtonX10"
        Me.ButtonX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX9
        '
        Me.ButtonX9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX9.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX9.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX9, "ButtonX9")
        Me.ButtonX9.Name = "ButtonX9"
        Me.ButtonX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'txt_remplace
        '
        Me.txt_remplace.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txt_remplace, "txt_remplace")
        Me.txt_remplace.Name = "txt_remplace"
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX8, "ButtonX8")
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chk_casse
        '
        Me.chk_casse.BackColor = System.Drawing.Color.Transparent
        Me.chk_casse.BackgroundStyle.Class = ""
        Me.chk_casse.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chk_casse, "chk_casse")
        Me.chk_casse.Name = "chk_casse"
        Me.chk_casse.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'txt_recherche
        '
        Me.txt_recherche.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txt_recherche, "txt_recherche")
        Me.txt_recherche.Name = "txt_recherche"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupPanel1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'GroupPanel1
        '
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.ButtonX6)
        Me.GroupPanel1.Controls.Add(Me.PictureBox3)
        Me.GroupPanel1.Controls.Add(Me.chk_Case)
        Me.GroupPanel1.Controls.Add(Me.txt_Find)
        Me.GroupPanel1.Controls.Add(Me.PictureBox2)
        Me.GroupPanel1.Controls.Add(Me.PictureBox1)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.Class = ""
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.StyleMouseDown.Class = ""
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.Class = ""
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'chk_Case
        '
        Me.chk_Case.BackColor = System.Drawing.Color.Transparent
        Me.chk_Case.BackgroundStyle.Class = ""
        Me.chk_Case.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chk_Case, "chk_Case")
        Me.chk_Case.Name = "chk_Case"
        Me.chk_Case.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'txt_Find
        '
        Me.txt_Find.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txt_Find, "txt_Find")
        Me.txt_Find.Name = "txt_Find"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupPanel4)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'GroupPanel4
        '
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.PictureBox19)
        Me.GroupPanel4.Controls.Add(Me.PictureBox18)
        Me.GroupPanel4.Controls.Add(Me.PictureBox17)
        Me.GroupPanel4.Controls.Add(Me.PictureBox15)
        Me.GroupPanel4.Controls.Add(Me.PictureBox16)
        Me.GroupPanel4.Controls.Add(Me.PictureBox14)
        Me.GroupPanel4.Controls.Add(Me.PictureBox13)
        Me.GroupPanel4.Controls.Add(Me.PictureBox12)
        Me.GroupPanel4.Controls.Add(Me.PictureBox11)
        Me.GroupPanel4.Controls.Add(Me.PictureBox10)
        Me.GroupPanel4.Controls.Add(Me.PictureBox9)
        Me.GroupPanel4.Controls.Add(Me.PictureBox8)
        Me.GroupPanel4.Controls.Add(Me.ShapeContainer2)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.Class = ""
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel4.StyleMouseDown.Class = ""
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.StyleMouseOver.Class = ""
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PictureBox8
        '
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape7, Me.LineShape6, Me.LineShape5})
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        resources.ApplyResources(Me.LineShape7, "LineShape7")
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        resources.ApplyResources(Me.LineShape6, "LineShape6")
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RibbonButton1, "RibbonButton1")
        Me.RibbonButton1.IsFlat = True
        Me.RibbonButton1.IsPressed = False
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.ToolTip1.SetToolTip(Me.RibbonButton1, resources.GetString("RibbonButton1.ToolTip"))
        '
        'RibbonButton2
        '
        Me.RibbonButton2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RibbonButton2, "RibbonButton2")
        Me.RibbonButton2.IsFlat = True
        Me.RibbonButton2.IsPressed = False
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.ToolTip1.SetToolTip(Me.RibbonButton2, resources.GetString("RibbonButton2.ToolTip"))
        '
        'Notepad
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ribbon_Tab)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Ribbon_Options)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Notepad"
        Me.Ribbon_Options.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.RibbonGroup3.ResumeLayout(False)
        CType(Me.btn_barré, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_gras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_italique, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_souligné, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_puces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_aligndroite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_centre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_aligngauche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Copier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Couper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.RibbonGroup4.ResumeLayout(False)
        Me.RibbonGroup2.ResumeLayout(False)
        CType(Me.btn_default, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_gris, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_bleu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Suivant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Annuler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Ribbon_Tab.ResumeLayout(False)
        Me.nbonglets.ResumeLayout(False)
        Me.nbonglets.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
