Imports Xunit

''' <summary>
''' The recurrence rules of column s as the reminder reads them: type, end mode, then four
''' characters; excluded dates follow from character 15 as day numbers in hex.
''' </summary>
Public Class RecurrenceRuleTests

    <Fact>
    Public Sub WeeklyIntervalCountsWeeksAndSkipsExcludedDates()
        Dim db = NewDatabase()
        ' Start 1/6/2025 is a Monday, VB weekday 2, so the mask is 2^2 = 04, and 02 asks for every
        ' second week. The eight zeros pad the rule so the excluded day begins at character 15.
        ' The series falls on 1/20, on 2/3 (excluded) and on 2/17, while 1/27 is an off week.
        AddEvent(db, 1, #1/6/2025 10:00#, 0, "100402" & "00000000" & ExcludedDay(#2/3/2025#))
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Equal({Shown(#1/20/2025 10:00#)}, Check(reminder, #1/20/2025 10:00#))
                       Assert.Empty(Check(reminder, #1/27/2025 10:00#))
                       Assert.Empty(Check(reminder, #2/3/2025 10:00#))
                       Assert.Equal({Shown(#2/17/2025 10:00#)}, Check(reminder, #2/17/2025 10:00#))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EveryNDaysCountsFromTheSeriesStart()
        Dim db = NewDatabase()
        ' A lead of 6 slots is 30 minutes. With every third day from 1/1, 1/10 is nine days on and
        ' falls due; 1/11, ten days on, does not.
        AddEvent(db, 1, #1/1/2025 8:00#, 6, "200003")
        ' A lead of 2*288+6 slots is two days and 30 minutes, at 288 five-minute slots a day, on a
        ' daily rule.
        AddEvent(db, 2, #1/1/2025 10:00#, 2 * 288 + 6, "200001")
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Equal({Shown(#1/10/2025 8:00#)}, Check(reminder, #1/10/2025 7:30#))
                       ' A lead of two days and more: the occurrence two steps on is the one due.
                       Assert.Equal({Shown(#1/12/2025 10:00#)}, Check(reminder, #1/10/2025 9:30#, snooze:=False))
                       Assert.Empty(Check(reminder, #1/11/2025 7:30#))
                   End Sub)
    End Sub

    <Fact>
    Public Sub NthAndLastWeekdayRules()
        Dim db = NewDatabase()
        ' 1/27/2025 is both the fourth and the last Monday of January; the rule digits are 5, 2
        ' (Monday) and 01. March 2025 has five Mondays, and only 3/31 alerts while the fourth,
        ' 3/24, does not, so 5 means the last one.
        AddEvent(db, 1, #1/27/2025 9:00#, 0, "505201")
        ' 11/12/2024 is the second Tuesday of November; the rule digits are 2, 3 (Tuesday) and
        ' month 11. In 2025 that day is 11/11, not 11/4, which is the first Tuesday.
        AddEvent(db, 2, #11/12/2024 14:00#, 0, "702311")
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Empty(Check(reminder, #3/24/2025 9:00#))
                       Assert.Equal({Shown(#3/31/2025 9:00#)}, Check(reminder, #3/31/2025 9:00#))
                       Assert.Empty(Check(reminder, #11/4/2025 14:00#))
                       Assert.Equal({Shown(#11/11/2025 14:00#)}, Check(reminder, #11/11/2025 14:00#))
                   End Sub)
    End Sub

    <Fact>
    Public Sub YearlyOn29FebruaryFallsOnFirstMarchInOtherYears()
        Dim db = NewDatabase()
        ' The rule is day 29, month 02, taken from a leap day; in a common year the test expects
        ' 3/1 and nothing on 2/28.
        AddEvent(db, 1, #2/29/2024 9:00#, 0, "602902")
        UiThread.Run(Sub()
                       Dim reminder = StartReminder(db)
                       Assert.Empty(Check(reminder, #2/28/2025 15:00#))
                       Assert.Equal({Shown(#3/1/2025 9:00#)}, Check(reminder, #3/1/2025 9:00#))
                       Assert.Equal({Shown(#2/29/2028 9:00#)}, Check(reminder, #2/29/2028 9:00#))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AllDayEveryNDaysAlertsTheLeadDayAtWakeTime()
        Dim db = NewDatabase()
        AddEvent(db, 1, #1/1/2025#, 288, "200002", allDay:=True)
        UiThread.Run(Sub()
                       ' waketime5 counts five-minute steps, so 96 is 8:00.
                       Global.CBreminder.My.MySettings.Default.waketime5 = 96
                       Dim reminder = StartReminder(db)
                       ' The occurrences fall every second day from 1/1 with a one-day lead. 1/3
                       ' is therefore the lead day of 1/4, which is not in the series, so nothing
                       ' shows. The alert for 1/5 comes on 1/4 at wake time, not at midnight, and
                       ' names the occurrence's midnight.
                       Assert.Empty(Check(reminder, #1/3/2025 8:00#))
                       Assert.Empty(Check(reminder, #1/4/2025 0:00#))
                       Assert.Equal({Shown(#1/5/2025#)}, Check(reminder, #1/4/2025 8:00#))
                   End Sub)
    End Sub
End Class
