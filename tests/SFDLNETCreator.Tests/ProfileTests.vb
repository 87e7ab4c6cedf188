''' <summary>
''' Adds, edits, deletes and renames FTP profiles through the main form and checks both the XML
''' file, read back with XMLDeSerialize, and the tree node. Profile files are named after the
''' lowercased profile name, so changing the name moves the data to another file. Dispose removes
''' the j files the tests leave.
''' </summary>
Public Class ProfileTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each _file In Directory.GetFiles(ProfileDir, "j*.xml")
            File.Delete(_file)
        Next
    End Sub

    Private Shared Function ReadProfile(ByVal _name As String) As ConnectionInfo
        Return New Tools().XMLDeSerialize(New ConnectionInfo(), Path.Combine(ProfileDir, _name & ".xml"))
    End Function

    <Fact>
    Public Sub AddProfile_RefusesEmptyNameThenWritesFileAndNode()
        Click(App.Main().FTPServerHinzufügenToolStripMenuItem)
        Dim _dialog = Dialog(Of frm_ftp_server)()
        ' Saving with an empty name and host is refused with a message, and the dialog stays open.
        Click(_dialog.cmd_save)
        Assert.Equal("Name und Host dürfen nicht leer sein!", AnswerMessage())
        Assert.True(OnUI(Function() _dialog.Visible))

        OnUI(Sub()
                 _dialog.txt_name.Text = "J2 Server"
                 _dialog.txt_host.Text = "127.0.0.1"
                 _dialog.num_port.Value = 2121
                 _dialog.txt_path.Text = "/pub"
                 _dialog.chk_auth_required.Checked = True
                 _dialog.txt_username.Text = "nutzer"
                 _dialog.txt_password.Text = "geheim"
                 ' The transfer mode is selected as the enum value, and the profile must store it
                 ' as Passive.
                 _dialog.cmb_transfer_mode.SelectedItem = SFDL.FTP.FTP.TransferMode.Passive
             End Sub)
        Press(_dialog.cmd_save)

        ' Because the name is lowercased, the file for J2 Server is j2 server.xml.
        Dim _profile = ReadProfile("j2 server")
        Assert.Equal({"J2 Server", "127.0.0.1", "2121", "/pub", "True", "nutzer", "geheim", "Passive"},
                     {_profile.GetSetName, _profile.GetSetHost, CStr(_profile.GetSetPort), _profile.GetSetPath, CStr(_profile.GetSetAuthRequired), _profile.GetSetUsername, _profile.GetSetPassword, _profile.GetSetTransferMode.ToString()})
        Assert.Contains("J2 Server", Nodes())
    End Sub

    <Fact>
    Public Sub EditProfile_FillsDialogAndSavesUnderTheNewName()
        WriteProfile("J3 Server", 2121)
        SelectProfile("J3 Server")
        Click(App.Main().FTPServerBearbeitenToolStripMenuItem)
        Dim _dialog = Dialog(Of frm_ftp_server)()
        ' Editing loads the stored profile into the dialog, including the transfer mode as its
        ' text.
        Assert.Equal({"J3 Server", "127.0.0.1", "2121", "/pub", "Passive"},
                     OnUI(Function() {_dialog.txt_name.Text, _dialog.txt_host.Text, CStr(_dialog.num_port.Value), _dialog.txt_path.Text, _dialog.cmb_transfer_mode.Text}))

        OnUI(Sub()
                 _dialog.txt_name.Text = "J3 Neu"
                 _dialog.txt_host.Text = "localhost"
             End Sub)
        Press(_dialog.cmd_save)

        ' Saving under a new name removes the file of the old name instead of leaving both.
        Assert.False(File.Exists(Path.Combine(ProfileDir, "j3 server.xml")))
        Assert.Equal("localhost", ReadProfile("j3 neu").GetSetHost)
        Assert.Contains("J3 Neu", Nodes())
        Assert.DoesNotContain("J3 Server", Nodes())
    End Sub

    <Fact>
    Public Sub DeleteProfile_AsksAndRemovesFileAndNode()
        Dim _file = WriteProfile("J4 Server", 2121)
        SelectProfile("J4 Server")
        Click(App.Main().LöschenToolStripMenuItem)
        Assert.Equal("Wirklich löschen?", AnswerMessage("Yes"))
        WaitFor(Function() Not Nodes().Contains("J4 Server"))
        Assert.False(File.Exists(_file))
    End Sub

    <Fact>
    Public Sub RenameProfile_WritesNewFileAndRefusesEmptyName()
        Dim _file = WriteProfile("J5 Server", 2121)
        SelectProfile("J5 Server")
        Click(App.Main().UmbennenToolStripMenuItem)
        ' An empty name is refused, and the old file stays.
        AnswerInput("")
        Assert.Equal("Neuer Name darf nicht leer sein!", AnswerMessage())
        Assert.True(File.Exists(_file))

        Click(App.Main().UmbennenToolStripMenuItem)
        AnswerInput("J5 Neu")
        WaitFor(Function() Nodes().Contains("J5 Neu"))
        ' The rename moves the profile to j5 neu.xml and stores the new name inside it.
        Assert.False(File.Exists(_file))
        Assert.Equal("J5 Neu", ReadProfile("j5 neu").GetSetName)

        ' Only the letter case changes, so the profile stays in the same file.
        SelectProfile("J5 Neu")
        Click(App.Main().UmbennenToolStripMenuItem)
        AnswerInput("J5 NEU")
        WaitFor(Function() Nodes().Contains("J5 NEU"))
        ' The same file now holds the name in its new case.
        Assert.Equal("J5 NEU", ReadProfile("j5 neu").GetSetName)
    End Sub

End Class
