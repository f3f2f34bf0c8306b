' Supplies UI text in the user's language from two sources: a file-based ResourceManager over
' files with base name resource in the Resources folder next to the executable, and a small
' built-in dictionary per culture code. InitializeLanguage picks a culture from the saved
' settings, sets the current thread's UI culture and fills g_dicMsg from CreateLangDic.
' GetLocalizedString reads MessageResources, which LoadResourceManager creates. A missing key
' falls back to the en-US resources through GetFallbackString, then to the caller's default. All
' fields are module-level state shared by the whole process.
Option Strict On
Option Explicit On


Module LocalizationHelper
#Region "Translation Variables"
    ''' <summary>
    ''' This stays empty until InitializeLanguage fills it from the user language.
    ''' </summary>
    Public g_dicMsg As Dictionary(Of String, String) = New Dictionary(Of System.String, System.String)
    ''' <summary>
    ''' Nothing until LoadResourceManager or GetFallbackString assigns it; while it is Nothing, the
    ''' lookup in GetLocalizedString throws and the exception is swallowed.
    ''' </summary>
    Public MessageResources As System.Resources.ResourceManager
    Public UserCulture As System.Globalization.CultureInfo
#End Region

#Region "Translation Methods"
    ''' <summary>
    ''' Searches three places in order: the resources for the current UI culture, then the en-US
    ''' resources, then sDefault. For example, a key missing from the de-DE resources but present in
    ''' en-US returns the English text.
    ''' </summary>
    Public Function GetLocalizedString(ByVal sKey As System.String, Optional sDefault As System.String = "") As System.String
        Dim sTranslation As String = sDefault
        ' Each lookup first forces the thread UI culture to the saved user_language, so the
        ' calling thread's culture changes as a side effect. A name that is not a valid culture
        ' leaves the thread culture as it is.
        Try
            If System.Globalization.CultureInfo.CurrentUICulture.Name <> My.Settings.user_language Then
                Dim culture As New System.Globalization.CultureInfo(My.Settings.user_language)
                System.Threading.Thread.CurrentThread.CurrentUICulture = culture
            End If
        Catch ex As System.ArgumentException
        End Try
        ' If MessageResources is Nothing or GetString throws, sTranslation keeps sDefault, so a
        ' non-empty default is returned without trying the en-US fallback.
        Try
            sTranslation = MessageResources.GetString(sKey)
        Catch ex As System.Exception
        End Try
        ' GetString returns Nothing for a missing key, and in VB Nothing compares equal to an
        ' empty string, so missing and empty entries both reach the fallback.
        If sTranslation = "" Then
            sTranslation = GetFallbackString(sKey)
        End If
        If sTranslation = "" Then
            sTranslation = sDefault
        End If
        Return sTranslation
    End Function

    ''' <summary>
    ''' Reads sKey from the en-US resources by switching the thread's UI culture to en-US for one
    ''' lookup and then restoring the previous culture; returns an empty string when nothing is
    ''' found.
    ''' </summary>
    Public Function GetFallbackString(ByVal sKey As System.String) As System.String
        Dim sTranslation As System.String = ""
        ' When the UI culture is already en-US, the caller's lookup has already searched the en-US
        ' resources, so a second try is skipped.
        If System.Globalization.CultureInfo.CurrentUICulture.Name = "en-US" Then
            Return sTranslation
        End If
        Dim tmpCulture As System.Globalization.CultureInfo
        tmpCulture = System.Globalization.CultureInfo.CurrentUICulture
        Dim culture As New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentUICulture = culture
        ' GetString without a culture argument uses the thread's CurrentUICulture, which is now
        ' en-US. Replacing MessageResources here and below also leaves it non-Nothing after any
        ' fallback.
        MessageResources = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", System.Windows.Forms.Application.StartupPath & "\Resources", Nothing)
        Try
            sTranslation = MessageResources.GetString(sKey)
        Catch ex As System.Exception
        End Try
        ' Restores the caller's culture so the thread is left as it was found; the exception
        ' handler above lets a failed lookup still reach this step.
        System.Threading.Thread.CurrentThread.CurrentUICulture = tmpCulture
        MessageResources = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", System.Windows.Forms.Application.StartupPath & "\Resources", Nothing)
        Return sTranslation
    End Function

    ''' <summary>
    ''' Until this method or a fallback has run, the first lookup in GetLocalizedString cannot
    ''' succeed.
    ''' </summary>
    Public Sub LoadResourceManager()
        MessageResources = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", System.Windows.Forms.Application.StartupPath & "\Resources", Nothing)
    End Sub

    ''' <summary>
    ''' A saved language is used directly when it is non-empty and appears in available_languages.
    ''' That check is a substring test, so en passes against a list containing en-US. Otherwise the
    ''' saved language is tried first, then the default language, and en-US is stored when both are
    ''' empty.
    ''' </summary>
    Public Sub InitializeLanguage()
        Dim sAvailableLanguages = My.Settings.available_languages
        Dim sUiLanguage As String = My.Settings.user_language
        'Try to find a language
        If sUiLanguage.Length > 0 AndAlso InStr(sAvailableLanguages, sUiLanguage) > 0 Then
            'note: i could set the objCultureInfo here
            Dim objUserCulture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentUICulture
            ' An invalid culture name leaves objUserCulture at the current UI culture instead of
            ' failing.
            Try
                objUserCulture = New System.Globalization.CultureInfo(sUiLanguage)
            Catch ex As System.ArgumentException
            End Try
            System.Threading.Thread.CurrentThread.CurrentUICulture = objUserCulture
            g_dicMsg = CreateLangDic(objUserCulture.ToString)
        Else
            'Get the language codes
            Dim sUiLanguage_user As String = My.Settings.user_language
            Dim sUiLanguage_default As String = My.Settings.default_language
            sUiLanguage = My.Settings.user_language
            ' Only an empty saved language is replaced here. A non-empty one that is missing from
            ' available_languages, such as fr-FR, is still used below as it is.
            If sUiLanguage = "" Then
                'if there is no user language Settings, we try the default one
                sUiLanguage = sUiLanguage_default
                If sUiLanguage = "" Then
                    sUiLanguage = sUiLanguage_user
                End If
                If sUiLanguage <> "" Then
                    My.Settings.user_language = sUiLanguage
                Else
                    My.Settings.user_language = "en-US"
                End If
                My.Settings.Save()
            End If

            'now the language codes are set
            'check if the user language is available 
            'if not we use the default language (Windows setting)
            Dim objCultureInfo As System.Globalization.CultureInfo
            ' A name that CultureInfo rejects shows a message box and falls back to en-US, without
            ' writing en-US into the settings.
            Try
                objCultureInfo = New System.Globalization.CultureInfo(sUiLanguage)
                If objCultureInfo Is Nothing Then
                    Dim sCurrentCultureName As System.String = System.Globalization.CultureInfo.CurrentCulture.Name
                    If InStr(sAvailableLanguages, sCurrentCultureName) > 0 Then
                        sUiLanguage = sCurrentCultureName
                    Else
                        sUiLanguage = "en-US"
                    End If
                    objCultureInfo = New System.Globalization.CultureInfo(sUiLanguage)
                    My.Settings.user_language = "en-US"
                    My.Settings.Save()
                End If
            Catch ex As Exception
                MsgBox(String.Format("The selected language code '{0}' is not available", sUiLanguage))
                sUiLanguage = "en-US"
                objCultureInfo = New System.Globalization.CultureInfo(sUiLanguage)
            End Try

            System.Threading.Thread.CurrentThread.CurrentUICulture = objCultureInfo
            g_dicMsg = CreateLangDic(objCultureInfo.ToString)
        End If
    End Sub

    Public Sub FillMessageDic(Optional ByVal sCode As String = "en-US")
        g_dicMsg.Clear()
        Select Case sCode
            Case "de-DE"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Returns a new dictionary holding the same four keys for every code: next_event, language,
    ''' reminder and all_day_alarm_time. Any code not listed, including an empty one, gets the
    ''' English texts.
    ''' </summary>
    Public Function CreateLangDic(ByVal sCode As String) As Dictionary(Of String, String)
        Dim tmpDic As New Dictionary(Of String, String)
        With tmpDic
            ' Codes are compared as whole strings, so a neutral culture name such as de, which
            ' CultureInfo.ToString returns for CultureInfo("de"), falls to Case Else.
            Select Case sCode
                Case "ru-RU"
                    .Add("next_event", "Следующее событие")
                    .Add("language", "язык")
                    .Add("reminder", "напоминание")
                    .Add("all_day_alarm_time", "Время будильника (все-дневные события)")
                Case "uk-UA"
                    .Add("next_event", "Наступна подія")
                    .Add("language", "мова")
                    .Add("reminder", "нагадування")
                    .Add("all_day_alarm_time", "Час нагадування (все-денні події)")
                Case "de-DE"
                    .Add("next_event", "Nächstes Ereignis")
                    .Add("language", "Sprache")
                    .Add("reminder", "Alarm")
                    .Add("all_day_alarm_time", "Alarmzeit (ganztägige Ereignisse)")
                Case "ro-RO"
                    .Add("next_event", "Urmatorul eveniment")
                    .Add("language", "Limba")
                    .Add("reminder", "Aducere aminte")
                    .Add("all_day_alarm_time", "Timp de alarmă (toate evenimentele de zi)")
                Case "pl-PL"
                    .Add("next_event", "Następne wydarzenie")
                    .Add("language", "Język")
                    .Add("reminder", "Przypomnienie")
                    .Add("all_day_alarm_time", "Czas alarmu (całodniowe wydarzeń)")
                Case "no-NO"
                    .Add("next_event", "Neste hendelse")
                    .Add("language", "Språk")
                    .Add("reminder", "Alarm")
                    .Add("all_day_alarm_time", "Alarmtid (heldagshendelser )")
                Case "sv-SE"
                    .Add("next_event", "Nästa händelse")
                    .Add("language", "Språk")
                    .Add("reminder", "Larm")
                    .Add("all_day_alarm_time", "Larmtid (heldagshändelser )")
                Case "dk-DK"
                    .Add("next_event", "Næste begivenhed")
                    .Add("language", "Sprog")
                    .Add("reminder", "Påmindelse")
                    .Add("all_day_alarm_time", "Alarmtid (heldagsbegivenheter)")
                Case "it-IT"
                    .Add("next_event", "Prossimo evento")
                    .Add("language", "Lingua")
                    .Add("reminder", "Promemoria")
                    .Add("all_day_alarm_time", "Tempo di allarme (eventi giorno intero)")
                Case "es-ES"
                    .Add("next_event", "Próximo evento")
                    .Add("language", "Idioma")
                    .Add("reminder", "Alarma")
                    .Add("all_day_alarm_time", "Hora de alarma (eventos de todo el día)")
                Case "pt-PT"
                    .Add("next_event", "Próximo evento")
                    .Add("language", "Idioma")
                    .Add("reminder", "Alarme")
                    .Add("all_day_alarm_time", "Hora do alarme (eventos de dia inteiro)")
                Case "fr-FR"
                    .Add("next_event", "Prochain événement")
                    .Add("language", "Langue")
                    .Add("reminder", "Alarme")
                    .Add("all_day_alarm_time", "Heure de l'alarme (événements tous les jours)")
                Case "ja-JP"
                    .Add("next_event", "次のイベント")
                    .Add("language", "言語")
                    .Add("reminder", "アラーム")
                    .Add("all_day_alarm_time", "アラーム時刻（終日イベント）")
                Case "zh-CN"
                    .Add("next_event", "下一个活动")
                    .Add("language", "语言")
                    .Add("reminder", "提醒")
                    .Add("all_day_alarm_time", "闹钟时间（全天事件）")
                Case "nl-NL"
                    .Add("next_event", "Volgende evenement")
                    .Add("language", "Taal")
                    .Add("reminder", "Herinnering - Alarm")
                    .Add("all_day_alarm_time", "Alarm tijd (heeldagevenement)")
                Case Else
                    .Add("next_event", "Next event")
                    .Add("language", "Language")
                    .Add("reminder", "Reminder")
                    .Add("all_day_alarm_time", "Alarm Time (allday events)")
            End Select
        End With
        Return tmpDic
    End Function
#End Region

End Module
