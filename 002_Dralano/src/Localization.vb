' Looks up display strings in file-based "resource" files in the Resources folder under the
' application's startup path, using AppSettings.Language, and picks that language at startup.
' InitializeLanguage sets AppSettings.Language and the thread UI culture, which GetText and
' GetEnglishText then read. A failed lookup falls back to the caller's default, and an empty
' result falls back to English. Option Compare Text makes every = and <> on strings here ignore
' case.
Option Compare Text

Imports System.Threading

Module Localization
    Public ResourceManager As System.Resources.ResourceManager
    Public Culture As System.Globalization.CultureInfo

    Public Function GetText(ByVal code As Integer, Optional ByVal defaultText As String = "") As String
        Dim s As String
        ' Builds the key by prefixing "w" and padding the number to four digits, e.g. 42 becomes
        ' "w0042".
        s = GetText("w" & code.ToString("0000"), defaultText)
        If s IsNot Nothing Then
            Return s
        Else
            Return ""
        End If
    End Function

    Public Function GetText(ByVal sCode As String, Optional ByVal defaultText As String = "") As String
        Dim ret As String = ""
        ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", IO.Path.Combine(Application.StartupPath, "Resources"), Nothing)
        Try
            ' A missing key makes GetString return Nothing, so Replace throws and the catch
            ' returns defaultText instead. Both "[\n]" and "[]" become CRLF.
            ret = ResourceManager.GetString(sCode, New System.Globalization.CultureInfo(AppSettings.Language)).Replace("[\n]", vbCrLf).Replace("[]", vbCrLf)
        Catch ex As Exception
            ret = defaultText.Replace("[]", vbCrLf)
        End Try
        ' An empty result, including an empty default, triggers the English lookup.
        If ret = "" Then
            ret = GetEnglishText(sCode)
        End If
        Return ret.Replace("[" & vbLf & "]", vbLf)
    End Function

    Public Function GetEnglishText(ByVal sCode As String) As String
        Dim ret As String = ""
        ' Returns "" when the UI culture is already en-US, so the lookup is not repeated.
        If System.Globalization.CultureInfo.CurrentUICulture.Name = "en-US" Then Return ""
        Dim tmpCulture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentUICulture
        Dim tmpCultureEn As New System.Globalization.CultureInfo("en-US")
        ' GetString without a culture uses the thread's CurrentUICulture, so the thread is
        ' switched to en-US for this one lookup. Swallowing errors ensures the original culture is
        ' always restored below.
        System.Threading.Thread.CurrentThread.CurrentUICulture = tmpCultureEn
        ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", IO.Path.Combine(Application.StartupPath, "Resources"), Nothing)
        Try
            ret = ResourceManager.GetString(sCode)
        Catch ex As Exception
        End Try
        System.Threading.Thread.CurrentThread.CurrentUICulture = tmpCulture
        ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", IO.Path.Combine(Application.StartupPath, "Resources"), Nothing)
        ' A key the English file lacks gives Nothing, which callers treat as "".
        Return If(ret, "")
    End Function

    Public Sub LoadResourceManager()
        ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("resource", IO.Path.Combine(Application.StartupPath, "Resources"), Nothing)
    End Sub

    Public Sub InitializeLanguage()
        Dim sLanguage As String = "", sCulture As String = "en-US"
        Dim tSet As String = My.Settings.available_languages, sUserLanguage As String = SettingsStore.GetSetting("UserLanguage", "", "", True)
        Dim newCulture As System.Globalization.CultureInfo
        ' InStr only checks that the name appears somewhere in the available list, so a fragment
        ' such as "en" also matches "en-US".
        If sUserLanguage <> "" AndAlso InStr(tSet, sUserLanguage, CompareMethod.Text) > 0 Then
            sLanguage = sUserLanguage
        Else
            Dim tSelected As String = ""
            ' The selection dialog appears only when there is no stored language or the stored one
            ' is not available.
            Dim dialog As LanguageSelectionForm = My.Forms.LanguageSelectionForm
            With dialog
                .TopMost = True
                .ShowDialog()
                tSelected = .SelectedLanguage
                .Close() : .Dispose() : dialog = Nothing
            End With
            If tSelected <> "" AndAlso InStr(tSet, tSelected, CompareMethod.Text) > 0 Then
                sLanguage = tSelected
            Else
                sCulture = Globalization.CultureInfo.CurrentCulture.Name
                If sCulture <> "" AndAlso InStr(tSet, sCulture, CompareMethod.Text) > 0 Then
                    sLanguage = sCulture
                Else
                    sLanguage = "en-US"
                End If
            End If
        End If
        ' A name that is not a valid culture throws here, and en-US is used instead.
        Try
            newCulture = New System.Globalization.CultureInfo(sLanguage)
        Catch ex As Exception
            sLanguage = "en-US"
            newCulture = New System.Globalization.CultureInfo("en-US")
        End Try
        AppSettings.Language = sLanguage
        ' Saves the language only when it differs from the stored value, such as on first run or
        ' after a rejected stored value.
        If sUserLanguage <> sLanguage Then SettingsStore.SaveSetting("UserLanguage", sLanguage, "", True)
        If Thread.CurrentThread.CurrentUICulture.Name <> newCulture.Name Then
            Thread.CurrentThread.CurrentUICulture = newCulture
        End If
    End Sub

    ''' <summary>
    ''' Returns its argument unchanged.
    ''' </summary>
    Public Function PassThrough(ByVal sEn As String) As String
        Dim s As String = sEn
        Return s
    End Function

End Module
