Imports System.IO
Imports System.Xml.Serialization

Public Class Tools

    ''' <summary>
    ''' Writes the object as XML of its own type, replacing an older file.
    ''' </summary>
    Public Sub XMLSerialize(ByVal _object As Object, ByVal _file_path As String)
        Dim _serializer As New XmlSerializer(_object.GetType())
        Using _writer As New StreamWriter(_file_path, False)
            _serializer.Serialize(_writer, _object)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the file back as an object of the type of the object handed in. Throws when the file
    ''' is not such XML.
    ''' </summary>
    Public Function XMLDeSerialize(ByVal _object As Object, ByVal _file_path As String) As Object
        Dim _serializer As New XmlSerializer(_object.GetType())
        Using _reader As New StreamReader(_file_path)
            Return _serializer.Deserialize(_reader)
        End Using
    End Function

    Public Function ConvertEncodingEnumToEncoding(ByVal _encoding As Enums.CharacterEncoding) As System.Text.Encoding
        Select Case _encoding
            Case Enums.CharacterEncoding.ASCII
                Return System.Text.Encoding.ASCII
            Case Enums.CharacterEncoding.ISO_8859_1
                Return System.Text.Encoding.GetEncoding("ISO-8859-1")
            Case Else
                Return System.Text.Encoding.UTF8
        End Select
    End Function

    ''' <summary>
    ''' Reads ftp://[user[:password]@]host[:port][/path]. The port is 21 when none is given, escaped
    ''' characters in user, password and path are decoded, and the path keeps its leading "/".
    ''' </summary>
    Public Function ParseFTPConnectionString(ByVal _connection_string As String) As ConnectionInfo
        Dim _ftp_server As New ConnectionInfo()
        Dim _rest As String = _connection_string.Substring("ftp://".Length)

        _ftp_server.GetSetPath = String.Empty
        If _rest.Contains("/") Then
            _ftp_server.GetSetPath = Uri.UnescapeDataString(_rest.Substring(_rest.IndexOf("/")))
            _rest = _rest.Remove(_rest.IndexOf("/"))
        End If

        If _rest.Contains("@") Then
            Dim _user_info As String() = _rest.Remove(_rest.LastIndexOf("@")).Split(New Char() {":"c}, 2)
            _ftp_server.GetSetUsername = Uri.UnescapeDataString(_user_info(0))
            If _user_info.Length = 2 Then
                _ftp_server.GetSetPassword = Uri.UnescapeDataString(_user_info(1))
            End If
            _ftp_server.GetSetAuthRequired = True
            _rest = _rest.Substring(_rest.LastIndexOf("@") + 1)
        End If

        _ftp_server.GetSetPort = 21
        If _rest.Contains(":") Then
            Dim _port As Integer
            If Not Integer.TryParse(_rest.Substring(_rest.IndexOf(":") + 1), _port) Then
                Throw New Exception("Der Port im FTP Connection String ist keine Zahl!")
            End If
            _ftp_server.GetSetPort = _port
            _rest = _rest.Remove(_rest.IndexOf(":"))
        End If

        If String.IsNullOrEmpty(_rest) Then
            Throw New Exception("Der FTP Connection String enthält keinen Host!")
        End If
        _ftp_server.GetSetHost = _rest

        Return _ftp_server
    End Function

    ''' <summary>
    ''' Empties the SFDL container of the program's main form.
    ''' </summary>
    Public Sub ClearSFDLQueue()
        frm_main.lv_sfdl_container.Items.Clear()
    End Sub

End Class
