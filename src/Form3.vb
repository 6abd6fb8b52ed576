Public Class Form3

    ''' <summary>
    ''' The window of the three bars: each box shows whether its bar is on, from My.Settings.
    ''' Notepad's Timer2 then shows or hides the bars from the same settings.
    ''' </summary>
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chk_find.Checked = (My.Settings.Find = "Yes")
        chk_replace.Checked = (My.Settings.Replace = "Yes")
        chk_main.Checked = (My.Settings.Main = "Yes")
    End Sub

    ''' <summary>
    ''' Each box stores only its own bar, so that filling the boxes in Load changes nothing else.
    ''' </summary>
    Private Sub chk_find_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_find.CheckedChanged
        My.Settings.Find = If(chk_find.Checked, "Yes", "No")
        My.Settings.Save()
    End Sub

    Private Sub chk_replace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_replace.CheckedChanged
        My.Settings.Replace = If(chk_replace.Checked, "Yes", "No")
        My.Settings.Save()
    End Sub

    Private Sub chk_main_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_main.CheckedChanged
        My.Settings.Main = If(chk_main.Checked, "Yes", "No")
        My.Settings.Save()
    End Sub

End Class
