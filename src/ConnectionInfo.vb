' Holds the settings for one FTP connection: a display name, host, port, remote path, credentials,
' transfer mode and type, character encoding, security protocol and a special-character flag. Each
' property is a plain get/set pair over a private field, with no validation, defaults or
' cross-checks between members. Unset members therefore keep their .NET defaults: Nothing for
' strings, 0 for the port, False for flags and each enum's zero value. An SFDL_File owns one of
' these through its ConnectionInfo field, created together with the SFDL_File.
Imports SFDL.FTP

Public Class ConnectionInfo
    Private Name As String
    Private Host As String
    ''' <summary>
    ''' There is no range check, so the port stays 0 until set, and values outside the TCP range 0
    ''' to 65535 are stored as given.
    ''' </summary>
    Private Port As Integer
    Private Path As String
    Private Username As String
    Private Password As String
    ''' <summary>
    ''' Nothing links this flag to Username and Password, so the credentials stay stored whether the
    ''' flag is True or False.
    ''' </summary>
    Private AuthRequired As Boolean
    Private TransferMode As SFDL.FTP.FTP.TransferMode
    Private TransferType As SFDL.FTP.FTP.TransferType
    ''' <summary>
    ''' Only the enum value is kept here, and this class never turns it into a text encoding.
    ''' </summary>
    Private CharacterEncoding As Enums.CharacterEncoding
    Private SecurityProtocol As SFDL.FTP.FTP.FtpSecurityProtocol
    ''' <summary>
    ''' This flag is only stored, and no member of this class reads it or acts on it.
    ''' </summary>
    Private UseSpecialCharacterFix As Boolean

    Public Property GetSetName As String
        Get
            Return Name
        End Get
        Set(value As String)
            Name = value
        End Set
    End Property

    Public Property GetSetHost() As String
        Get
            Return Host
        End Get
        Set(value As String)
            Host = value
        End Set
    End Property

    Public Property GetSetPort() As Integer
        Get
            Return Port
        End Get
        Set(value As Integer)
            Port = value
        End Set
    End Property

    Public Property GetSetPath() As String
        Get
            Return Path
        End Get
        Set(value As String)
            Path = value
        End Set
    End Property

    Public Property GetSetUsername() As String
        Get
            Return Username
        End Get
        Set(value As String)
            Username = value
        End Set
    End Property

    Public Property GetSetPassword() As String
        Get
            Return Password
        End Get
        Set(value As String)
            Password = value
        End Set
    End Property

    Public Property GetSetAuthRequired As Boolean
        Get
            Return AuthRequired
        End Get
        Set(value As Boolean)
            AuthRequired = value
        End Set
    End Property

    Public Property GetSetTransferMode() As SFDL.FTP.FTP.TransferMode
        Get
            Return TransferMode
        End Get
        Set(ByVal value As SFDL.FTP.FTP.TransferMode)
            TransferMode = value
        End Set
    End Property

    Public Property GetSetTransferType() As SFDL.FTP.FTP.TransferType
        Get
            Return TransferType
        End Get
        Set(ByVal value As SFDL.FTP.FTP.TransferType)
            TransferType = value
        End Set
    End Property

    Public Property GetSetCharacterEncoding() As Enums.CharacterEncoding
        Get
            Return CharacterEncoding
        End Get
        Set(value As Enums.CharacterEncoding)
            CharacterEncoding = value
        End Set
    End Property

    Public Property GetSetSecurityProtocol As SFDL.FTP.FTP.FtpSecurityProtocol
        Get
            Return SecurityProtocol
        End Get
        Set(value As SFDL.FTP.FTP.FtpSecurityProtocol)
            SecurityProtocol = value
        End Set
    End Property

    Public Property GetSetUseSpecialCharacterFix As Boolean
        Get
            Return UseSpecialCharacterFix
        End Get
        Set(value As Boolean)
            UseSpecialCharacterFix = value
        End Set
    End Property
End Class
