Namespace My

    ' The user settings that the installation wizard saves: the SQL Server host and the database.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Servidor_sql_server() As String
            Get
                Return CType(Me("Servidor_sql_server"), String)
            End Get
            Set(value As String)
                Me("Servidor_sql_server") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Data_base() As String
            Get
                Return CType(Me("Data_base"), String)
            End Get
            Set(value As String)
                Me("Data_base") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.Update.My.MySettings
            Get
                Return Global.Update.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
