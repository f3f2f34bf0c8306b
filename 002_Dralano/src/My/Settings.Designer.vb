Namespace My

    '''<summary>
    '''  The organiser's program settings. User-scoped values are saved per user by My.Settings.Save().
    '''</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        '''<summary>"code,Name" pairs separated by ";": the languages whose resource files ship.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("en-US,English")>
        Public ReadOnly Property available_languages() As String
            Get
                Return CType(Me("available_languages"), String)
            End Get
        End Property

        '''<summary>The calendar's time scale in minutes.</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("30")>
        Public Property calendar_timescale() As String
            Get
                Return CType(Me("calendar_timescale"), String)
            End Get
            Set
                Me("calendar_timescale") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property controlLocations() As String
            Get
                Return CType(Me("controlLocations"), String)
            End Get
            Set
                Me("controlLocations") = Value
            End Set
        End Property

        '''<summary>Where the vendor backend is reached; "" keeps the address the program names.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property backend_url() As String
            Get
                Return CType(Me("backend_url"), String)
            End Get
        End Property

        '''<summary>Where the exchange rates are read; "" keeps the addresses the program names.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property rates_url() As String
            Get
                Return CType(Me("rates_url"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Dralano.My.MySettings
            Get
                Return Global.Dralano.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
