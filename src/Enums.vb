Public Class Enums

    ''' <summary>
    ''' Who wrote a log line: the client (blue) or the server (green).
    ''' </summary>
    Public Enum ResponseType
        Client
        Server
    End Enum

    ''' <summary>
    ''' Character encoding of a profile; UTF-8, the zero member, is the usual one for FTP.
    ''' </summary>
    Public Enum CharacterEncoding
        UTF8
        ASCII
        ISO_8859_1
    End Enum

End Class
