Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SettingAtMin() As String
            Get
                Return CType(Me("SettingAtMin"), String)
            End Get
            Set(ByVal value As String)
                Me("SettingAtMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SettingAtHour() As String
            Get
                Return CType(Me("SettingAtHour"), String)
            End Get
            Set(ByVal value As String)
                Me("SettingAtHour") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property SettingFilePath() As String
            Get
                Return CType(Me("SettingFilePath"), String)
            End Get
            Set(ByVal value As String)
                Me("SettingFilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("60")> _
        Public Property SettingInMin() As String
            Get
                Return CType(Me("SettingInMin"), String)
            End Get
            Set(ByVal value As String)
                Me("SettingInMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingAt() As Boolean
            Get
                Return CType(Me("SettingAt"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingAt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SettingIn() As Boolean
            Get
                Return CType(Me("SettingIn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingIn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SettingLogOff() As Boolean
            Get
                Return CType(Me("SettingLogOff"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingLogOff") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingPlayWav() As Boolean
            Get
                Return CType(Me("SettingPlayWav"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingPlayWav") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingRestart() As Boolean
            Get
                Return CType(Me("SettingRestart"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingRestart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingRunAtStartup() As Boolean
            Get
                Return CType(Me("SettingRunAtStartup"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingRunAtStartup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingRunFile() As Boolean
            Get
                Return CType(Me("SettingRunFile"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingRunFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SettingShutdown() As Boolean
            Get
                Return CType(Me("SettingShutdown"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SettingShutdown") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.shutdowntimer.My.MySettings
            Get
                Return Global.shutdowntimer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
