''' <summary>
''' Settings dialog that copies four func configuration flags into checkboxes when it loads and, on
''' OK, writes the checkbox states back into those flags and calls func.SaveConfig before closing.
''' Cancel just closes, so the flags keep their earlier values.
''' </summary>
Public Class frmOptions
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Me.Close()
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cb_Download_RemoveAsk.Checked = func.Config_DownloadAskDelete
        cb_Mymusic_DeleteAsk.Checked = func.Config_MymusicDeleteAsk
        cbPrompt.Checked = func.Config_AskWhenClose
        cbDownloadPlaySound.Checked = func.Config_ConvertPlaySound
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        func.Config_DownloadAskDelete = cb_Download_RemoveAsk.Checked
        func.Config_MymusicDeleteAsk = cb_Mymusic_DeleteAsk.Checked
        func.Config_AskWhenClose = cbPrompt.Checked
        func.Config_ConvertPlaySound = cbDownloadPlaySound.Checked
        func.SaveConfig()
        Me.Close()
    End Sub
End Class
