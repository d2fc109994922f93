Namespace My

    ''' <summary>
    ''' The options of the program, kept for the user between starts. The defaults serve a
    ''' first start.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Home")> _
        Public Property TeamNameHome() As String
            Get
                Return CType(Me("TeamNameHome"), String)
            End Get
            Set(ByVal value As String)
                Me("TeamNameHome") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Visitor")> _
        Public Property TeamNameVisitor() As String
            Get
                Return CType(Me("TeamNameVisitor"), String)
            End Get
            Set(ByVal value As String)
                Me("TeamNameVisitor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TeamLogoHome() As String
            Get
                Return CType(Me("TeamLogoHome"), String)
            End Get
            Set(ByVal value As String)
                Me("TeamLogoHome") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TeamLogoVisitor() As String
            Get
                Return CType(Me("TeamLogoVisitor"), String)
            End Get
            Set(ByVal value As String)
                Me("TeamLogoVisitor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ScoreboardLogo() As String
            Get
                Return CType(Me("ScoreboardLogo"), String)
            End Get
            Set(ByVal value As String)
                Me("ScoreboardLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("00:15:00")> _
        Public Property PeriodLength() As Global.System.TimeSpan
            Get
                Return CType(Me("PeriodLength"), Global.System.TimeSpan)
            End Get
            Set(ByVal value As Global.System.TimeSpan)
                Me("PeriodLength") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SaveWindowPositions() As Boolean
            Get
                Return CType(Me("SaveWindowPositions"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SaveWindowPositions") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Lacrosse_Scoreboard_Pro.My.MySettings
            Get
                Return Global.Lacrosse_Scoreboard_Pro.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace
