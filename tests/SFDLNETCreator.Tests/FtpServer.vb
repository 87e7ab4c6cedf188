Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Debian's pyftpdlib on 127.0.0.1 and a free port, started once for all tests, serving
''' pub/a.txt (6 bytes), pub/sub/b.bin (9 bytes) and pub/sub/deep/c.txt (3 bytes).
''' </summary>
Public Module FtpServer

    Public Const User As String = "tester"
    Public Const Password As String = "geheim"
    Private _port As Integer
    Private _server As Process

    Public Function Port() As Integer
        If _port = 0 Then
            Dim _root = Path.Combine(Path.GetTempPath(), "sfdl-ftp-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Path.Combine(_root, "pub", "sub", "deep"))
            File.WriteAllText(Path.Combine(_root, "pub", "a.txt"), "hallo" & vbLf)
            File.WriteAllText(Path.Combine(_root, "pub", "sub", "b.bin"), "123456789")
            File.WriteAllText(Path.Combine(_root, "pub", "sub", "deep", "c.txt"), "abc")
            Dim _free = FreePort()
            ' The shell stops the server once this process ends and its stdin closes.
            Dim _start As New ProcessStartInfo("/bin/sh", String.Format("-c ""/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p {0} -d '{1}' -u {2} -P {3} -w 2>/dev/null & read _; kill $!""", _free, _root, User, Password)) With {.UseShellExecute = False, .RedirectStandardInput = True}
            _server = Process.Start(_start)
            WaitFor(Function()
                        Using _client As New TcpClient()
                            _client.Connect(IPAddress.Loopback, _free)
                        End Using
                        Return True
                    End Function)
            _port = _free
        End If
        Return _port
    End Function

    ''' <summary>
    ''' A port on 127.0.0.1 that nothing listens on.
    ''' </summary>
    Public Function FreePort() As Integer
        Dim _listener As New TcpListener(IPAddress.Loopback, 0)
        _listener.Start()
        Dim _free = CType(_listener.LocalEndpoint, IPEndPoint).Port
        _listener.Stop()
        Return _free
    End Function

End Module
