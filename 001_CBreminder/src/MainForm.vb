' Runs a reminder check on a timer against the SQLite file recorded under "LastOpenDatabase", and
' shows each due event in a modal ReminderForm. The constructor starts ClockTimer, which first
' waits for a tick near a whole second and then ticks once per second. On each five-minute
' boundary, CheckEvents expires old entries and refills m_dicEvents, keyed by column a, from
' one-time rows (q < 148) and recurring rows (q > 147). Times are counted in five-minute slots,
' 288 per day, held in m_lastoccurrence. ShowReminders then walks the dictionary, and the user's
' answers feed back through SnoozedUntil and the m_dontShow exclusion list.
Imports System.Data.SQLite
Imports System.Globalization
Imports System.IO
Public Class MainForm
    ''' <summary>
    ''' Filled from the registry on the first check only and reused afterwards; GetDataTable and
    ''' ExecuteSQL read it for every connection.
    ''' </summary>
    Dim m_lastfile As String = ""
    Dim m_Time As Integer
    Dim m_eventCount As Integer
    Dim m_reminderCount As Integer
    ''' <summary>
    ''' Current slot, set at the start of each CheckEvents; every due, expiry and overdue test in
    ''' the methods below compares against it.
    ''' </summary>
    Dim m_lastoccurrence As Integer = 0
    ''' <summary>
    ''' Snooze length in slots: Retry in ShowReminders sets SnoozedUntil to the event's start slot
    ''' plus this, so 1 means five minutes.
    ''' </summary>
    Dim m_soonoccurence As Integer = 1
    ''' <summary>
    ''' Pending reminders keyed by event id (column a); it persists across checks, so an event stays
    ''' here until expired, dismissed or replaced.
    ''' </summary>
    Dim m_dicEvents As New Dictionary(Of Long, PendingEvent)
    ''' <summary>
    ''' This is the time of day, in five-minute slots, at which events from the y=1 query alert
    ''' (96 = 08:00). It is read from the settings at every check.
    ''' </summary>
    Dim m_waketime As Integer = 96
    ''' <summary>
    ''' Taken from the current culture once at construction and used to format each reminder's date
    ''' in ShowReminders.
    ''' </summary>
    Dim m_strFullDateTimePattern As String
    ''' <summary>
    ''' Cancel in ShowReminders appends to it, and both query builders splice it into "not a in
    ''' (...)".
    ''' </summary>
    Dim m_dontShow As String = "" 'comma separated unique id, prevents reminder showing up again for that event
    ''' <summary>
    ''' Everything after InitializeComponent configures the form, then the call to Application.Run
    ''' blocks here until that application context exits.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.Icon = My.Resources.Reminder
        ' Add any initialization after the InitializeComponent() call.
        Application.EnableVisualStyles()

        'set time, start timer
        ClockTimer.Enabled = True

        Dim theCultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Dim theDateTimeFormatInfo As DateTimeFormatInfo = theCultureInfo.DateTimeFormat
        m_strFullDateTimePattern = theDateTimeFormatInfo.FullDateTimePattern
        ' Message lookups are keyed by the culture name, for example "en-US".
        ' The language saved in the settings comes first.
        LocalizationHelper.g_dicMsg = LocalizationHelper.CreateLangDic(If(My.Settings.user_language <> "", My.Settings.user_language, theCultureInfo.ToString()))
        Application.Run(New AppContext())
    End Sub

    Private Sub ClockTimer_Tick(sender As Object, e As EventArgs) Handles ClockTimer.Tick
        Dim dtNow As DateTime
        Dim iTenth As Integer
        Dim dtCurrent As DateTime
        If ClockTimer.Interval = 1000 Then
            dtNow = DateTime.Now
            Debug.Print(dtNow.TimeOfDay.ToString())
            ' Int truncates the seconds, so at 08:05:00.4 the value is 29100 and 29100 Mod 300 =
            ' 0; a check runs only on a tick that lands in such a second, and never while a
            ' reminder dialog is open.
            If Int(dtNow.TimeOfDay.TotalSeconds) Mod 300 = 0 Then
                If Not My.Forms.ReminderForm.Visible Then CheckEvents(dtNow)
            End If
        Else
            dtCurrent = DateTime.Now
            ' While the interval is not yet 1000 ms, ticks only watch the tenth of a second; once
            ' a tick lands in the first 100 ms of a second, the one-second interval starts from
            ' there so later ticks stay near whole seconds.
            iTenth = Int(dtCurrent.TimeOfDay.Milliseconds) \ 100
            Debug.Print(CStr(iTenth))
            If iTenth = 0 Then ClockTimer.Interval = 1000
        End If
    End Sub

    ''' <summary>
    ''' Order matters: m_waketime must be refreshed and m_lastoccurrence set before the queries and
    ''' AddRecurringEvents read them, and expiry runs first so stale entries are not shown again.
    ''' </summary>
    Private Sub CheckEvents(ByVal dtNow As DateTime)
        m_waketime = My.Settings.waketime5
        Dim dt As DataTable
        Dim strSQL As String, strExclude As String
        Dim lstRemove As List(Of Long)
        If m_lastfile = "" Then m_lastfile = RegistrySettings.GetOrCreateRegistryValue("LastOpenDatabase", "", "", True)
        If m_lastfile <> "" AndAlso File.Exists(m_lastfile) Then
            ' A file that exists but lacks the SQLite header ends the check without touching
            ' pending events.
            If Not IsSQLiteDatabase(m_lastfile) Then
                Exit Sub
            End If
            m_lastoccurrence = DateTimeHelpers.CountFiveMinuteSlots(dtNow, #3/20/1997#)
            lstRemove = New List(Of Long)
            lstRemove.Clear()
            ' An entry expires only when the current slot is past both its start and its snooze,
            ' e.g. start 1000 snoozed to 1001 survives the check at 1001 and goes at 1002.
            For Each kvp As KeyValuePair(Of Long, PendingEvent) In m_dicEvents
                If m_lastoccurrence > kvp.Value.StartSlot And m_lastoccurrence > kvp.Value.SnoozedUntil Then lstRemove.Add(kvp.Value.EventId)
            Next
            For Each lngId As Long In lstRemove
                m_dicEvents.Remove(lngId)
            Next
            m_eventCount = 0
            m_reminderCount = 0
            dt = New DataTable
            strExclude = ""
            ' Dismissed ids are excluded in SQL, so a cancelled event is not re-added by later
            ' checks.
            If Not m_dontShow = "" Then strExclude = " and not a in (" & m_dontShow & ")"
            ' Selects non-recurring rows whose slot k is not yet past and whose k + h lies before
            ' midnight seven days ahead; AddOneTimeEvent then decides which are already due.
            strSQL = "select a,k,y,h,e from tt where q < 148 and (d=0) AND k>=" & m_lastoccurrence & " AND ((k+h)<=" & DateTimeHelpers.CountFiveMinuteSlots(DateAdd(DateInterval.Day, 7, DateTime.Now.Date), #3/20/1997#) & ") AND p=12 AND x>0" & strExclude & " order by (k+h),k;"
            dt = GetDataTable(strSQL)
            ' In this branch m_lastfile is non-empty, so GetDataTable returns a table or throws
            ' rather than returning Nothing.
            If Not dt Is Nothing Then
                Debug.Print(dt.Rows.Count.ToString())
                Debug.Print(strSQL)
                For Each dr As DataRow In dt.Rows
                    AddOneTimeEvent(dr)
                Next
            End If
            ' All-day rows alert at the wake time of their day, so those that began up to the wake
            ' time ago are still due.
            dt = GetDataTable("select a,k,y,h,e from tt where q < 148 and d=0 and p=12 and x>0 and y=1 and k>=@from and k<@to" & strExclude & ";", New SQLiteParameter("@from", m_lastoccurrence - m_waketime), New SQLiteParameter("@to", m_lastoccurrence))
            For Each dr As DataRow In dt.Rows
                AddOneTimeEvent(dr)
            Next
            dt = Nothing
            ' Recurring rows are handled after both one-time queries, and the dialogs open only if
            ' something is pending after all three.
            AddRecurringEvents(dtNow)
            If m_dicEvents.Count > 0 Then ShowReminders()
        End If
    End Sub

    ''' <summary>
    ''' Adds a recurring occurrence with Origin 1 and no rank. For an id already pending, only
    ''' StartSlot changes, and only when the existing SnoozedUntil is at or after the new slot:
    ''' snoozed to 1000, a new slot 998 replaces StartSlot, while 1001 leaves the entry untouched.
    ''' iCategory is used only for new entries.
    ''' </summary>
    Private Sub AddEvent(ByVal lngId As Long, ByVal iSlot As Integer, ByVal iCategory As Integer)
        Dim ev As New PendingEvent
        With ev
            .EventId = lngId
            .Category = iCategory
            .StartSlot = iSlot
            .Offset = 0
            .SnoozedUntil = 0
            .Origin = 1
        End With
        If m_dicEvents.ContainsKey(lngId) Then
            If Not m_dicEvents(lngId).SnoozedUntil < iSlot Then
                With m_dicEvents(lngId)
                    .StartSlot = ev.StartSlot
                End With
            End If
        Else
            m_dicEvents.Add(lngId, ev)
        End If
    End Sub

    ''' <summary>
    ''' With y=0, k=5000 and h=12, the row becomes due at slot 4988 and is stored with StartSlot
    ''' 5000 and Offset 12; with y=1 and a wake time of 96, both the due test and StartSlot move 96
    ''' slots later.
    ''' </summary>
    Private Sub AddOneTimeEvent(ByVal dr As DataRow)
        Dim lngId As Long
        Dim ev As PendingEvent
        ' A row is added only once its reminder slot k - h has been reached; all-day rows (y=1)
        ' start and alert at the wake time of their day.
        Dim iWake As Integer = If(CInt(dr("y")) = 1, m_waketime, 0)
        If CInt(dr("k")) - CInt(dr("h")) + iWake <= m_lastoccurrence Then
            ev = New PendingEvent
            With ev
                .EventId = CLng(dr("a"))
                .Category = CInt(dr("y"))
                .StartSlot = CInt(dr("k")) + iWake
                .Offset = CInt(dr("h"))
                .Rank = CLng(dr("e"))
                .SnoozedUntil = 0
                .Origin = 0
            End With
            lngId = ev.EventId
            ' A duplicate id replaces the stored values only when its rank (column e) is higher,
            ' and then any snooze is cleared; an equal or lower rank keeps the existing entry as
            ' it is.
            If m_dicEvents.ContainsKey(lngId) Then
                If m_dicEvents(lngId).Rank < ev.Rank Then
                    With m_dicEvents(lngId)
                        .Category = ev.Category
                        .StartSlot = ev.StartSlot
                        .Offset = ev.Offset
                        .Rank = ev.Rank
                        .SnoozedUntil = 0
                    End With
                End If
            Else
                m_dicEvents.Add(lngId, ev)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks recurring rows in two passes: timed rows (y=0) alert h slots before their time of
    ''' day, and all-day rows (y=1) alert at the wake slot. Each occurrence is added only in the
    ''' exact slot where its alert falls, which is why a check must run on every five-minute
    ''' boundary.
    ''' </summary>
    Private Sub AddRecurringEvents(ByVal dtNow As DateTime)
        Dim dt As DataTable
        Dim dtRangeEnd As DateTime, dtYesterday As DateTime
        Dim dtToday As DateTime = dtNow.Date
        ' Rounds the current slot down to a multiple of 288: slot 2,000,100 gives 6944 * 288 =
        ' 1,999,872, leaving 228 slots, i.e. 19:00.
        Dim iDayStart As Integer = (m_lastoccurrence \ 288) * 288
        dtYesterday = DateAdd(DateInterval.Day, -1, dtToday)
        dtRangeEnd = DateAdd(DateInterval.Day, 1, dtToday)
        Dim iWakeSlot As Integer
        Dim strRange As String, strSQL As String
        Dim iWake As Integer
        Dim strExclude As String
        Dim strRule As String
        Dim dtStart As DateTime
        Dim iType As Integer
        Dim lngId As Long
        Dim iLead As Integer, iAlertTime As Integer, iSlot As Integer, iStart As Integer, iTimeOfDay As Integer
        Dim iInterval As Integer, iBase As Integer, iCheck As Integer, iStep As Integer
        Dim dtAlert As DateTime
        Dim iWeeks As Integer, iDays As Integer, iAlertSlot As Integer
        Dim iDay As Integer, iMonths As Integer, iMonth As Integer
        Dim lngMonthDiff As Long
        Dim bytWeek As Byte, bytWeekday As Byte
        Dim dtCalc As DateTime
        Dim iDateSlot As Integer

        For Each kvp As KeyValuePair(Of Long, PendingEvent) In m_dicEvents
            ' Same expiry rule as in CheckEvents, applied again before the recurring rows are
            ' added.
            If m_lastoccurrence > kvp.Value.StartSlot And m_lastoccurrence > kvp.Value.SnoozedUntil Then m_dicEvents.Remove(kvp.Key)
        Next
        ' The row's l bound must not be later than tomorrow and its j bound not earlier than
        ' yesterday, each measured as a day count by CountDaysBetween from its own base date.
        strRange = "y=0 and (l <= " & DateTimeHelpers.CountDaysBetween(dtRangeEnd, #7/15/1986#) & " and j >= " & DateTimeHelpers.CountDaysBetween(dtYesterday, #4/28/1989#) & ")"
        strExclude = ""
        If Not m_dontShow = "" Then strExclude = " and not a in (" & m_dontShow & ")"
        strSQL = "select a,e,y,k,l,s,h,(k-h) z from tt where d=0 and p=12 and x>0 and q > 147 and s<>'' and " & strRange & strExclude
        dt = GetDataTable(strSQL)
        Debug.Print("Total number of events: " & dt.Rows.Count.ToString())
        Debug.Print(strSQL)
        For Each dr As DataRow In dt.Rows
            strRule = CStr(dr("s"))
            ' Rule layout: the first character is the type, and the characters at indexes 2 to 5
            ' hold its parameters; rules shorter than six characters are ignored.
            If Len(strRule) >= 6 Then
                lngId = CLng(dr("a"))
                iLead = CInt(dr("h"))
                ' A negative lead is treated as zero, so a timed reminder never alerts after its
                ' own time of day.
                If iLead < 0 Then iLead = 0
                iSlot = CInt(dr("k"))
                iTimeOfDay = iSlot Mod 288
                ' The alert time of day may be negative when the lead crosses midnight, and the
                ' DateAdd calls below then land on yesterday.
                iAlertTime = iTimeOfDay - iLead
                ' iStart is the row's l day count minus 3901, times 288 slots; the interval and
                ' week arithmetic below counts from it.
                iStart = (CInt(dr("l")) - 3901) * 288
                dtStart = DateTimeHelpers.AddFiveMinuteSlots(iStart, #3/20/1997#)
                iType = CInt(Mid(strRule, 1, 1))
                Select Case iType
                    Case 0
                    Case 2
                        ' Every N days, with N in four digits. iBase steps back to the latest day
                        ' that is a multiple of N days from iStart: with N = 3 and today 7 days
                        ' after the start, 7 Mod 3 = 1, so iBase is yesterday.
                        iInterval = CInt(strRule.Substring(2, 4))
                        iBase = iDayStart
                        If iInterval > 1 Then iBase = iDayStart - (((iDayStart - iStart) \ 288) Mod iInterval) * 288
                        For iStep = 0 To iInterval + 1
                            iCheck = iBase + iAlertTime + 288 * iInterval * iStep
                            If iCheck > m_lastoccurrence Then Exit For
                            ' With N = 1, time 10:00 (slot 120 of the day) and lead 12, the check
                            ' at iDayStart + 108 (09:00) matches and adds the event at iDayStart +
                            ' 120.
                            If iCheck = m_lastoccurrence Or iBase + iTimeOfDay = m_lastoccurrence Then
                                If IsNotExcluded(strRule, iCheck) Then
                                    AddEvent(lngId, iCheck + iLead, 0)
                                    Exit For
                                End If
                            End If
                        Next
                    Case 1, 3
                        ' Weekly: two hex digits form a weekday mask and two decimal digits the
                        ' week interval. Weekday gives 1 for Sunday through 7 for Saturday, so
                        ' "04" (value 4 = 2^2) selects Monday only, and bit 0 is never tested.
                        iDays = CInt("&H" & strRule.Substring(2, 2))
                        iWeeks = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iAlertTime * 5, dtToday)
                        If (CInt(2 ^ Weekday(dtAlert, FirstDayOfWeek.Sunday)) And iDays) <> 0 Then
                            iAlertSlot = iDayStart + iAlertTime
                            ' 2016 slots are one week; the alert's week count since iStart must be
                            ' a multiple of the interval.
                            If ((iAlertSlot - iStart) \ 2016) Mod iWeeks = 0 Then
                                If m_lastoccurrence = iAlertSlot Then
                                    If IsNotExcluded(strRule, iDayStart + iTimeOfDay) Then AddEvent(lngId, iDayStart + iTimeOfDay, 0)
                                End If
                            End If
                        End If
                    Case 4
                        iDay = CInt(strRule.Substring(2, 2))
                        iMonths = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iAlertTime * 5, dtToday)
                        ' Monthly on a day number: the month count from the start date must be a
                        ' multiple of the interval, e.g. every 3 months from January matches April
                        ' and July.
                        lngMonthDiff = DateDiff(DateInterval.Month, dtStart, dtAlert) Mod iMonths
                        If lngMonthDiff = 0 AndAlso iDay = dtAlert.Day Then
                            If iDayStart + iAlertTime = m_lastoccurrence Then
                                If IsNotExcluded(strRule, iDayStart + iTimeOfDay) Then AddEvent(lngId, iDayStart + iTimeOfDay, 0)
                            End If
                        End If
                    Case 5
                        bytWeek = CByte(strRule.Substring(2, 1))
                        bytWeekday = CByte(strRule.Substring(3, 1))
                        iMonths = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iAlertTime * 5, dtToday)
                        lngMonthDiff = DateDiff(DateInterval.Month, dtStart, dtAlert) Mod iMonths
                        If lngMonthDiff = 0 Then
                            ' Monthly on the Nth weekday: the alert date must equal the date
                            ' GetNthWeekday computes for its own month.
                            dtCalc = GetNthWeekday(bytWeek, bytWeekday, dtAlert)
                            If dtAlert.Date = dtCalc AndAlso iDayStart + iAlertTime = m_lastoccurrence Then
                                If IsNotExcluded(strRule, iDayStart + iTimeOfDay) Then AddEvent(lngId, iDayStart + iTimeOfDay, 0)
                            End If
                        End If
                    Case 6
                        iDay = CInt(strRule.Substring(2, 2))
                        iMonth = CInt(strRule.Substring(4, 2))
                        ' Yearly on a fixed day and month: the alert slot is this year's date plus
                        ' the alert time, so only this year's occurrence is tested.
                        iAlertSlot = DateTimeHelpers.CountFiveMinuteSlots(DateSerial(dtToday.Year, iMonth, iDay), #3/20/1997#) + iAlertTime
                        If m_lastoccurrence = iAlertSlot Then
                            If IsNotExcluded(strRule, iDayStart + iTimeOfDay) Then AddEvent(lngId, iDayStart + iTimeOfDay, 0)
                        End If
                    Case 7
                        bytWeek = CByte(strRule.Substring(2, 1))
                        bytWeekday = CByte(strRule.Substring(3, 1))
                        iMonth = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iAlertTime * 5, dtToday)
                        If iMonth = dtAlert.Month Then
                            dtCalc = GetNthWeekday(bytWeek, bytWeekday, dtAlert)
                            If dtAlert.Date = dtCalc AndAlso iDayStart + iAlertTime = m_lastoccurrence Then
                                If IsNotExcluded(strRule, iDayStart + iTimeOfDay) Then AddEvent(lngId, iDayStart + iTimeOfDay, 0)
                            End If
                        End If
                End Select
            End If
        Next

        ' The all-day pass looks one day further ahead than the timed pass.
        dtRangeEnd = DateAdd(DateInterval.Day, 8, DateTime.Now.Date)
        ' The wake time is already in slots, for example 96 (08:00). Events in this second query
        ' alert at that slot on their day instead of at their own time of day.
        iWake = m_waketime
        iWakeSlot = iDayStart + iWake
        strRange = "y=1 and (l <= " & DateTimeHelpers.CountDaysBetween(dtRangeEnd, #7/15/1986#) & " and j >= " & DateTimeHelpers.CountDaysBetween(dtYesterday, #4/28/1989#) & ")"
        strSQL = "select a,i,j,k,l,x,y,s,h from tt where d=0 and p=12 and x>0 and q > 147 and " & strRange & strExclude
        dt = GetDataTable(strSQL)
        For Each dr As DataRow In dt.Rows
            strRule = CStr(dr("s"))
            If Len(strRule) >= 6 Then
                lngId = CLng(dr("a"))
                iLead = CInt(dr("h"))
                iSlot = CInt(dr("k"))
                ' In this pass h means how many slots the event lies after the alert day's
                ' midnight: with h = 288, the alert comes at the wake slot and the event is
                ' recorded at the next day's first slot.
                iStart = (CInt(dr("l")) - 3901) * 288
                dtStart = DateTimeHelpers.AddFiveMinuteSlots(iStart, #3/20/1997#)
                iType = CInt(Mid(strRule, 1, 1))
                Select Case iType
                    Case 0
                    Case 2
                        iInterval = CInt(strRule.Substring(2, 4))
                        iBase = iDayStart
                        If iInterval > 1 Then iBase = iDayStart - (((iDayStart + iLead - iStart) \ 288) Mod iInterval) * 288
                        iCheck = iBase + iLead
                        For iStep = 0 To iInterval + 1
                            ' Here iCheck accumulates, so the steps move it by 0, 1, 3, 6, ...
                            ' intervals from iBase + iLead.
                            iCheck = iCheck + 288 * iInterval * iStep
                            If iCheck - iLead > m_lastoccurrence Then Exit For
                            ' The alert fires at the wake slot of the day that lies iLead slots
                            ' before the occurrence.
                            If m_lastoccurrence = iCheck - iLead + iWake Then
                                If IsNotExcluded(strRule, iCheck) Then
                                    AddEvent(lngId, iCheck, 1)
                                    Exit For
                                End If
                            End If
                        Next
                    Case 1, 3
                        iDays = CInt("&H" & strRule.Substring(2, 2))
                        iWeeks = CInt(strRule.Substring(4, 2))
                        ' The weekday and week tests use the occurrence day, today plus the lead,
                        ' while the alert itself fires today at the wake slot.
                        dtAlert = DateAdd(DateInterval.Minute, iLead * 5, dtToday)
                        If (CInt(2 ^ Weekday(dtAlert, FirstDayOfWeek.Sunday)) And iDays) <> 0 Then
                            iAlertSlot = iDayStart + iLead
                            If ((iAlertSlot - iStart) \ 2016) Mod iWeeks = 0 Then
                                If m_lastoccurrence = iDayStart + iWake Then
                                    If IsNotExcluded(strRule, iDayStart + iLead) Then AddEvent(lngId, iDayStart + iLead, 1)
                                End If
                            End If
                        End If
                    Case 4
                        iDay = CInt(strRule.Substring(2, 2))
                        iMonths = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iLead * 5, dtToday)
                        lngMonthDiff = DateDiff(DateInterval.Month, dtStart, dtAlert) Mod iMonths
                        If lngMonthDiff = 0 AndAlso iDay = dtAlert.Day Then
                            If m_lastoccurrence = iDayStart + iWake Then
                                If IsNotExcluded(strRule, iDayStart + iLead) Then AddEvent(lngId, iDayStart + iLead, 1)
                            End If
                        End If
                    Case 6
                        iDay = CInt(strRule.Substring(2, 2))
                        iMonth = CInt(strRule.Substring(4, 2))
                        iDateSlot = DateTimeHelpers.CountFiveMinuteSlots(DateSerial(dtToday.Year, iMonth, iDay), #3/20/1997#)
                        ' Unlike the other types, this one is added without consulting the rule's
                        ' exception list.
                        If m_lastoccurrence = iDateSlot - iLead + iWake Then AddEvent(lngId, iDateSlot, 1)
                    Case 5
                        bytWeek = CByte(strRule.Substring(2, 1))
                        bytWeekday = CByte(strRule.Substring(3, 1))
                        iMonths = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iLead * 5, dtToday)
                        lngMonthDiff = DateDiff(DateInterval.Month, dtStart, dtAlert) Mod iMonths
                        If lngMonthDiff = 0 Then
                            dtCalc = GetNthWeekday(bytWeek, bytWeekday, dtAlert)
                            ' ToString includes the time, and dtCalc is at midnight, so this
                            ' matches only when iLead is a whole number of days (a multiple of
                            ' 288).
                            If dtAlert.ToString() = dtCalc.ToString() Then
                                If m_lastoccurrence = iDayStart + iWake Then
                                    If IsNotExcluded(strRule, iDayStart + iLead) Then AddEvent(lngId, iDayStart + iLead, 1)
                                End If
                            End If
                        End If
                    Case 7
                        bytWeek = CByte(strRule.Substring(2, 1))
                        bytWeekday = CByte(strRule.Substring(3, 1))
                        iMonth = CInt(strRule.Substring(4, 2))
                        dtAlert = DateAdd(DateInterval.Minute, iLead * 5, dtToday)
                        If iMonth = dtAlert.Month Then
                            dtCalc = GetNthWeekday(bytWeek, bytWeekday, dtAlert)
                            If dtAlert.ToString() = dtCalc.ToString() Then
                                If m_lastoccurrence = iDayStart + iWake Then
                                    If IsNotExcluded(strRule, iDayStart + iLead) Then AddEvent(lngId, iDayStart + iLead, 1)
                                End If
                            End If
                        End If
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when the slot's day number, formatted by IntToHex as four characters, appears
    ''' in the exception list that starts at index 14 of the rule; rules under seven characters have
    ''' no list.
    ''' </summary>
    Private Function IsNotExcluded(ByVal strRule As String, ByVal iSlot As Integer) As Boolean
        If strRule.Length < 7 Then
            Return True
        Else
            Dim lstExceptions As List(Of String)
            Dim strHex As String = DateTimeHelpers.IntToHex(iSlot \ 288, 4)
            Dim strList As String = strRule.Substring(14)
            lstExceptions = New List(Of String)
            Dim i As Integer
            ' The list is split into four-character entries; a 10-character list gives two entries
            ' and its last two characters are ignored.
            For i = 0 To strList.Length \ 4 - 1
                lstExceptions.Add(strList.Substring(4 * i, 4))
            Next
            Return Not lstExceptions.Contains(strHex)
        End If
    End Function

    ''' <summary>
    ''' Shows one modal dialog per pending event in turn. Cancel dismisses the event for the rest of
    ''' this form's life, Retry snoozes it, and any other result leaves the entry to be shown again
    ''' at the next check until it expires.
    ''' </summary>
    Private Sub ShowReminders()
        Dim kvp As KeyValuePair(Of Long, PendingEvent)
        Dim frm As ReminderForm
        Dim lngId As Long
        Dim iSlot As Integer
        Dim dtEvent As DateTime
        Try
            ' Iterating over a copy lets Cancel remove entries from m_dicEvents inside the loop.
            For Each kvp In m_dicEvents.ToList()
                Beep()
                iSlot = kvp.Value.StartSlot
                lngId = kvp.Value.EventId
                dtEvent = DateTimeHelpers.AddFiveMinuteSlots(iSlot, #3/20/1997#)
                frm = My.Forms.ReminderForm
                With frm
                    .TitleLabel.Text = LocalizationHelper.g_dicMsg("reminder")
                    .MessageLabel.Text = LocalizationHelper.g_dicMsg("next_event") & ":"
                    ' The warning marks an event whose start slot has already passed.
                    .WarningPicture.Visible = m_lastoccurrence > iSlot
                    .DateLabel.Text = dtEvent.ToString(m_strFullDateTimePattern)
                    ' ShowDialog blocks here; ReminderForm stays visible meanwhile, so the timer
                    ' skips checks until every dialog is closed.
                    .ShowDialog()
                    If .DialogResult = DialogResult.Cancel Then
                        m_dicEvents.Remove(lngId)
                        If m_dontShow = "" Then
                            m_dontShow = lngId.ToString()
                        Else
                            m_dontShow = m_dontShow & "," & lngId.ToString()
                        End If
                    ElseIf .DialogResult = DialogResult.Retry Then
                        ' PendingEvent is a class, so changing kvp.Value updates the entry held in
                        ' m_dicEvents.
                        kvp.Value.SnoozedUntil = iSlot + m_soonoccurence
                    End If
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the date of the Nth weekday of dtDate's month, where bytWeekday 1 is Sunday, because
    ''' it is matched against DayOfWeek + 1. Weeks 1 to 4 count forward from the first matching day;
    ''' 5 or more picks the last one. For week 2, weekday 3, in a month starting on Thursday, the
    ''' first Tuesday is the 6th and the result is the 13th.
    ''' </summary>
    Private Function GetNthWeekday(ByVal bytWeek As Byte, ByVal bytWeekday As Byte, ByVal dtDate As DateTime) As DateTime
        Dim dtResult As DateTime = DateSerial(dtDate.Year, dtDate.Month, 1)
        Dim i As Integer, j As Integer
        If bytWeek < 5 Then
            For i = 1 To 7
                If dtResult.DayOfWeek = bytWeekday - 1 Then Exit For
                dtResult = DateAdd(DateInterval.Day, 1, dtResult)
            Next
            dtResult = DateAdd("ww", bytWeek - 1, dtResult)
        Else
            ' Steps back from the first day of the next month, so the first match is the month's
            ' last such weekday.
            dtResult = DateAdd(DateInterval.Month, 1, dtResult)
            For j = 1 To 7
                dtResult = DateAdd(DateInterval.Day, -1, dtResult)
                If dtResult.DayOfWeek = bytWeekday - 1 Then Exit For
            Next
        End If
        Return dtResult
    End Function

    ''' <summary>
    ''' Opens a new connection for each call, loads the whole result into a DataTable, and closes
    ''' the connection in Finally. It returns Nothing only when no file is set.
    ''' </summary>
    Private Function GetDataTable(ByVal strSQL As String, ParamArray values() As SQLiteParameter) As DataTable
        Dim cn As New SQLiteConnection
        Dim dt As New DataTable
        Dim strFile As String = m_lastfile
        If strFile = "" Then
            Return Nothing
        Else
            Try
                cn.ConnectionString = String.Format("Data Source=" & strFile)
                cn.Open()
                Dim cmd As New SQLiteCommand(cn)
                cmd.CommandText = strSQL
                cmd.Parameters.AddRange(values)
                Dim dr As SQLiteDataReader = cmd.ExecuteReader()
                dt.Load(dr)
                dr.Close()
            Catch ex As Exception
                ' Only the message is carried over; the original exception type is not.
                Throw New Exception(ex.Message)
            Finally
                cn.Close()
            End Try
            Return dt
        End If
    End Function

    ''' <summary>
    ''' Runs one or more statements as a non-query on a new connection and returns ExecuteNonQuery's
    ''' count, or 0 when no file is set or the SQL is empty.
    ''' </summary>
    Private Function ExecuteSQL(ByVal strSQL As String, Optional ByVal bTransaction As Boolean = True) As Integer
        Dim cn As New SQLiteConnection
        Dim iResult As Integer, iStatements As Integer
        Dim strFile As String = m_lastfile
        iResult = 0
        Dim cmd As SQLiteCommand
        Dim iRows As Integer
        If strFile = "" Then
        Else
            If strSQL = "" Then Return iResult
            ' Counts semicolons: "a;b;" splits into three parts, which gives two statements.
            iStatements = strSQL.Split(";"c).Length - 1
            Try
                cn.ConnectionString = String.Format("Data Source=" & strFile)
                cn.Open()
                cmd = New SQLiteCommand(cn)
                ' Two or more statements are wrapped in a transaction unless the text already
                ' contains "begin transaction;", matched without regard to case.
                If iStatements > 1 And InStr(strSQL, "begin transaction;", CompareMethod.Text) = 0 Then strSQL = "begin transaction;" & strSQL & "commit;"
                cmd.CommandText = strSQL
                iRows = cmd.ExecuteNonQuery()
                iResult = iRows
            Catch ex As Exception
                Throw New Exception(ex.Message)
            Finally
                cn.Close()
            End Try
        End If
        Return iResult
    End Function

    ''' <summary>
    ''' Returns UTC milliseconds since the Unix epoch, optionally shifted by lngMinutes, after
    ''' subtracting a fixed offset of 1373846400000 ms, in tenths of a second; one minute of shift
    ''' adds 600.
    ''' </summary>
    Public Shared Function GetTimestamp(Optional ByVal lngMinutes As Long = 0) As Long
        Dim dtNow As DateTime
        Dim dtEpoch As DateTime = DateTime.SpecifyKind(#1/1/1970#, DateTimeKind.Utc)
        dtNow = DateTime.UtcNow
        If lngMinutes <> 0 Then dtNow = DateAdd(DateInterval.Minute, lngMinutes, dtNow)
        Dim ts As New TimeSpan(dtNow.Ticks - dtEpoch.Ticks)
        Return CLng(ts.TotalMilliseconds - 1373846400000.0) \ 100
    End Function

    ''' <summary>
    ''' Checks the file's first 15 bytes against the text "SQLite format 3".
    ''' </summary>
    Private Function IsSQLiteDatabase(ByVal strFile As String) As Boolean
        Dim bytHeader("SQLite format 3".Length - 1) As Byte
        ' Releases pooled connections and finalizes leftover ones so the exclusive open below is
        ' not blocked by this process's own handles.
        SQLiteConnection.ClearAllPools()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim bResult As Boolean
        Try
            ' FileShare.None requires that no other handle is open on the file.
            Using fs As FileStream = File.Open(strFile, FileMode.Open, FileAccess.Read, FileShare.None)
                fs.Read(bytHeader, 0, bytHeader.Length)
                fs.Close()
            End Using
            bResult = System.Text.Encoding.UTF8.GetString(bytHeader) = "SQLite format 3"
        Catch ex As Exception
            ' Any failure to open or read, such as a lock held by another process, counts as a
            ' database, so the check goes on.
            bResult = True
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' One pending reminder. Rows from AddOneTimeEvent carry Offset h, Category y, Rank e and
    ''' Origin 0; AddEvent creates entries with Offset 0, the category passed in, no rank and Origin
    ''' 1.
    ''' </summary>
    Private Class PendingEvent
        Public Property EventId As Long
        Public Property StartSlot As Integer
        Public Property Offset As Integer
        Public Property SnoozedUntil As Integer
        Public Property Category As Integer
        Public Property Rank As Long
        Public Property Origin As Integer
    End Class
End Class
