Public Class frm_dialog

    ''' <summary>
    ''' CloseTab fills lbl_task and reads DialogResult: OK saves, Ignore discards, Cancel keeps the
    ''' tab. The two first buttons take their texts from NotepadStrings.
    ''' </summary>
    Private Sub frm_dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rm As New Resources.ResourceManager("Notepad.NotepadStrings", GetType(frm_dialog).Assembly)
        btn_save.Text = rm.GetString("strSaveDescription")
        btn_notsave.Text = rm.GetString("strNotSaveDescription")
    End Sub

End Class
