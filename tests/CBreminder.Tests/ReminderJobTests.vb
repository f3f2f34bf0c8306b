Imports Xunit

''' <summary>The reminder's three jobs: alarms, snooze and dismiss, settings.</summary>
Public Class ReminderJobTests
    ''' <summary>
    ''' Computed once for the class: 10:00 on the day two days after the run's today.
    ''' </summary>
    Private Shared ReadOnly Meeting As Date = Date.Today.AddDays(2).AddHours(10)

    <Fact>
    Public Sub OneTimeEventAlertsWhenItsReminderSlotComes()
        Dim db = NewDatabase()
        ' A lead of 6 slots is 30 minutes: the check at 35 minutes before finds nothing, and the
        ' one at 30 minutes before shows the meeting.
        AddEvent(db, 1, Meeting, 6)
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Empty(Check(reminder, Meeting.AddMinutes(-35)))
                       Assert.Equal({Shown(Meeting)}, Check(reminder, Meeting.AddMinutes(-30)))
                   End Sub)
    End Sub

    <Fact>
    Public Sub OneTimeAllDayEventAlertsAtTheSetTimeNotAtMidnight()
        Dim db = NewDatabase()
        AddEvent(db, 1, Meeting.Date, 0, allDay:=True)
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       ' 90 steps of five minutes is 7:30. The dialog of this one-time all-day
                       ' event shows that alarm time, whereas the recurring all-day event in the
                       ' settings test shows midnight of its day.
                       Global.CBreminder.My.MySettings.Default.waketime5 = 90
                       Assert.Empty(Check(reminder, Meeting.Date))
                       Assert.Equal({Shown(Meeting.Date.AddHours(7.5))}, Check(reminder, Meeting.Date.AddHours(7.5)))
                       ' Reload drops the unsaved 90, so later tests read the stored settings
                       ' again.
                       Global.CBreminder.My.MySettings.Default.Reload()
                   End Sub)
    End Sub

    <Fact>
    Public Sub SnoozeBringsTheReminderBackAndCancelHidesIt()
        Dim db = NewDatabase()
        ' Three weeks earlier and on the same weekday, so the weekly rule also falls at Meeting.
        ' Both rows are due together and give two dialogs.
        Dim weekly As Date = Meeting.AddDays(-21)
        AddEvent(db, 1, Meeting, 0)
        AddEvent(db, 2, weekly, 0, "10" & WeekdayMask(weekly) & "01")
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Equal({Shown(Meeting), Shown(Meeting)}, Check(reminder, Meeting))
                       ' Both were snoozed: each comes back one slot later, though neither is due then.
                       Assert.Equal({Shown(Meeting), Shown(Meeting)}, Check(reminder, Meeting.AddMinutes(5), snooze:=False))
                       Assert.Empty(Check(reminder, Meeting.AddMinutes(10)))
                       ' A week on, the weekly rule falls again, yet after Cancel the test expects
                       ' no dialog.
                       Assert.Empty(Check(reminder, Meeting.AddDays(7)))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSaveLanguageAndAllDayAlarmTime()
        Dim db = NewDatabase()
        Dim holiday As Date = Meeting.Date.AddDays(-14)
        ' Two weeks back and on the same weekday, so the all-day weekly rule falls on
        ' Meeting.Date.
        AddEvent(db, 1, holiday, 0, "10" & WeekdayMask(holiday) & "01", allDay:=True)
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Dim settings As New SettingsForm
                       settings.Show()
                       Assert.Contains("Deutsch", settings.cboLanguage.Items.Cast(Of Object).Select(Function(i) settings.cboLanguage.GetItemText(i)))
                       ' Choosing German relabels the open form at once.
                       settings.cboLanguage.SelectedValue = "de-DE"
                       Assert.Equal("Sprache", settings.LanguageLabel.Text)
                       ' The choice 07:30 is stored as 90 five-minute steps.
                       settings.WakeTimeUpDown.SelectedItem = "07:30"
                       settings.OkButton.PerformClick()
                       ' Reload reads back what OK stored, so the asserts check the saved values
                       ' rather than the form's.
                       Global.CBreminder.My.MySettings.Default.Reload()
                       Assert.Equal("de-DE", Global.CBreminder.My.MySettings.Default.user_language)
                       Assert.Equal(90, Global.CBreminder.My.MySettings.Default.waketime5)
                       ' The new alarm time reaches the running reminder: the check at 8:00 finds
                       ' nothing, and the one at 7:30 shows the day at midnight.
                       Assert.Empty(Check(reminder, Meeting.Date.AddHours(8)))
                       Assert.Equal({Shown(Meeting.Date)}, Check(reminder, Meeting.Date.AddHours(7.5)))
                   End Sub)
    End Sub

    Friend Shared Function WeekdayMask(ByVal d As Date) As String
        ' Sets bit n for VB weekday n, counting Sunday as 1: Sunday gives 02, Monday 04 and
        ' Saturday 80, so bit 0 is never set.
        Return CInt(2 ^ Weekday(d, FirstDayOfWeek.Sunday)).ToString("X2")
    End Function
End Class
