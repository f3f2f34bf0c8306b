''' <summary>
''' Lets the user pick a display language and a daily alarm time, and saves both to the user
''' settings. On load, the form fills its controls from the settings. Changing the language applies
''' the new message dictionary at once, so the labels show a live preview. OK writes the choices and
''' saves them. Cancel reloads the dictionary for the language that was loaded.
''' </summary>
Public Class SettingsForm

    Private _default_language As String = "en-US"

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Undoes any preview from cboLanguage_SelectedIndexChanged by rebuilding the shared
        ' dictionary for the language loaded in SettingsForm_Load.
        LocalizationHelper.g_dicMsg = LocalizationHelper.CreateLangDic(_default_language)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        If cboLanguage.SelectedValue IsNot Nothing Then
            _default_language = cboLanguage.SelectedValue.ToString()
        End If

        If My.Settings.user_language <> _default_language Then
            My.Settings.user_language = _default_language
        End If

        ' Items have the form "HH:mm", so the hours are at positions 0 and 1 and the minutes
        ' follow the colon.
        Dim selectedTime As String = WakeTimeUpDown.Items(WakeTimeUpDown.SelectedIndex).ToString
        Dim h1 As Integer = CInt(selectedTime.Substring(0, 2))
        Dim m1 As Integer = CInt(selectedTime.Substring(3))

        ' Stores the time as five-minute steps since midnight, for example 07:30 gives (420 + 30)
        ' \ 5 = 90.
        Dim iTime As Integer = (h1 * 60 + m1) \ 5

        If iTime <> My.Settings.waketime5 Then
            My.Settings.waketime5 = iTime
        End If

        My.Settings.Save()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        _default_language = My.Settings.user_language

        If _default_language = "" Then _default_language = My.Settings.default_language

        Dim msgLanguages As String = My.Settings.available_languages
        ' Entries are separated by semicolons, and each holds two comma-separated fields.
        Dim item_langs() As String = msgLanguages.Split(";"c)
        Dim item_splitted() As String = Nothing
        Dim dt As NameIdCollection = New NameIdCollection

        With cboLanguage

            If cboLanguage.Items.Count = 0 Then
                .Items.Clear()
                For n As Integer = 0 To item_langs.Length - 1
                    item_splitted = item_langs(n).Split(","c)
                    dt.Add(item_splitted(1), item_splitted(0), "")
                Next
                .DataSource = dt
                .DisplayMember = "Name"
                .ValueMember = "Id"
            End If

            ' Falls back to the first language when the stored value cannot be selected.
            Try
                .SelectedValue = _default_language
            Catch ex As Exception
                .SelectedIndex = 0
            End Try
        End With

        Dim iTime As Integer = My.Settings.waketime5
        ' Reverses the OK encoding, for example 90 gives 450 minutes, which becomes "07:30".
        Dim wakeUpTime As String = Format(iTime * 5 \ 60, "00") & ":" & Format(iTime * 5 Mod 60, "00")

        With WakeTimeUpDown
            ' Adds 96 quarter-hour entries, from 23:45 down to 00:00.
            For n As Integer = 95 To 0 Step -1
                .Items.Add(Format(n * 15 \ 60, "00") & ":" & Format(n * 15 Mod 60, "00"))
            Next
            .SelectedItem = wakeUpTime
        End With

        AlarmTimeLabel.Text = LocalizationHelper.g_dicMsg("all_day_alarm_time")
        LanguageLabel.Text = LocalizationHelper.g_dicMsg("language")

    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLanguage.SelectedIndexChanged
        ' Rebuilds the shared dictionary and relabels the form at once, so the user sees the
        ' selected language before confirming.
        LocalizationHelper.g_dicMsg = LocalizationHelper.CreateLangDic(cboLanguage.SelectedValue.ToString())
        AlarmTimeLabel.Text = LocalizationHelper.g_dicMsg("all_day_alarm_time")
        LanguageLabel.Text = LocalizationHelper.g_dicMsg("language")
    End Sub
End Class
