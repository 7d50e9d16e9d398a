Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("localhost:50080")>
        Public Property HostName() As String
            Get
                Return CType(Me("HostName"), String)
            End Get
            Set
                Me("HostName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("api")>
        Public Property ServiceName() As String
            Get
                Return CType(Me("ServiceName"), String)
            End Get
            Set
                Me("ServiceName") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("api")>
        Public Property ApiConf() As String
            Get
                Return CType(Me("ApiConf"), String)
            End Get
            Set
                Me("ApiConf") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("http")>
        Public Property ApiUrlScheme() As String
            Get
                Return CType(Me("ApiUrlScheme"), String)
            End Get
            Set
                Me("ApiUrlScheme") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("draravel")>
        Public Property User() As String
            Get
                Return CType(Me("User"), String)
            End Get
            Set
                Me("User") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("draravel-pwd")>
        Public Property Pwd() As String
            Get
                Return CType(Me("Pwd"), String)
            End Get
            Set
                Me("Pwd") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.DraraVel.My.MySettings
            Get
                Return Global.DraraVel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
