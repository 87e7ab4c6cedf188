Namespace My

    ''' <summary>
    ''' The user's defaults for new SFDL files, kept by frm_settings and offered by frm_create_sfdl.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Uploader() As String
            Get
                Return CType(Me("Uploader"), String)
            End Get
            Set(value As String)
                Me("Uploader") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("3")> _
        Public Property MaxDownloadThreads() As Integer
            Get
                Return CType(Me("MaxDownloadThreads"), Integer)
            End Get
            Set(value As Integer)
                Me("MaxDownloadThreads") = value
            End Set
        End Property

    End Class

End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.SFDL.NET_Creator.My.MySettings
            Get
                Return Global.SFDL.NET_Creator.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
