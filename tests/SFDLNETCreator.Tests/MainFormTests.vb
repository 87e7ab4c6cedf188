''' <summary>
''' Checks the main form at start, the settings dialog and the about box, each through the same menu
''' clicks and dialog answers as the other tests.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub Start_CreatesFolderAndListsReadableProfiles()
        App.Main()
        Assert.True(Directory.Exists(ProfileDir))
        Assert.Equal("SFDL.NET Creator", OnUI(Function() App.Main().Text))
        WriteProfile("J1 Server", 21)
        ' A file that is not XML must be skipped, so the tree lists only J1 Server.
        File.WriteAllText(Path.Combine(ProfileDir, "kaputt.xml"), "kein XML")
        Try
            OnUI(Sub() App.Main().UpdateFTPServers())
            Assert.Equal("FTP Server", OnUI(Function() App.Main().tree_ftp_server.Nodes(0).Text))
            ' Equal rather than Contains: no other profile may be present, so this relies on the
            ' other classes deleting their profile files.
            Assert.Equal({"J1 Server"}, Nodes())
        Finally
            ' The profile file name is the lowercased profile name.
            File.Delete(Path.Combine(ProfileDir, "j1 server.xml"))
            File.Delete(Path.Combine(ProfileDir, "kaputt.xml"))
        End Try
    End Sub

    <Fact>
    Public Sub Settings_AreOfferedByCreateSFDLAndKept()
        Click(App.Main().EinstellungenToolStripMenuItem)
        Dim _settings = Dialog(Of frm_settings)()
        Dim _uploader = "Tester " & Guid.NewGuid().ToString("N")
        OnUI(Sub()
                 _settings.txt_uploader.Text = _uploader
                 _settings.num_max_download_threads.Value = 7
             End Sub)
        Press(_settings.cmd_save)

        OnUI(Sub() App.Main().lv_sfdl_container.Items.Add("/pub/a.txt").SubItems.AddRange({"6", ""}))
        Click(App.Main().SFDLDateiErstellenToolStripMenuItem)
        Dim _create = Dialog(Of frm_create_sfdl)()
        ' The create dialog must offer the uploader and thread count that were just saved in the
        ' settings.
        Dim _offered = OnUI(Function() {_create.txt_uploader.Text, CStr(_create.num_max_download_threads.Value)})
        Press(_create.cmd_cancel)
        Assert.Equal({_uploader, "7"}, _offered)

        ' A fresh settings instance reads what was stored, which shows that the save lasts beyond
        ' the open form.
        Dim _reloaded As New SFDL.NET_Creator.My.MySettings()
        Assert.Equal({_uploader, "7"}, {_reloaded.Uploader, CStr(_reloaded.MaxDownloadThreads)})
    End Sub

    <Fact>
    Public Sub About_ShowsProductData()
        Click(App.Main().ÜberSFDLNETCreatorToolStripMenuItem)
        Dim _about = Dialog(Of AboutBox)()
        Dim _labels = OnUI(Function() {_about.Text, _about.LabelProductName.Text, _about.LabelVersion.Text, _about.LabelCopyright.Text, _about.LabelCompanyName.Text})
        Press(_about.OKButton)
        Assert.Equal({"Info SFDL.NET Creator", "SFDL.NET Creator", "Version 1.0.0.0", "Copyright © 2026 SFDL.NET", "SFDL.NET"}, _labels)
    End Sub

End Class

''' <summary>
''' Quits the program from its menu and checks that the main form is disposed once App.Running turns
''' false.
''' </summary>
Public Class ExitTests

    <Fact>
    Public Sub Exit_EndsTheProgram()
        Dim _main = App.Main()
        ' A user clicks once the program is idle. Under Mono the quit message can be lost when the X
        ' server still reports windows that the tests before closed a moment ago.
        Threading.Thread.Sleep(3000)
        Click(_main.BeendenToolStripMenuItem)
        WaitFor(Function() Not App.Running)
        Assert.True(_main.IsDisposed)
    End Sub

End Class
