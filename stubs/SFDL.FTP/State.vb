' Stand-in for the FTP library SFDL.FTP (not available): the result of a server check, which the
' program names FTP.FTPClient.State.
Public Class FTPClient

    Public Enum State
        OK
        Warnung
        Fehler
    End Enum

End Class
