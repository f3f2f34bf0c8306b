''' <summary>
''' Recurrence rules of calendar events (column s, field 7) and changes of stored events. A rule is
''' 6 characters (type, end mode, 4 by type), 8 reserved characters, then the excluded days as 4
''' hex digits each: the day number counted from 3/20/1997, which the reminder reads from index 14.
''' </summary>
Public NotInheritable Class EventStore
    Private Shared ReadOnly SlotBase As Date = #3/20/1997#
    Private Shared ReadOnly EndSlotBase As Date = #7/15/1986#
    Private Const Reserved As String = "00000000"

    Private Sub New()
    End Sub

    ''' <summary>The rule with the day hexDay excluded (or, with remove, no longer excluded).</summary>
    Public Shared Function ApplyRecurrenceStart(ByVal rule As String, ByVal hexDay As String, ByVal remove As Boolean) As String
        If rule.Length < 6 Then Return rule
        Dim days As List(Of String) = ExcludedDays(rule)
        If remove Then
            days.Remove(hexDay)
        ElseIf Not days.Contains(hexDay) Then
            days.Add(hexDay)
        End If
        Return rule.Substring(0, 6) & (rule & Reserved).Substring(6, 8) & String.Concat(days)
    End Function

    Private Shared Function ExcludedDays(ByVal rule As String) As List(Of String)
        Dim days As New List(Of String)
        For i As Integer = 14 To rule.Length - 4 Step 4
            days.Add(rule.Substring(i, 4))
        Next
        Return days
    End Function

    ''' <summary>
    ''' The excluded days of a rule from index 1 on; index 0 holds no day, as the calendar counts an
    ''' occurrence excluded when IndexOf finds it at 1 or later.
    ''' </summary>
    Public Shared Function GetExceptionDates(ByVal rule As String) As Date()
        Dim dates As New List(Of Date) From {Date.MinValue}
        For Each hexDay As String In ExcludedDays(rule)
            dates.Add(SlotBase.AddDays(Convert.ToInt32(hexDay, 16)))
        Next
        Return dates.ToArray()
    End Function

    ''' <summary>Column q of an event: below 148 for a single event (0-146 at random, as the calendar writes), 148 for a recurring one.</summary>
    Public Shared Function GetRecurrenceFlag(ByVal recurrenceType As Integer, ByVal monthIndex As Integer, ByVal startDate As Date) As Integer
        If recurrenceType = 0 Then Return CInt(Int(Rnd() * 147))
        Return 148
    End Function

    ''' <summary>1 for days 1-7 of the month, 2 for 8-14, ... 5 for 29-31.</summary>
    Public Shared Function WeekOfMonth(ByVal day As Date) As Integer
        Return (day.Day - 1) \ 7 + 1
    End Function

    ''' <summary>How often the rule occurs from rangeStart to rangeEnd (both days included).</summary>
    Public Shared Function CountOccurrences(ByVal recurrenceType As Integer, ByVal rangeStart As Date, ByVal rangeEnd As Date, ByVal interval As Integer,
                                            ByVal weekdays As String, ByVal weekIndex As Integer, ByVal dayIndex As Integer) As Integer
        Dim count As Integer = 0
        Dim day As Date = rangeStart.Date
        While day <= rangeEnd.Date
            If Occurs(recurrenceType, rangeStart.Date, day, interval, weekdays, weekIndex, dayIndex) Then count += 1
            day = day.AddDays(1)
        End While
        Return count
    End Function

    ''' <summary>The day of the count-th occurrence from rangeStart; 12/7/2452 ("no end") when it never comes.</summary>
    Public Shared Function GetLastOccurrence(ByVal recurrenceType As Integer, ByVal rangeStart As Date, ByVal count As Integer, ByVal eventStart As Date,
                                             ByVal interval As Integer, ByVal weekdays As String, ByVal weekIndex As Integer, ByVal dayIndex As Integer) As Date
        Dim day As Date = rangeStart.Date
        Dim found As Integer = 0
        While day <= #12/7/2452#
            If Occurs(recurrenceType, eventStart.Date, day, interval, weekdays, weekIndex, dayIndex) Then
                found += 1
                If found >= count Then Return day
            End If
            day = day.AddDays(1)
        End While
        Return #12/7/2452#
    End Function

    ''' <summary>
    ''' Whether a rule anchored at the series' first day falls on day: 1 weekly (weekdays: 7 flags,
    ''' Sunday first; every interval weeks), 2 every interval days, 3 workdays, 4 monthly on the
    ''' first day's date, 5 monthly on weekday dayIndex of week weekIndex (4 = last), 6 yearly on the
    ''' first day's date, 7 yearly like 5 in the first day's month.
    ''' </summary>
    Private Shared Function Occurs(ByVal recurrenceType As Integer, ByVal first As Date, ByVal day As Date, ByVal interval As Integer,
                                   ByVal weekdays As String, ByVal weekIndex As Integer, ByVal dayIndex As Integer) As Boolean
        If interval < 1 Then interval = 1
        Dim months As Integer = (day.Year - first.Year) * 12 + day.Month - first.Month
        Select Case recurrenceType
            Case 1, 3
                Dim weeks As Integer = CInt((day.AddDays(-day.DayOfWeek) - first.AddDays(-first.DayOfWeek)).TotalDays) \ 7
                Return Mid(weekdays, day.DayOfWeek + 1, 1) = "1" AndAlso weeks Mod interval = 0
            Case 2
                Return CInt((day - first).TotalDays) Mod interval = 0
            Case 4
                Return day.Day = first.Day AndAlso months Mod interval = 0
            Case 5
                Return IsNthWeekday(day, weekIndex, dayIndex) AndAlso months Mod interval = 0
            Case 6
                Return day.Day = first.Day AndAlso day.Month = first.Month
            Case 7
                Return day.Month = first.Month AndAlso IsNthWeekday(day, weekIndex, dayIndex)
            Case Else
                Return False
        End Select
    End Function

    Private Shared Function IsNthWeekday(ByVal day As Date, ByVal weekIndex As Integer, ByVal dayIndex As Integer) As Boolean
        If day.DayOfWeek <> dayIndex Then Return False
        If weekIndex >= 4 Then Return day.AddDays(7).Month <> day.Month
        Return WeekOfMonth(day) = weekIndex + 1
    End Function

    ''' <summary>
    ''' Moves a stored event by the distance its occurrence at originalStart was dragged (to start,
    ''' lasting until end), or deletes it: a recurring event loses only that occurrence.
    ''' </summary>
    Public Shared Sub UpdateEvent(ByVal eventId As ULong, ByVal startDate As Date, ByVal endDate As Date, ByVal delete As Boolean, ByVal originalStart As Date)
        Dim table As DataTable = Database.QueryWithValues("select b,f,s from tt where a=@p0;", CLng(eventId))
        If table.Rows.Count = 0 Then Return
        Dim row As DataRow = table.Rows(0)
        Dim rule As String = row("s").ToString
        If delete AndAlso rule.Length < 6 Then
            Database.SetStatus(eventId, 1, "", True)
            Return
        End If
        Dim record As New EventRecord
        If CipherHelper.DecryptRecord(row("b").ToString, 12, record.Fields, record.Key, eventId) <= 0 Then Return
        Dim stamp As Long = Database.GetTimestamp(0)
        Dim sql As String = "update tt set e=@p0,b=@p1,s=@p2,t=@p3"
        Dim slots As New List(Of Object)
        If delete Then
            rule = ApplyRecurrenceStart(rule, DateTimeHelpers.IntToHex(DateTimeHelpers.CountDaysBetween(originalStart.Date, SlotBase), 4), False)
            record.Fields(7) = rule
        Else
            Dim newStart As Date = DateTimeHelpers.AddFiveMinuteSlots(CInt(record.Fields(2)), SlotBase).Add(startDate - originalStart)
            Dim newEnd As Date = newStart.Add(endDate - startDate)
            record.Fields(2) = DateTimeHelpers.CountFiveMinuteSlots(newStart, SlotBase).ToString
            record.Fields(3) = DateTimeHelpers.CountFiveMinuteSlots(newEnd, SlotBase).ToString
            sql &= ",k=@p5,i=@p6"
            slots.Add(DateTimeHelpers.CountFiveMinuteSlots(newStart, SlotBase))
            slots.Add(DateTimeHelpers.CountFiveMinuteSlots(newEnd, EndSlotBase))
        End If
        Dim payload As String = CipherHelper.EncryptRecord(record.Fields, record.Key, eventId, Nothing)
        Dim hash As String = Database.ComputeRecordHash(eventId, stamp, payload, row("f").ToString, rule, "", "", "")
        Dim values As New List(Of Object) From {stamp, payload, rule, hash, CLng(eventId)}
        values.AddRange(slots)
        Database.ExecuteWithValues(sql & " where a=@p4;", values.ToArray())
    End Sub
End Class
