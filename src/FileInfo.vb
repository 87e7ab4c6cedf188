''' <summary>
''' Describes one file entry, holding its name, root and directory path, full path, size and MD5
''' hash, each in a private field behind a get/set property. Values are stored as given, so nothing
''' keeps the full path consistent with the directory and the name, and a caller that changes one
''' must update the others. SFDL_File collects these entries in its FileInfoList.
''' </summary>
Public Class FileInfo

    Private FileName As String
    Private DirectoryRoot As String
    Private DirectoryPath As String
    Private FileFullPath As String
    ''' <summary>
    ''' The size is a Long rather than an Integer, so sizes above 2,147,483,647 bytes (about 2 GB)
    ''' fit, and it stays 0 until set.
    ''' </summary>
    Private FileSize As Long
    ''' <summary>
    ''' The hash is kept as free text with no format or length check, and it stays Nothing until
    ''' set.
    ''' </summary>
    Private MD5FileHash As String

    Public Property GetSetFileName As String
        Get
            Return FileName
        End Get
        Set(value As String)
            FileName = value
        End Set
    End Property

    Public Property GetSetDirectoryRoot As String
        Get
            Return DirectoryRoot
        End Get
        Set(value As String)
            DirectoryRoot = value
        End Set
    End Property

    Public Property GetSetDirectoryPath As String
        Get
            Return DirectoryPath
        End Get
        Set(value As String)
            DirectoryPath = value
        End Set
    End Property

    Public Property GetSetFileFullPath As String
        Get
            Return FileFullPath
        End Get
        Set(value As String)
            FileFullPath = value
        End Set
    End Property

    Public Property GetSetFileSize As Long
        Get
            Return FileSize
        End Get
        Set(value As Long)
            FileSize = value
        End Set
    End Property

    Public Property GetSetMD5FileHash As String
        Get
            Return MD5FileHash
        End Get
        Set(value As String)
            MD5FileHash = value
        End Set
    End Property


End Class
