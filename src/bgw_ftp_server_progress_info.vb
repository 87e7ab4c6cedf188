''' <summary>
''' Class for Reporting back progress of ftp server check via Background Worker Object
''' </summary>
Public Class bgw_ftp_server_progress_info

    Public FTPServerName As String
    ''' <summary>
    ''' Connection state of the server named in FTPServerName, reported together.
    ''' </summary>
    Public FTPServerStatus As FTP.FTPClient.State

End Class
