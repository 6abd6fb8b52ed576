<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chk_find = New System.Windows.Forms.CheckBox
        Me.chk_replace = New System.Windows.Forms.CheckBox
        Me.chk_main = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'chk_find
        '
        Me.chk_find.Location = New System.Drawing.Point(12, 12)
        Me.chk_find.Name = "chk_find"
        Me.chk_find.Size = New System.Drawing.Size(200, 24)
        Me.chk_find.TabIndex = 0
        Me.chk_find.Text = "Find bar"
        '
        'chk_replace
        '
        Me.chk_replace.Location = New System.Drawing.Point(12, 42)
        Me.chk_replace.Name = "chk_replace"
        Me.chk_replace.Size = New System.Drawing.Size(200, 24)
        Me.chk_replace.TabIndex = 1
        Me.chk_replace.Text = "Replace bar"
        '
        'chk_main
        '
        Me.chk_main.Location = New System.Drawing.Point(12, 72)
        Me.chk_main.Name = "chk_main"
        Me.chk_main.Size = New System.Drawing.Size(200, 24)
        Me.chk_main.TabIndex = 2
        Me.chk_main.Text = "Quick-access bar"
        '
        'Form3
        '
        Me.ClientSize = New System.Drawing.Size(224, 108)
        Me.Controls.Add(Me.chk_find)
        Me.Controls.Add(Me.chk_replace)
        Me.Controls.Add(Me.chk_main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bars"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_find As System.Windows.Forms.CheckBox
    Friend WithEvents chk_replace As System.Windows.Forms.CheckBox
    Friend WithEvents chk_main As System.Windows.Forms.CheckBox
End Class
