''' <summary>
''' The periodic local backup of the open database: once a day a copy of the database file goes
''' into the backup folder chosen in the settings ("LocalBackupDirectory", by default "bkp" beside
''' the database), named after the database and the day.
''' </summary>
Public NotInheritable Class BackupManager
    Private Shared _database As String = ""
    Private Shared _lastBackupDay As Date = Date.MinValue

    Private Sub New()
    End Sub

    ''' <summary>Starts the backups for the database just opened; the first Poll makes the day's copy.</summary>
    Public Shared Sub Initialize()
        _database = AppSettings.DatabasePath
        _lastBackupDay = Date.MinValue
    End Sub

    Public Shared Sub Poll()
        If _database = "" OrElse _database <> AppSettings.DatabasePath OrElse _lastBackupDay = Date.Today Then Return
        Dim folder As String = DateHelper.BackupFolder(_database)
        Dim target As String = IO.Path.Combine(folder, IO.Path.GetFileNameWithoutExtension(_database) & "_" & Date.Today.ToString("yyyy-MM-dd") & IO.Path.GetExtension(_database))
        Try
            IO.Directory.CreateDirectory(folder)
            If Not IO.File.Exists(target) Then IO.File.Copy(_database, target)
            _lastBackupDay = Date.Today
        Catch ex As Exception
            ' Tried again at the next poll.
        End Try
    End Sub

    ''' <summary>The data folder with a closing separator; other devices leave their signal files there.</summary>
    Public Shared Function GetDataFolder() As String
        Return AppSettings.DataFolder.TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
    End Function
End Class
