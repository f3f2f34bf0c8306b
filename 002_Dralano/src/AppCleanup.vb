''' <summary>
''' Removes the plain copies of attachments that were decrypted into the temp folder (for "save as"
''' and previews) once no program holds them open.
''' </summary>
Public NotInheritable Class AppCleanup
    Private Sub New()
    End Sub

    ''' <summary>The periodic cleanup (RefreshTimer2): runs when it was requested.</summary>
    Public Shared Sub Run()
        If Not AppSettings.CleanupRequested Then Return
        AppSettings.CleanupRequested = False
        CleanTempFiles()
    End Sub

    Public Shared Sub CleanTempFiles()
        Dim folder As String = AppSettings.TempFolder
        If folder = "" OrElse Not IO.Directory.Exists(folder) Then Return
        For Each fileName As String In IO.Directory.GetFiles(folder)
            If fileName = AppSettings.OpenedFilePath OrElse FileHelper.IsFileLocked(fileName) Then Continue For
            Try
                CryptoSysPKI.Wipe.File(fileName)
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class
