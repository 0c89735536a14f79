Namespace My

    ''' <summary>
    ''' The user settings of My Project\Settings.settings; their defaults are also in app.config.
    ''' </summary>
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
        Public Property Datenverzeichnis() As String
            Get
                Return CType(Me("Datenverzeichnis"), String)
            End Get
            Set(value As String)
                Me("Datenverzeichnis") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Freischaltcode() As String
            Get
                Return CType(Me("Freischaltcode"), String)
            End Get
            Set(value As String)
                Me("Freischaltcode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property Bearbeiter() As String
            Get
                Return CType(Me("Bearbeiter"), String)
            End Get
            Set(value As String)
                Me("Bearbeiter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("White")>
        Public Property LastColor() As Global.System.Drawing.Color
            Get
                Return CType(Me("LastColor"), Global.System.Drawing.Color)
            End Get
            Set(value As Global.System.Drawing.Color)
                Me("LastColor") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.SimpleCalendar.My.MySettings
            Get
                Return Global.SimpleCalendar.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
