Namespace My

    ''' <summary>
    ''' The library's settings. They are application-scoped: a host program overrides them in its
    ''' .config, in the section applicationSettings/PelvaVel.My.MySettings.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("([012][0-9])/(0[1-9]|1[012])/(0[1-9]|[12][0-9]|[3][01])")>
        Public ReadOnly Property MiladiDateMask() As String
            Get
                Return CType(Me("MiladiDateMask"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("([1][34][0-9][0-9])/(0[1-9]|1[012])/(0[1-9]|[12][0-9]|[3][01])")>
        Public ReadOnly Property ShamsiDateMask() As String
            Get
                Return CType(Me("ShamsiDateMask"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(".\")>
        Public ReadOnly Property ErrFilePath() As String
            Get
                Return CType(Me("ErrFilePath"), String)
            End Get
        End Property

        ''' <summary>
        ''' The mail server that SendEmail sends through, on port 587.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("smtp.gmail.com")>
        Public ReadOnly Property SmtpServer() As String
            Get
                Return CType(Me("SmtpServer"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.PelvaVel.My.MySettings
            Get
                Return Global.PelvaVel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
