Namespace My

    'The user settings of Settings.settings: the last project and station, read and written by FrmMain.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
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
        Public Property LastProjectName() As String
            Get
                Return CType(Me("LastProjectName"), String)
            End Get
            Set(value As String)
                Me("LastProjectName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LastStationName() As String
            Get
                Return CType(Me("LastStationName"), String)
            End Get
            Set(value As String)
                Me("LastStationName") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.UTS_Win.My.MySettings
            Get
                Return Global.UTS_Win.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
