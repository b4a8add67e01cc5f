Namespace My

    ''' <summary>
    ''' The program's settings, read from the config file beside the exe (app.config).
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' The address whose answer is the newest version's text.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8765/version")> _
        Public ReadOnly Property updateCheckUrl() As String
            Get
                Return CType(Me("updateCheckUrl"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.MHXX_savedataEditor.My.MySettings
            Get
                Return Global.MHXX_savedataEditor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
