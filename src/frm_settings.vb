Public Class frm_settings

    Private Sub frm_settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_uploader.Text = My.Settings.Uploader
        num_max_download_threads.Value = My.Settings.MaxDownloadThreads
    End Sub

    ''' <summary>
    ''' Saved at once, so frm_create_sfdl offers the values, also after a restart.
    ''' </summary>
    Private Sub cmd_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_save.Click
        My.Settings.Uploader = txt_uploader.Text
        My.Settings.MaxDownloadThreads = CInt(num_max_download_threads.Value)
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
