Imports Crypto

Public Class frm_create_sfdl

    ''' <summary>
    ''' Set through SFDLFile by the main form before the Save button is pressed. cmd_save_Click
    ''' writes into this object without a null check, and EncryptSFDLFile changes its values in
    ''' place, so the object the caller handed in keeps whatever was written into it.
    ''' </summary>
    Private _sfdl_file As SFDL_File
    Private _tools As New Tools()

    ''' <summary>
    ''' The file to write, filled by the main form with the connection and the container's entries.
    ''' </summary>
    Public Property SFDLFile As SFDL_File
        Get
            Return _sfdl_file
        End Get
        Set(value As SFDL_File)
            _sfdl_file = value
        End Set
    End Property

    Private Sub frm_create_sfdl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_uploader.Text = My.Settings.Uploader
        num_max_download_threads.Value = My.Settings.MaxDownloadThreads
    End Sub

    Private Sub cmd_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_save.Click
        ' A cancelled save dialog returns before any field is copied or encrypted, so the object
        ' stays as the caller handed it over.
        If sfd_sfdl_file.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        _sfdl_file.GetSetDescription = txt_description.Text
        _sfdl_file.GetsetUploader = txt_uploader.Text
        _sfdl_file.GetSetMaxDownloadThread = CInt(num_max_download_threads.Value)
        ' With an empty password nothing is encrypted, GetSetEncryptet is not set here, and the
        ' file is written readable. Encryption must come before XMLSerialize, because the
        ' serializer writes whatever values the object holds at that moment.
        If Not String.IsNullOrEmpty(txt_password.Text) Then
            EncryptSFDLFile(txt_password.Text)
        End If

        _tools.XMLSerialize(_sfdl_file, sfd_sfdl_file.FileName)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Connection and path data are stored encrypted; description and uploader stay readable.
    ''' </summary>
    Private Sub EncryptSFDLFile(ByVal _password As String)
        Dim _crypto As New AESCrypto()
        With _sfdl_file.GetSetConnectionInfo
            ' EncryptString makes a new random IV on each call, so two equal values, such as the
            ' same path twice, give different Base64 texts. A field that is Nothing stays Nothing.
            .GetSetHost = _crypto.EncryptString(.GetSetHost, _password)
            .GetSetUsername = _crypto.EncryptString(.GetSetUsername, _password)
            .GetSetPassword = _crypto.EncryptString(.GetSetPassword, _password)
            .GetSetPath = _crypto.EncryptString(.GetSetPath, _password)
        End With
        For Each _file As FileInfo In _sfdl_file.GetSetFileInfoList
            _file.GetSetFileName = _crypto.EncryptString(_file.GetSetFileName, _password)
            _file.GetSetFileFullPath = _crypto.EncryptString(_file.GetSetFileFullPath, _password)
            _file.GetSetDirectoryPath = _crypto.EncryptString(_file.GetSetDirectoryPath, _password)
            _file.GetSetDirectoryRoot = _crypto.EncryptString(_file.GetSetDirectoryRoot, _password)
        Next
        ' Marks the file so that its host, login and path values can be told apart from plain
        ' ones.
        _sfdl_file.GetSetEncryptet = True
    End Sub

End Class
