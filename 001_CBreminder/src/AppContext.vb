''' <summary>
''' The reminder's tray context. MainForm runs it as the message loop in which its clock timer
''' checks the events; the icon's menu opens the settings or ends the program.
''' </summary>
Public Class AppContext
    Inherits ApplicationContext

    Private ReadOnly m_trayIcon As New NotifyIcon()

    Public Sub New()
        Dim trayMenu As New ContextMenuStrip()
        trayMenu.Items.Add("Settings", Nothing, AddressOf SettingsMenuItem_Click)
        trayMenu.Items.Add("Exit", Nothing, AddressOf ExitMenuItem_Click)
        m_trayIcon.Icon = My.Resources.Reminder
        m_trayIcon.Text = LocalizationHelper.g_dicMsg("reminder")
        m_trayIcon.ContextMenuStrip = trayMenu
        m_trayIcon.Visible = True
    End Sub

    Private Sub SettingsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As New SettingsForm
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Ends the process, so that LaunchApp does not go on to show the blank MainForm.
    ''' </summary>
    Private Sub ExitMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        m_trayIcon.Visible = False
        End
    End Sub
End Class
