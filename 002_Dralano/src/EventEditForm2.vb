' Drives a dialog that creates or edits one calendar event, timed or all-day, with an optional
' reminder and recurrence pattern, and writes it back as a single record through Database. Load
' reads the record, fills the pickers, duration fields and recurrence panels, then captures a
' snapshot of the form state that Discard and Save compare against. The start, end, time and
' duration handlers keep the pickers in step around the shared durationMinutes value, and use
' isUpdating so that their own assignments do not cascade; isLoading silences the recurrence-range
' handlers until Load ends. BuildRecurrence encodes the pattern as a short string: a mode digit,
' an end-mode digit and four pattern characters. LoadRecurrence parses that string back into the
' controls. Option Compare Text makes the string comparisons here, such as the snapshot test and
' the "aaccff" default check, ignore case.
Option Compare Text

Imports System.Text.RegularExpressions

Partial Public Class EventEditForm2
#Region "Local"
    ''' <summary>
    ''' Record type passed to every BuildSaveSql call here; Load decrypts rows whose p column is 12
    ''' as this kind of record.
    ''' </summary>
    Private Const EventRecordType As Byte = 12

    ''' <summary>
    ''' True until the end of Load. While it is set, GetEndMode returns 0 and the recurrence-range
    ''' handlers return at once, so controls filled during Load do not trigger recalculation.
    ''' </summary>
    Private isLoading As Boolean = True
    ''' <summary>
    ''' Re-entrancy guard shared by the date, time and duration handlers. A handler sets it before
    ''' assigning other controls, so their change handlers exit at once, and clears it afterwards.
    ''' It starts True, so events raised before Load runs are ignored.
    ''' </summary>
    Private isUpdating As Boolean = True
    ''' <summary>
    ''' Zero means a new event. Save replaces it with Database.GetNowStamp() for a new record, and
    ''' also for the record written after a recurring series is split.
    ''' </summary>
    Public EventId As ULong = 0       'Id of event
    Public SavedIndex As Integer = 0
    Public CalendarId As Integer = 0
    ''' <summary>
    ''' Prefills the subject for a new event. It is overwritten from the record on load and from the
    ''' text box on save, and FocusTimer uses its length to place the caret.
    ''' </summary>
    Public Subject As String = ""
    Public HasRecurrence As Boolean = False
    ''' <summary>
    ''' Colour text kept without the "#FF" prefix that Save adds; "aaccff" doubles as the default
    ''' that Save tests for.
    ''' </summary>
    Public CalendarColor As String = "aaccff"

    Private recurrenceWeek As String = "0"
    Private recurrenceType As Integer = 0            'recurrence type
    Private recurrenceInterval As Integer = 1            'value for recurrence
    Private recurrenceDay As Byte = 0
    Private recurrenceDayOfWeek As Byte = 0
    Private recurrenceMonth As Byte = 0
    Private recurrenceWeekdays(6) As Byte
    Public IsAllDay As Boolean = False

    ''' <summary>
    ''' Load takes the proposed range from these. Save overwrites them with the values it stores,
    ''' with an all-day end moved to 23:59 of its last day.
    ''' </summary>
    Public StartDate As Date
    Public EndDate As Date

    Public OriginalDate As Date

    Private startParts(1) As Integer
    Private endParts(1) As Integer

    ''' <summary>
    ''' Day numbers that Save writes to the l and j columns; both are reset to 0 for a non-recurring
    ''' event.
    ''' </summary>
    Public RecurrenceStartDay As Integer = 0
    Public RecurrenceEndDay As Integer = 0

    ''' <summary>
    ''' The range the form opened with, after an end not later than the start has been corrected.
    ''' UpdateRecurrenceDefaults and the no-end default in LoadRecurrence use these values, not the
    ''' live pickers.
    ''' </summary>
    Private initialStart As DateTime
    Private initialEnd As Date

    ''' <summary>
    ''' startMinute and endMinute are minutes since midnight. spanMinutes is the end minus the start
    ''' across whole days; for example, 22:00 to 01:00 the next day is 1*1440 + 60 - 1320 = 180.
    ''' </summary>
    Private startMinute As Integer = 0
    Private endMinute As Integer = 0
    Private spanMinutes As Integer = 0

    ''' <summary>
    ''' Form state captured by DateHelper.GetFormState at the end of Load. Discard asks for
    ''' confirmation, and Save writes anything, only when the current state differs from it.
    ''' </summary>
    Private formSnapshot As String = ""
    ''' <summary>
    ''' Read through SettingsStore.ReadRegistryValue with a default of 6, shifted by one and wrapped
    ''' into 0 to 6; the default gives (6 + 1) Mod 7 = 0.
    ''' </summary>
    Private firstDayOfWeek As Integer = ((CInt(SettingsStore.ReadRegistryValue("HKEY_CURRENT_USER", "Control Panel\International", "c0664", 6)) + 1) Mod 7)

    ''' <summary>
    ''' Display texts keyed by the same values as the two offset lists. FillReminderOptions looks
    ''' each text up by its offset, so combo positions line up with list positions.
    ''' </summary>
    Private reminderTexts As New Dictionary(Of Integer, String)
    Private allDayReminderTexts As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' ReminderCombo index maps to these values by position. Save stores the value at the selected
    ''' index in field 6 and column h, and Load maps a stored value back with IndexOf. The value -1
    ''' is also what column h gets when the alarm is off.
    ''' </summary>
    Private reminderOffsets As New List(Of Integer) _
        (New Integer() {-1, 0, 1, 2, 3, 6, 12, 24, 36, 72, 144, 288})
    ''' <summary>
    ''' Used in place of reminderOffsets, with the same index mapping, whenever the event is
    ''' all-day.
    ''' </summary>
    Private allDayReminderOffsets As New List(Of Integer) _
            (New Integer() {-1, 0, 288, 576, 864, 2016})
    ''' <summary>
    ''' The event length in minutes that the picker and duration handlers keep in step. Moving the
    ''' start keeps it; changing the end, the duration fields or the all-day check sets it.
    ''' </summary>
    Private durationMinutes As Long
    ''' <summary>
    ''' Order is Sunday to Saturday. Position i - 1 corresponds to bit 2^i of the weekly day mask
    ''' and to character i of the string from GetWeekdayMask.
    ''' </summary>
    Private weekdayCheckNames As New List(Of String) _
        (New String() {"SundayCheck", "MondayCheck", "TuesdayCheck", "WednesdayCheck", "ThursdayCheck", "FridayCheck", "SaturdayCheck"})
    ''' <summary>
    ''' A position in this list is the radio index, which GetRecurrenceType and
    ''' RecurrenceRadio_Click translate into a recurrence mode; it is not the mode itself.
    ''' </summary>
    Private recurrenceRadioNames As New List(Of String) _
        (New String() {"NoRecurrenceRadio", "DailyRadio", "WeeklyRadio", "MonthlyRadio", "YearlyRadio"})
    ''' <summary>
    ''' A position in this list is the end mode stored as the second pattern character: 0 no end, 1
    ''' after a count, 2 until a date.
    ''' </summary>
    Private endModeRadioNames As New List(Of String) _
        (New String() {"NoEndDateRadio", "AfterCountRadio", "EndDateRadio"})

#End Region
#Region "Drag Form"
    Private lastMousePosition As Point

    ''' <summary>
    ''' While the left button is down, moves the form by the cursor's screen movement since the
    ''' previous mouse-move event. lastMousePosition is updated on every move, so each step adds
    ''' only the new delta; a move from (100, 100) to (105, 98) shifts the form by (5, -2).
    ''' </summary>
    Private Sub DragForm_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove, MainPanel.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location += MousePosition - lastMousePosition
        End If
        lastMousePosition = MousePosition
    End Sub
