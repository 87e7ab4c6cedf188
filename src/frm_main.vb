Imports System.ComponentModel
Imports System.Reflection
Imports System.IO
Imports SFDL.FTP.FTP
Imports Crypto

Public Class frm_main

    ''' <summary>
    ''' The one client used by all browsing, container and command handlers. Each connect disposes
    ''' it if it is connected and puts a new instance here.
    ''' </summary>
    Private _ftp_client As New SFDL.FTP.FTP.FtpClient
    ''' <summary>
    ''' Helper for reading and writing XML profiles, converting encodings, parsing connection
    ''' strings and clearing the SFDL queue.
    ''' </summary>
    Private _tools As New Tools()
    ''' <summary>
    ''' Profile of the active connection. Its GetSetUseSpecialCharacterFix flag decides how paths
    ''' are escaped while browsing, and its settings are copied into the SFDL file, so it must match
    ''' the client in _ftp_client.
    ''' </summary>
    Private _ftp_server As New ConnectionInfo

    ''' <summary>
    ''' Disposes the client and ends the application when the form closes. Any exception raised
    ''' while doing so is swallowed, so it cannot block closing.
    ''' </summary>
    Private Sub frm_main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            _ftp_client.Dispose()
            ' Mono raises FormClosing again from Application.Exit, which would call it without end.
            If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs when OpenAsync finishes. On success it changes to the profile's start path if one is
    ''' set, otherwise it keeps the server's current directory; either way it then starts the
    ''' listing worker. Failures are shown and logged, and the Finally re-enables the tree and
    ''' quick-connect menu that the connect handlers disabled before opening.
    ''' </summary>
    Private Sub _ftp_client_open_async_event(ByVal sender As System.Object, ByVal e As SFDL.FTP.FTP.OpenAsyncCompletedEventArgs)
        Try
            If e.Error Is Nothing Then
                If Not String.IsNullOrEmpty(_ftp_server.GetSetPath) Then
                    _ftp_client.ChangeDirectory(_ftp_server.GetSetPath)
                    bgw_get_dir_list.RunWorkerAsync(_ftp_server.GetSetPath)
                Else
                    bgw_get_dir_list.RunWorkerAsync(_ftp_client.CurrentDirectory)
                End If
            Else
                MessageBox.Show(e.Error.Message, "Fehler beim verbinden!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                UpdateFTPLog("Fehler beim verbinden!", Enums.ResponseType.Client)
            End If

        Catch ex As Exception
            ' After a successful open, only a failed change to the start path reaches this check,
            ' so listing still starts. Any other error is reported as a connect failure.
            If ex.Message.StartsWith("Could not change working directory") Then
                bgw_get_dir_list.RunWorkerAsync("\")
            Else
                MessageBox.Show(ex.Message, "Fehler beim verbinden!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                UpdateFTPLog("Fehler beim verbinden!", Enums.ResponseType.Client)
            End If
        Finally
            tree_ftp_server.Enabled = True
            QuickConnectToolStripMenuItem.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line to the log from any thread and recolors only the new text. Example: with 10
    ''' characters already in the box and value "USER x", the text is appended and characters 10 to
    ''' 15 are selected and colored, blue for Client and green for Server; the line break stays
    ''' uncolored. A response type other than these two appends nothing but still moves the caret to
    ''' the end and scrolls.
    ''' </summary>
    Private Sub UpdateFTPLog(ByVal value As String, ByVal _response_type As Enums.ResponseType)

        ' Worker threads and client events call this method. Invoke re-enters it on the UI thread
        ' and waits until it has run.
        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(Sub() UpdateFTPLog(value, _response_type)))
        Else
            Dim last_position As Int32
            Select Case _response_type
                Case Enums.ResponseType.Client
                    last_position = rtb_log.Text.Length
                    rtb_log.AppendText(value & vbNewLine)
                    rtb_log.SelectionStart = last_position
                    rtb_log.SelectionLength = value.Length
                    rtb_log.SelectionColor = Color.Blue
                Case Enums.ResponseType.Server
                    last_position = rtb_log.Text.Length
                    rtb_log.AppendText(value & vbNewLine)
                    rtb_log.SelectionStart = last_position
                    rtb_log.SelectionLength = value.Length
                    rtb_log.SelectionColor = Color.Green
            End Select
            rtb_log.SelectionStart = rtb_log.Text.Length
            rtb_log.ScrollToCaret()
        End If

    End Sub
    ''' <summary>
    ''' Uses the same Invoke pattern as the log helper, because the listing worker cannot touch the
    ''' list view directly.
    ''' </summary>
    Private Sub ClearFTPItemList()

        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(Sub() ClearFTPItemList()))
        Else
            lv_ftp_server_items.Items.Clear()
        End If

    End Sub

    ''' <summary>
    ''' The up-one-level and change-directory handlers later read their path back from this text
    ''' box.
    ''' </summary>
    Private Sub UpdateCurrentFTPDir(ByVal value As String)

        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(Sub() UpdateCurrentFTPDir(value)))
        Else
            txt_current_ftp_path.Text = value
        End If

    End Sub

    ''' <summary>
    ''' Invoke waits for each add, so items appear in the order the worker sends them.
    ''' </summary>
    Private Sub AddListViewItem(ByVal value As ListViewItem)
        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(Sub() AddListViewItem(value)))
        Else
            lv_ftp_server_items.Items.Add(value)
        End If
    End Sub

    ''' <summary>
    ''' The folder must exist before UpdateFTPServers enumerates it, because Directory.GetFiles
    ''' throws for a missing directory.
    ''' </summary>
    Private Sub frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Directory.Exists(Path.Combine(Application.StartupPath, "FTPServer")) Then
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "FTPServer"))
        End If

        UpdateFTPServers()

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch: one root node at index 0 and one child per XML profile,
    ''' labelled with the profile's stored name rather than its file name. Files that fail to
    ''' deserialize are skipped silently. Status icons set by the server check are lost, because
    ''' every node is recreated.
    ''' </summary>
    Sub UpdateFTPServers()

        tree_ftp_server.Nodes.Clear()
        tree_ftp_server.Nodes.Add("FTP Server")

        For Each _file In Directory.GetFiles(Path.Combine(Application.StartupPath, "FTPServer"), "*.xml")
            Try
                Dim FTPServer As New ConnectionInfo()
                FTPServer = _tools.XMLDeSerialize(FTPServer, _file)
                tree_ftp_server.Nodes(0).Nodes.Add(FTPServer.GetSetName)

            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' The dialog's UpdateFTPServers event refreshes the tree while the dialog is open. Afterwards
    ''' the handler is removed and the default form instance disposed, so the next open gets a fresh
    ''' instance with no leftover handler.
    ''' </summary>
    Private Sub FTPServerHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServerHinzufügenToolStripMenuItem.Click

        AddHandler frm_ftp_server.UpdateFTPServers, AddressOf UpdateFTPServersEvent
        frm_ftp_server.ShowDialog()
        RemoveHandler frm_ftp_server.UpdateFTPServers, AddressOf UpdateFTPServersEvent
        frm_ftp_server.Dispose()

    End Sub

    Private Sub UpdateFTPServersEvent()
        UpdateFTPServers()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        _ftp_client.Dispose()
        Application.Exit()
    End Sub

    Private Sub FTPServerLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServerLöschenToolStripMenuItem.Click, LöschenToolStripMenuItem.Click
        ' Compares against the tree's top node, normally the root added by UpdateFTPServers, so
        ' selecting the root deletes nothing.
        If tree_ftp_server.TopNode.Text <> tree_ftp_server.SelectedNode.Text Then
            If MessageBox.Show("Wirklich löschen?", "Löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The file is found from the node text, lower-cased. Example: a node "MyServer"
                ' maps to "myserver.xml" in the FTPServer folder under the program. If no such
                ' file exists, nothing is deleted and the tree stays as it is.
                Dim file_path As String = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & tree_ftp_server.SelectedNode.Text.ToLower & ".xml")
                If File.Exists(file_path) Then
                    File.Delete(file_path)
                    UpdateFTPServers()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the selected profile by the same lower-cased file name rule and opens the server
    ''' dialog in edit mode with it. Nothing happens if the file is missing.
    ''' </summary>
    Private Sub FTPServerBearbeitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServerBearbeitenToolStripMenuItem.Click, BearbeitenToolStripMenuItem1.Click

        Dim file_path As String
        Dim FTPServer As New ConnectionInfo()
        file_path = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & tree_ftp_server.SelectedNode.Text.ToLower & ".xml")
        If File.Exists(file_path) Then
            FTPServer = _tools.XMLDeSerialize(FTPServer, file_path)

            frm_ftp_server.SetMod = True
            frm_ftp_server.SetFTPServer = FTPServer
            AddHandler frm_ftp_server.UpdateFTPServers, AddressOf UpdateFTPServersEvent
            frm_ftp_server.ShowDialog()
            RemoveHandler frm_ftp_server.UpdateFTPServers, AddressOf UpdateFTPServersEvent
            frm_ftp_server.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Connects to the selected profile, from the menu or by double-clicking the tree. The steps
    ''' run in this order: drop any open client, create a new client and profile, clear the
    ''' container, load the profile, copy its settings onto the client, disable the tree and
    ''' quick-connect menu, then open asynchronously. The container is cleared because an SFDL file
    ''' takes its connection data from the single active profile.
    ''' </summary>
    Private Sub VerbindenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerbindenToolStripMenuItem.Click, tree_ftp_server.DoubleClick

        Dim file_path As String
        file_path = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & tree_ftp_server.SelectedNode.Text.ToLower & ".xml")
        If File.Exists(file_path) Then

            If _ftp_client.IsConnected Then
                _ftp_client.Abort()
                _ftp_client.Close()
                _ftp_client.Dispose()
            End If
            _ftp_client = New SFDL.FTP.FTP.FtpClient
            _ftp_server = New ConnectionInfo
            lv_sfdl_container.Items.Clear()

            _ftp_server = _tools.XMLDeSerialize(_ftp_server, file_path)

            _ftp_client.Host = _ftp_server.GetSetHost
            _ftp_client.Port = _ftp_server.GetSetPort
            _ftp_client.FileTransferType = _ftp_server.GetSetTransferType
            _ftp_client.DataTransferMode = _ftp_server.GetSetTransferMode
            ' The stored encoding is an enum value, and Tools converts it into the Encoding object
            ' the client needs.
            _ftp_client.CharacterEncoding = _tools.ConvertEncodingEnumToEncoding(_ftp_server.GetSetCharacterEncoding)
            _ftp_client.SecurityProtocol = _ftp_server.GetSetSecurityProtocol

            _ftp_client.IsLoggingOn = True

            UpdateFTPLog("Stelle verbindung zum Server her....", Enums.ResponseType.Client)

            tree_ftp_server.Enabled = False
            QuickConnectToolStripMenuItem.Enabled = False

            ' Opening finishes in _ftp_client_open_async_event, which re-enables the controls
            ' disabled above.
            ConnectFTPServer(_ftp_client, _ftp_server.GetSetAuthRequired, _ftp_server.GetSetUsername, _ftp_server.GetSetPassword)

        End If

    End Sub

    ''' <summary>
    ''' Logs each command the client sends, replacing any PASS command with a fixed mask. The match
    ''' ignores case, so "pass secret" is logged as "PASS ********".
    ''' </summary>
    Private Sub _ftp_client_client_request_event(ByVal sender As Object, ByVal e As SFDL.FTP.FTP.FtpRequestEventArgs)
        Dim request_text As String = e.Request.Text
        If request_text IsNot Nothing AndAlso request_text.StartsWith("PASS", StringComparison.OrdinalIgnoreCase) Then
            request_text = "PASS ********"
        End If
        UpdateFTPLog(request_text, Enums.ResponseType.Client)
    End Sub

    Private Sub _ftp_client_server_response_event(ByVal sender As Object, ByVal e As SFDL.FTP.FTP.FtpResponseEventArgs)
        UpdateFTPLog(e.Response.Text, Enums.ResponseType.Server)
    End Sub

    ''' <summary>
    ''' Acts only when exactly one item is selected. ".." moves up from the text box path, and a
    ''' directory (state image 0) is entered by the full path in column 4; files do nothing. Each
    ''' successful change starts the listing worker again.
    ''' </summary>
    Private Sub lv_ftp_server_items_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv_ftp_server_items.DoubleClick

        If Not lv_ftp_server_items.SelectedItems.Count = 0 Then
            Try
                If lv_ftp_server_items.SelectedItems.Count = 1 Then
                    Dim _lvi As ListViewItem = lv_ftp_server_items.SelectedItems(0)
                    ' Going up one level works on the text box path. Example: "/pub/linux/" loses
                    ' its trailing slash, giving "/pub/linux", and is cut at the last "/" to give
                    ' "/pub". "/pub" becomes empty and is then set to "/". Paths without "/" are
                    ' cut at "\" instead. A path with neither separator makes Remove throw, and
                    ' the Catch below shows its message.
                    If _lvi.Text = ".." Then
                        Dim _path = txt_current_ftp_path.Text
                        If _path.Contains("/") Then
                            If _path.EndsWith("/") Then
                                _path = _path.Remove(_path.Length - 1, 1)
                            End If
                            _path = _path.Remove(_path.LastIndexOf("/"))
                            If String.IsNullOrEmpty(_path) Then
                                _path = "/"
                            End If
                        Else
                            If _path.EndsWith("\") Then
                                _path = _path.Remove(_path.Length - 1, 1)
                            End If
                            _path = _path.Remove(_path.LastIndexOf("\"))

                            If String.IsNullOrEmpty(_path) Then
                                _path = "\"
                            End If
                        End If
                        ' When the profile's special-character fix is on, each "ÿ" in the path is
                        ' doubled before sending, so "/aÿb" becomes "/aÿÿb". The directory-entry,
                        ' container and change-directory handlers double it the same way.
                        If _ftp_server.GetSetUseSpecialCharacterFix Then
                            _path = _path.Replace("ÿ", "ÿÿ")
                        End If
                        _ftp_client.ChangeDirectory(_path)
                        bgw_get_dir_list.RunWorkerAsync()
                    Else
                        Dim current_dir As String = String.Empty
                        If _lvi.StateImageIndex = 0 Then
                            ' Column 4 holds the item's full path, as filled in by the listing
                            ' worker.
                            current_dir = _lvi.SubItems(4).Text
                            If _ftp_server.GetSetUseSpecialCharacterFix Then
                                current_dir = current_dir.Replace("ÿ", "ÿÿ")
                            End If
                            _ftp_client.ChangeDirectory(current_dir)
                            bgw_get_dir_list.RunWorkerAsync()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler beim wechseln des Verzeichnisses!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread after each successful directory change. It clears the list, shows
    ''' the server's working directory, adds a ".." entry with state image 2, then adds one row per
    ''' listed item. Any failure is passed to ProgressChanged with progress 0 rather than shown
    ''' here.
    ''' </summary>
    Private Sub bgw_get_dir_list_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_get_dir_list.DoWork
        Dim dir_list As FtpItemCollection

        ClearFTPItemList()

        Try
            UpdateCurrentFTPDir(_ftp_client.GetWorkingDirectory())

            Dim lv_parent As New ListViewItem
            lv_parent.Text = ".."
            lv_parent.StateImageIndex = 2
            AddListViewItem(lv_parent)

            dir_list = _ftp_client.GetDirList()
            For Each item In dir_list
                Dim lv_item As New ListViewItem
                lv_item.UseItemStyleForSubItems = True

                ' Item types other than Directory and File get no image, so they can be neither
                ' opened nor added to the download list.
                Select Case item.ItemType
                    Case FtpItemType.Directory
                        lv_item.StateImageIndex = 0
                    Case FtpItemType.File
                        lv_item.StateImageIndex = 1
                End Select

                ' Column order is fixed and read elsewhere by index: 0 name, 1 size, 2 modified, 3
                ' attributes, 4 full path. The container handler copies column 1 as the size and
                ' column 4 as the path.
                lv_item.Text = item.Name
                lv_item.SubItems.Add(item.Size.ToString)
                lv_item.SubItems.Add(CStr(item.Modified))
                lv_item.SubItems.Add(item.Attributes)
                lv_item.SubItems.Add(item.FullPath)

                AddListViewItem(lv_item)

            Next

        Catch ex As Exception
            bgw_get_dir_list.ReportProgress(0, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Progress 0 is the only value the listing worker reports, and it always carries the
    ''' exception. ProgressChanged runs on the UI thread, so the message box can be shown here.
    ''' </summary>
    Private Sub bgw_get_dir_list_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_get_dir_list.ProgressChanged
        If e.ProgressPercentage = 0 Then
            Dim ex As Exception = CType(e.UserState, Exception)
            MessageBox.Show(ex.Message, "Fehler beim lesen der Verzeichnisse!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Adds the selected server items to the container. A file (state image 1) becomes one entry
    ''' with its full path and size; a directory (state image 0) is entered, and each File item from
    ''' GetDirListDeep becomes an entry. Every entry gets an empty third column for an MD5 hash. Any
    ''' error ends the loop silently, and entries added before it stay.
    ''' </summary>
    Private Sub ZuSFDLContainerHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuSFDLContainerHinzufügenToolStripMenuItem.Click
        Try
            Dim file_path As String = String.Empty
            For Each _item As ListViewItem In lv_ftp_server_items.SelectedItems
                If _item.StateImageIndex = 1 Then
                    Dim lv As New ListViewItem
                    file_path = _item.SubItems(4).Text
                    If _ftp_server.GetSetUseSpecialCharacterFix Then
                        file_path = file_path.Replace("ÿ", "ÿÿ")
                        ' The first entry added to an empty container sets the directory root
                        ' label. For a file this is the current path, for a directory the
                        ' directory's own path, and later additions leave it unchanged.
                        If lv_sfdl_container.Items.Count = 0 Then
                            lbl_directory_root.Text = txt_current_ftp_path.Text.Replace("ÿ", "ÿÿ")
                        End If
                    Else
                        If lv_sfdl_container.Items.Count = 0 Then
                            lbl_directory_root.Text = txt_current_ftp_path.Text
                        End If
                    End If
                    lv.Text = file_path
                    lv.SubItems.Add(_item.SubItems(1).Text)
                    lv.SubItems.Add(String.Empty)
                    lv_sfdl_container.Items.Add(lv)
                End If
                If _item.StateImageIndex = 0 Then
                    file_path = _item.SubItems(4).Text
                    If _ftp_server.GetSetUseSpecialCharacterFix Then
                        file_path = file_path.Replace("ÿ", "ÿÿ")
                    End If
                    If lv_sfdl_container.Items.Count = 0 Then
                        lbl_directory_root.Text = file_path
                    End If
                    ' Leaves the server's working directory set to the selected folder afterwards;
                    ' the browsing list is not refreshed.
                    _ftp_client.ChangeDirectory(file_path)
                    For Each Item In _ftp_client.GetDirListDeep(file_path)
                        ' A failing item is skipped, so the rest of the deep listing is still
                        ' added.
                        Try
                            If Item.ItemType = FtpItemType.File Then
                                Dim lv As New ListViewItem
                                lv.Text = Item.FullPath
                                lv.SubItems.Add(CStr(Item.Size))
                                lv.SubItems.Add(String.Empty)
                                lv_sfdl_container.Items.Add(lv)
                            End If

                        Catch ex As Exception

                        End Try
                    Next
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes each selected entry from the container.
    ''' </summary>
    Private Sub DateiEntfernenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateiEntfernenToolStripMenuItem.Click
        For Each _lvi In lv_sfdl_container.SelectedItems
            lv_sfdl_container.Items.Remove(_lvi)
        Next

    End Sub

    ''' <summary>
    ''' Builds the SFDL data from the active profile and the container, then hands it to
    ''' frm_create_sfdl. Each entry becomes a FileInfo holding its full path, file name, directory,
    ''' the shared directory root, its size and its hash column. Every error, including the
    ''' empty-container check, ends in one message box.
    ''' </summary>
    Private Sub SFDLDateiErstellenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SFDLDateiErstellenToolStripMenuItem.Click
        Dim _SFDLFile As New SFDL_File()
        Dim _items As New List(Of FileInfo)
        Try

            If lv_sfdl_container.Items.Count = 0 Then
                Throw New Exception("Du musst erst Dateien zum SFDL Container hinzufügen bevor du eine Datei erstellen kannst!")
            End If
            ' Every connection setting is copied field by field from the active profile, so the
            ' SFDL file describes the server that was browsed, including its credentials and
            ' special-character flag.
            _SFDLFile.GetSetConnectionInfo.GetSetHost = _ftp_server.GetSetHost
            _SFDLFile.GetSetConnectionInfo.GetSetAuthRequired = _ftp_server.GetSetAuthRequired
            _SFDLFile.GetSetConnectionInfo.GetSetCharacterEncoding = _ftp_server.GetSetCharacterEncoding
            _SFDLFile.GetSetConnectionInfo.GetSetName = _ftp_server.GetSetName
            _SFDLFile.GetSetConnectionInfo.GetSetPassword = _ftp_server.GetSetPassword
            _SFDLFile.GetSetConnectionInfo.GetSetPath = _ftp_server.GetSetPath
            _SFDLFile.GetSetConnectionInfo.GetSetPort = _ftp_server.GetSetPort
            _SFDLFile.GetSetConnectionInfo.GetSetSecurityProtocol = _ftp_server.GetSetSecurityProtocol
            _SFDLFile.GetSetConnectionInfo.GetSetTransferMode = _ftp_server.GetSetTransferMode
            _SFDLFile.GetSetConnectionInfo.GetSetTransferType = _ftp_server.GetSetTransferType
            _SFDLFile.GetSetConnectionInfo.GetSetUsername = _ftp_server.GetSetUsername
            _SFDLFile.GetSetConnectionInfo.GetSetUseSpecialCharacterFix = _ftp_server.GetSetUseSpecialCharacterFix
            ' A profile whose name is Nothing gets "QuickConnect" as the name written to the SFDL
            ' data.
            If _SFDLFile.GetSetConnectionInfo.GetSetName Is Nothing Then
                _SFDLFile.GetSetConnectionInfo.GetSetName = "QuickConnect"
            End If
            For Each _item As ListViewItem In lv_sfdl_container.Items
                Dim _file_info As New FileInfo
                _file_info.GetSetFileFullPath = _item.Text
                _file_info.GetSetFileName = Path.GetFileName(_item.Text)
                ' The directory is the full path with the file name removed from its end. Example:
                ' "/pub/a/file.bin" with name "file.bin" gives "/pub/a/".
                _file_info.GetSetDirectoryPath = _file_info.GetSetFileFullPath.Remove(_file_info.GetSetFileFullPath.Length - _file_info.GetSetFileName.Length)
                _file_info.GetSetDirectoryRoot = lbl_directory_root.Text
                ' The size text comes from column 1. CLng throws on text that is not a number,
                ' which aborts the whole export into the message box.
                _file_info.GetSetFileSize = CLng(_item.SubItems.Item(1).Text)
                ' Column 2 is the MD5 hash column, which starts empty when an entry is added.
                _file_info.GetSetMD5FileHash = _item.SubItems.Item(2).Text
                _items.Add(_file_info)
            Next
            _SFDLFile.GetSetFileInfoList = _items
            frm_create_sfdl.SFDLFile = _SFDLFile
            frm_create_sfdl.ShowDialog()
            frm_create_sfdl.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Runs when the menu opens, so the create-SFDL entry is available only while the container has
    ''' entries.
    ''' </summary>
    Private Sub ExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtrasToolStripMenuItem.Click
        If lv_sfdl_container.Items.Count = 0 Then
            SFDLDateiErstellenToolStripMenuItem.Enabled = False
        Else
            SFDLDateiErstellenToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected entry's path is passed to the MD5 dialog, however many are selected.
    ''' </summary>
    Private Sub MD5HashHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MD5HashHinzufügenToolStripMenuItem.Click
        If lv_sfdl_container.SelectedItems.Count <> 0 Then
            frm_add_md5.GetSetItem = lv_sfdl_container.SelectedItems.Item(0).Text

            frm_add_md5.ShowDialog()
            frm_add_md5.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Closes the client only when it is connected, and empties the server list either way.
    ''' </summary>
    Private Sub VerbindungTrennenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerbindungTrennenToolStripMenuItem.Click
        If _ftp_client.IsConnected Then
            _ftp_client.Close()
            _ftp_client.Dispose()
        End If
        lv_ftp_server_items.Items.Clear()
        _tools.ClearSFDLQueue()
    End Sub

    ''' <summary>
    ''' Sends the typed path, doubled as in the other handlers when the fix is on, and relists.
    ''' While disconnected, the click does nothing.
    ''' </summary>
    Private Sub cmd_change_dir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_change_dir.Click
        If _ftp_client.IsConnected Then
            Try
                Dim _path As String = txt_current_ftp_path.Text
                If _ftp_server.GetSetUseSpecialCharacterFix Then
                    _path = _path.Replace("ÿ", "ÿÿ")
                End If
                _ftp_client.ChangeDirectory(_path)

                bgw_get_dir_list.RunWorkerAsync()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler beim wechseln des Verzeichnisses!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The typed text is sent unchanged with Quote. Cancelling the InputBox yields an empty string,
    ''' which is sent as well.
    ''' </summary>
    Private Sub BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BenutzerdefiniertenFTPBefehlSendenToolStripMenuItem.Click
        Try
            _ftp_client.Quote(InputBox("Bitte FTP-Befehl eingeben:", "Benutzerdefinierter Befehl", ""))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Custom Command Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Asks first; only a Yes answer calls ClearSFDLQueue.
    ''' </summary>
    Private Sub LeerenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeerenToolStripMenuItem.Click

        If MessageBox.Show("Alle Einträge entfernen?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            _tools.ClearSFDLQueue()
        End If
    End Sub

    ''' <summary>
    ''' Lets the root be typed by hand. Cancelling the InputBox sets it to an empty string.
    ''' </summary>
    Private Sub lbl_directory_root_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_directory_root.Click
        lbl_directory_root.Text = InputBox("Pfad eingeben:")
    End Sub

    ''' <summary>
    ''' Renames a profile: it loads the profile, asks for a new name preset with the current one,
    ''' writes it under the new lower-cased file name and refreshes the tree. An empty name, which a
    ''' cancelled InputBox also yields, is raised as an exception and shown in the message box.
    ''' </summary>
    Private Sub UmbennenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UmbennenToolStripMenuItem.Click
        Try
            Dim file_path As String
            Dim FTPServer As New ConnectionInfo()
            file_path = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & tree_ftp_server.SelectedNode.Text.ToLower & ".xml")
            If File.Exists(file_path) Then
                FTPServer = _tools.XMLDeSerialize(FTPServer, file_path)
                Dim _new_name As String
                _new_name = InputBox("Neuer Name:", "Umbennen", FTPServer.GetSetName)
                If String.IsNullOrEmpty(_new_name) Then
                    Throw New Exception("Neuer Name darf nicht leer sein!")
                Else
                    FTPServer.GetSetName = _new_name
                End If
                ' The new file is written before the old one is deleted, so a failed write leaves
                ' the original profile in place. A name that gives the same file keeps it.
                Dim new_file_path As String = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & FTPServer.GetSetName.ToLower & ".xml")
                _tools.XMLSerialize(FTPServer, new_file_path)
                If new_file_path <> file_path Then File.Delete(file_path)
                UpdateFTPServers()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "So Nicht", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem.Click
        frm_settings.ShowDialog()
        frm_settings.Dispose()
    End Sub

    ''' <summary>
    ''' Attaches the open-completed and log handlers to the given client, which hides the
    ''' _ftp_client field, then starts an asynchronous open. All three callers pass a freshly
    ''' created client, so each instance gets each handler once. When authentication is off, the
    ''' fixed "anonymous"/"password" pair is used and the given credentials are ignored.
    ''' </summary>
    Private Sub ConnectFTPServer(ByVal _ftp_client As FtpClient, ByVal _auth_required As Boolean, Optional ByVal _username As String = "anonymous", Optional ByVal _password As String = "")

        AddHandler _ftp_client.OpenAsyncCompleted, AddressOf _ftp_client_open_async_event
        AddHandler _ftp_client.ServerResponse, AddressOf _ftp_client_server_response_event
        AddHandler _ftp_client.ClientRequest, AddressOf _ftp_client_client_request_event

        If _auth_required Then
            _ftp_client.OpenAsync(_username, _password)
        Else
            _ftp_client.OpenAsync("anonymous", "password")
        End If


    End Sub

    Private Sub ActiveModusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveModusToolStripMenuItem.Click

        Dim tmp_ftp_str As String = String.Empty

        If _ftp_client.IsConnected Then
            _ftp_client.Close()
            _ftp_client.Dispose()
        End If
        _ftp_client = New SFDL.FTP.FTP.FtpClient
        _ftp_server = New ConnectionInfo

        Try

            If My.Computer.Clipboard.ContainsText Then
                tmp_ftp_str = My.Computer.Clipboard.GetText
            End If

            ' A clipboard without text leaves the string empty, which fails this check and is
            ' reported through the Catch.
            If tmp_ftp_str.StartsWith("ftp://") Then
                _ftp_server = _tools.ParseFTPConnectionString(tmp_ftp_str)
            Else
                Throw New Exception("Es wurde kein gültiger FTP Connection String gefunden!")
            End If

            _ftp_client.Host = _ftp_server.GetSetHost
            _ftp_client.Port = _ftp_server.GetSetPort
            _ftp_client.FileTransferType = TransferType.Binary
            _ftp_client.DataTransferMode = TransferMode.Active
            _ftp_server.GetSetSecurityProtocol = FtpSecurityProtocol.None
            _ftp_server.GetSetTransferMode = TransferMode.Active
            _ftp_server.GetSetTransferType = TransferType.Binary
            _ftp_server.GetSetUseSpecialCharacterFix = False
            _ftp_client.IsLoggingOn = True

            ConnectFTPServer(_ftp_client, _ftp_server.GetSetAuthRequired, _ftp_server.GetSetUsername, _ftp_server.GetSetPassword)

        Catch ex As Exception

            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Works like the active-mode handler, except that the client and profile use passive transfer
    ''' mode.
    ''' </summary>
    Private Sub PassiveModusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PassiveModusToolStripMenuItem.Click
        Dim tmp_ftp_str As String = String.Empty

        If _ftp_client.IsConnected Then
            _ftp_client.Close()
            _ftp_client.Dispose()
        End If
        _ftp_client = New SFDL.FTP.FTP.FtpClient
        _ftp_server = New ConnectionInfo

        Try

            If My.Computer.Clipboard.ContainsText Then
                tmp_ftp_str = My.Computer.Clipboard.GetText
            End If

            If tmp_ftp_str.StartsWith("ftp://") Then
                _ftp_server = _tools.ParseFTPConnectionString(tmp_ftp_str)
            Else
                Throw New Exception("Es wurde kein gültiger FTP Connection String gefunden!")
            End If

            _ftp_client.Host = _ftp_server.GetSetHost
            _ftp_client.Port = _ftp_server.GetSetPort
            _ftp_client.FileTransferType = TransferType.Binary
            _ftp_client.DataTransferMode = TransferMode.Passive
            _ftp_server.GetSetSecurityProtocol = FtpSecurityProtocol.None
            _ftp_server.GetSetTransferMode = TransferMode.Passive
            _ftp_server.GetSetTransferType = TransferType.Binary
            _ftp_server.GetSetUseSpecialCharacterFix = False
            _ftp_client.IsLoggingOn = True

            ConnectFTPServer(_ftp_client, _ftp_server.GetSetAuthRequired, _ftp_server.GetSetUsername, _ftp_server.GetSetPassword)

        Catch ex As Exception

            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ÜberSFDLNETCreatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜberSFDLNETCreatorToolStripMenuItem.Click

        AboutBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Checks every saved profile after confirmation. Profiles are found from the tree's child
    ''' nodes by the lower-cased file name rule, and nodes with no matching file are skipped. The
    ''' worker's completion handler re-enables the tree and quick-connect menu.
    ''' </summary>
    Private Sub FTPServerPrüfenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FTPServerPrüfenToolStripMenuItem.Click

        Dim _ftp_con_list As New List(Of ConnectionInfo)

        If MessageBox.Show("Willst du wirklich alle FTP Server auf ihre Verfügbarkeit prüfen?", "FTP Server prüfen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            tree_ftp_server.Enabled = False
            QuickConnectToolStripMenuItem.Enabled = False

            For Each _node As TreeNode In tree_ftp_server.Nodes(0).Nodes

                ' A local profile variable that hides the field of the same name, so the active
                ' connection's profile is untouched.
                Dim _ftp_server As New ConnectionInfo()

                Dim _file_path As String = Path.Combine(Application.StartupPath, "FTPServer" & Path.DirectorySeparatorChar & _node.Text.ToLower & ".xml")

                If File.Exists(_file_path) Then

                    _ftp_server = _tools.XMLDeSerialize(_ftp_server, _file_path)
                    _ftp_con_list.Add(_ftp_server)

                End If

            Next

            rtb_log.Clear()
            If _ftp_con_list.Count = 0 Then
                UpdateFTPLog("Keine FTP Server zum prüfen gefunden...", Enums.ResponseType.Client)
            Else
                UpdateFTPLog("Prüfe FTP Server...bitte warten...", Enums.ResponseType.Client)
                bgw_checkftp_server.RunWorkerAsync(_ftp_con_list)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Tests the profiles one after another on the worker thread, with a new client for each,
    ''' timeouts of 500 and client logging off. Each result goes to ProgressChanged as a name and a
    ''' status, and log lines pass through UpdateFTPLog's Invoke.
    ''' </summary>
    Private Sub bgw_checkftp_server_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw_checkftp_server.DoWork
        Dim _arg_ftp_server = CType(e.Argument, List(Of ConnectionInfo))

        For Each _server As ConnectionInfo In _arg_ftp_server
            Dim _ftp_client As New SFDL.FTP.FTP.FtpClient
            Dim _progress_info As New bgw_ftp_server_progress_info()
            Try
                _progress_info.FTPServerName = _server.GetSetName
                UpdateFTPLog("Teste Server " & _server.GetSetName, Enums.ResponseType.Client)
                _ftp_client.Host = _server.GetSetHost
                _ftp_client.Port = _server.GetSetPort
                _ftp_client.FileTransferType = _server.GetSetTransferType
                _ftp_client.DataTransferMode = _server.GetSetTransferMode
                _ftp_client.CommandTimeout = 500
                _ftp_client.TcpTimeout = 500
                _ftp_client.TransferTimeout = 500
                _ftp_client.IsLoggingOn = False

                ' Empty credentials are filled with "anonymous" and "password" on the in-memory
                ' copy in the list only; nothing here saves it.
                If String.IsNullOrEmpty(_server.GetSetUsername) Then
                    _server.GetSetUsername = "anonymous"
                End If
                If String.IsNullOrEmpty(_server.GetSetPassword) Then
                    _server.GetSetPassword = "password"
                End If

                _ftp_client.Open(_server.GetSetUsername, _server.GetSetPassword)
                UpdateFTPLog("Verbindung zum Server " & _server.GetSetName & " erfolgreich hergestellt!", Enums.ResponseType.Client)

                If Not String.IsNullOrEmpty(_server.GetSetPath) Then
                    _ftp_client.ChangeDirectory(_server.GetSetPath)
                    UpdateFTPLog("Verzeichnis wechsel erfolgreich!", Enums.ResponseType.Client)
                End If
                _progress_info.FTPServerStatus = State.OK

            Catch ex As Exception
                ' Status rule: a directory change that fails after a successful login gives
                ' Warnung, any other failure gives Fehler, and reaching the end of the Try gives
                ' OK.
                If ex.Message.StartsWith("Could not change working directory to") Then
                    _progress_info.FTPServerStatus = State.Warnung
                    UpdateFTPLog("Verzeichnis konnte nicht gewechselt werden!", Enums.ResponseType.Client)
                Else
                    _progress_info.FTPServerStatus = State.Fehler
                    UpdateFTPLog("Verbindung zum Server konnte nicht hergestellt werden!", Enums.ResponseType.Client)
                End If
            Finally
                ' The Finally reports every server, failed ones included, so each checked node
                ' gets an icon.
                If _ftp_client.IsConnected Then
                    _ftp_client.Dispose()
                End If
                bgw_checkftp_server.ReportProgress(0, _progress_info)
            End Try
        Next

        UpdateFTPLog("FTP Server Check abgeschlossen!", Enums.ResponseType.Client)
    End Sub

    ''' <summary>
    ''' Marks each tree node whose text equals the reported name. Nodes show the profile name, so a
    ''' name match is enough, and duplicate names all get the same icon. The icon indexes are 4 for
    ''' OK, 5 for Warnung and 6 for Fehler.
    ''' </summary>
    Private Sub bgw_checkftp_server_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_checkftp_server.ProgressChanged

        Dim _progress_info = CType(e.UserState, bgw_ftp_server_progress_info)

        For Each _node As TreeNode In tree_ftp_server.Nodes(0).Nodes
            If _node.Text.Equals(_progress_info.FTPServerName) Then
                Select Case _progress_info.FTPServerStatus

                    Case State.OK
                        _node.ImageIndex = 4
                    Case State.Warnung
                        _node.ImageIndex = 5
                    Case State.Fehler
                        _node.ImageIndex = 6
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Expands the tree so the new icons are visible, and re-enables the controls that were
    ''' disabled when the check started.
    ''' </summary>
    Private Sub bgw_checkftp_server_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw_checkftp_server.RunWorkerCompleted
        tree_ftp_server.ExpandAll()
        tree_ftp_server.Enabled = True
        QuickConnectToolStripMenuItem.Enabled = True
    End Sub
End Class
