' Stand-in for the FTP library SFDL.FTP (not available): the client the program calls, with only
' the members it uses. The FTP work is handed to the NuGet package FluentFTP.
Imports System.ComponentModel

Namespace FTP

    Public Class OpenAsyncCompletedEventArgs
        Inherits AsyncCompletedEventArgs

        Public Sub New(ByVal _error As Exception)
            MyBase.New(_error, False, Nothing)
        End Sub
    End Class

    Public Class FtpRequest
        Public Property Text As String
    End Class

    Public Class FtpResponse
        Public Property Text As String
    End Class

    Public Class FtpRequestEventArgs
        Inherits EventArgs
        Public Property Request As FtpRequest
    End Class

    Public Class FtpResponseEventArgs
        Inherits EventArgs
        Public Property Response As FtpResponse
    End Class

    Public Class FtpClient
        Implements IDisposable

        Private ReadOnly _client As New FluentFTP.FtpClient()
        Private WithEvents _open_worker As New BackgroundWorker()

        ''' <summary>Raised on the thread that called OpenAsync; Error holds a failed connect or login.</summary>
        Public Event OpenAsyncCompleted As EventHandler(Of OpenAsyncCompletedEventArgs)
        ''' <summary>Every command sent, while IsLoggingOn is true.</summary>
        Public Event ClientRequest As EventHandler(Of FtpRequestEventArgs)
        ''' <summary>Every reply received, while IsLoggingOn is true.</summary>
        Public Event ServerResponse As EventHandler(Of FtpResponseEventArgs)

        Public Property IsLoggingOn As Boolean

        Public Sub New()
            _client.Config.LogDurations = False
            _client.Config.LogUserName = True
            _client.LegacyLogger = AddressOf Log
        End Sub

        ' FluentFTP logs a command sent as "Command:  TEXT" and each reply line as "Response: TEXT".
        Private Sub Log(ByVal _level As FluentFTP.FtpTraceLevel, ByVal _message As String)
            If Not IsLoggingOn Then Return
            For Each _line In _message.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                If _line.StartsWith("Command:") Then
                    RaiseEvent ClientRequest(Me, New FtpRequestEventArgs With {.Request = New FtpRequest With {.Text = _line.Substring(8).Trim()}})
                ElseIf _line.StartsWith("Response:") Then
                    RaiseEvent ServerResponse(Me, New FtpResponseEventArgs With {.Response = New FtpResponse With {.Text = _line.Substring(9).Trim()}})
                End If
            Next
        End Sub

        Public Property Host As String
            Get
                Return _client.Host
            End Get
            Set(value As String)
                _client.Host = value
            End Set
        End Property

        Public Property Port As Integer
            Get
                Return _client.Port
            End Get
            Set(value As Integer)
                _client.Port = value
            End Set
        End Property

        Public Property FileTransferType As TransferType
            Get
                Return If(_client.Config.DownloadDataType = FluentFTP.FtpDataType.ASCII, TransferType.ASCII, TransferType.Binary)
            End Get
            Set(value As TransferType)
                Dim _type = If(value = TransferType.ASCII, FluentFTP.FtpDataType.ASCII, FluentFTP.FtpDataType.Binary)
                _client.Config.DownloadDataType = _type
                _client.Config.UploadDataType = _type
            End Set
        End Property

        Public Property DataTransferMode As TransferMode
            Get
                Return If(_client.Config.DataConnectionType = FluentFTP.FtpDataConnectionType.AutoActive, TransferMode.Active, TransferMode.Passive)
            End Get
            Set(value As TransferMode)
                _client.Config.DataConnectionType = If(value = TransferMode.Active, FluentFTP.FtpDataConnectionType.AutoActive, FluentFTP.FtpDataConnectionType.AutoPassive)
            End Set
        End Property

        Public Property CharacterEncoding As System.Text.Encoding
            Get
                Return _client.Encoding
            End Get
            Set(value As System.Text.Encoding)
                _client.Encoding = value
            End Set
        End Property

        Public Property SecurityProtocol As FtpSecurityProtocol
            Get
                Select Case _client.Config.EncryptionMode
                    Case FluentFTP.FtpEncryptionMode.Explicit
                        Return FtpSecurityProtocol.TlsExplicit
                    Case FluentFTP.FtpEncryptionMode.Implicit
                        Return FtpSecurityProtocol.TlsImplicit
                End Select
                Return FtpSecurityProtocol.None
            End Get
            Set(value As FtpSecurityProtocol)
                Select Case value
                    Case FtpSecurityProtocol.TlsExplicit
                        _client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.Explicit
                    Case FtpSecurityProtocol.TlsImplicit
                        _client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.Implicit
                    Case Else
                        _client.Config.EncryptionMode = FluentFTP.FtpEncryptionMode.None
                End Select
            End Set
        End Property

        ''' <summary>Milliseconds to wait for a reply.</summary>
        Public Property CommandTimeout As Integer
            Get
                Return _client.Config.ReadTimeout
            End Get
            Set(value As Integer)
                _client.Config.ReadTimeout = value
            End Set
        End Property

        ''' <summary>Milliseconds to wait for the control connection.</summary>
        Public Property TcpTimeout As Integer
            Get
                Return _client.Config.ConnectTimeout
            End Get
            Set(value As Integer)
                _client.Config.ConnectTimeout = value
            End Set
        End Property

        ''' <summary>Milliseconds to wait for a data connection and its data.</summary>
        Public Property TransferTimeout As Integer
            Get
                Return _client.Config.DataConnectionReadTimeout
            End Get
            Set(value As Integer)
                _client.Config.DataConnectionConnectTimeout = value
                _client.Config.DataConnectionReadTimeout = value
            End Set
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return _client.IsConnected
            End Get
        End Property

        Public ReadOnly Property CurrentDirectory As String
            Get
                Return GetWorkingDirectory()
            End Get
        End Property

        Public Sub Open(ByVal _username As String, ByVal _password As String)
            _client.Credentials = New Net.NetworkCredential(_username, _password)
            _client.Connect()
        End Sub

        Public Sub OpenAsync(ByVal _username As String, ByVal _password As String)
            _open_worker.RunWorkerAsync(New String() {_username, _password})
        End Sub

        Private Sub _open_worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _open_worker.DoWork
            Dim _login = CType(e.Argument, String())
            Open(_login(0), _login(1))
        End Sub

        Private Sub _open_worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _open_worker.RunWorkerCompleted
            RaiseEvent OpenAsyncCompleted(Me, New OpenAsyncCompletedEventArgs(e.Error))
        End Sub

        Public Sub Close()
            _client.Disconnect()
        End Sub

        Public Sub Abort()
            Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _client.Dispose()
            _open_worker.Dispose()
        End Sub

        Public Sub ChangeDirectory(ByVal _path As String)
            Try
                _client.SetWorkingDirectory(_path)
            Catch ex As FluentFTP.Exceptions.FtpCommandException
                Throw New Exception("Could not change working directory to " & _path & ": " & ex.Message, ex)
            End Try
        End Sub

        Public Function GetWorkingDirectory() As String
            Return _client.GetWorkingDirectory()
        End Function

        ''' <summary>The entries of the current directory; LIST rather than MLSD, for the permissions text.</summary>
        Public Function GetDirList() As FtpItemCollection
            Return ToItems(_client.GetListing(Nothing, FluentFTP.FtpListOption.ForceList))
        End Function

        ''' <summary>Every entry below the path, in all subdirectories.</summary>
        Public Function GetDirListDeep(ByVal _path As String) As FtpItemCollection
            Return ToItems(_client.GetListing(_path, FluentFTP.FtpListOption.Recursive Or FluentFTP.FtpListOption.ForceList))
        End Function

        ''' <summary>Sends a raw command; the reply reaches the log like every other.</summary>
        Public Sub Quote(ByVal _command As String)
            If Not IsConnected Then
                Throw New InvalidOperationException("Not connected.")
            End If
            _client.Execute(_command)
        End Sub

        Private Shared Function ToItems(ByVal _listing As FluentFTP.FtpListItem()) As FtpItemCollection
            Dim _items As New FtpItemCollection()
            For Each _entry In _listing
                Dim _item As New FtpItem With {.Name = _entry.Name, .FullPath = _entry.FullName, .Size = _entry.Size, .Modified = _entry.Modified, .Attributes = _entry.RawPermissions, .ItemType = FtpItemType.File}
                If _entry.Type = FluentFTP.FtpObjectType.Directory Then
                    _item.ItemType = FtpItemType.Directory
                ElseIf _entry.Type = FluentFTP.FtpObjectType.Link Then
                    _item.ItemType = FtpItemType.Link
                End If
                _items.Add(_item)
            Next
            Return _items
        End Function

    End Class

End Namespace
