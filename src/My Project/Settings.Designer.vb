Option Strict On
Option Explicit On

Namespace My

    ''' <summary>The local settings (Settings.settings), kept by hand.</summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("VREC")> _
        Public Property odbcsourcer() As String
            Get
                Return CType(Me("odbcsourcer"), String)
            End Get
            Set(value As String)
                Me("odbcsourcer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("NMny")> _
        Public Property databasnamn() As String
            Get
                Return CType(Me("databasnamn"), String)
            End Get
            Set(value As String)
                Me("databasnamn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property KlientID() As String
            Get
                Return CType(Me("KlientID"), String)
            End Get
            Set(value As String)
                Me("KlientID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Exempelfabriken AB")> _
        Public Property Firmanamn() As String
            Get
                Return CType(Me("Firmanamn"), String)
            End Get
            Set(value As String)
                Me("Firmanamn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property odbclosen() As String
            Get
                Return CType(Me("odbclosen"), String)
            End Get
            Set(value As String)
                Me("odbclosen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property sokvag() As String
            Get
                Return CType(Me("sokvag"), String)
            End Get
            Set(value As String)
                Me("sokvag") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.VREC.My.MySettings
            Get
                Return Global.VREC.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
