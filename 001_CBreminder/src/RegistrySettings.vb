''' <summary>
''' Settings kept in the registry under HKEY_CURRENT_USER\Software\&lt;program&gt;\&lt;section&gt;.
''' Values stored with the shared flag (the last open database, the language) stand under the
''' organiser's key, where both programs read and write them.
''' </summary>
Public Module RegistrySettings
    Private Const SharedProgramKey As String = "Dralano"

    Public Function OpenSettingsKey(ByVal section As String, ByVal isShared As Boolean) As Microsoft.Win32.RegistryKey
        Dim path As String = "Software\" & If(isShared, SharedProgramKey, Application.ProductName)
        If section <> "" Then path &= "\" & section
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey(path)
    End Function

    ''' <summary>
    ''' Reads a value; one that is not there yet is created with the default.
    ''' </summary>
    Public Function GetOrCreateRegistryValue(ByVal name As String, ByVal defaultValue As String, ByVal section As String, ByVal isShared As Boolean) As String
        Using key As Microsoft.Win32.RegistryKey = OpenSettingsKey(section, isShared)
            Dim value As Object = key.GetValue(name)
            If value Is Nothing Then
                key.SetValue(name, defaultValue)
                Return defaultValue
            End If
            Return value.ToString()
        End Using
    End Function
End Module
