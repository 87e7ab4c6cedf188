' Stand-in for the FTP library SFDL.FTP (not available): the listing entries and the settings enums.
Namespace FTP

    Public Enum FtpItemType
        Directory = 0
        File = 1
        Link = 2
    End Enum

    Public Enum TransferMode
        Active
        Passive
    End Enum

    Public Enum TransferType
        Binary
        ASCII
    End Enum

    Public Enum FtpSecurityProtocol
        None
        TlsExplicit
        TlsImplicit
    End Enum

    Public Class FtpItem
        Public Property Name As String
        Public Property FullPath As String
        Public Property Size As Long
        Public Property Modified As DateTime
        ''' <summary>The permissions text of the listing.</summary>
        Public Property Attributes As String
        Public Property ItemType As FtpItemType
    End Class

    Public Class FtpItemCollection
        Inherits List(Of FtpItem)
    End Class

End Namespace
