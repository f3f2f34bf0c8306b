' Shows a diary with three consecutive month calendars stacked in a side panel. Days that have
' stored entries are marked, and picking a day loads that day's decrypted entry into a browser
' control together with its attached files. Every way of navigating (day click, month or year
' combo, Today button, NavigateToDate) first sets _selectedDate. It then realigns the three
' calendars around one of them with AlignCalendars and selects the day through SelectCurrentDate,
' which loads the entry. Saving from the HTML editor encrypts the entry and writes it with an
' insert-or-ignore followed by an update, keyed on the entry id kept in EntryBrowser.Tag.
' _suppressEvents stops combo and month-change handlers from re-entering navigation while code
' changes those controls.
Option Compare Text
Option Explicit On
Imports Pabo.Calendar
Public Class DiaryForm
    ''' <summary>
    ''' The single current day. Navigation writes it first, and marking, selecting, loading and
    ''' saving all read it.
    ''' </summary>
    Private _selectedDate As Date = Now.Date
    Private WithEvents FirstMonthCalendar As New MonthCalendar
    Private WithEvents MiddleMonthCalendar As New MonthCalendar
    Private WithEvents LastMonthCalendar As New MonthCalendar

    ''' <summary>
    ''' Category id used to filter queries. GetEntryDates takes it from MainForm, LoadEntriesForDate
    ''' overwrites it from the loaded row's g column, and saving sets it from the editor.
    ''' </summary>
    Public GroupIndex As Integer = 0

    ''' <summary>
    ''' While True, the combo handlers and FirstMonthCalendar_MonthChanged return at once, so
    ''' setting their values in code does not start another navigation.
    ''' </summary>
    Private _suppressEvents As Boolean = False
    ''' <summary>
    ''' First day of the first calendar's month and last day of the last calendar's month,
    ''' recomputed by UpdateVisibleRange.
    ''' </summary>
    Private _rangeStart, _rangeEnd As Date
    ''' <summary>
    ''' Whether the selected day has a stored entry. It decides which of Add, Edit and Delete are
    ''' visible and whether the Files tab is shown.
    ''' </summary>
    Private _hasEntry As Boolean = False
    Private _activeCalendarIndex As Integer = 0
    ''' <summary>
    ''' Calendar that holds the selection. DeleteButton_Click removes the day's mark from this one.
    ''' </summary>
    Private _activeCalendar As MonthCalendar = LastMonthCalendar
    Private _htmlHeader As String = ""
    Private _htmlFooter As String = "</body></html>"
    ''' <summary>
    ''' Base caption of the Files tab, kept so FileTabCaption can append a count without stacking
    ''' counts from earlier calls.
    ''' </summary>
    Private _filesTabCaption As String = ""
    Private _payload As CipherHelper.EncryptedPayload

    ''' <summary>
    ''' Reapplies localized captions. The header panel holding the Add, Edit and Delete buttons is
    ''' hidden in read-only mode.
    ''' </summary>
    Public Sub ApplyLocalizedText()
        HeaderPanel.Visible = Not AppSettings.IsReadOnly
        ToolTips.SetToolTip(AddButton, Localization.GetText("w0004", "Add"))
        ToolTips.SetToolTip(EditButton, Localization.GetText("w0005", "Edit"))
        ToolTips.SetToolTip(DeleteButton, Localization.GetText("w0022", "Delete"))
        CalendarTab.Text = Localization.GetText(4857, CalendarTab.Text)
        _filesTabCaption = Localization.GetText(4036, FilesTab.Text)
        FilesTab.Text = _filesTabCaption
        TodayButton.Text = Localization.GetText("w0455", TodayButton.Text)

        Dim savSel As Integer
        savSel = MonthCombo.SelectedIndex
        MonthCombo.Items.Clear()
        ' Month names come from keys built as "w" plus 50+n padded to four digits, so n=1 gives
        ' "w0051" and n=12 gives "w0062".
        For n = 1 To 12
            MonthCombo.Items.Add(Localization.GetText("w" & Format(50 + n, "0000"), ""))
        Next
        ' Clear resets the index to -1, so -1 means nothing was selected yet (the first call from
        ' Load). Any other index is restored under suppression so rebuilding the list does not
        ' navigate.
        If savSel > -1 Then _suppressEvents = True : MonthCombo.SelectedIndex = savSel : _suppressEvents = False
    End Sub

    Private Sub DiaryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control) Then
            AddOrEditEntry_Click(EditButton, Nothing)
        ElseIf (e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control) Then
            AddOrEditEntry_Click(AddButton, Nothing)
        ElseIf (e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control) Then
            DeleteButton_Click(DeleteButton, Nothing)
        End If
    End Sub

    Private Sub DiaryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When not logged in, neither the HTML wrapper nor the calendars are built.
        If Not AppSettings.IsLoggedIn Then Return
        _htmlHeader &= "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />"
        _htmlHeader &= "<style>body{font-family:arial, sans-serif;font-size:12px}ol,ul {margin-top:3px;margin-bottom:3px;margin-left:40px;}p {margin-top:0em;margin-bottom:0em;}</style>"
        _htmlHeader &= "<body>"

        Dim savRightM As Size, vHeight As Single
        savRightM = SidePanel.Size
        ' Height left after the month selector row, shared equally by the three calendars. For
        ' example, a 600-pixel panel with a 30-pixel selector row gives 190 pixels each.
        vHeight = (savRightM.Height - MonthSelectorLayout.Height) / 3

        SidePanel.Width = 195
        ApplyLocalizedText()

        For i As Integer = 0 To 2
            ' Choose is 1-based, so i+1 picks First, Middle and Last in that order.
            ' RefreshDateMarks and SelectCurrentDate use the same pattern.
            Dim mk As MonthCalendar = Choose(i + 1, FirstMonthCalendar, MiddleMonthCalendar, LastMonthCalendar)
            With mk
                ' The names are the keys of Calendar_DayClick's dictionary, and Tag holds the
                ' position 0 to 2 that AlignCalendars uses as an offset. Both must stay
                ' consistent.
                .Name = Choose(i + 1, "c2613", "c2531", "c3592")
                .Tag = i.ToString
                .BorderStyle = Windows.Forms.ButtonBorderStyle.Solid

                .BorderColor = Color.LightGray
                .Left = 0

                .ShowWeeknumbers = True
                .MinDate = DateSerial(Date.Now.Year - 100, 1, 1)
                .MaxDate = DateSerial(Date.Now.Year + 1, 12, 31)
                .SelectionMode = mcSelectionMode.One
                With .Header
                    .Font = New Font("Helvetica", 8)
                    ' Only the first calendar gets month and year arrows, and only its
                    ' MonthChanged event is handled to realign the other two.
                    .MonthSelectors = (i = 0)
                    .YearSelectors = (i = 0)
                End With

                With .Month
                    .DateFont = New Font("Helvetica", 8)
                    .DateAlign = mcItemAlign.TopRight
                End With

                With .Weekdays
                    .Font = New Font("Arial", 7)
                    .BorderColor = Color.LightGray
                    .Format = mcDayFormat.Short
                End With

                With .Weeknumbers
                    .Align = mcWeeknumberAlign.Center
                    .Font = New Font("Arial", 7)
                    .BorderColor = Color.LightGray
                End With

                With .ActiveMonth
                    ' The offset i-2 puts the current month in the last calendar. In January 2024
                    ' the three show November 2023, December 2023 and January 2024, with DateAdd
                    ' carrying the year.
                    .Month = DateAdd(DateInterval.Month, i - 2, Now.Date).Month
                    .Year = DateAdd(DateInterval.Month, i - 2, Now.Date).Year
                End With

                .Footer.ShowToday = (i = 2)
                .ShowFooter = (i = 2)
                SidePanel.Controls.Add(mk)
                .Visible = True
                .Width = SidePanel.Size.Width
                .Height = vHeight
                .Top = (.Height * i) + MonthSelectorLayout.Height
            End With
        Next i
        TodayButton.Top = SidePanel.Height - TodayButton.Height - 3
        ' Suppressed so that filling the combos and setting their first indexes does not trigger
        ' navigation.
        _suppressEvents = True
        ' Years are listed newest first, so index 0 is the current year.
        ' FirstMonthCalendar_MonthChanged relies on this order to turn a year into an index.
        For yyy = Now.Year To 1970 Step -1
            YearCombo.Items.Add(yyy.ToString)
        Next
        MonthCombo.SelectedIndex = Now.Month - 1
        YearCombo.SelectedIndex = 0
        _suppressEvents = False
        RefreshDateMarks()
        _selectedDate = Date.Today
        _activeCalendar = LastMonthCalendar
        SetCurrentDate(_selectedDate)
    End Sub

    Private Sub Calendar_DayClick(sender As Object, e As DayClickEventArgs) Handles FirstMonthCalendar.DayClick, MiddleMonthCalendar.DayClick, LastMonthCalendar.DayClick
        ' Maps each calendar's Name to its position. A name missing from this table makes Item
        ' throw.
        Dim dic As New Dictionary(Of String, Integer) From {{"c2613", 0}, {"c2531", 1}, {"c3592", 2}}
        Dim clickedCalendar As MonthCalendar = CType(sender, MonthCalendar)
        With CType(e, DayClickEventArgs)
            SetCurrentDate(CType(.Date, Date))
            _activeCalendarIndex = dic.Item(clickedCalendar.Name)
            _activeCalendar = clickedCalendar
            ' When the clicked day's month differs from the calendar's month, that calendar moves
            ' to the clicked month and the other two are realigned around it. Only the month is
            ' assigned.
            If _selectedDate.Month <> clickedCalendar.ActiveMonth.Month Then clickedCalendar.ActiveMonth.Month = _selectedDate.Month : AlignCalendars(clickedCalendar)
            SelectCurrentDate()
        End With
    End Sub

    ''' <summary>
    ''' If today falls outside the three shown months, the last calendar takes it over. Aligning
    ''' around the last calendar then puts the other two in the two months before it.
    ''' </summary>
    Private Sub TodayButton_Click(sender As Object, e As EventArgs) Handles TodayButton.Click
        SetCurrentDate(Now.Date)
        UpdateVisibleRange()
        If _selectedDate < _rangeStart Or _selectedDate > _rangeEnd Then
            LastMonthCalendar.SelectDate(_selectedDate)
            _activeCalendar = LastMonthCalendar
            _activeCalendarIndex = 2
        End If
        AlignCalendars(LastMonthCalendar)
        SelectCurrentDate()
    End Sub

    ''' <summary>
    ''' Selects the day exactly as a single click would, then opens the editor. The editor handler
    ''' decides between add and edit from EntryBrowser.Tag, not from its sender.
    ''' </summary>
    Private Sub Calendar_DayDoubleClick(sender As Object, e As DayClickEventArgs) Handles FirstMonthCalendar.DayDoubleClick, MiddleMonthCalendar.DayDoubleClick, LastMonthCalendar.DayDoubleClick
        Dim clickedCalendar As MonthCalendar = CType(sender, MonthCalendar)
        Calendar_DayClick(clickedCalendar, CType(e, DayClickEventArgs))
        AddOrEditEntry_Click(Nothing, Nothing)
    End Sub

    Private Sub FirstMonthCalendar_MonthChanged(sender As Object, e As MonthChangedEventArgs) Handles FirstMonthCalendar.MonthChanged
        ' The calendar is disabled while the others are realigned and remarked, and enabled again
        ' further down.
        FirstMonthCalendar.Enabled = False
        If _suppressEvents Then Return
        _suppressEvents = True
        _activeCalendar = FirstMonthCalendar
        AlignCalendars(FirstMonthCalendar)
        _suppressEvents = False
        RefreshDateMarks()
        SelectCurrentDate()
        FirstMonthCalendar.Enabled = True
        _suppressEvents = True
        ' Brings the combos in line with the first calendar under suppression, so their handlers
        ' do not navigate again.
        MonthCombo.SelectedIndex = FirstMonthCalendar.ActiveMonth.Month - 1
        Try
            ' Because years are listed newest first, the index is the first item's year minus the
            ' target year. For example, a list starting at 2024 and a year of 2021 give index 3. A
            ' year outside the list makes the lookup throw, and the empty Catch leaves the year
            ' combo as it was.
            YearCombo.SelectedItem = YearCombo.Items(CInt(YearCombo.Items(0)) - FirstMonthCalendar.ActiveMonth.Year)
        Catch t As Exception
        End Try
        _suppressEvents = False
    End Sub

    ''' <summary>
    ''' Updates the combos without firing their handlers. It does not move the calendars.
    ''' </summary>
    Private Sub SetCurrentDate(value As Date)
        _selectedDate = value
        _suppressEvents = True
        MonthCombo.SelectedIndex = _selectedDate.Month - 1
        YearCombo.Text = _selectedDate.Year.ToString
        _suppressEvents = False
    End Sub

    ''' <summary>
    ''' Resets the main category combo to its first item, then positions the calendars the same way
    ''' TodayButton_Click does.
    ''' </summary>
    Public Sub NavigateToDate(value As Date)
        MainForm.CategoryCombo.SelectedIndex = 0
        SetCurrentDate(value)
        UpdateVisibleRange()
        If _selectedDate < _rangeStart Or _selectedDate > _rangeEnd Then
            LastMonthCalendar.SelectDate(_selectedDate)
            _activeCalendar = LastMonthCalendar
            _activeCalendarIndex = 2
        End If
        AlignCalendars(LastMonthCalendar)
        SelectCurrentDate()
    End Sub

    ''' <summary>
    ''' Fetches the entry days in the visible range and disables the entry controls
    ''' (LoadEntriesForDate enables them again). Each calendar's selection and marks are then
    ''' cleared and rebuilt.
    ''' </summary>
    Public Sub RefreshDateMarks()
        Dim entryDates() As Date = GetEntryDates()
        SetEntryControlsEnabled(False)
        Dim b As New List(Of DateItem)
        For i As Integer = 0 To 2
            Dim mk As MonthCalendar = Choose(i + 1, FirstMonthCalendar, MiddleMonthCalendar, LastMonthCalendar)
            mk.ClearSelection()
            mk.ResetDateInfo()
            mk.Month.Colors.Weekend.BackColor1 = Color.LightSkyBlue
            b.Clear()
            For Each entryDate As Date In entryDates
                ' Matching by month alone is enough here, because the query covers exactly three
                ' consecutive months, which are always three different months.
                If entryDate.Month = mk.ActiveMonth.Month Then
                    Dim mix As New DateItem()
                    mix.Date = entryDate
                    mix.BackColor1 = Color.Yellow
                    mix.BoldedDate = True
                    b.Add(mix)
                End If
            Next
            mk.AddDateInfo(b.ToArray)
            mk.SelectTrailingDates = False
        Next
    End Sub

    ''' <summary>
    ''' Returns without selecting or loading anything if CanView fails. It selects the day only on
    ''' the calendar showing that month and year and clears the other two, so nothing loads if no
    ''' calendar shows that month.
    ''' </summary>
    Private Sub SelectCurrentDate()
        If Not CipherHelper.CanView(13, CByte(AppSettings.DefaultTag)) Then Return
        For i As Integer = 0 To 2
            Dim mk As MonthCalendar = Choose(i + 1, FirstMonthCalendar, MiddleMonthCalendar, LastMonthCalendar)
            If mk.ActiveMonth.Month = _selectedDate.Month And mk.ActiveMonth.Year = _selectedDate.Year Then
                mk.SelectDate(_selectedDate)
                _activeCalendarIndex = i
                _activeCalendar = mk
                mk.Month.Colors.Selected.BackColor = Color.Red
                LoadEntriesForDate()
            Else
                mk.ClearSelection()
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Works out the first calendar's month by subtracting the given calendar's position from its
    ''' month. For example, the middle calendar (Tag 1) on January 2024 gives 0, which wraps to
    ''' December 2023, so the calendars show December, January and February. One wrap is enough
    ''' because the position is at most 2.
    ''' </summary>
    Private Sub AlignCalendars(ByVal mk As MonthCalendar)
        Dim month12(2), setYear(2) As Integer
        Dim xTag = CType(mk.Tag, Integer)
        Dim xMonth As Integer = mk.ActiveMonth.Month
        Dim xYear As Integer = mk.ActiveMonth.Year
        Dim vMonth = xMonth - xTag
        Dim vYear As Integer = xYear
        If vMonth < 1 Then
            vMonth = vMonth + 12
            vYear = vYear - 1
        End If
        Dim dateThreeMonth = DateSerial(vYear, vMonth, 1)

        FirstMonthCalendar.ActiveMonth.Month = vMonth
        FirstMonthCalendar.ActiveMonth.Year = vYear
        MiddleMonthCalendar.ActiveMonth.Month = DateAdd(DateInterval.Month, 1, dateThreeMonth).Month
        MiddleMonthCalendar.ActiveMonth.Year = DateAdd(DateInterval.Month, 1, dateThreeMonth).Year
        LastMonthCalendar.ActiveMonth.Month = DateAdd(DateInterval.Month, 2, dateThreeMonth).Month
        LastMonthCalendar.ActiveMonth.Year = DateAdd(DateInterval.Month, 2, dateThreeMonth).Year
    End Sub

    ''' <summary>
    ''' The end is the start plus three months minus one day. For example, 1 January 2024 gives 31
    ''' March 2024. With startOnly set, _rangeEnd is left unchanged.
    ''' </summary>
    Private Sub UpdateVisibleRange(Optional startOnly As Boolean = False)
        If Not startOnly Then
            _rangeStart = DateSerial(FirstMonthCalendar.ActiveMonth.Year, FirstMonthCalendar.ActiveMonth.Month, 1)
            _rangeEnd = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 3, _rangeStart))
        Else
            _rangeStart = DateSerial(FirstMonthCalendar.ActiveMonth.Year, FirstMonthCalendar.ActiveMonth.Month, 1)
        End If
    End Sub

    Private Function GetEntryDates() As Date()
        Dim queryText As String = "", dt As DataTable = Nothing
        Dim lastId As ULong = 0
        Dim vJulianStart As Integer, vJulianEnd As Integer
        UpdateVisibleRange()
        ' Stored days are day numbers counted from this fixed reference date. The same date is
        ' used for every conversion so that values round-trip.
        vJulianStart = DateHelper.ToDayNumber(_rangeStart, New Date(1997, 3, 20))
        vJulianEnd = DateHelper.ToDayNumber(_rangeEnd, New Date(1997, 3, 20))
        GroupIndex = MainForm.GetSelectedId(False)
        ' The configured query prefix is followed directly by 13 and then by filters on user,
        ' day-number range and category.
        Dim s = AppConfig.GetQueryByKey("c4531") & 13 & " And i=" & AppSettings.CurrentUserId & " And (k Between " & vJulianStart & " And " & vJulianEnd & ") and g=" & GroupIndex.ToString

        Dim entryDates As New List(Of Date)
        dt = Database.QueryTable(s, "")
        For Each matchRow As DataRow In dt.Rows
            lastId = CType(matchRow("a"), ULong)
            entryDates.Add(DateHelper.FromDayNumber(CType(matchRow("k"), Integer), New Date(1997, 3, 20)))
        Next
        dt = Nothing
        entryDates.Sort()
        Return entryDates.ToArray
    End Function

    ''' <summary>
    ''' Clears the file list and queries the selected day's rows. Each row is decrypted into
    ''' _payload, its element 2 is shown as HTML and its files are loaded, so with several rows the
    ''' last one decides the Tag, GroupIndex and file count. With no rows, Tag becomes "0".
    ''' </summary>
    Public Sub LoadEntriesForDate()
        Dim lastId As ULong = 0, flag As Integer = 0
        Dim vJulianDate As Integer
        AttachmentPanel.FileList.Items.Clear()
        vJulianDate = DateHelper.ToDayNumber(_selectedDate, New Date(1997, 3, 20))
        DateTextBox.Text = FormatDateTime(_selectedDate, DateFormat.LongDate)
        Dim s = AppConfig.GetQueryByKey("c4523") & 13 & " And i=" & AppSettings.CurrentUserId & " and k=" & vJulianDate & " and g=" & GroupIndex.ToString & ";"

        Dim dt As DataTable = Nothing
        dt = Database.QueryTable(s, "")
        If dt.Rows.Count > 0 Then
            For Each matchRow As DataRow In dt.Rows
                lastId = CType(matchRow("a"), ULong)
                _payload = New CipherHelper.EncryptedPayload()

                Dim encryption As New EncryptionHelper
                ' Fills _payload's arrays from column b, using the row id.
                CipherHelper.DecryptRecord(matchRow("b").ToString(), 13, _payload.c1448, _payload.c2342, lastId)
                GroupIndex = matchRow("g")
                If AppSettings.IsLoggedIn Then
                    EntryBrowser.Visible = True
                    ' A browser with no document first gets an empty page. The UI thread then
                    ' pumps messages in 10 ms steps until loading completes, before the real
                    ' content is assigned.
                    If EntryBrowser.Document Is Nothing Then
                        EntryBrowser.DocumentText = ""
                        While EntryBrowser.ReadyState <> WebBrowserReadyState.Complete
                            Windows.Forms.Application.DoEvents()
                            Threading.Thread.Sleep(10)
                        End While
                    End If
                    ' If reading the entry's HTML or assigning it throws, an empty page is shown
                    ' instead.
                    Try
                        EntryBrowser.DocumentText = _htmlHeader & _payload.c1448(2) & _htmlFooter
                    Catch t As Exception
                        EntryBrowser.DocumentText = _htmlHeader & _htmlFooter
                    End Try
                    ' The Tag carries the entry id that Add, Edit and Delete read. "0" means the
                    ' day has no entry.
                    EntryBrowser.Tag = lastId.ToString
                    AttachmentPanel._activeForm = Me
                    AttachmentPanel._currentFolderId = lastId
                    ' The returned count labels the Files tab.
                    flag = AttachmentPanel.LoadStoredFiles(lastId, 13, lastId, 0)
                End If
            Next
            dt = Nothing
            _hasEntry = True
        Else
            DateTextBox.Text = FormatDateTime(_selectedDate, DateFormat.LongDate)
            EntryBrowser.Tag = "0"
            _hasEntry = False
        End If
        FileTabCaption(flag)
        SetEntryControlsEnabled(EntryBrowser.Tag.ToString <> "0")
        DeleteButton.Visible = _hasEntry
        EditButton.Visible = _hasEntry
        AddButton.Visible = Not _hasEntry

        If Not _hasEntry Then
            ' The Files tab is removed or re-added rather than hidden, so it only exists while an
            ' entry is loaded.
            If ViewTabs.TabPages.Contains(FilesTab) Then ViewTabs.TabPages.Remove(FilesTab)
        Else
            If Not ViewTabs.TabPages.Contains(FilesTab) Then ViewTabs.TabPages.Add(FilesTab)
        End If
        EntryViewLayout.Visible = _hasEntry
    End Sub

    Private Sub SetEntryControlsEnabled(enabled As Boolean)
        DeleteButton.Enabled = enabled
        EntryViewLayout.Visible = enabled
    End Sub

    ''' <summary>
    ''' A count of 3 gives the base caption followed by " (n=3)". A count of 0 restores the bare
    ''' caption.
    ''' </summary>
    Public Sub FileTabCaption(count As Integer)
        If count = 0 Then
            FilesTab.Text = _filesTabCaption
        Else
            FilesTab.Text = _filesTabCaption & " (n=" & count.ToString & ")"
        End If
    End Sub

    Private Sub AddOrEditEntry_Click(sender As Object, e As EventArgs) Handles AddButton.Click, EditButton.Click
        If Not CipherHelper.CanWrite(13, CByte(AppSettings.DefaultTag), False) Then Return
        ' A non-numeric Tag is treated as "0", meaning a new entry. Otherwise the existing entry's
        ' body HTML is passed to the editor.
        If Not IsNumeric(EntryBrowser.Tag) Then EntryBrowser.Tag = "0"
        Dim xId As ULong = CType(EntryBrowser.Tag, ULong)
        ' Taken before the dialog opens, and used for both the c and e columns and the record
        ' hash.
        Dim timestamp = Database.GetTimestamp(0)
        Dim wEdit As New HtmlEditorForm
        With wEdit
            .ItemId = xId
            .ItemDate = _selectedDate
            .SubjectBox.Text = DateTextBox.Text
            .SubjectText = DateTextBox.Text
            .SubjectBox.Enabled = False
            .SelectorBox.SelectOption(2)
            .SelectorBox.Visible = False
            .ArchivedCheckBox.Visible = False
            .CategoryLabel.Text = Localization.GetText("w0034", "")
            .HasCategories = True
            .Mode = 13
            .SavedCategoryId = GroupIndex
            .CategoryComboBox.SelectedValue = MainForm.CategoryCombo.ComboBox.SelectedValue
            .BodyHtml = ""
            If EntryBrowser.Tag.ToString <> "0" Then .BodyHtml = EntryBrowser.Document.Body.InnerHtml
            If .ShowDialog = DialogResult.OK Then
                _payload = New CipherHelper.EncryptedPayload
                ' Payload elements are the default tag, the date as yyyy-MM-dd, and the body HTML
                ' after font-tag conversion.
                _payload.c1448(0) = AppSettings.DefaultTag.ToString
                _payload.c1448(1) = Format(_selectedDate, "yyyy-MM-dd")
                _payload.c1448(2) = FontTagConverter.ConvertFontTags(.BodyHtml)
                EntryBrowser.Visible = True
                If EntryBrowser.Document Is Nothing Then
                    EntryBrowser.Navigate("about:blank")
                    While EntryBrowser.ReadyState <> WebBrowserReadyState.Complete
                        Windows.Forms.Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    End While
                End If
                Try
                    EntryBrowser.DocumentText = _htmlHeader & _payload.c1448(2) & _htmlFooter
                Catch t As Exception
                    EntryBrowser.DocumentText = _htmlHeader & _htmlFooter
                End Try

                ' A new entry takes its id from Database.GetNowStamp and keeps it in the Tag for
                ' later edits.
                If EntryBrowser.Tag.ToString = "0" Then
                    xId = Database.GetNowStamp()
                    EntryBrowser.Tag = xId.ToString
                End If
                ' Compared before GroupIndex is overwritten so the main category combo can follow
                ' the change.
                Dim categoryChanged As Boolean = (GroupIndex <> .SavedCategoryId)
                GroupIndex = .SavedCategoryId
                Dim encryptedText = CipherHelper.EncryptRecord(_payload.c1448, _payload.c2342, xId, Nothing)
                Dim recordHash = Database.GetRecordHash(xId, timestamp, encryptedText, "", "", "", "")
                ' The insert is ignored when the id already exists, and the update then writes the
                ' fields in both cases. This lets one statement serve both add and edit. k is the
                ' day number from the same reference date.
                Dim s As String = "insert or ignore into tt (a,c,p,q) values (" & xId & "," & timestamp & "," & 13 & ",0);"
                s &= AppConfig.UpdateStatementPrefix & " e=" & timestamp & ",b='" & encryptedText & "',t='" & recordHash & "',i=" & AppSettings.CurrentUserId & ", g=" & GroupIndex.ToString & ", k = " & DateHelper.ToDayNumber(_selectedDate, New Date(1997, 3, 20)) & " where a=" & xId & ";"
                Call Database.Execute(s, True, "")
                ' After saving, the marks are rebuilt and the day reselected, which reloads the
                ' saved entry.
                If categoryChanged Then MainForm.CategoryCombo.SelectedIndex = .CategoryComboBox.SelectedIndex
                RefreshDateMarks()
                SelectCurrentDate()
                SetEntryControlsEnabled(True)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Requires write permission, a numeric non-zero id and a Yes answer. It then passes status 1
    ''' to Database.SetStatus for the entry and clears the Tag.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If Not CipherHelper.CanWrite(13, CByte(AppSettings.DefaultTag), False) Then Return
        If Not IsNumeric(EntryBrowser.Tag) Then EntryBrowser.Tag = "0"
        If EntryBrowser.Tag.ToString = "0" Then Return
        If MsgBox(Localization.GetText("w2873", "") & "?", MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then Return
        Database.SetStatus(CType(EntryBrowser.Tag, ULong), 1, "", True)
        EntryBrowser.Tag = "0"

        ' Only the mark on the active calendar is removed; the day is reloaded, which offers Add.
        Dim dateInfo = _activeCalendar.GetDateInfo(_selectedDate)
        _activeCalendar.RemoveDateInfo(dateInfo(0))
        LoadEntriesForDate()
    End Sub

    Private Sub MonthCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MonthCombo.SelectedIndexChanged
        If _suppressEvents Then Return
        ' DateSerial converts the year text. The first of the chosen month goes into the middle
        ' calendar, so choosing May 2023 shows April, May and June 2023.
        _selectedDate = DateSerial(YearCombo.Text, MonthCombo.SelectedIndex + 1, 1)
        MiddleMonthCalendar.SelectDate(_selectedDate)

        AlignCalendars(MiddleMonthCalendar)
        RefreshDateMarks()
        SelectCurrentDate()

        MiddleMonthCalendar.Enabled = True
    End Sub

    Private Sub YearCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles YearCombo.SelectedIndexChanged
        If _suppressEvents Then Return
        ' Same steps as the month combo, using the newly chosen year with the current month.
        _selectedDate = DateSerial(YearCombo.Text, MonthCombo.SelectedIndex + 1, 1)
        MiddleMonthCalendar.SelectDate(_selectedDate)

        AlignCalendars(MiddleMonthCalendar)
        RefreshDateMarks()
        SelectCurrentDate()

        MiddleMonthCalendar.Enabled = True
    End Sub

    ''' <summary>
    ''' Tab headers are owner-drawn by DateHelper.DrawTab.
    ''' </summary>
    Private Sub ViewTabs_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ViewTabs.DrawItem
        Call DateHelper.DrawTab(ViewTabs, e, Nothing)
    End Sub
End Class
