''' <summary>
''' Represents one SFDL description, holding a description and uploader text, a version number, an
''' encryption flag, a download thread limit, one ConnectionInfo and a list of FileInfo entries.
''' Every field is initialized where it is declared, so the strings read as empty rather than
''' Nothing, and the connection object and the list already exist before any setter runs.
''' </summary>
Public Class SFDL_File    
    Private Description As String = String.Empty
    Private Uploader As String = String.Empty
    Private FileVersion As Integer = 0
    Private Encryptet As Boolean = False
    Private ConnectionInfo As New ConnectionInfo
    ''' <summary>
    ''' The getter hands out this same list, so a caller that adds entries changes this object
    ''' directly, while the setter swaps in a new reference that may be Nothing.
    ''' </summary>
    Private FileInfoList As New List(Of FileInfo)
    ''' <summary>
    ''' The limit stays 0 until set, and no lower or upper bound is checked.
    ''' </summary>
    Private MaxDownloadThreads As Integer = 0

    Public Property GetSetDescription As String
        Get
            Return Description
        End Get
        Set(value As String)
            Description = value
        End Set
    End Property

    Public Property GetsetUploader As String
        Get
            Return Uploader
        End Get
        Set(value As String)
            Uploader = value
        End Set
    End Property

    Public Property GetSetFileVersion As Integer
        Get
            Return FileVersion
        End Get
        Set(value As Integer)
            FileVersion = value
        End Set
    End Property

    Public Property GetSetEncryptet As Boolean
        Get
            Return Encryptet
        End Get
        Set(value As Boolean)
            Encryptet = value
        End Set
    End Property

    Public Property GetSetConnectionInfo As ConnectionInfo
        Get
            Return ConnectionInfo
        End Get
        Set(value As ConnectionInfo)
            ConnectionInfo = value
        End Set
    End Property

    Public Property GetSetFileInfoList As List(Of FileInfo)
        Get
            Return FileInfoList
        End Get
        Set(value As List(Of FileInfo))
            FileInfoList = value
        End Set
    End Property

    Public Property GetSetMaxDownloadThread As Integer
        Get
            Return MaxDownloadThreads
        End Get
        Set(value As Integer)
            MaxDownloadThreads = value
        End Set
    End Property
End Class
