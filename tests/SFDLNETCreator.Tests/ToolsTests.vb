Public Class ToolsTests

    Private Shared Function Parts(ByVal _connection As ConnectionInfo) As String()
        Return {_connection.GetSetHost, CStr(_connection.GetSetPort), _connection.GetSetUsername, _connection.GetSetPassword, CStr(_connection.GetSetAuthRequired), _connection.GetSetPath}
    End Function

    <Fact>
    Public Sub ParseFTPConnectionString_ReadsEachPartAndRefusesBadStrings()
        Dim _tools As New Tools()
        ' Percent escapes are decoded (%40 to @, %2F to /, %20 to space), and the password keeps
        ' its colon because only the first colon splits user from password.
        Assert.Equal({"ftp.example.org", "2100", "us@er", "p:ss/", "True", "/pub/mein ordner"}, Parts(_tools.ParseFTPConnectionString("ftp://us%40er:p:ss%2F@ftp.example.org:2100/pub/mein%20ordner")))
        Assert.Equal({"ftp.example.org", "21", "anonymous", Nothing, "True", "/"}, Parts(_tools.ParseFTPConnectionString("ftp://anonymous@ftp.example.org/")))
        ' Without a user, the port falls back to 21, auth is False and the path stays empty, while
        ' a lone / above gives path /.
        Assert.Equal({"ftp.example.org", "21", Nothing, Nothing, "False", ""}, Parts(_tools.ParseFTPConnectionString("ftp://ftp.example.org")))

        Assert.Contains("Host", Assert.Throws(Of Exception)(Function() _tools.ParseFTPConnectionString("ftp://user:pw@:21/pub")).Message)
        Assert.Contains("Port", Assert.Throws(Of Exception)(Function() _tools.ParseFTPConnectionString("ftp://ftp.example.org:einundzwanzig/")).Message)
    End Sub

End Class
