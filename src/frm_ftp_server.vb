Imports System.IO
Imports SFDL.FTP.FTP

Public Class frm_ftp_server

    ''' <summary>
    ''' Decides two things: whether Load fills the fields from _ftp_server, and whether
    ''' cmd_save_Click may delete the file under the old name.
    ''' </summary>
    Private _mod As Boolean = False
    ''' <summary>
    ''' A new profile starts from a fresh ConnectionInfo. In edit mode the caller's object replaces
    ''' it through SetFTPServer, and cmd_save_Click overwrites that very object.
    ''' </summary>
    Private _ftp_server As New ConnectionInfo()
    Private _tools As New Tools()

    ''' <summary>
    ''' Raised after a profile is saved, so the tree of the main form can be refreshed.
    ''' </summary>
    Public Event UpdateFTPServers()

    ''' <summary>
    ''' True when an existing profile (SetFTPServer) is edited.
    ''' </summary>
    Public Property SetMod As Boolean
        Get
            Return _mod
        End Get
        Set(value As Boolean)
            _mod = value
        End Set
    End Property

    Public Property SetFTPServer As ConnectionInfo
        Get
            Return _ftp_server
        End Get
        Set(value As ConnectionInfo)
            _ftp_server = value
        End Set
    End Property

    Private Sub frm_ftp_server_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _mod Then
            txt_name.Text = _ftp_server.GetSetName
            txt_host.Text = _ftp_server.GetSetHost
            num_port.Value = _ftp_server.GetSetPort
            txt_path.Text = _ftp_server.GetSetPath
            chk_auth_required.Checked = _ftp_server.GetSetAuthRequired
            txt_username.Text = _ftp_server.GetSetUsername
            txt_password.Text = _ftp_server.GetSetPassword
            chk_special_character_fix.Checked = _ftp_server.GetSetUseSpecialCharacterFix
        End If
        ' The combo boxes are filled in both modes. For a new profile the selection is whatever
        ' default the fresh ConnectionInfo holds, and it only shows if that value equals one of
        ' the added enum values.
        FillComboBox(cmb_transfer_mode, [Enum].GetValues(GetType(TransferMode)), _ftp_server.GetSetTransferMode)
        FillComboBox(cmb_transfer_type, [Enum].GetValues(GetType(TransferType)), _ftp_server.GetSetTransferType)
        FillComboBox(cmb_character_encoding, [Enum].GetValues(GetType(Enums.CharacterEncoding)), _ftp_server.GetSetCharacterEncoding)
        FillComboBox(cmb_security_protocol, [Enum].GetValues(GetType(FtpSecurityProtocol)), _ftp_server.GetSetSecurityProtocol)
        ' Called by hand because setting Checked in Load raises CheckedChanged only when the value
        ' changes. For a new profile with the box unchecked, the user and password boxes would
        ' otherwise stay enabled.
        chk_auth_required_CheckedChanged(chk_auth_required, EventArgs.Empty)
    End Sub

    Private Sub FillComboBox(ByVal _combo_box As ComboBox, ByVal _values As Array, ByVal _selected As Object)
        For Each _value In _values
            _combo_box.Items.Add(_value)
        Next
        _combo_box.SelectedItem = _selected
    End Sub

    Private Sub chk_auth_required_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_auth_required.CheckedChanged
        txt_username.Enabled = chk_auth_required.Checked
        txt_password.Enabled = chk_auth_required.Checked
    End Sub

    ''' <summary>
    ''' Writes the profile as FTPServer/(name lowercased).xml; an edit that changes the name removes
    ''' the file under the old name.
    ''' </summary>
    Private Sub cmd_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_save.Click
        If String.IsNullOrEmpty(txt_name.Text) OrElse String.IsNullOrEmpty(txt_host.Text) Then
            MessageBox.Show("Name und Host dürfen nicht leer sein!", "FTP Server", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Taken before GetSetName is overwritten, so a rename can still find the file written
        ' under the former name.
        Dim old_name As String = _ftp_server.GetSetName
        _ftp_server.GetSetName = txt_name.Text
        _ftp_server.GetSetHost = txt_host.Text
        _ftp_server.GetSetPort = CInt(num_port.Value)
        _ftp_server.GetSetPath = txt_path.Text
        _ftp_server.GetSetAuthRequired = chk_auth_required.Checked
        ' Saved even when authentication is off; the disabled text boxes keep their text.
        _ftp_server.GetSetUsername = txt_username.Text
        _ftp_server.GetSetPassword = txt_password.Text
        ' SelectedItem is an Object and is converted late to the enum. If nothing is selected,
        ' Nothing becomes the enum's zero member, such as UTF8 for the encoding.
        _ftp_server.GetSetTransferMode = cmb_transfer_mode.SelectedItem
        _ftp_server.GetSetTransferType = cmb_transfer_type.SelectedItem
        _ftp_server.GetSetCharacterEncoding = cmb_character_encoding.SelectedItem
        _ftp_server.GetSetSecurityProtocol = cmb_security_protocol.SelectedItem
        _ftp_server.GetSetUseSpecialCharacterFix = chk_special_character_fix.Checked

        ' The same path as frm_main looks profiles up by, also for a name that begins with "/".
        Dim ftp_server_dir As String = Path.Combine(Application.StartupPath, "FTPServer") & Path.DirectorySeparatorChar
        ' The file name is the lowercased profile name, so "Pub" and "pub" both write pub.xml and
        ' the later save replaces the earlier one.
        _tools.XMLSerialize(_ftp_server, ftp_server_dir & _ftp_server.GetSetName.ToLower & ".xml")
        ' The new file is written before the old one is deleted, so a failed write leaves the old
        ' profile in place. Renaming "Pub" to "PUB" deletes nothing, since both lowercase to the
        ' file just written.
        If _mod AndAlso Not String.IsNullOrEmpty(old_name) AndAlso old_name.ToLower <> _ftp_server.GetSetName.ToLower Then
            File.Delete(ftp_server_dir & old_name.ToLower & ".xml")
        End If

        ' Raised before Close, so the main form's handler can reload the tree while this form
        ' still exists.
        RaiseEvent UpdateFTPServers()
        Me.Close()
    End Sub

End Class
