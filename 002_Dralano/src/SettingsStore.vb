''' <summary>
''' The user's settings in the registry (RegistrySettings, shared with the reminder): a value stands
''' under the section the caller passes (a profile, or "" for the program's own key); isShared
''' selects the key both programs use ("LastOpenDatabase", "UserLanguage").
''' </summary>
Public NotInheritable Class SettingsStore
    ''' <summary>
    ''' Only shared members are used, so the private constructor keeps instances from being made.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>The stored value, or defaultValue when there is none.</summary>
    Public Shared Function GetValue(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        ' The key is opened anew for every read and is closed by Using when the function leaves,
        ' including through the early return of defaultValue.
        Using key As Microsoft.Win32.RegistryKey = RegistrySettings.OpenSettingsKey(section, isShared)
            Dim value As Object = key.GetValue(name)
            ' A missing name gives defaultValue. Any stored value goes through ToString whatever
            ' its registry type, so a stored number 5 comes back as "5".
            If value Is Nothing Then Return defaultValue
            Return value.ToString()
        End Using
    End Function

    Public Shared Sub SetValue(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        ' The key is opened for each write and closed as soon as the value is set, so nothing
        ' stays open between calls.
        Using key As Microsoft.Win32.RegistryKey = RegistrySettings.OpenSettingsKey(section, isShared)
            key.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>
    ''' ReadValue, ReadSetting, LoadValue, GetSetting and c3027 pass their arguments unchanged to
    ''' GetValue and return its result, so a change to how values are read belongs in GetValue.
    ''' </summary>
    Public Shared Function ReadValue(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Return GetValue(name, defaultValue, section, isShared)
    End Function

    Public Shared Function ReadSetting(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Return GetValue(name, defaultValue, section, isShared)
    End Function

    Public Shared Function LoadValue(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Return GetValue(name, defaultValue, section, isShared)
    End Function

    Public Shared Function GetSetting(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Return GetValue(name, defaultValue, section, isShared)
    End Function

    Public Shared Function c3027(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Return GetValue(name, defaultValue, section, isShared)
    End Function

    ''' <summary>
    ''' SaveValue, WriteValue, WriteSetting, SaveSetting and c2453 pass their arguments unchanged to
    ''' SetValue.
    ''' </summary>
    Public Shared Sub SaveValue(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        SetValue(name, value, section, isShared)
    End Sub

    Public Shared Sub WriteValue(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        SetValue(name, value, section, isShared)
    End Sub

    Public Shared Sub WriteSetting(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        SetValue(name, value, section, isShared)
    End Sub

    Public Shared Sub SaveSetting(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        SetValue(name, value, section, isShared)
    End Sub

    Public Shared Sub c2453(ByVal name As String, ByVal value As String, ByVal section As String, ByVal isShared As Boolean)
        SetValue(name, value, section, isShared)
    End Sub

    ''' <summary>A value of the machine's registry, e.g. ("HKEY_CURRENT_USER", "Control Panel\International", name); defaultValue where absent.</summary>
    Public Shared Function ReadRegistryValue(ByVal hive As String, ByVal path As String, ByVal name As String, ByVal defaultValue As Object) As Object
        Dim value As Object = Nothing
        Try
            ' The full key name is hive, a backslash, then path, e.g. "HKEY_CURRENT_USER\Control
            ' Panel\International". Registry.GetValue gives Nothing when that key does not exist.
            ' Any exception, such as an unknown hive name, is swallowed, which leaves value as
            ' Nothing.
            value = Microsoft.Win32.Registry.GetValue(hive & "\" & path, name, Nothing)
        Catch ex As Exception
        End Try
        ' Unlike GetValue, the value keeps its registry type (a String, an Integer or an array),
        ' and defaultValue is returned as given.
        If value Is Nothing Then Return defaultValue
        Return value
    End Function
End Class
