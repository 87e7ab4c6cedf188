''' <summary>
''' Runs the main form against the local FTP server, with each test writing a profile under its own
''' name. Each test connects and then browses, fills the container, writes SFDL files, checks
''' servers, sends commands or disconnects, checking the list, path box, log and tree. Dispose
''' deletes the profile files these tests leave, whose names start with j. Several steps wait on the
''' log or list instead of asserting at once, because the result only appears some time after the
''' click that starts the action.
''' </summary>
Public Class FtpTests
    Implements IDisposable

    ''' <summary>
    ''' Profile files are stored under the lowercased profile name, so the j pattern catches every
    ''' J-named profile written here, while other profiles stay.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each _file In Directory.GetFiles(ProfileDir, "j*.xml")
            File.Delete(_file)
        Next
    End Sub

    <Fact>
    Public Sub Connect_ListsProfilePathAndLogsMaskedDialogue()
        WriteProfile("J6 Server", FtpServer.Port())
        Connect("J6 Server", "a.txt")
        Assert.Equal({"..", "a.txt", "sub"}, ListedItems().OrderBy(Function(i) i).ToArray())
        Assert.Equal("/pub", OnUI(Function() App.Main().txt_current_ftp_path.Text))
        Dim _log = Log()
        Assert.Contains("USER " & FtpServer.User, _log)
        Assert.Contains("PASS ********", _log)
        Assert.DoesNotContain(FtpServer.Password, _log)
        Assert.Contains("230 Login successful.", _log)
        Dim _colors = OnUI(Function() Enumerable.Range(0, 3).Select(Function(i)
                                                                        Dim _rtb = App.Main().rtb_log
                                                                        ' Selects the last character of log line i, whose
                                                                        ' color is then read: for a line starting at index 0
                                                                        ' with length 11, the start is 0 + 11 - 1 = 10.
                                                                        _rtb.Select(_rtb.GetFirstCharIndexFromLine(i) + _rtb.Lines(i).Length - 1, 1)
                                                                        Return _rtb.SelectionColor.Name
                                                                    End Function).ToArray())
        ' The first three log lines are expected in blue, green, blue, judged by the color of
        ' their last character.
        Assert.Equal({"Blue", "Green", "Blue"}, _colors)

        ' A double-click on the root node opens no profile: the connection and the container stay,
        ' and the next connect closes that connection.
        Dim _main = App.Main()
        OnUI(Sub()
                 _main.lv_sfdl_container.Items.Add("/pub/a.txt").SubItems.Add("6")
                 _main.tree_ftp_server.SelectedNode = _main.tree_ftp_server.Nodes(0)
             End Sub)
        DoubleClick(_main.tree_ftp_server)
        ' The container row added above is still there, so the double-click on the root node
        ' cleared nothing.
        Assert.Equal(1, OnUI(Function() _main.lv_sfdl_container.Items.Count))
        Connect("J6 Server", "a.txt")
        Assert.Contains("221 Goodbye.", Log())
    End Sub

    <Fact>
    Public Sub Connect_ToMissingPath_ListsRootInstead()
        ' The profile path does not exist on the server, so the form falls back to listing the
        ' root, where pub is the entry waited for.
        WriteProfile("J6 Falsch", FtpServer.Port(), "/gibt/es/nicht")
        Connect("J6 Falsch", "pub")
        Assert.Equal("/", OnUI(Function() App.Main().txt_current_ftp_path.Text))
    End Sub

    <Fact>
    Public Sub Browse_FolderParentAndTypedPath()
        WriteProfile("J7 Server", FtpServer.Port())
        Connect("J7 Server", "a.txt")
        Dim _list = App.Main().lv_ftp_server_items

        OnUI(Sub() _list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "sub").Selected = True)
        ' Double-clicking a folder row enters it, and b.bin shows that the listing of /pub/sub has
        ' arrived.
        DoubleClick(_list)
        WaitListed("b.bin")
        Assert.Equal("/pub/sub", OnUI(Function() App.Main().txt_current_ftp_path.Text))

        OnUI(Sub() _list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "..").Selected = True)
        DoubleClick(_list)
        WaitListed("a.txt")
        Assert.Equal("/pub", OnUI(Function() App.Main().txt_current_ftp_path.Text))

        ' A typed path is only used once cmd_change_dir is clicked, and c.txt lies in
        ' /pub/sub/deep.
        OnUI(Sub() App.Main().txt_current_ftp_path.Text = "/pub/sub/deep")
        Click(App.Main().cmd_change_dir)
        WaitListed("c.txt")
    End Sub

    <Fact>
    Public Sub QuickConnect_UsesTheModeAndRefusesOtherText()
        ' Each quick connect closes the connection that is open.
        WriteProfile("J8 Server", FtpServer.Port())
        Connect("J8 Server", "a.txt")
        ' The clipboard holds the connection string that the quick connect reads, here pointing at
        ' /pub/sub with the test user and password.
        OnUI(Sub() Clipboard.SetText("ftp://" & FtpServer.User & ":" & FtpServer.Password & "@127.0.0.1:" & FtpServer.Port() & "/pub/sub"))
        ClearListAndLog()
        Click(App.Main().ActiveModusToolStripMenuItem)
        WaitListed("b.bin")
        ' EPRT in the log shows that active mode was used, and EPSV below shows passive mode.
        Assert.Contains("EPRT", Log())
        Assert.Contains("221 Goodbye.", Log())

        ClearListAndLog()
        Click(App.Main().PassiveModusToolStripMenuItem)
        WaitListed("b.bin")
        Assert.Contains("EPSV", Log())
        Assert.Contains("221 Goodbye.", Log())

        OnUI(Sub() Clipboard.SetText("http://127.0.0.1/"))
        Click(App.Main().ActiveModusToolStripMenuItem)
        Assert.Equal("Es wurde kein gültiger FTP Connection String gefunden!", AnswerMessage())
    End Sub

    <Fact>
    Public Sub AddToContainer_FolderAddsEveryFileBelowIt()
        WriteProfile("J9 Server", FtpServer.Port())
        Connect("J9 Server", "a.txt")
        Dim _main = App.Main()
        OnUI(Sub() _main.lv_sfdl_container.Items.Clear())
        ' Adding folder sub adds its two files, b.bin and deep/c.txt, so the count waits for 2,
        ' and then a.txt makes 3.
        OnUI(Sub() _main.lv_ftp_server_items.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "sub").Selected = True)
        Click(_main.ZuSFDLContainerHinzufügenToolStripMenuItem)
        WaitFor(Function() OnUI(Function() _main.lv_sfdl_container.Items.Count = 2))
        OnUI(Sub()
                 _main.lv_ftp_server_items.SelectedItems.Clear()
                 _main.lv_ftp_server_items.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "a.txt").Selected = True
             End Sub)
        Click(_main.ZuSFDLContainerHinzufügenToolStripMenuItem)
        WaitFor(Function() OnUI(Function() _main.lv_sfdl_container.Items.Count = 3))

        Dim _entries = OnUI(Function() _main.lv_sfdl_container.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text).OrderBy(Function(i) i).ToArray())
        Assert.Equal({"/pub/a.txt=6", "/pub/sub/b.bin=9", "/pub/sub/deep/c.txt=3"}, _entries)
        ' The root label keeps the folder that was added, /pub/sub, not the path of a.txt added
        ' after it.
        Assert.Equal("/pub/sub", OnUI(Function() _main.lbl_directory_root.Text))
    End Sub

    ''' <summary>
    ''' Creates an SFDL file through the dialog in a fresh temp file, reads it back with
    ''' XMLDeSerialize and deletes it. Host and path text show up in the raw file only when no
    ''' password is given: CreateSFDL("") expects one of them, and CreateSFDL("passwort") expects
    ''' neither.
    ''' </summary>
    Private Shared Function CreateSFDL(ByVal _password As String) As SFDL_File
        Dim _file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sfdl")
        Click(App.Main().SFDLDateiErstellenToolStripMenuItem)
        Dim _dialog = Dialog(Of frm_create_sfdl)()
        OnUI(Sub()
                 _dialog.txt_description.Text = "Testdateien"
                 _dialog.txt_uploader.Text = "Tester"
                 _dialog.num_max_download_threads.Value = 4
                 _dialog.txt_password.Text = _password
             End Sub)
        Click(_dialog.cmd_save)
        AnswerSave(_file)
        WaitFor(Function() Not OnUI(Function() _dialog.Visible))
        Dim _sfdl As SFDL_File = New Tools().XMLDeSerialize(New SFDL_File(), _file)
        Dim _text = File.ReadAllText(_file)
        Assert.Contains("Testdateien", _text)
        Assert.Equal(_password = "", _text.Contains("127.0.0.1") OrElse _text.Contains("/pub"))
        File.Delete(_file)
        Return _sfdl
    End Function

    <Fact>
    Public Sub CreateSFDL_WritesConnectionAndEntriesAndEncryptsWithPassword()
        Dim _main = App.Main()
        OnUI(Sub() _main.lv_sfdl_container.Items.Clear())
        Click(_main.SFDLDateiErstellenToolStripMenuItem)
        ' With an empty container, the create command is refused with a message.
        Assert.StartsWith("Du musst erst Dateien zum SFDL Container hinzufügen", AnswerMessage())

        WriteProfile("J12 Server", FtpServer.Port())
        Connect("J12 Server", "a.txt")
        OnUI(Sub() _main.lv_ftp_server_items.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "sub").Selected = True)
        Click(_main.ZuSFDLContainerHinzufügenToolStripMenuItem)
        WaitFor(Function() OnUI(Function() _main.lv_sfdl_container.Items.Count = 2))
        ' Gives b.bin an MD5 hash in column 2 so that the written entry carries it, while c.txt
        ' keeps an empty hash.
        OnUI(Sub() _main.lv_sfdl_container.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "/pub/sub/b.bin").SubItems(2).Text = "25f9e794323b453885f5181f1b624d0b")
        ' A file name that also stands in the names of its folders.
        OnUI(Sub() _main.lv_sfdl_container.Items.Add("/pub/sub/b").SubItems.AddRange({"1", ""}))

        Dim _sfdl = CreateSFDL("")
        Dim _connection = _sfdl.GetSetConnectionInfo
        Assert.Equal({"J12 Server", "127.0.0.1", CStr(FtpServer.Port()), FtpServer.User, FtpServer.Password, "/pub"},
                     {_connection.GetSetName, _connection.GetSetHost, CStr(_connection.GetSetPort), _connection.GetSetUsername, _connection.GetSetPassword, _connection.GetSetPath})
        Assert.Equal({"Testdateien", "Tester", "4", "False"}, {_sfdl.GetSetDescription, _sfdl.GetsetUploader, CStr(_sfdl.GetSetMaxDownloadThread), CStr(_sfdl.GetSetEncryptet)})
        Dim _entries = _sfdl.GetSetFileInfoList.Select(Function(f) String.Join("|", f.GetSetFileFullPath, f.GetSetFileName, f.GetSetDirectoryPath, f.GetSetDirectoryRoot, f.GetSetFileSize, f.GetSetMD5FileHash)).OrderBy(Function(f) f)
        ' Each entry reads path|name|directory|root|size|md5, and the root is /pub/sub for all
        ' three. /pub/sub/b must give name b and directory /pub/sub/. Both sides are sorted, so
        ' the order of the entries does not matter here.
        Assert.Equal({"/pub/sub/b.bin|b.bin|/pub/sub/|/pub/sub|9|25f9e794323b453885f5181f1b624d0b", "/pub/sub/deep/c.txt|c.txt|/pub/sub/deep/|/pub/sub|3|", "/pub/sub/b|b|/pub/sub/|/pub/sub|1|"}.OrderBy(Function(f) f), _entries)

        _sfdl = CreateSFDL("passwort")
        Assert.True(_sfdl.GetSetEncryptet)
        ' Sizes are compared in list order: b.bin 9, c.txt 3, then b 1, as they entered the
        ' container.
        Assert.Equal({"9", "3", "1"}, _sfdl.GetSetFileInfoList.Select(Function(f) CStr(f.GetSetFileSize)))
    End Sub

    <Fact>
    Public Sub CheckServers_MarksReachableWrongPathAndClosed()
        Dim _main = App.Main()
        ' Every profile file is removed, not only the j ones, so the check finds no server and
        ' logs that.
        For Each _file In Directory.GetFiles(ProfileDir, "*.xml")
            File.Delete(_file)
        Next
        OnUI(Sub() _main.UpdateFTPServers())
        Click(_main.FTPServerPrüfenToolStripMenuItem)
        AnswerMessage("Yes")
        WaitFor(Function() Log().Contains("Keine FTP Server zum prüfen gefunden..."))

        WriteProfile("J13 OK", FtpServer.Port())
        WriteProfile("J13 Pfad", FtpServer.Port(), "/gibt/es/nicht")
        WriteProfile("J13 Zu", FtpServer.FreePort())
        OnUI(Sub() _main.UpdateFTPServers())
        Click(_main.FTPServerPrüfenToolStripMenuItem)
        AnswerMessage("Yes")
        WaitFor(Function() OnUI(Function() _main.tree_ftp_server.Enabled AndAlso _main.rtb_log.Text.Contains("FTP Server Check abgeschlossen!")))

        Dim _icons = OnUI(Function() _main.tree_ftp_server.Nodes(0).Nodes.Cast(Of TreeNode)().OrderBy(Function(n) n.Text).Select(Function(n) n.Text & "=" & n.ImageIndex).ToArray())
        ' The three profiles, sorted by name, must end with image indexes 4, 5 and 6 for the
        ' reachable, wrong-path and closed server.
        Assert.Equal({"J13 OK=4", "J13 Pfad=5", "J13 Zu=6"}, _icons)
    End Sub

    <Fact>
    Public Sub CustomCommand_ShowsReplyOrErrorWithoutConnection()
        WriteProfile("J14 Server", FtpServer.Port())
        Connect("J14 Server", "a.txt")
        Click(App.Main().BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem)
        AnswerInput("SYST")
        WaitFor(Function() Log().Contains("215 UNIX Type: L8"))

        Click(App.Main().VerbindungTrennenToolStripMenuItem)
        WaitFor(Function() ListedItems().Length = 0)
        Click(App.Main().BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem)
        AnswerInput("SYST")
        ' After disconnecting, the same command must show some message instead of a reply, and its
        ' text is not checked.
        Assert.NotEmpty(AnswerMessage())
    End Sub

    <Fact>
    Public Sub Disconnect_ClosesAndEmptiesListAndContainer()
        WriteProfile("J15 Server", FtpServer.Port())
        Connect("J15 Server", "a.txt")
        OnUI(Sub() App.Main().lv_sfdl_container.Items.Add("/pub/a.txt").SubItems.Add("6"))
        Click(App.Main().VerbindungTrennenToolStripMenuItem)
        WaitFor(Function() Log().Contains("221 Goodbye."))
        Assert.Empty(ListedItems())
        Assert.Equal(0, OnUI(Function() App.Main().lv_sfdl_container.Items.Count))
    End Sub

End Class
