Namespace My

    '''<summary>
    '''  The reminder's settings: language and the alarm time of all-day events. User-scoped values
    '''  are saved per user by My.Settings.Save().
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

        '''<summary>The all-day alarm time in five-minute units from midnight (96 = 08:00).</summary>
        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("96")>
        Public Property waketime5() As Integer
            Get
                Return CType(Me("waketime5"), Integer)
            End Get
            Set
                Me("waketime5") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property user_language() As String
            Get
                Return CType(Me("user_language"), String)
            End Get
            Set
                Me("user_language") = Value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("en-US")>
        Public ReadOnly Property default_language() As String
            Get
                Return CType(Me("default_language"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("en-US,English;de-DE,Deutsch;fr-FR,Français;es-ES,Español;it-IT,Italiano;pt-PT,Português;nl-NL,Nederlands;pl-PL,Polski;ro-RO,Română;ru-RU,Русский;uk-UA,Українська;sv-SE,Svenska;no-NO,Norsk;dk-DK,Dansk;ja-JP,日本語;zh-CN,中文")>
        Public ReadOnly Property available_languages() As String
            Get
                Return CType(Me("available_languages"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.CBreminder.My.MySettings
            Get
                Return Global.CBreminder.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