#End Region
    Private Sub LocalizeControls()
        ' Dictionary.Add throws on a duplicate key, so this method must run only once per form
        ' instance.
        With reminderTexts
            .Add(-1, Localization.GetText("w0688", ""))
            .Add(0, Localization.GetText("w2263", ""))
            .Add(1, Localization.GetText("w2264", ""))
            .Add(2, Localization.GetText("w2265", ""))
            .Add(3, Localization.GetText("w2266", ""))
            .Add(6, Localization.GetText("w2267", ""))
            .Add(12, Localization.GetText("w2268", ""))
            .Add(24, Localization.GetText("w2269", ""))
            .Add(36, Localization.GetText("w2270", ""))
            .Add(72, Localization.GetText("w2271", ""))
            .Add(144, Localization.GetText("w2272", ""))
            .Add(288, Localization.GetText("w2274", ""))
        End With
        With allDayReminderTexts
            .Add(-1, Localization.GetText("w0688", ""))
            .Add(0, Localization.GetText("w2273", ""))
            .Add(288, Localization.GetText("w2274", ""))
            .Add(576, Localization.GetText("w2275", ""))
            .Add(864, Localization.GetText("w2276", ""))
            .Add(2016, Localization.GetText("w2277", ""))
        End With

        Dim t As String = ""
        AlarmCheck.Text = Localization.GetText("w0278", AlarmCheck.Text)
        AllDayCheck.Text = Localization.GetText("w0279", AllDayCheck.Text)

        ' Each day name is cut to its first two characters, so every text must be at least two
        ' characters long or Substring throws. Keys w0043 to w0049 are the same ones the weekday
        ' combos use below, Sunday first.
        SundayCheck.Text = Localization.GetText("w0043", "").Substring(0, 2)
        MondayCheck.Text = Localization.GetText("w0044", "").Substring(0, 2)
        TuesdayCheck.Text = Localization.GetText("w0045", "").Substring(0, 2)
        WednesdayCheck.Text = Localization.GetText("w0046", "").Substring(0, 2)
        ThursdayCheck.Text = Localization.GetText("w0047", "").Substring(0, 2)
        FridayCheck.Text = Localization.GetText("w0048", "").Substring(0, 2)
        SaturdayCheck.Text = Localization.GetText("w0049", "").Substring(0, 2)

        ToolTips.SetToolTip(SaveButton, Localization.GetText("w2097", ""))
        ToolTips.SetToolTip(DiscardButton, Localization.GetText("w0020", ""))

        RecurrenceGroup.Text = Localization.GetText("w0287", RecurrenceGroup.Text)

        ReminderGroup.Text = Localization.GetText("w0288", ReminderGroup.Text)
        CalendarLabel.Text = Localization.GetText("w0030", CalendarLabel.Text)
        DaysLabel.Text = Localization.GetText("w0289", DaysLabel.Text)
        DurationLabel.Text = Localization.GetText("w0290", DurationLabel.Text)
        DurationDaysHint.Text = Localization.GetText("w0291", DurationDaysHint.Text)
        DurationTimeHint.Text = Localization.GetText("w0292", DurationTimeHint.Text)
        EveryMonthsLabel.Text = Localization.GetText("w0293", EveryMonthsLabel.Text)
        OfLabel.Text = Localization.GetText("w0294", OfLabel.Text)
        EndLabel.Text = Localization.GetText("w0295", EndLabel.Text)
        LocationLabel.Text = Localization.GetText("w0296", LocationLabel.Text)
        MonthsLabel.Text = Localization.GetText("w0297", MonthsLabel.Text)
        WeekdayMonthsLabel.Text = Localization.GetText("w0297", WeekdayMonthsLabel.Text)
        NotesLabel.Text = Localization.GetText("w0298", NotesLabel.Text)
        RangeFromLabel.Text = Localization.GetText("w0740", RangeFromLabel.Text).ToUpper
        RangeToLabel.Text = Localization.GetText("w0741", RangeToLabel.Text).ToUpper

        StartLabel.Text = Localization.GetText("w0300", StartLabel.Text)
        SubjectLabel.Text = Localization.GetText("w0301", SubjectLabel.Text)

        StartTimeHint.Text = Localization.GetText("w0292", StartTimeHint.Text)

        EveryWeeksLabel.Text = Localization.GetText("w0293", EveryWeeksLabel.Text)
        WeekOnLabel.Text = Localization.GetText("w2302", WeekOnLabel.Text)
        NoEndDateRadio.Text = Localization.GetText("w2303", NoEndDateRadio.Text)
        AfterCountRadio.Text = Localization.GetText("w0304", AfterCountRadio.Text)
        OccurrencesLabel.Text = Localization.GetText("w0299", OccurrencesLabel.Text)
        EndDateRadio.Text = Localization.GetText("w2305", EndDateRadio.Text)

        NoRecurrenceRadio.Text = Localization.GetText("w0306", NoRecurrenceRadio.Text)
        DailyRadio.Text = Localization.GetText("w0307", DailyRadio.Text)
        WeeklyRadio.Text = Localization.GetText("w0308", WeeklyRadio.Text)
        MonthlyRadio.Text = Localization.GetText("w0309", MonthlyRadio.Text)
        YearlyRadio.Text = Localization.GetText("w0310", YearlyRadio.Text)

        EveryDaysRadio.Text = Localization.GetText("w0293", EveryDaysRadio.Text)
        WorkdaysRadio.Text = Localization.GetText("w0311", WorkdaysRadio.Text)
        MonthlyDayRadio.Text = Localization.GetText("w0312", MonthlyDayRadio.Text)
        ' UpdateRecurrenceDefaults, which Load calls later, rewrites this label and
        ' YearlyDateRadio from initialStart. LoadRecurrence rewrites them again from a stored
        ' pattern.
        MonthlyDayRadio.Text = MonthlyDayRadio.Text.Replace("[d]", StartDate.Day.ToString)
        MonthlyWeekdayRadio.Text = Localization.GetText("w0313", MonthlyWeekdayRadio.Text)

        YearlyDateRadio.Text = Localization.GetText("w0314", YearlyDateRadio.Text)
        YearlyDateRadio.Text = YearlyDateRadio.Text.Replace("[d]", StartDate.Day.ToString).Replace("[m]", MonthName(StartDate.Month))
        YearlyWeekdayRadio.Text = Localization.GetText("w0313", YearlyWeekdayRadio.Text)

        ' These five entries fill both week combos. The selected index plus one is the week digit
        ' in patterns of mode 5 and 7.
        Dim temp(-1) As String
        ReDim temp(4)
        temp(0) = Localization.GetText("w0315", "")
        temp(1) = Localization.GetText("w0316", "")
        temp(2) = Localization.GetText("w0317", "")
        temp(3) = Localization.GetText("w0318", "")
        temp(4) = Localization.GetText("w0319", "")


        MonthlyWeekCombo.Items.Clear()
        For i As Integer = 0 To 4
            MonthlyWeekCombo.Items.Add(temp(i))
            YearlyWeekCombo.Items.Add(temp(i))
        Next
        MonthlyDayOfWeekCombo.Items.Clear()
        YearlyDayOfWeekCombo.Items.Clear()
        ' Combo index 0 to 6 follows Sunday to Saturday, the same order as DayOfWeek.
        ' UpdateRecurrenceDefaults can therefore select by CInt(DayOfWeek), and patterns store the
        ' index plus one.
        For i As Integer = 0 To 6
            t = Localization.GetText("w00" & (43 + i).ToString, "")
            MonthlyDayOfWeekCombo.Items.Add(t)
            YearlyDayOfWeekCombo.Items.Add(t)
        Next

        YearlyMonthCombo.Items.Clear()
        ' Keys w0051 to w0062 in month order; UpdateRecurrenceDefaults and LoadRecurrence build
        ' the same keys as 50 plus the month number.
        For i As Integer = 0 To 11
            YearlyMonthCombo.Items.Add(Localization.GetText("w00" & (51 + i).ToString, ""))
        Next

    End Sub
    Private currentEvent As EventRecord
    ''' <summary>
    ''' Order matters. The duration list, pickers and duration fields are set under isUpdating.
    ''' LocalizeControls then fills the combos that UpdateRecurrenceDefaults and LoadRecurrence
    ''' select into, and the record is read. The calendar list is bound next, and the snapshot is
    ''' taken last so it reflects everything filled here.
    ''' </summary>
    Private Sub EventEditForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isLoading = True    'disable event procedure
        isUpdating = False
        Dim eventText As String = ""
        Dim recurrenceText As String = ""
        Dim endCorrected As Boolean = False


        AutoSize = False
        ' Sized first for the full layout including RangeGroup; later branches shrink the panel
        ' when there is no recurrence.
        MainPanel.Height = RangeGroup.Top + RangeGroup.Height + 15

        ClientSize = New Size(ClientSize.Width, MainPanel.Height + ButtonPanel.Height + Padding.Top + Padding.Bottom)
        DateHelper.FitFormToScreen(Me, 20)
        Dim totalMinutes As Long
        Dim durationList As DomainUpDown = DurationTime
        durationList.Items.Clear()

        ' Builds 288 entries in five-minute steps, descending, so index 0 is "23:55" and index 287
        ' is "00:00". The index for m minutes is Count - (m \ 5) - 1; for 90 minutes that is 288 -
        ' 18 - 1 = 269, the entry "01:30".
        For i As Integer = 287 To 0 Step -1
            durationList.Items.Add(Format(i \ 12, "00") & ":" & Format((i Mod 12) * 5, "00"))
        Next
        ' Guarded so that selecting "00:00" does not run DurationTime_SelectedItemChanged.
        isUpdating = True
        durationList.SelectedIndex = durationList.Items.Count - 1
        isUpdating = False
        durationList = Nothing

        initialStart = StartDate
        initialEnd = EndDate
        ' An end not after the start becomes start plus 30 minutes. endCorrected then adds a
        ' suffix to the snapshot, so the corrected range always counts as a change.
        If initialEnd <= initialStart Then
            initialEnd = DateAdd(DateInterval.Minute, 30, initialStart)
            endCorrected = True
        End If

        durationMinutes = DateDiff(DateInterval.Minute, initialStart, initialEnd, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
        startMinute = CInt(initialStart.Hour * 60 + initialStart.Minute)
        endMinute = CInt(initialEnd.Hour * 60 + initialEnd.Minute)
        spanMinutes = CInt((DateDiff(DateInterval.Day, initialStart.Date, initialEnd.Date, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) * 1440 + endMinute) - startMinute)

        isUpdating = True
        StartDatePicker.Value = initialStart
        EndDatePicker.Value = initialEnd
        StartTimePicker.Value = initialStart
        EndTimePicker.Value = initialEnd

        totalMinutes = DateDiff(DateInterval.Minute, initialStart, initialEnd, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)

        ' Adding one before dividing makes an all-day length of 1439 minutes show as one day:
        ' (1439 + 1) \ 1440 = 1. A length of 90 minutes shows 0 days.
        DurationDays.Value = CInt((totalMinutes + 1) \ 1440)
        DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((totalMinutes Mod 1440) \ 5) - 1
        isUpdating = False

        LocalizeControls()

        ' Holds the decrypted fields and key of the edited record. Save fills and encrypts this
        ' same object, so an existing record keeps its key and field 0.
        currentEvent = New EventRecord

        Dim sql As String = ""
        Dim vdt As DataTable
        Dim reminderValue As Integer

        If EventId = 0 Then   'new
            ' A new range starting at 00:00 and ending at 23:59 opens as all-day. isUpdating is
            ' False here, so changing the check runs AllDayCheck_CheckedChanged.
            AllDayCheck.Checked = ((startMinute = 0) And (endMinute = 1439))
            UpdateRecurrenceDefaults()
            FillReminderOptions(IsAllDay)

            AlarmCheck.Checked = False
            ReminderCombo.SelectedIndex = 0
            NoRecurrenceRadio.Checked = True
            SubjectText.Text = Subject

            ' New events open with the range group hidden, matching the none choice set above.
            MainPanel.Height = RecurrenceGroup.Top + RecurrenceGroup.Height + 15
            ClientSize = New Size(ClientSize.Width, MainPanel.Height + ButtonPanel.Height + Padding.Top + Padding.Bottom)
        Else
            sql = AppConfig.GetQueryByKey("c4501") & EventId.ToString & " limit 1;"
            vdt = Nothing
            vdt = Database.QueryTable(sql, "")

            ' For Each reuses dr, so after the loop dr holds the last row read. With the query
            ' limited to one row, that is the row the checks below inspect.
            Dim dr As DataRow = vdt.Rows(0)
            For Each dr In vdt.Rows
                ' Only type-12 rows are decrypted into currentEvent.Fields; a type-19 row is
                ' decoded further down with DecryptTitle.
                If CInt(dr("p")) = 12 Then  'reminders
                    CipherHelper.DecryptRecord(dr("b").ToString, 12, currentEvent.Fields, currentEvent.Key, EventId)
                End If
            Next
            vdt = Nothing

            If Not (dr Is Nothing) Then
                If CInt(dr("p")) = 12 Then  'reminders
                    SensitivitySelector.SelectOption(currentEvent.Fields(1))


                    ' Field layout written by Save: 0 tag, 1 sensitivity, 2 and 3 start and end
                    ' time indexes, 4 all-day flag, 5 alarm flag, 6 reminder offset, 7 recurrence
                    ' pattern, 8 subject, 9 location, 10 notes.
                    AllDayCheck.Checked = currentEvent.Fields(4) = "1"
                    IsAllDay = AllDayCheck.Checked
                    ' Setting AlarmCheck runs AlarmCheck_CheckedChanged, which refills the
                    ' reminder list. Clearing the items drops any selection, so the refill and the
                    ' selection below must come after it.
                    AlarmCheck.Checked = currentEvent.Fields(5) <> "0"
                    FillReminderOptions(AllDayCheck.Checked)

                    If IsNumeric(currentEvent.Fields(6)) Then
                        reminderValue = CInt(Val(currentEvent.Fields(6)))
                        If IsAllDay Then
                            ' IndexOf returns -1 for a stored value that is not in the list, which
                            ' leaves the combo with no selection; Save then falls back to index 0.
                            ReminderCombo.SelectedIndex = allDayReminderOffsets.IndexOf(reminderValue)
                        Else
                            ReminderCombo.SelectedIndex = reminderOffsets.IndexOf(reminderValue)
                        End If
                    Else
                        ReminderCombo.SelectedIndex = 0
                    End If

                    recurrenceText = currentEvent.Fields(7)
                    SubjectText.Text = currentEvent.Fields(8)
                    Subject = currentEvent.Fields(8)
                    LocationText.Text = currentEvent.Fields(9)
                    NotesText.Text = currentEvent.Fields(10)
                    ' Runs before LoadRecurrence, so a stored pattern overrides these defaults.
                    UpdateRecurrenceDefaults()

                    ' The l and j columns hold the range start and end day numbers that Save
                    ' wrote.
                    LoadRecurrence(recurrenceText, dr("l"), dr("j"))

                    Try
                        ' A null or non-numeric g column falls back to calendar 0.
                        CalendarId = CInt(dr("g"))
                    Catch ex As Exception
                        CalendarId = 0
                    End Try

                    If recurrenceText = "" Then  'no recurrency
                        MainPanel.Height = RecurrenceGroup.Top + RecurrenceGroup.Height + 15
                        ClientSize = New Size(ClientSize.Width, MainPanel.Height + ButtonPanel.Height + Padding.Top + Padding.Bottom)
                    End If
                ElseIf CInt(dr("p")) = 19 Then
                    Dim sensitivity As Byte
                    eventText = CipherHelper.DecryptTitle(EventId, 11, CStr(dr("b")), sensitivity, -1, False, False)

                    SensitivitySelector.SelectOption(sensitivity)
                    AllDayCheck.Checked = True
                    IsAllDay = True

                    Dim temp() As String
                    temp = Split(eventText, Chr(31))

                    SubjectText.Text = temp(0)
                    If temp.Length > 1 Then NotesText.Text = temp(1)
                    AlarmCheck.Checked = CInt(dr("x")) <> 0
                    FillReminderOptions(True)
                    ' Same -1 fallback as above when h holds an offset that is not in
                    ' allDayReminderOffsets.
                    ReminderCombo.SelectedIndex = allDayReminderOffsets.IndexOf(CInt(dr("h")))

                    UpdateRecurrenceDefaults()

                    Me.Height = CalendarCombo.Top + CalendarCombo.Height + 30

                    NoEndDateRadio.Checked = True
                    YearlyRadio.Checked = True
                    YearlyDateRadio.Checked = True
                    StartLabel.Text = Localization.GetText("w0018", "")

                    'hide all recurrence
                    RecurrenceGroup.Visible = False
                    RangeGroup.Visible = False
                    AllDayCheck.Visible = False
                    EndLabel.Visible = False
                    EndDatePicker.Visible = False
                    TimePanel.Visible = False
                    LocationLabel.Visible = False
                    LocationText.Visible = False
                    DurationLabel.Visible = False '          'duration
                    DurationDaysHint.Visible = False '          'duration
                    DurationDays.Visible = False '          'duration

                    ' For this row type the pattern is read from the plain s column, not from
                    ' decrypted fields.
                    LoadRecurrence(dr("s"), dr("l"), dr("j"))


                End If

                ' A loaded all-day event has its check box locked, so it cannot be turned back
                ' into a timed event here.
                AllDayCheck.Enabled = Not AllDayCheck.Checked
            End If
            ReminderCombo.Visible = AlarmCheck.Checked

            dr = Nothing
        End If


        Dim temp2 As ComboBox = CalendarCombo
        ' CalendarId, from the record or from the caller for a new event, selects the calendar;
        ' SelectedValue is given as a string.
        temp2.DataSource = New CategoryList(10, 12, -1, False, True, True, False, False)
        temp2.DisplayMember = "c1375"
        temp2.ValueMember = "c3999"
        temp2.SelectedValue = CalendarId.ToString
        Debug.Print(temp2.Items.Count.ToString)
        temp2 = Nothing


        isLoading = False
        ' Taken after every control is filled, so loading alone never counts as an edit.
        formSnapshot = DateHelper.GetFormState(Me)
        If endCorrected Then formSnapshot += "corr"
        FocusTimer.Start()

    End Sub
    ''' <summary>
    ''' Escape acts as Discard and Ctrl+Enter as Save, through the same handlers as the buttons.
    ''' </summary>
    Private Sub EventEditForm2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DiscardButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            SaveButton_Click(Me, Nothing)
        End If
    End Sub
    Private Sub DiscardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscardButton.Click
        ' An unchanged form closes without asking; otherwise a No answer keeps the form open.
        If formSnapshot <> DateHelper.GetFormState(Me) Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If
        End If
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Validates the input and stops if nothing changed. It then reads the dates from the pickers,
    ''' builds the pattern and handles a recurring series according to the chosen option. Finally it
    ''' fills the eleven fields, computes the columns and colour, writes one SQL string through
    ''' Database.Execute and closes with OK.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Dim sql As String = ""
        Dim recurrence As String
        Dim recordHash As String = ""
        Dim newRecurrence As String = ""


        Dim timestamp As Long = Database.GetTimestamp(0)
        Dim colorCode As String = "aaccff"        'color
        Dim payload As String = ""

        If SubjectText.Text = "" Then
            MessageBox.Show(Localization.GetText("w2320", ""))
            Exit Sub
        End If

        ' Nothing has changed since Load, so the form closes as Cancel without writing.
        If formSnapshot = DateHelper.GetFormState(Me) Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        Dim isNew As Boolean = (EventId = 0)

        Subject = SubjectText.Text
        IsAllDay = AllDayCheck.Checked
        ' All-day ranges are stored from midnight of the first day to 23:59 of the last: the end
        ' date plus one day minus one minute. An end date of the 5th gives the 5th at 23:59.
        If IsAllDay Then
            StartDate = StartDatePicker.Value.Date
            EndDate = DateAdd(DateInterval.Minute, -1, DateAdd(DateInterval.Day, 1, EndDatePicker.Value.Date))
        Else
            StartDate = StartDatePicker.Value
            EndDate = EndDatePicker.Value
        End If

        recurrence = BuildRecurrence()

        ' Built patterns are at least six characters, so this skips the empty pattern of a
        ' non-recurring event. Mode "1" with mask "00" is a weekly pattern with no weekday
        ' checked.
        If recurrence.Length > 5 Then
            If recurrence.Substring(0, 1) = "1" And recurrence.Substring(2, 2) = "00" Then
                MsgBox(Localization.GetText("w2685", "No weekdays defined"))
                Exit Sub
            End If
        End If

        Dim oldRecurrence As String = ""

        If Not isNew Then
            ' The pattern stored with the loaded record decides whether the series dialog appears.
            ' Edits to a non-recurring event go straight to the field fill below.
            oldRecurrence = currentEvent.Fields(7)

            If oldRecurrence.Length > 0 Then
                Dim choice As Integer = 0
                With EditRecurringEventForm
                    .ShowDialog()
                    choice = .SelectedChoice
                    .Dispose()
                End With

                ' Choice 1 rewrites the old series' start through ApplyRecurrenceStart and saves
                ' the edit as a new single event. Choice 2 ends the old series and starts a new
                ' one at this date. Choice 3 updates this record in place and keeps its excluded
                ' dates. Cancel or closing the dialog saves nothing.
                Select Case choice
                    Case 0
                        Exit Sub
                    Case 1 'update all recurrent events
                        ' The new start is the day number of StartDate as four hex digits, passed
                        ' with the old pattern to EventStore.ApplyRecurrenceStart.
                        newRecurrence = EventStore.ApplyRecurrenceStart(oldRecurrence, DateTimeHelpers.IntToHex(DateHelper.ToDayNumber(StartDate.Date, #3/20/1997#), 4), False)

                        currentEvent.Fields(7) = newRecurrence

                        payload = CipherHelper.EncryptRecord(currentEvent.Fields, currentEvent.Key, EventId, Nothing)
                        ' The stored colour is read back, so the rewritten series keeps its f
                        ' column.
                        colorCode = Database.QueryScalar("f", "a=" & EventId.ToString, "")
                        recordHash = Database.ComputeRecordHash(EventId, timestamp, payload, colorCode, newRecurrence, "", "", "")

                        ' This write changes only b, f, s and t of the existing record. The edited
                        ' values are written afterwards as a separate record, because isNew is now
                        ' True.
                        sql = Database.BuildSaveSql("b='" & payload & "',f='" & colorCode & "',s='" & newRecurrence & "',t='" & recordHash & "'", EventId, EventRecordType, 0, timestamp)
                        Database.Execute(sql, True, "")
                        isNew = True
                        recurrence = ""
                        NoRecurrenceRadio.Checked = True
                    Case 2 'change only this event and the following ones
                        ' Replaces the second character, the end mode, with "2" (until a date);
                        ' for example, "111401" becomes "121401".
                        newRecurrence = oldRecurrence.Substring(0, 1) & "2" & oldRecurrence.Substring(2)
                        currentEvent.Fields(7) = newRecurrence
                        payload = CipherHelper.EncryptRecord(currentEvent.Fields, currentEvent.Key, EventId, Nothing)
                        colorCode = Database.QueryScalar("f", "a=" & EventId.ToString, "")
                        recordHash = Database.ComputeRecordHash(EventId, timestamp, payload, colorCode, newRecurrence, "", "", "")
                        ' j is set to the day before the edited start, so the old series ends just
                        ' before the new one begins.
                        sql = Database.BuildSaveSql("b='" & payload & "',f='" & colorCode & "',s='" & newRecurrence & "',t='" & recordHash & "',j=" & DateHelper.ToDayNumber(DateAdd(DateInterval.Day, -1, StartDate.Date), #4/28/1989#).ToString, EventId, EventRecordType, 0, timestamp)

                        Database.Execute(sql, True, "")

                        isNew = True
                        ' The new record keeps the edited pattern, but it switches to end mode "2"
                        ' and starts its range at the edited date. Without a pattern it is a single
                        ' event.
                        If recurrence <> "" Then recurrence = recurrence.Substring(0, 1) & "2" & recurrence.Substring(2)
                        ' The end-date radio and range start set here are read further down, when
                        ' RecurrenceStartDay and RecurrenceEndDay are computed.
                        EndDateRadio.Checked = True
                        RangeStartPicker.Value = StartDate.Date
                    Case 3
                        ' Appends everything after the first six characters of the old pattern to
                        ' the rebuilt one.
                        If recurrence <> "" Then recurrence &= oldRecurrence.Substring(6)
                End Select
            End If
        End If

        If isNew Then
            ' A new record, including the one written after a split, gets a fresh id here.
            EventId = Database.GetNowStamp()
            currentEvent.Fields(0) = AppSettings.DefaultTag.ToString
        End If

        ' A stored tag of "0" is replaced the same way as for a new record.
        If currentEvent.Fields(0) = "0" Then
            currentEvent.Fields(0) = AppSettings.DefaultTag.ToString
        End If
        currentEvent.Fields(1) = SensitivitySelector.GetSelectedIndex().ToString
        currentEvent.Fields(2) = DateHelper.ToTimeIndex(StartDate, #3/20/1997#).ToString
        currentEvent.Fields(3) = DateHelper.ToTimeIndex(EndDate, #3/20/1997#).ToString
        currentEvent.Fields(4) = CStr(IIf(IsAllDay, "1", "0"))
        currentEvent.Fields(5) = CStr(IIf(AlarmCheck.Checked, "1", "0"))

        ' A cleared selection (-1) falls back to index 0, the -1 offset.
        Dim reminderIndex As Integer = 0
        If ReminderCombo.SelectedIndex > -1 Then reminderIndex = ReminderCombo.SelectedIndex
        If IsAllDay Then
            currentEvent.Fields(6) = allDayReminderOffsets.Item(reminderIndex).ToString
        Else
            currentEvent.Fields(6) = reminderOffsets.Item(reminderIndex).ToString
        End If

        currentEvent.Fields(7) = recurrence
        currentEvent.Fields(8) = SubjectText.Text
        currentEvent.Fields(9) = LocationText.Text
        currentEvent.Fields(10) = NotesText.Text

        ' Encrypted only after all eleven fields are set; the record hash below covers this
        ' payload, the colour and the pattern.
        payload = CipherHelper.EncryptRecord(currentEvent.Fields, currentEvent.Key, EventId, Nothing)
        newRecurrence = recurrence

        Dim recurrenceFlag As Integer = EventStore.GetRecurrenceFlag(GetRecurrenceType(), YearlyMonthCombo.SelectedIndex, StartDate)

        Dim alarmFlag As Integer = CInt(IIf(AlarmCheck.Checked, 1, 0))
        Dim allDayFlag As Integer = CInt(IIf(IsAllDay, 1, 0))
        Dim reminderOffset As Integer = 0

        ' Column h holds -1 whenever the alarm is off, whatever field 6 holds.
        If alarmFlag > 0 Then
            If allDayFlag = 0 Then
                reminderOffset = reminderOffsets.Item(reminderIndex)
            Else
                reminderOffset = allDayReminderOffsets.Item(reminderIndex)
            End If
        Else
            reminderOffset = -1
        End If
        Dim startStamp As Integer = DateHelper.ToTimeIndex(StartDate, #3/20/1997#)
        Dim endStamp As Integer = DateHelper.ToTimeIndex(EndDate, #7/15/1986#)
        RecurrenceStartDay = 0
        RecurrenceEndDay = 0
        ' Range days stay 0 for a non-recurring event. An open-ended series stores the day number
        ' of a fixed far date, the same date UpdateRecurrenceRange uses to mark no end.
        ' LoadRecurrence decodes both days with the same base dates used here.
        If Not NoRecurrenceRadio.Checked Then
            RecurrenceStartDay = DateHelper.ToDayNumber(RangeStartPicker.Value.Date, #7/15/1986#)

            Dim endMode As Integer = GetEndMode()
            If endMode = 0 Then
                RecurrenceEndDay = DateHelper.ToDayNumber(#12/7/2452#, #4/28/1989#)
            Else
                RecurrenceEndDay = DateHelper.ToDayNumber(RangeEndPicker.Value.Date, #4/28/1989#)
            End If
        End If

        Dim selectedCalendar As Integer = CalendarCombo.SelectedValue
        ' A calendar change takes the colour of the chosen CategoryItem. CalendarColor keeps that
        ' text from its third character on.
        If selectedCalendar <> CalendarId Then
            CalendarId = selectedCalendar
            colorCode = CType(CalendarCombo.SelectedItem, CategoryItem).ColorCode

            If colorCode = "" Then
                CalendarColor = "aaccff"
            Else
                CalendarColor = Mid(colorCode, 3)
            End If
        Else
            ' And binds tighter than Or, so this reads (default colour And calendar 0) Or
            ' non-default colour. Only a default colour on a non-zero calendar leaves colorCode as
            ' "aaccff".
            If CalendarColor = "aaccff" And CInt(CalendarCombo.SelectedValue) = 0 Or CalendarColor <> "aaccff" Then
                colorCode = "#FF" & CalendarColor
            End If
        End If

        recordHash = Database.ComputeRecordHash(EventId, timestamp, payload, colorCode, newRecurrence, "", "", "")

        ' Column map: b payload, f colour, s pattern, t hash, g calendar, h reminder offset, i end
        ' stamp, j range end day, k start stamp, l range start day, x alarm flag, y all-day flag,
        ' q recurrence flag. Load reads g, h, j, l, s and x back.
        sql = Database.BuildSaveSql("b='" & payload & "',f='" & colorCode & "',s='" & newRecurrence & "',t='" & recordHash & "', g=" & selectedCalendar.ToString & ", h=" & reminderOffset.ToString & ",i=" & endStamp.ToString & ",j=" & RecurrenceEndDay.ToString & ",k=" & startStamp.ToString & ",l=" & RecurrenceStartDay.ToString & ",x=" & alarmFlag.ToString & ",y=" & allDayFlag.ToString & ",q=" & recurrenceFlag.ToString, EventId, EventRecordType, 0, timestamp)

        Database.Execute(sql, True, "")
        HasRecurrence = Not (NoRecurrenceRadio.Checked)
        My.Forms.CalendarForm.SelectedEventId = EventId
        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub
    ''' <summary>
    ''' Turning all-day on forces a whole-day length and moves the start to midnight. Turning it off
    ''' resets only a range that still has the all-day shape.
    ''' </summary>
    Private Sub AllDayCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllDayCheck.CheckedChanged
        If isUpdating Then Exit Sub
        isUpdating = True
        Dim allDay As Boolean = AllDayCheck.Checked
        IsAllDay = allDay

        TimePanel.Visible = Not allDay
        If allDay Then
            ' Lengths that do not end at 23:59 become one full day: 90 becomes 1439, while 2879
            ' (two days ending at 23:59) is kept.
            If durationMinutes Mod 1440 <> 1439 Then
                durationMinutes = 1439
            End If

            StartDatePicker.Value = StartDatePicker.Value.Date
            EndDatePicker.Value = DateAdd(DateInterval.Minute, durationMinutes, StartDatePicker.Value)

            StartTimePicker.Value = StartDatePicker.Value
            EndTimePicker.Value = EndDatePicker.Value

            ' An all-day length is whole days minus one minute, so one is added: 1439 \ 1440 + 1 =
            ' 1. The time entry lands on index 288 - 287 - 1 = 0.
            DurationDays.Value = CInt(durationMinutes \ 1440) + 1
            DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((durationMinutes Mod 1440) \ 5) - 1
        Else
            ' A range starting at midnight and ending after 23:54 still has the all-day shape. It
            ' becomes a 30-minute slot at the next half hour after now, on the same date.
            If StartDatePicker.Value.TimeOfDay.TotalMinutes = 0 And EndDatePicker.Value.TimeOfDay.TotalMinutes > 1434 Then
                durationMinutes = 30
                ' Starts at the next half hour after now. Example: 14:10 is 850 minutes, (850\30)*30
                ' + 30 = 870, which is 14:30.
                StartDatePicker.Value = DateAdd(DateInterval.Minute, ((CLng(Now.TimeOfDay.TotalMinutes) \ 30) * 30) + 30, StartDatePicker.Value.Date)
                EndDatePicker.Value = DateAdd(DateInterval.Minute, 30, StartDatePicker.Value)

                StartTimePicker.Value = StartDatePicker.Value
                EndTimePicker.Value = EndDatePicker.Value

                ' Both fields are then recomputed from durationMinutes = 30: 0 days and index 288
                ' - 6 - 1 = 281, the "00:30" entry.
                DurationDays.Value = 0
                DurationTime.Text = "00:30"
                DurationDays.Value = CInt(durationMinutes \ 1440)
                DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((durationMinutes Mod 1440) \ 5) - 1
            End If
        End If

        isUpdating = False
    End Sub
    ''' <summary>
    ''' A minute on a five-minute step is copied to StartDatePicker, whose handler moves the end.
    ''' Any other minute is snapped and assigned back, which raises this event again with the
    ''' snapped value.
    ''' </summary>
    Private Sub StartTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTimePicker.ValueChanged
        If isUpdating Then Exit Sub

        Dim t As Long = CLng(StartTimePicker.Value.TimeOfDay.TotalMinutes)

        If t Mod 5 = 0 Then
            StartDatePicker.Value = StartTimePicker.Value
        Else
            StartTimePicker.Value = DateAdd(DateInterval.Minute, SnapToFiveMinutes(t), StartTimePicker.Value.Date)
        End If

    End Sub
    ''' <summary>
    ''' Keeps durationMinutes fixed, so the end follows the start; moving the start by an hour moves
    ''' the end by an hour.
    ''' </summary>
    Private Sub StartDatePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDatePicker.ValueChanged
        If isUpdating Then Exit Sub
        isUpdating = True
        EndDatePicker.Value = DateAdd(DateInterval.Minute, durationMinutes, StartDatePicker.Value)
        StartTimePicker.Value = StartDatePicker.Value
        EndTimePicker.Value = EndDatePicker.Value
        isUpdating = False
    End Sub
    Private Sub EndTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndTimePicker.ValueChanged
        If isUpdating Then Exit Sub
        ' An end less than five minutes after the start is undone by restoring start plus
        ' durationMinutes.
        If EndTimePicker.Value < DateAdd(DateInterval.Minute, 5, StartDatePicker.Value) Then
            isUpdating = True
            EndTimePicker.Value = DateAdd(DateInterval.Minute, durationMinutes, StartDatePicker.Value)
            isUpdating = False
        Else
            Dim t As Long = CLng(EndTimePicker.Value.TimeOfDay.TotalMinutes)

            ' The snapped assignment re-enters this handler before the code below runs; the length
            ' below is then taken from the snapped value.
            If t Mod 5 <> 0 Then
                EndTimePicker.Value = DateAdd(DateInterval.Minute, SnapToFiveMinutes(t), EndTimePicker.Value.Date)
            End If

            isUpdating = True

            ' The new length comes from the end time, and the days and HH:MM entry are derived
            ' from it. 1590 minutes gives 1 day and index 288 - 30 - 1 = 257, "02:30".
            durationMinutes = DateDiff(DateInterval.Minute, StartDatePicker.Value, EndTimePicker.Value, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
            EndDatePicker.Value = EndTimePicker.Value

            DurationDays.Value = CInt(durationMinutes \ 1440)
            DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((durationMinutes Mod 1440) \ 5) - 1

            isUpdating = False
        End If
    End Sub
    Private Sub EndDatePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndDatePicker.ValueChanged
        If isUpdating Then Exit Sub
        Dim minutes As Long = DateDiff(DateInterval.Minute, StartDatePicker.Value, EndDatePicker.Value, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)

        ' Lengths under five minutes or over 525,600 minutes (365 days) are rejected, and the
        ' previous end is restored.
        If minutes < 5 Or minutes > 525600 Then
            minutes = durationMinutes
            EndDatePicker.Value = DateAdd(DateInterval.Minute, durationMinutes, StartDatePicker.Value)
        End If
        durationMinutes = minutes
        isUpdating = True
        EndTimePicker.Value = EndDatePicker.Value
        ' \ binds tighter than Mod, so this is whole days Mod 365.
        DurationDays.Value = CInt(durationMinutes \ 1440 Mod 365)
        DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((durationMinutes Mod 1440) \ 5) - 1
        isUpdating = False


    End Sub

    ''' <summary>
    ''' Rounds to a multiple of five: remainders 1 and 2 round up, 3 and 4 round down, and multiples
    ''' are unchanged. A one-minute step up from 850 (851) goes to 855, and a step down (849) goes
    ''' to 845.
    ''' </summary>
    Private Function SnapToFiveMinutes(ByVal minutes As Long) As Long
        Dim t As Long = minutes

        Select Case minutes Mod 5
            Case 1, 2
                t = minutes + 5 - minutes Mod 5
            Case 3, 4
                t = minutes - minutes Mod 5
        End Select
        Return t
    End Function

    Private Sub DurationTime_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationTime.SelectedItemChanged
        If isUpdating Then
            Exit Sub
        End If

        ' Applies only a full HH:MM entry with hours 00 to 23 and minutes 00 to 59; partial typing
        ' is ignored.
        Dim timePattern = New Regex("^([0-1][0-9]|[2][0-3]):([0-5][0-9])$")
        Dim matches As MatchCollection = timePattern.Matches(DurationTime.Text)

        If matches.Count = 0 Then
            Exit Sub
        End If

        ApplyDuration()


    End Sub

    Private Sub DurationDays_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationDays.ValueChanged
        If isUpdating Then Exit Sub
        ' Index 287 is "00:00", so zero days would make the end equal the start. Raising the days
        ' to 1 instead re-enters this handler, which then applies the duration.
        If DurationDays.Value < 1 And DurationTime.SelectedIndex = 287 Then        'avoid equal date
            DurationDays.Value = 1
        Else
            ApplyDuration()
        End If

    End Sub

    ''' <summary>
    ''' Turns the days and HH:MM fields into a length and moves the end from the start. Timed events
    ''' use days * 1440 + time; all-day events use days * 1440 - 1 and ignore the time field. One
    ''' day and "02:30" gives 1590, and two all-day days give 2879.
    ''' </summary>
    Private Sub ApplyDuration()
        If isUpdating Then Exit Sub

        Dim allDay As Boolean = AllDayCheck.Checked
        Dim d As String = DurationTime.Text
        ' Expects "HH:MM": hours come from the first two characters and minutes from the fourth
        ' on.
        Dim timeMinutes As Long = CLng(d.Substring(0, 2)) * 60 + CLng(d.Substring(3))
        Dim t As Long = 0
        If allDay Then
            ' isUpdating is set before forcing the value, so DurationDays_ValueChanged does not
            ' run again.
            If DurationDays.Value = 0 Then
                isUpdating = True
                DurationDays.Value = 1
            End If
            t = CType(DurationDays.Value * 1440 - 1, Long)
        Else
            t = CType(DurationDays.Value * 1440 + timeMinutes, Long)
        End If
        isUpdating = True

        If durationMinutes <> t Then
            ' A zero length is not applied; the fields are reset from the current durationMinutes
            ' instead.
            If t > 0 Then
                durationMinutes = t
                EndDatePicker.Value = DateAdd(DateInterval.Minute, durationMinutes, StartDatePicker.Value)
                EndTimePicker.Value = EndDatePicker.Value
            Else
                DurationDays.Value = CInt(durationMinutes \ 1440)
                DurationTime.SelectedIndex = DurationTime.Items.Count - CInt((durationMinutes Mod 1440) \ 5) - 1
            End If
        End If
        isUpdating = False
    End Sub

    ''' <summary>
    ''' Presets the week-of-month, weekday and month selections from initialStart and writes its day
    ''' and month into the date radio labels. LoadRecurrence overrides these when a pattern exists.
    ''' </summary>
    Private Sub UpdateRecurrenceDefaults()

        Dim t As String = ""
        t = Localization.GetText("w0312", "")
        MonthlyDayRadio.Text = t.Replace("[d]", initialStart.Day.ToString)

        t = Localization.GetText("w0314", "")
        t = t.Replace("[d]", initialStart.Day.ToString)
        YearlyDateRadio.Text = t.Replace("[m]", Localization.GetText("w00" & (50 + initialStart.Month).ToString, ""))

        ' WeekOfMonth is used as one-based; the combo has five entries.
        MonthlyWeekCombo.SelectedIndex = EventStore.WeekOfMonth(initialStart) - 1
        MonthlyDayOfWeekCombo.SelectedIndex = CInt(initialStart.DayOfWeek)

        YearlyWeekCombo.SelectedIndex = EventStore.WeekOfMonth(initialStart) - 1
        YearlyDayOfWeekCombo.SelectedIndex = CInt(initialStart.DayOfWeek)

        YearlyMonthCombo.SelectedIndex = initialStart.Month - 1

    End Sub

    ''' <summary>
    ''' Sets the interval back to 1 and the other recurrence working values to zero;
    ''' ShowRecurrencePanel calls this on every panel switch.
    ''' </summary>
    Private Sub ResetRecurrenceValues()
        recurrenceInterval = 1
        recurrenceDay = 0
        recurrenceDayOfWeek = 0
        recurrenceMonth = 0
        For i As Integer = 0 To 6
            recurrenceWeekdays(i) = 0
        Next
    End Sub

    ''' <summary>
    ''' Pattern by mode: 1, a weekday mask as two hex digits plus a two-digit interval; 2, a
    ''' four-digit interval; 3, "0000"; 4, day and interval; 5, week digit, weekday digit and
    ''' interval; 6, day and month; 7, week digit, weekday digit and month. Mode 0 returns "".
    ''' </summary>
    Private Function BuildRecurrence() As String
        Dim t As String = ""
        Dim r As String = ""
        Dim rdw As String = ""          'end mode
        Dim mode As Integer = GetRecurrenceType()
        Dim i As Integer

        Select Case mode
            Case 0
                Return ""   'no recurrency
            Case 1  'weekly
                Dim dayMask As Integer = 0
                For i = 1 To 7
                    If CType(SundayCheck.Parent.Controls.Item(weekdayCheckNames(i - 1)), CheckBox).Checked Then
                        ' Sunday is bit 2^1 and Saturday is 2^7, so bit 0 is never set. Monday and
                        ' Wednesday give 4 + 16 = 20, hex "14"; with interval 1 and end mode 1 the
                        ' pattern is "111401".
                        dayMask += CInt(2 ^ i)
                    End If
                Next
                r = Hex(dayMask)
                ' Masks below 16 give one hex digit and are padded, so the interval always starts
                ' at the fifth character. An empty mask becomes "00", which Save rejects.
                If r.Length = 1 Then r = "0" & r
                r = r & Format(WeeklyInterval.Value, "00")
            Case 2  'every n days
                r = Format(DailyInterval.Value, "0000")
            Case 3  'workdays
                r = "0000"
            Case 4  'monthly date
                ' The day comes from StartDatePicker at save time, not from initialStart.
                r = Format(StartDatePicker.Value.Day, "00") & Format(MonthlyDayInterval.Value, "00")
            Case 5  'monthly weekday
                ' Format with an empty format string gives the plain number, so the week and
                ' weekday each take one character (1 to 5 and 1 to 7).
                r = Format(MonthlyWeekCombo.SelectedIndex + 1, "") & Format(MonthlyDayOfWeekCombo.SelectedIndex + 1, "") & Format(MonthlyWeekdayInterval.Value, "00")
            Case 6  'yearly date
                r = Format(StartDatePicker.Value.Day, "00") & Format(StartDatePicker.Value.Month, "00")
            Case 7  'yearly weekday
                r = (YearlyWeekCombo.SelectedIndex + 1).ToString & (YearlyDayOfWeekCombo.SelectedIndex + 1).ToString & Format(YearlyMonthCombo.SelectedIndex + 1, "00")
        End Select

        rdw = GetEndMode.ToString


        Return mode.ToString & rdw & r

    End Function

    ''' <summary>
    ''' Returns the index of the first checked end-mode radio, or 0 if none is checked. It always
    ''' returns 0 while isLoading is True.
    ''' </summary>
    Private Function GetEndMode() As Integer
        Dim t As Integer = 0
        If isLoading Then
            Return t
        End If
        For i As Integer = 0 To endModeRadioNames.Count - 1
            If CType(NoEndDateRadio.Parent.Controls.Item(endModeRadioNames.Item(i)), RadioButton).Checked Then
                t = i
                Exit For
            End If
        Next

        Return t
    End Function

    ''' <summary>
    ''' Parses a pattern built by BuildRecurrence back into the controls; a pattern under six
    ''' characters leaves them untouched. startDay and endDay are the l and j day numbers. The end
    ''' mode decides whether the end comes from endDay or from a default, and the count is
    ''' recomputed with EventStore.CountOccurrences.
    ''' </summary>
    Private Sub LoadRecurrence(ByVal recurrence As String, ByVal startDay As Integer, ByVal endDay As Integer)
        Dim customDow As Integer = 0             'custom Dow
        Dim weekdays As String = "0000000"
        Dim weekdayFlags(6) As Byte
        Dim interval As Integer = 1
        Dim weekIndex As Short = 0
        Dim dayIndex As Short = 0
        Dim text As String = ""

        If Len(recurrence) < 6 Then
            recurrence = ""
        Else
            recurrenceType = CInt(Mid(recurrence, 1, 1))
            ' Called first because it resets the panels and working values; the selections below
            ' then replace its defaults.
            ShowRecurrencePanel(recurrenceType)

            Dim endMode As Integer = CInt(Mid(recurrence, 2, 1))
            Select Case recurrenceType
                Case 0
                    NoRecurrenceRadio.Checked = True

                Case 1
                    WeeklyRadio.Checked = True
                Case 2, 3
                    DailyRadio.Checked = True
                Case 4, 5
                    MonthlyRadio.Checked = True
                Case 6, 7
                    YearlyRadio.Checked = True
            End Select
            Select Case recurrenceType
                Case 1
                    ' Characters 3 and 4 are the hex mask. Bit 2^i sets character i of weekdays
                    ' and check box i - 1, Sunday first; "14" is 20, which gives "0101000".
                    Dim dowHex As String = Mid(recurrence, 3, 2)
                    customDow = Convert.ToInt32(dowHex, 16)

                    'convert byweekdays
                    For i As Integer = 1 To 7
                        If (customDow And CInt(2 ^ i)) = 2 ^ i Then
                            Mid(weekdays, i, 1) = "1"
                        End If

                        If (customDow And CInt(2 ^ i)) = 2 ^ i Then
                            weekdayFlags(i - 1) = 1
                        End If
                    Next

                    For i As Integer = 1 To 7
                        CType(SundayCheck.Parent.Controls.Item(weekdayCheckNames(i - 1)), CheckBox).Checked = (customDow And CInt(2 ^ i)) = CInt(2 ^ i)
                    Next
                    ' Characters 5 and 6 are the interval, the two digits that BuildRecurrence
                    ' appends.
                    interval = CInt(Mid(recurrence, 5, 2))
                    WeeklyInterval.Value = interval
                Case 2
                    EveryDaysRadio.Checked = True
                    interval = CInt(Mid(recurrence, 3, 4))
                    DailyInterval.Value = interval
                Case 3
                    WorkdaysRadio.Checked = True
                    ' Workdays are bits 2^2 to 2^6, Monday to Friday, matching GetWeekdayMask's
                    ' "0111110".
                    customDow = 0
                    For i As Integer = 2 To 6
                        customDow = CInt(customDow + 2 ^ i)
                        weekdayFlags(i - 1) = 1
                    Next
                    weekdays = "0111110"
                Case 4
                    MonthlyDayRadio.Checked = True
                    text = Localization.GetText("w0312", "")
                    MonthlyDayRadio.Text = text.Replace("[d]", Mid(recurrence, 3, 2))

                    interval = CInt(Mid(recurrence, 5, 2))
                    MonthlyDayInterval.Value = interval
                    ' The label switches between two localized texts depending on whether the
                    ' interval is below 2.
                    MonthsLabel.Text = " " & IIf(interval < 2, Localization.GetText("w0011", ""), Localization.GetText("w0323", "")).ToString

                Case 5
                    MonthlyWeekdayRadio.Checked = True
                    ' The third and fourth characters are one-based; subtracting one gives the
                    ' combo indexes.
                    weekIndex = CShort(CByte(recurrence.Substring(2, 1)) - 1)
                    dayIndex = CShort(CByte(recurrence.Substring(3, 1)) - 1)
                    interval = CInt(Mid(recurrence, 5, 2))
                    MonthlyWeekCombo.SelectedIndex = weekIndex
                    MonthlyDayOfWeekCombo.SelectedIndex = dayIndex
                    MonthlyWeekdayInterval.Value = interval


                Case 6
                    YearlyDateRadio.Checked = True
                    text = Localization.GetText("w0314", "")
                    text = text.Replace("[d]", recurrence.Substring(2, 2))
                    ' The month in characters 5 and 6 picks key 50 plus the month, as in
                    ' UpdateRecurrenceDefaults.
                    YearlyDateRadio.Text = text.Replace("[m]", Localization.GetText("w00" & (50 + CInt(recurrence.Substring(4, 2))).ToString, ""))


                Case 7
                    YearlyWeekdayRadio.Checked = True
                    weekIndex = CShort(CByte(recurrence.Substring(2, 1)) - 1)
                    dayIndex = CShort(CByte(recurrence.Substring(3, 1)) - 1)
                    ' For this mode the last two characters are the month, so interval holds the
                    ' zero-based month index. That same value is passed to the count below.
                    interval = CByte(recurrence.Substring(4, 2)) - 1
                    YearlyWeekCombo.SelectedIndex = weekIndex
                    YearlyDayOfWeekCombo.SelectedIndex = dayIndex
                    YearlyMonthCombo.SelectedIndex = interval

            End Select
            ' The range start day uses the same base date as the l column written by Save. It is
            ' set before the count below, which counts from it.
            RangeStartPicker.Value = DateHelper.FromDayNumber(startDay, #7/15/1986#)
            Select Case endMode
                Case 0
                    NoEndDateRadio.Checked = True
                    ' An open-ended series shows an end of 31 December of the year after
                    ' initialEnd, and the count set to its maximum of 700.
                    RangeEndPicker.Value = DateSerial(initialEnd.Year + 1, 12, 31)
                    OccurrenceCount.Maximum = 700
                    OccurrenceCount.Value = OccurrenceCount.Maximum
                ' End modes 1 and 2 both read the stored end day and recount occurrences from the
                ' range start; only the checked radio differs.
                Case 1
                    AfterCountRadio.Checked = True
                    RangeEndPicker.Value = DateHelper.FromDayNumber(endDay, #4/28/1989#)
                    OccurrenceCount.Value = EventStore.CountOccurrences(recurrenceType, RangeStartPicker.Value, RangeEndPicker.Value, interval, weekdays, weekIndex, dayIndex)
                Case 2
                    EndDateRadio.Checked = True
                    RangeEndPicker.Value = DateHelper.FromDayNumber(endDay, #4/28/1989#)
                    OccurrenceCount.Value = EventStore.CountOccurrences(recurrenceType, RangeStartPicker.Value, RangeEndPicker.Value, interval, weekdays, weekIndex, dayIndex)
            End Select

            ' LoadRecurrence runs from Load while isLoading is True, and during that time
            ' GetEndMode reports 0 to this call.
            UpdateEndModeControls()
        End If

    End Sub

    ''' <summary>
    ''' Maps the clicked radio to the first mode of its group: daily to 2, weekly to 1, monthly to
    ''' 4, yearly to 6 and none to 0. GetRecurrenceType reads the sub-choice within a group later.
    ''' </summary>
    Private Sub RecurrenceRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoRecurrenceRadio.Click, WeeklyRadio.Click, _
        DailyRadio.Click, MonthlyRadio.Click, YearlyRadio.Click
        Dim index As Integer = recurrenceRadioNames.IndexOf(sender.Name)
        Dim mode As Integer = 0
        Select Case index
            Case 1
                mode = 2
            Case 2
                mode = 1
            Case 3
                mode = 4
            Case 4
                mode = 6
        End Select

        ShowRecurrencePanel(mode)
    End Sub

    ''' <summary>
    ''' Shows only the panel for the mode's group, moved to DailyPanel's position so that all four
    ''' share one slot. A weekly choice with no weekday checked hides the range group and Save. Any
    ''' other recurrence resets the range start to the event start, selects the after-count end and
    ''' resizes the form to include the range group.
    ''' </summary>
    Private Sub ShowRecurrencePanel(Optional ByVal mode As Integer = 0)

        'Case 0 : none
        'Case 1 : weekly
        'Case 2 , 3: daily  (mode = 2 / mode = 3)
        'Case 4, 5: monthly   (mode = 4 / mode = 5)
        'Case 6, 7: yearly    (mode = 6 / mode = 7)

        DailyPanel.Visible = False
        WeeklyPanel.Visible = False
        MonthlyPanel.Visible = False
        YearlyPanel.Visible = False
        ResetRecurrenceValues()
        Select Case mode
            Case 2, 3               'daily
                DailyPanel.Visible = True
                EveryDaysRadio.Checked = True
                ' Each switch to daily restarts at every day, with interval 1.
                DailyInterval.Value = 1
            Case 1               'weekly
                WeeklyPanel.Visible = True
                WeeklyPanel.Top = DailyPanel.Top
            Case 4, 5               'monthly
                MonthlyPanel.Visible = True
                MonthlyPanel.Top = DailyPanel.Top
            Case 6, 7               'yearly
                YearlyPanel.Visible = True
                YearlyPanel.Top = DailyPanel.Top
        End Select

        ' GetWeekdayMask(1) reads the check boxes directly, whatever radio is selected.
        Dim f As Boolean = (mode = 1) And (GetWeekdayMask(1) = "0000000")

        RangeGroup.Visible = (mode <> 0) And Not (f)
        SaveButton.Visible = Not (f)

        If mode > 0 And Not (f) Then
            RangeStartPicker.Value = StartDatePicker.Value
            AfterCountRadio.Checked = True
            UpdateRecurrenceOptions()

        End If
        If mode = 0 Then
            AutoSize = False
            MainPanel.Height = RecurrenceGroup.Top + RecurrenceGroup.Height + 15
            ClientSize = New Size(ClientSize.Width, MainPanel.Height + ButtonPanel.Height + Padding.Top + Padding.Bottom)
        Else
            AutoSize = False
            MainPanel.Height = RangeGroup.Top + RangeGroup.Height + 15
            ClientSize = New Size(ClientSize.Width, MainPanel.Height + ButtonPanel.Height + Padding.Top + Padding.Bottom)
            DateHelper.FitFormToScreen(Me, 20)
        End If

    End Sub
    ''' <summary>
    ''' Finds the checked group radio by its position in recurrenceRadioNames, then refines it by
    ''' the sub-radio: daily gives 2 or 3, weekly 1, monthly 4 or 5, yearly 6 or 7.
    ''' </summary>
    Private Function GetRecurrenceType() As Integer
        Dim mode As Integer = 0

        For i As Integer = 0 To recurrenceRadioNames.Count - 1
            If CType(NoRecurrenceRadio.Parent.Controls.Item(recurrenceRadioNames(i)), RadioButton).Checked Then
                mode = i
                Exit For
            End If
        Next

        Select Case mode
            Case 1
                If EveryDaysRadio.Checked Then mode = 2
                If WorkdaysRadio.Checked Then mode = 3
            Case 2
                mode = 1
            Case 3
                If MonthlyDayRadio.Checked Then mode = 4
                If MonthlyWeekdayRadio.Checked Then mode = 5
            Case 4
                If YearlyDateRadio.Checked Then mode = 6
                If YearlyWeekdayRadio.Checked Then mode = 7
        End Select

        Return mode
    End Function

    ''' <summary>
    ''' Returns the interval control's value for modes 1, 2, 4 and 5, and 1 for the other modes.
    ''' </summary>
    Private Function GetRecurrenceInterval(Optional ByVal mode As Integer = -1) As Integer
        If mode = -1 Then mode = GetRecurrenceType()
        Dim result As Integer = 1

        Select Case mode
            Case 1
                result = CInt(WeeklyInterval.Value)
            Case 2
                result = CInt(DailyInterval.Value)
            Case 4
                result = CInt(MonthlyDayInterval.Value)
            Case 5
                result = CInt(MonthlyWeekdayInterval.Value)
        End Select
        Return result
    End Function
    ''' <summary>
    ''' Seven characters, Sunday first, with "1" for each selected day. Weekly reads the check
    ''' boxes, workdays gives Monday to Friday, and every other mode gives all zeros; Monday and
    ''' Wednesday give "0101000".
    ''' </summary>
    Private Function GetWeekdayMask(Optional ByVal mode As Integer = -1) As String
        If mode = -1 Then mode = GetRecurrenceType()

        Dim weekdays As String = "0000000"
        Select Case mode
            Case 1
                For i As Integer = 1 To 7
                    If CType(SundayCheck.Parent.Controls.Item(weekdayCheckNames(i - 1)), CheckBox).Checked Then
                        Mid(weekdays, i, 1) = "1"
                    End If
                Next
            Case 3
                weekdays = "0111110"
        End Select

        Return weekdays
    End Function

    ''' <summary>
    ''' Keeps the range end and occurrence count consistent. The end may not precede the range
    ''' start, and the range start may not fall after the event start. End mode 0 sets the far
    ''' no-end date with a count of 0; mode 1 computes the end from the count; mode 2 counts
    ''' occurrences up to the end.
    ''' </summary>
    Private Sub UpdateRecurrenceRange() Handles RangeStartPicker.ValueChanged, RangeEndPicker.ValueChanged, OccurrenceCount.ValueChanged
        If isLoading Or isUpdating Then Exit Sub
        isUpdating = True
        If RangeEndPicker.Value < RangeStartPicker.Value Then RangeEndPicker.Value = RangeStartPicker.Value
        If RangeStartPicker.Value > StartDatePicker.Value Then RangeStartPicker.Value = StartDatePicker.Value
        isUpdating = False
        ' isUpdating is cleared from here on, so each assignment below that changes a picker or
        ' the count raises this handler again.
        Dim endMode As Integer = GetEndMode()
        Dim mode As Integer = GetRecurrenceType()
        Dim weekdays As String = GetWeekdayMask(mode)

        Select Case endMode
            Case 0
                RangeEndPicker.Value = #12/7/2452#
                OccurrenceCount.Value = 0
            Case 1
                ' When coming from the no-end date, the count starts at 5.
                If RangeEndPicker.Value = #12/7/2452# Then OccurrenceCount.Value = 5

                RangeEndPicker.Value = EventStore.GetLastOccurrence(mode, RangeStartPicker.Value, CInt(OccurrenceCount.Value), StartDatePicker.Value, GetRecurrenceInterval(mode), weekdays, 0, 0)

                Exit Select
            Case 2
                ' When coming from the no-end date, the end starts at the range start.
                If RangeEndPicker.Value = #12/7/2452# Then RangeEndPicker.Value = RangeStartPicker.Value

                OccurrenceCount.Value = CDec(EventStore.CountOccurrences(mode, RangeStartPicker.Value, RangeEndPicker.Value, GetRecurrenceInterval(mode), weekdays, 0, 0))

        End Select


    End Sub
    ''' <summary>
    ''' Runs on every pattern control change and returns while loading or while isUpdating is set.
    ''' It clamps the range dates, which raises UpdateRecurrenceRange. A weekly pattern with no
    ''' weekday checked hides the range group and Save.
    ''' </summary>
    Private Sub UpdateRecurrenceOptions() Handles WeeklyInterval.ValueChanged, MonthlyWeekdayInterval.ValueChanged, DailyInterval.ValueChanged, _
        MonthlyDayInterval.ValueChanged, YearlyWeekdayRadio.Click, YearlyDateRadio.Click, _
        MonthlyDayRadio.Click, MonthlyWeekdayRadio.Click, EveryDaysRadio.Click, WorkdaysRadio.Click, FridayCheck.Click, _
        ThursdayCheck.Click, WednesdayCheck.Click, TuesdayCheck.Click, MondayCheck.Click, SundayCheck.Click, SaturdayCheck.Click, _
        MonthlyWeekCombo.SelectedIndexChanged, MonthlyDayOfWeekCombo.SelectedIndexChanged
        If isLoading Or isUpdating Then Exit Sub

        If RangeEndPicker.Value < RangeStartPicker.Value Then RangeEndPicker.Value = RangeStartPicker.Value
        If RangeStartPicker.Value > StartDatePicker.Value Then RangeStartPicker.Value = StartDatePicker.Value
        Dim endMode As Integer = GetEndMode()
        Dim mode As Integer = GetRecurrenceType()
        Dim weekdays As String = GetWeekdayMask(mode)

        Dim f As Boolean = (mode = 1) And (GetWeekdayMask(1) = "0000000")

        RangeGroup.Visible = (mode <> 0) And Not (f)
        SaveButton.Visible = Not (f)

        isUpdating = False

    End Sub
    Private Sub EndModeRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoEndDateRadio.Click, AfterCountRadio.Click, EndDateRadio.Click

        UpdateEndModeControls()

        UpdateRecurrenceRange()
    End Sub

    ''' <summary>
    ''' Mode 1 makes the count editable and shows the end disabled; mode 2 does the reverse. Mode 0
    ''' hides both.
    ''' </summary>
    Private Sub UpdateEndModeControls()
        Dim endMode As Integer = GetEndMode()

        RangeEndPicker.Visible = endMode > 0
        RangeEndPicker.Enabled = endMode = 2

        OccurrenceCount.Visible = endMode > 0
        OccurrenceCount.Enabled = endMode = 1

    End Sub
    ''' <summary>
    ''' Fills ReminderCombo in list order with the text for each offset; the list used follows
    ''' AllDayCheck.Checked. It takes the first eleven timed offsets or the first five all-day
    ''' offsets, and clearing the items leaves no selection.
    ''' </summary>
    Private Sub FillReminderOptions(ByVal allDay As Boolean)

        Dim reminderList As ComboBox = ReminderCombo
        reminderList.Items.Clear()
        If Not AllDayCheck.Checked Then
            For i As Integer = 0 To 10
                reminderList.Items.Add(reminderTexts.Item(reminderOffsets.Item(i)))
            Next
        Else
            For i As Integer = 0 To 4
                reminderList.Items.Add(allDayReminderTexts.Item(allDayReminderOffsets.Item(i)))
            Next
        End If
        reminderList = Nothing

    End Sub

    ''' <summary>
    ''' Refilling clears the selection, so after the alarm is toggled Save uses index 0 unless an
    ''' entry is picked again.
    ''' </summary>
    Private Sub AlarmCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmCheck.CheckedChanged
        ReminderCombo.Visible = AlarmCheck.Checked
        FillReminderOptions(IsAllDay)
    End Sub

    Private Sub AlarmCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmCheck.Click
        ReminderCombo.Visible = AlarmCheck.Checked
    End Sub

    ''' <summary>
    ''' Runs only once, because the timer stops itself. It then focuses the subject box and puts the
    ''' caret after Subject's length.
    ''' </summary>
    Private Sub FocusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FocusTimer.Tick
        FocusTimer.Stop()
        SubjectText.Focus()
        SubjectText.SelectionStart = Len(Subject)

    End Sub

    ''' <summary>
    ''' Repeats the weekly check for each weekday toggle: with no weekday checked on a weekly
    ''' pattern, Save and the range group are hidden, and checking a day shows them again.
    ''' </summary>
    Private Sub WeekdayCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SundayCheck.CheckedChanged, _
        MondayCheck.CheckedChanged, TuesdayCheck.CheckedChanged, WednesdayCheck.CheckedChanged, ThursdayCheck.CheckedChanged, FridayCheck.CheckedChanged, _
        SaturdayCheck.CheckedChanged
        Dim f As Boolean = (WeeklyRadio.Checked) And (GetWeekdayMask(1) = "0000000")
        SaveButton.Visible = Not (f)
        RangeGroup.Visible = Not (f)
    End Sub
End Class
