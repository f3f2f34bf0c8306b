''' <summary>
''' Brings the main window's view up to date: after a write (Database.Execute with refresh), after
''' a cloud sync, and after the open database's settings change.
''' </summary>
Public NotInheritable Class Refresher
    Private Sub New()
    End Sub

    ''' <summary>Repaints the view shown in the main window; at once, or else when the window gets to it.</summary>
    Public Shared Sub Refresh(ByVal immediately As Boolean)
        Dim view As Form = AppSettings.RefreshTarget
        If view Is Nothing OrElse view.IsDisposed Then Return
        If view.InvokeRequired Then
            view.BeginInvoke(New MethodInvoker(AddressOf view.Invalidate))
        ElseIf immediately Then
            view.Refresh()
        Else
            view.Invalidate(True)
        End If
    End Sub

    ''' <summary>Syncs the database with the cloud and, when that went through, reloads the view.</summary>
    Public Shared Sub Run(ByVal showMessages As Boolean)
        If CheckOverride(showMessages) Then
            With My.Forms.MainForm
                .SwitchView(.ActiveFormCode)
            End With
        End If
    End Sub

    ''' <summary>Syncs the database with the cloud; True when the sync went through.</summary>
    Public Shared Function CheckOverride(ByVal showMessages As Boolean) As Boolean
        If AppSettings.DatabasePath = "" OrElse AppSettings.c3440 = "" Then Return False
        Dim client As New LicenseClient
        client.ExportImportDatabase(0, False, showMessages)
        ' ExportImportDatabase raises IsClosing only at the end of a sync that went through.
        Return AppConfig.IsClosing
    End Function

    ''' <summary>Reads the user's settings of the open database again (and the views they allow).</summary>
    Public Shared Sub ReloadAttributes(ByVal showMessages As Boolean)
        If AppSettings.DatabasePath = "" OrElse AppSettings.CurrentUserId = 0 Then Return
        AppSettings.LoadUserSettings(AppSettings.CurrentUserId)
    End Sub
End Class
