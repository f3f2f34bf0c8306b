' Shows the selected category's events either in the MainCalendar control or, when the visible day
' count is zero, as an HTML agenda written into AgendaBrowser. RefreshView works out the date
' range for the chosen view and sets it on the control, then calls LoadEvents. LoadEvents runs
' three queries (repeat rules, six-character yearly entries and single events), decrypts each row
' and passes its dates to AddRecurringItems or AddCalendarItem. In agenda mode AddCalendarItem
' fills agendaItems instead of the control, and RefreshView then turns that dictionary into HTML.
' Mouse, menu and key handlers lead to EditEvent, SaveCalendarItem, EventStore.UpdateEvent or
' DeleteEvent, and most of these redraw through RefreshView. The handlers share currentDate,
' visibleDays, the suppressEvents guard and the originalStart/originalEnd pair that MouseDown
' captures before a drag.
Option Compare Text

Partial Public Class CalendarForm
    Inherits System.Windows.Forms.Form
    '
    Public SelectedEventId As ULong             ' id visualizzato
    ''' <summary>
    ''' Passed as the data code to the CipherHelper calls and to Database.BuildSaveSql. Some calls
    ''' in this form pass the literal 12 instead of this constant.
    ''' </summary>
    Private Const CalendarDataCode As Byte = 12 ' numero dato calendario
    '
    Private visibleDays As Integer = 7 ' nr giorni mostrato (0 agenda)
    '
    Private agendaItems As New SortedDictionary(Of String, String)
    ' chiave: yyyyMMddHHmm + codice dato
    ' valore: stato+CHR(31)+inizio+CHR(31)+fine+CHR(31)+descrizione+CHR(31)+colore+CHR(31)+categoria
    '
    Private isDragging As Boolean
    ' per spostare la finestra
    Private dragX As Integer
    ''' <summary>
    ''' dragX and dragY keep the mouse position from StartDrag. While isDragging is set, DoDrag
    ''' moves the form by e.X - dragX and e.Y - dragY.
    ''' </summary>
    Private dragY As Integer
    '
    Private defaultFirstDay As Integer = (CInt(SettingsStore.ReadRegistryValue("HKEY_CURRENT_USER", "Control Panel\International", "iFirstDayOfWeek", 6)) + 2) Mod 7
    ''' <summary>
    ''' Field initializers run in declaration order, so defaultFirstDay is ready here. It maps the
    ''' registry iFirstDayOfWeek value with (x + 2) Mod 7, so 0 gives 2 (FirstDayOfWeek.Monday) and
    ''' 6, which is also the default, gives 1 (FirstDayOfWeek.Sunday). Option 26 overrides it.
    ''' GetWeekStart uses the result and so does the week-skip test in AddRecurringItems.
    ''' </summary>
    Private weekStartDay As Integer = CInt(AppSettings.GetOption(26, defaultFirstDay.ToString)) ' primo giorno della settimana (2=lun)

    ' per vistualizzazione relativa a oggi
    Private currentDate As Date = Date.Now.Date

    ''' <summary>
    ''' UpdateSelectionRange fills selectionStart and selectionEnd, and HandleNewItemClick and
    ''' DelayTimer_Tick use them as the dates of a new event. Until a selection is made, both hold
    ''' today at midnight.
    ''' </summary>
    Private selectionStart As Date = Date.Now.Date
    ''' <summary>
    ''' After UpdateSelectionRange this is the exclusive-looking end: one time unit past the last
    ''' selected slot, or 23:59:59 of the last day for an all-day selection.
    ''' </summary>
    Private selectionEnd As Date = Date.Now.Date
    '
    Private selectedStartElement As System.Windows.Forms.Calendar.ICalendarSelectableElement
    ''' <summary>
    ''' UpdateSelectionRange keeps the control's selected start and end elements here, and
    ''' DelayTimer_Tick restores them with SetSelectionRange before it opens the editor.
    ''' </summary>
    Private selectedEndElement As System.Windows.Forms.Calendar.ICalendarSelectableElement
    ''' <summary>
    ''' MouseUp stores the selection here in ascending order. MouseCaptureChanged writes it back
    ''' into the control and ItemSelected clears it.
    ''' </summary>
    Private mouseSelStart As System.Windows.Forms.Calendar.ICalendarSelectableElement
    ''' <summary>
    ''' MouseUp fills this together with mouseSelStart and MouseCaptureChanged reads it. It is
    ''' Nothing after an item has been selected.
    ''' </summary>
    Private mouseSelEnd As System.Windows.Forms.Calendar.ICalendarSelectableElement
    '
    Private clickedItem As System.Windows.Forms.Calendar.CalendarItem = Nothing
    '
    ' per ripristino di dhStart e dhEnd su elemento calendario durante un resize (lo fa nel suo, non c'entriamo)
    Private originalStart As Date
    ''' <summary>
    ''' MouseDown sets originalStart and originalEnd from the clicked item before the control
    ''' changes its dates. ItemDatesChanged compares against them to ignore a click without a move
    ''' and to keep the item's original time of day.
    ''' </summary>
    Private originalEnd As Date
    '
    Private startTimeText As String = AppSettings.GetOption(14, "07:30")

    ''' <summary>
    ''' 420 minutes is the fallback used if startTimeText cannot be parsed in CalendarForm_Load. For
    ''' example "07:30" gives 7 * 60 + 30 = 450. RefreshView scrolls to this minute when it is
    ''' called with scrollMinutes = 0.
    ''' </summary>
    Private startMinutes As Integer = 420 ' minuti

    ''' <summary>
    ''' Holds the numeric text of a CalendarTimeScale value. CalendarForm_Load converts it with
    ''' CInt, so text that is not a number raises an exception during form load.
    ''' </summary>
    Private timeScaleSetting As String = My.Settings.calendar_timescale
    '
    Private skipNextDoubleClick As Boolean

    ''' <summary>
    ''' Re-entrancy guard. It is set while code changes YearComboBox so SelectedIndexChanged does
    ''' not reload, and MouseDown sets it during its own work. If it is still set when an item is
    ''' double-clicked, MainCalendar_ItemDoubleClick clears it once and does nothing else.
    ''' </summary>
    Private suppressEvents As Boolean
    '
    Private itemToolTip As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Text of the item last hovered, set by MainCalendar_ItemMouseHover before it measures and
    ''' shows the tooltip.
    ''' </summary>
    Private toolTipText As String = ""

    ''' <summary>
    ''' EditEvent and the right-click menus check this. Without a write right (own or all data)
    ''' the calendar is read-only.
    ''' </summary>
    Private canEdit As Boolean = DateHelper.HasPermission(12)
    '
    Public Sub ApplyLocalizedText()
        '
        TodayLink.Text = Localization.GetText("w0455", "Te&day") ' Today
        ' The menu items are looked up by their Name. MainCalendar_MouseDown also reads
        ' EditMenuItem and DeleteMenuItem by name, so renaming them in the designer breaks both
        ' places.
        With ItemContextMenu
            .Items.Item("ChangeColorMenuItem").Text = Localization.GetText("w0832", "&Change color") ' change color
            .Items.Item("EditMenuItem").Text = Localization.GetText("w0005", "&Edit") ' modify
            .Items.Item("DeleteMenuItem").Text = Localization.GetText("w0833", "&Delete") ' delete
        End With
        '
    End Sub

    ''' <summary>
    ''' Runs once before the form is shown. It fills the year list and the working-hour highlight,
    ''' sets the time scale and startMinutes, and writes an empty styled page into AgendaBrowser so
    ''' the agenda pane already has a document before RefreshView writes into it.
    ''' </summary>
    Private Sub CalendarForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Translate form items
        ApplyLocalizedText()
        '
        With itemToolTip
            .ToolTipTitle = ""
            ' All tooltip delays are in milliseconds. MainCalendar_ItemMouseHover shows the tip
            ' itself with an explicit 2000 ms duration.
            .AutoPopDelay = 3000
            .InitialDelay = 1000
            .ReshowDelay = 1500
            .IsBalloon = False
        End With

        '
        UpButton.Visible = AppSettings.IsReadOnly
        ' The arrow buttons appear only in read-only mode, where MainCalendar is disabled and
        ' cannot be scrolled with the mouse. They call ScrollTimeByUnits instead.
        DownButton.Visible = AppSettings.IsReadOnly

        Dim rHiStart As String, rHiEnd As String
        Dim hSh1 As Integer, mSh1 As Integer, hSh2 As Integer, mSh2 As Integer

        With MainCalendar
            .Font = New Font("Segoe UI", 6.8F)
            ' A disabled control also stops the mouse handlers below from running, so in read-only
            ' mode nothing can be created, moved or deleted.
            .Enabled = Not AppSettings.IsReadOnly

            With .VerticalScroll
                .Minimum = 0
                ' The vertical scroll bar has 49 positions (0 to 48). MainCalendar_Scroll maps the
                ' time offset onto this fixed range, not onto minutes.
                .Maximum = 48
                .SmallChange = 1
                .LargeChange = 4
                .Enabled = True
                .Visible = True
            End With

            .AllowItemEdit = True
            .AllowNew = True

            .ItemsTimeFormat = "HH:mm"

            currentDate = Date.Now.Date

            ' anni 
            For nn As Integer = Date.Now.Year + 10 To Date.Now.Year - 100 Step -1
                ' Years are added from ten years ahead down to a hundred years back, newest first,
                ' which gives 111 entries.
                YearComboBox.Items.Add(nn.ToString)
            Next
            suppressEvents = True
            ' Index 10 is the current year, because the list starts ten years ahead. The guard
            ' stops YearComboBox_SelectedIndexChanged from reloading a view that does not exist
            ' yet.
            YearComboBox.SelectedIndex = 10
            suppressEvents = False
            '
            ' imposta le ore di inizio e fine giornata lavorativa
            rHiStart = AppSettings.GetOption(12, "08:00")
            ' Options 12 and 13 hold working-day bounds as "HH:mm" text.
            rHiEnd = AppSettings.GetOption(13, "17:00")

            ' Mid is 1-based, so hours come from characters 1-2 and minutes from 4-5. For example
            ' "08:00" gives 8 and 0. There is no Try here, so text in another layout throws during
            ' load.
            hSh1 = CType(Mid(rHiStart, 1, 2), Integer)
            mSh1 = CType(Mid(rHiStart, 4, 2), Integer)
            hSh2 = CType(Mid(rHiEnd, 1, 2), Integer)
            mSh2 = CType(Mid(rHiEnd, 4, 2), Integer)

            ' evidenziazione fascia oraria
            Dim hilight As New List(Of Calendar.CalendarHighlightRange)
            Dim cRangeHours As System.Windows.Forms.Calendar.CalendarHighlightRange

            ' n1 from 0 to 4 gives DayOfWeek values 1 to 5, Monday to Friday, since the enum
            ' starts at Sunday = 0. Each of the five days gets the same start and end time.
            For n1 As Integer = 0 To 4
                cRangeHours = New Calendar.CalendarHighlightRange

                cRangeHours.DayOfWeek = CType(n1 + 1, System.DayOfWeek)
                cRangeHours.StartTime = New TimeSpan(hSh1, mSh1, 0)
                cRangeHours.EndTime = New TimeSpan(hSh2, mSh2, 0)

                hilight.Add(cRangeHours)
            Next
            .HighlightRanges = hilight.ToArray
            '
            .TimeScale = CType(CInt(timeScaleSetting), Calendar.CalendarTimeScale)
            ' Writing the setting back keeps My.Settings in step with the value the control now
            ' uses.
            My.Settings.calendar_timescale = timeScaleSetting

            '
            Dim giorno As Integer = CType(AppSettings.GetOption(10, "7"), Integer)
        End With

        Try
            ' Same "HH:mm" parsing as above. On any failure startMinutes keeps its initial 420.
            startMinutes = (CType(Mid(startTimeText, 1, 2), Integer) * 60) + CType((Mid(startTimeText, 4, 2)), Integer)
        Catch ex As Exception

        End Try
        '
        AgendaBrowser.Navigate("about:blank")
        ' controllo caricamento
        While AgendaBrowser.ReadyState <> WebBrowserReadyState.Complete
            ' Pumps messages and waits until about:blank has loaded, so AgendaBrowser.Document
            ' exists before Document.Write below.
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        End While
        '
        ' Prepare agenda web browser
        '
        Dim content As New System.Text.StringBuilder

        ' The head is the same one RefreshView uses, so the blank pane and a later agenda share
        ' one style sheet.
        content.Append(BuildAgendaHead()) ' head
        content.Append("<body></body></html>")

        AgendaBrowser.Document.Write(content.ToString)
    End Sub

    ''' <summary>
    ''' Sizes TimeScrollBar to match the part of the day the calendar shows. It hit-tests near the
    ''' bottom edge to find the last visible time slot, then works out how many units fit on screen.
    ''' Example: if CType(TimeScale, Integer) gives 30, the offset is -16 (scroll position 480) and
    ''' the bottom slot is 17:00, then visibleRange = (1020 - 480) \ 30 = 18, maxValue = 48 and
    ''' Maximum = 30 + LargeChange.
    ''' </summary>
    Private Sub UpdateScrollBar()
        '
        Dim cScrollPos As Integer = (-MainCalendar.TimeUnitsOffset) * CType(MainCalendar.TimeScale, Integer)

        ' hit test
        Dim pLoc As System.Windows.Forms.Calendar.ICalendarSelectableElement = Nothing

        With MainCalendar
            ' Tries up to 30 points upward from the bottom edge at x = 220 until one hits a
            ' selectable element, because the bottom pixels may fall on a border.
            For n1 As Integer = 0 To 30 - 1
                pLoc = .HitTest(New System.Drawing.Point(220, .Height - n1))

                If pLoc IsNot Nothing Then
                    Exit For
                End If
            Next
        End With

        '
        If pLoc Is Nothing Then
            ' When nothing is hit, the scroll bar keeps its previous range and value.
            Exit Sub
        End If
        '
        Dim timePosition As Integer = (pLoc.Date.Hour * 60) + pLoc.Date.Minute
        '
        Dim visibleRange As Integer = (timePosition - cScrollPos) \ CType(MainCalendar.TimeScale, Integer)
        Dim maxValue As Integer = (24 * 60) \ CType(MainCalendar.TimeScale, Integer)
        '
        ' Setup categoria scroll
        '
        With TimeScrollBar
            .Minimum = 0
            .Maximum = (maxValue - visibleRange) + .LargeChange
            ' TimeUnitsOffset is zero or negative when scrolled down (ScrollToUnit stores -unit),
            ' so negating it gives a scroll bar value of zero or more.
            .Value = (-MainCalendar.TimeUnitsOffset)
        End With
    End Sub

    ''' <summary>
    ''' Returns the number of days between ViewStart and ViewEnd, counted inclusively, or 0 while
    ''' the agenda browser is showing. Example: a Monday-to-Sunday view gives 6 + 1 = 7, and the
    ''' month grid gives 42. RefreshView(-1) uses this to keep the current view kind, including
    ''' agenda.
    ''' </summary>
    Private Function GetVisibleDays() As Integer
        If AgendaBrowser.Visible = False Then ' visualizzo il calendario non il web browser
            Return CInt(DateDiff("d", MainCalendar.ViewStart, MainCalendar.ViewEnd, FirstDayOfWeek.Sunday) + 1)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Weekday with weekStartDay as first day returns 1 for that day, so subtracting Weekday - 1
    ''' days reaches it. Example: with weekStartDay 2 (Monday) and a Thursday, Weekday is 4, so
    ''' three days are subtracted and the result is the Monday.
    ''' </summary>
    Private Function GetWeekStart(refDate As Date) As Date
        Return refDate.AddDays(-Weekday(refDate, CType(weekStartDay, FirstDayOfWeek)) + 1)
    End Function

    ''' <summary>
    ''' Goes from the first of the month back to its week start. Six weeks (42 days) from there
    ''' always cover the whole month.
    ''' </summary>
    Private Function GetMonthViewStart(refDate As Date) As Date
        Return GetWeekStart(DateSerial(Year(refDate), Month(refDate), 1))
    End Function

    ''' <summary>
    ''' Builds the shared HTML head. The col1, col2 and col3 classes are the three fixed columns of
    ''' each agenda row that RefreshView writes.
    ''' </summary>
    Private Function BuildAgendaHead() As System.Text.StringBuilder
        ' Define agenda web browser head
        '
        Dim head As New System.Text.StringBuilder

        head.Append("<html><head>")
        head.Append("<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />")
        head.Append("<style>")
        head.Append("body{font-family:verdana,helvetica;font-size:0.85em;}")
        head.Append("h1{font-size:1.6em;font-weight:bold;margin:0 0 0 0;}")
        head.Append("table{width=100%;font-size:0.9em;font-family:verdana;}")
        head.Append(".col1{width=140px;font-weight:bold;color:blue}")
        head.Append(".col2{width=110px;}")
        head.Append(".col3{width=15px;}")
        head.Append("ol,ul{margin-top:3px;margin-bottom:3px;margin-left:40px;}")
        head.Append("p{margin-top:0px;margin-bottom:0px;}")
        head.Append("</style>")
        head.Append("</head>")

        Return head
    End Function


    ''' <summary>
    ''' Sentinel defaults let callers change only part of the view. The Select below then picks the
    ''' range: 0 is an agenda of 11 days from startDate, 1 is a single day, 5 is the work week, 42
    ''' is the month grid and any other value is a 7-day week. Cases 5, 42 and the week take their
    ''' dates from currentDate, not from startDate.
    ''' </summary>
    Public Sub RefreshView(Optional ByVal daysToShow As Integer = 7, Optional scrollMinutes As Integer = 0, Optional startDate As Date = #1/1/1800#)
        ' in daysToShow giorni da visualizzare
        ' se daysToShow=-1 rimane quella attuale
        ' in scrollMinutes minuti di scroll
        ' se scrollMinutes=0 scroll all'ora di inizio impostata
        ' in startDate data di inizio
        ' se startDate=#1/1/1800# data di inizio resta quella attuale
        Dim daT, a2T As Date

        ' GetVisibleDays returns 0 while the agenda shows, so -1 keeps agenda mode as well as the
        ' calendar views.
        If daysToShow = -1 Then daysToShow = GetVisibleDays()
        If startDate = #1/1/1800# Then startDate = currentDate
        If scrollMinutes = 0 Then scrollMinutes = startMinutes

        Try
            ' Keeps YearComboBox on the year being shown. The guard stops the combo's handler from
            ' calling RefreshView again while it is being set.
            If startDate.Year > 1000 Then
                If startDate.Year.ToString <> YearComboBox.Text Then
                    Dim oldSuppress As Boolean = suppressEvents
                    suppressEvents = True
                    YearComboBox.Text = startDate.Year.ToString
                    suppressEvents = oldSuppress
                End If
            End If
        Catch ex As Exception

        End Try
        '
        visibleDays = daysToShow ' memorizzo nr giorni visualizzati

        ' visibleDays and the browser's visibility must be set before LoadEvents. AddCalendarItem
        ' uses visibleDays to decide between the control and agendaItems, and GetVisibleDays reads
        ' the browser's visibility.
        AgendaBrowser.Visible = (daysToShow = 0)
        agendaItems.Clear()
        '
        With MainCalendar
            .MaximumFullDays = 7
            ' Allows up to six weeks in one view, which the 42-day month case needs.
            .MaximumViewDays = 7 * 6
            '

            Select Case daysToShow
                Case 0 ' agenda
                    daT = startDate
                    ' The agenda covers startDate and the ten days after it (11 days), because
                    ' SetViewRange takes both ends inclusively.
                    a2T = DateAdd(DateInterval.Day, 10, daT)
                Case 1 ' giorno
                    daT = startDate
                    a2T = startDate
                Case 5 ' settimana lavorativa
                    daT = GetWeekStart(currentDate)
                    a2T = DateAdd(DateInterval.Day, 4, daT)
                Case 42 ' mese
                    daT = GetMonthViewStart(currentDate)
                    a2T = DateAdd(DateInterval.Day, 41, daT)
                Case Else ' settimana
                    daT = GetWeekStart(currentDate)
                    a2T = DateAdd(DateInterval.Day, 6, daT)
            End Select
            '
            .SetViewRange(daT, a2T)

            ' va chiamato dopo il set view range
            LoadEvents()

            ' In agenda mode LoadEvents has filled agendaItems instead of the control. The
            ' SortedDictionary key is yyyyMMddHHmm plus the id, so iterating it gives the rows in
            ' time order.
            If visibleDays = 0 Then
                ' agenda web browser
                Dim sb As New System.Text.StringBuilder
                Dim oldDate As String = ""
                Dim sViewDate1, eViewDate1 As Date
                Dim cItem As String()
                Dim isTimed As Boolean

                sb.Append(BuildAgendaHead()) ' head

                ' body
                sb.Append("<body>")
                sb.Append("<h1>Agenda</h1>")

                For Each pair As KeyValuePair(Of String, String) In agendaItems
                    ' Fields split on Chr(31): 0 is the timed flag, 1 is start, 2 is end, 3 is the
                    ' text, 4 is the hex color and 5 is the category.
                    cItem = Split(pair.Value, Chr(31))
                    ' Start and end were written with Date.ToString in AddCalendarItem, so they
                    ' are parsed back here with the same current culture.
                    sViewDate1 = CType(cItem(1), Date)
                    eViewDate1 = CType(cItem(2), Date)

                    ' The first 8 characters of the key are yyyyMMdd. A new day closes the
                    ' previous table (except before the first day) and opens a new table with a
                    ' rule and a date link.
                    If oldDate <> pair.Key.Substring(0, 8) Then
                        If oldDate <> "" Then
                            sb.Append("</table>")
                        End If
                        sb.Append("<hr />")
                        oldDate = pair.Key.Substring(0, 8)
                        sb.Append("<table><tr>")

                        ' The link's name is the full key. AgendaLink_Click reads the first 8
                        ' characters of that name back as the date to open.
                        sb.Append("<td class=""col1""><a href=""about:blank"" name=""" & pair.Key & """>" & sViewDate1.Date.ToString("ddd MMM d") & "</a></td>")
                    Else
                        ' altro evento stesso giorno
                        sb.Append("<tr>")
                        sb.Append("<td class=""col1"">&nbsp;</td>")
                    End If

                    ' "1" marks a timed entry. AddCalendarItem writes "0" when the end is 23:59,
                    ' and such rows get an empty time cell.
                    isTimed = (cItem(0) = "1")
                    If isTimed Then
                        sb.Append("<td class=""col2"">" & sViewDate1.Hour.ToString("00") & ":" & sViewDate1.Minute.ToString("00") & " - " & eViewDate1.Hour.ToString("00") & ":" & eViewDate1.Minute.ToString("00") & "</td>")
                    Else
                        sb.Append("<td class=""col2"">&nbsp;</td>")
                    End If
                    ' Draws a 10-pixel color swatch from the stored hex color.
                    sb.Append("<td class=""col3""><div style=""width:10px;height:10px;background-color:#" & cItem(4) & """></div></td>")

                    ' Only the description is HTML-encoded. The date text, time text and color are
                    ' written as they come.
                    sb.Append("<td>" & System.Net.WebUtility.HtmlEncode(cItem(3)) & "</td>")

                    sb.Append("</tr>")
                Next

                sb.Append("</table>")
                sb.Append("</body></html>")

                ' After the new document is loaded, links get their click handler here and also in
                ' AgendaBrowser_DocumentCompleted.
                AgendaBrowser.DocumentText = sb.ToString

                ' associo eventi ai link
                Dim locLinks As List(Of HtmlBrowser.Element) = AgendaBrowser.Document.Links
                For Each lnk1 As HtmlBrowser.Element In locLinks
                    lnk1.AttachEventHandler("onclick", AddressOf AgendaLink_Click)
                Next
            Else
                ' vedo un periodo della giornata
                '
                ' scroll del calendario
                If daysToShow < 20 Then
                    ' Converts minutes into time units. Example: 450 minutes on a 30-minute scale
                    ' gives unit 15. Views of 20 or more days (the month grid) are not scrolled.
                    ScrollToUnit(CInt(scrollMinutes / GetMinutesPerUnit()))
                End If
                '
                .Refresh()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Sets a negative offset so that unit moves to the top of the view. Example: unit 15 gives
    ''' TimeUnitsOffset = -15.
    ''' </summary>
    Private Sub ScrollToUnit(ByVal unit As Integer)
        ' rende visibile l'unità indicata
        MainCalendar.TimeUnitsOffset = -unit
    End Sub

    ''' <summary>
    ''' Any time scale not listed here is treated as 30 minutes per unit.
    ''' </summary>
    Private Function GetMinutesPerUnit() As Integer
        ' reitituisce il nr unita di tempo/minuti
        Dim minutes As Integer = 30

        Select Case MainCalendar.TimeScale
            Case Calendar.CalendarTimeScale.SixtyMinutes
                minutes = 60
            Case Calendar.CalendarTimeScale.ThirtyMinutes
                minutes = 30
            Case Calendar.CalendarTimeScale.FifteenMinutes
                minutes = 15
            Case Calendar.CalendarTimeScale.TenMinutes
                minutes = 10
            Case Calendar.CalendarTimeScale.SixMinutes
                minutes = 6
            Case Calendar.CalendarTimeScale.FiveMinutes
                minutes = 5

        End Select
        '
        GetMinutesPerUnit = minutes
    End Function

    ''' <summary>
    ''' Not wired by a Handles clause in this code. DoDrag casts sender to Form, so these must be
    ''' attached to a form's mouse events.
    ''' </summary>
    Private Sub StartDrag(sender As Object, e As MouseEventArgs)
        isDragging = True
        dragX = e.X
        dragY = e.Y
    End Sub

    Private Sub DoDrag(sender As Object, e As MouseEventArgs)
        With CType(sender, Form)
            If isDragging Then
                .Location = New Point(.Location.X + e.X - dragX, .Location.Y + e.Y - dragY)
                CalendarPanel.Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saves each CalendarPanel control as name, X and Y, all joined by "!". Example: two controls
    ''' give "A!10!20!B!5!7". The settings are then written to disk.
    ''' </summary>
    Private Sub EndDrag(sender As Object, e As EventArgs)
        isDragging = False
        ' memorizzo la posizione degli elementi
        '
        My.Settings.controlLocations = ""
        For Each ctl1 As Control In CalendarPanel.Controls
            If My.Settings.controlLocations <> "" Then My.Settings.controlLocations &= "!"
            My.Settings.controlLocations &= ctl1.Name & "!" & ctl1.Location.X.ToString & "!" & ctl1.Location.Y.ToString
        Next
        My.Settings.Save()
    End Sub

    '
    ' ----------------------------- GESTIONE EVENTI CALENDARIO ------------------------
#Region " MainCalendar - event handlers"

    '
    Private Sub MainCalendar_DayHeaderClick(sender As Object, e As System.Windows.Forms.Calendar.CalendarDayEventArgs) Handles MainCalendar.DayHeaderClick
        'mostro le date visualizzate
        MiniMonthView.SelectionStart = e.CalendarDay.Date
        ' Start and end are set to the same day, so the mini month highlights only the clicked
        ' day.
        MiniMonthView.SelectionEnd = e.CalendarDay.Date
    End Sub

    ''' <summary>
    ''' The time scroll bar is shown only for views with a time axis. It is hidden for the month
    ''' grid (more than 25 days) and for the agenda.
    ''' </summary>
    Private Sub MainCalendar_LoadItems(sender As Object, e As System.Windows.Forms.Calendar.CalendarLoadEventArgs) Handles MainCalendar.LoadItems
        If GetVisibleDays() > 25 Then
            TimeScrollBar.Visible = False ' scrollbar

        Else
            If visibleDays = 0 Then
                TimeScrollBar.Visible = False ' scrollbar
            Else
                UpdateScrollBar()
                TimeScrollBar.Visible = True ' scrollbar
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads every item of the current view range from the database. The first query expands
    ''' repeat rules, the second places yearly six-character entries in the shown year, and the
    ''' third loads single events. Rows that fail to decrypt or fail a permission check are skipped.
    ''' The category combo's value filters on column g unless it is 9999.
    ''' </summary>
    Public Sub LoadEvents()
        Dim dhStart As Date
        Dim color As String = "aaccff"
        Dim iCat As Integer = 0
        Dim mystemp As String = ""
        Dim data1, data2 As Date

        ' The view range must already be set, which is why RefreshView calls this after
        ' SetViewRange.
        data1 = MainCalendar.ViewStart : data2 = MainCalendar.ViewEnd
        ' True when data2's year is divisible by 4. The yearly-entry query below uses it to decide
        ' where 29 February goes.
        Dim bBisestile As Boolean = (data2.Year Mod 4 = 0)

        ' anche per 6 e agenda
        Dim dtv As DataTable = Nothing, ss As String = ""
        Dim xId As ULong
        Dim viewCombo As ComboBox = My.Forms.MainForm.CategoryCombo.ComboBox
        ' Returns before clearing anything, so with no category selected the items already shown
        ' stay on screen.
        If viewCombo.SelectedValue Is Nothing Then Exit Sub
        Dim iItem As Integer = CType(viewCombo.SelectedValue, Integer)
        Dim AP As Integer = 0
        MainCalendar.Items.Clear()
        agendaItems.Clear()

        Me.Cursor = Cursors.WaitCursor

        ' elenco appuntamenti
        ss = AppConfig.GetQueryByKey("c4515") & " and s<>''"
        ' Keeps rules whose range overlaps the view: column j (passed on as endDay) on or after
        ' the view's first day number, and column l (startDay) on or before its last.
        ss = ss & " and j > " & CType(DateHelper.ToDayNumber(data1, #4/28/1989#) - 1, String)
        ss = ss & " and l < " & CType(DateHelper.ToDayNumber(data2, #7/15/1986#) + 1, String)
        ' Rows whose rule s starts with '6' are the yearly type. They also need their day and
        ' month inside the view. substr(s,5,2)||substr(s,3,2) builds MMDD from the same characters
        ' that case 6 of AddRecurringItems reads.
        ss = ss & " and (substr(s,1,1)<>'6' or (substr(s,1,1)='6' and "
        ' Within one year a single BETWEEN is enough. Across the year end two ranges are used, for
        ' example '1129' to '1231' or '0101' to '0109'.
        If data1.Year = data2.Year Then
            ss = ss & "(substr(s,5,2)||substr(s,3,2) between '" & data1.Month.ToString("00") & data1.Day.ToString("00") & "' and '" & data2.Month.ToString("00") & data2.Day.ToString("00") & "')"

        Else
            ss = ss & "((substr(s,5,2)||substr(s,3,2) between '" & data1.Month.ToString("00") & data1.Day.ToString("00") & "' and '1231')"
            ss = ss & " or (substr(s,5,2)||substr(s,3,2) between '0101' and '" & data2.Month.ToString("00") & data2.Day.ToString("00") & "'))"
        End If
        ss = ss & "))"
        If iItem <> 9999 Then ss = ss & " and g=" & iItem.ToString
        ss = ss & ";"
        dtv = Database.QueryTable(ss, "")

        Dim xx1 As EventRecord
        If dtv.Rows.Count > 0 Then
            For Each dr1 As DataRow In dtv.Rows
                xId = CType(dr1("a"), ULong)
                xx1 = New EventRecord

                ' DecryptRecord fills xx1.Fields and returns a value of 0 or less on failure.
                ' Fields(1) is the level checked by IsLevelAllowed.
                If CipherHelper.DecryptRecord(dr1("b").ToString, 12, xx1.Fields, xx1.Key, xId) <= 0 OrElse DateHelper.IsLevelAllowed(xx1.Fields(1)) = False Then
                    Continue For
                End If
                '
                ' l'appuntamento deve essere visualizzato se è del collegamento iItem o qualunque se iItem=9999
                AP = CType(dr1("g"), UShort)
                ' Rows with g = 1000 are checked against permission category 30, and all others
                ' against 12, each with the record's Fields(0) tag.
                If AP = 1000 Then
                    iCat = 30
                Else
                    iCat = 12
                End If

                If CipherHelper.CanView(iCat, CType(xx1.Fields(0), Byte)) = False Then Continue For

                Try
                    ' Column f is stored as "#" plus eight hex digits. Dropping the first three
                    ' characters keeps RRGGBB, for example "#ffaaccff" gives "aaccff". A shorter
                    ' or null value falls back to the default color.
                    color = CType(dr1("f"), String).Substring(3)
                Catch ex As Exception
                    color = "aaccff"
                End Try

                ' Column l is passed as the repeat start day and j as the repeat end day.
                AddRecurringItems(xx1.Fields, data1, data2, xId, AP, CType(dr1("l"), Integer), CType(dr1("j"), Integer), color)
            Next
            dtv = Nothing
        End If
        dtv = Nothing
        '

        ss = AppConfig.GetQueryByKey("c4516")
        ' The second query takes only rows whose s is exactly six characters and whose day and
        ' month fall in the view. Their date comes from column k, and only its day and month are
        ' used.
        If data1.Year = data2.Year Then
            ss = ss & " and (substr(s,5,2)||substr(s,3,2) between '" & data1.Month.ToString("00") & data1.Day.ToString("00") & "' and '" & data2.Month.ToString("00") & data2.Day.ToString("00") & "')"
        Else
            ss = ss & " and ((substr(s,5,2)||substr(s,3,2) between '" & data1.Month.ToString("00") & data1.Day.ToString("00") & "' and '1231')"
            ss = ss & " or (substr(s,5,2)||substr(s,3,2) between '0101' and '" & data2.Month.ToString("00") & data2.Day.ToString("00") & "'))"
        End If
        ss = ss & " and length(s)=6"
        If iItem <> 9999 Then ss = ss & " and g=" & iItem.ToString
        ss = ss & ";"
        dtv = Database.QueryTable(ss, "")

        If dtv.Rows.Count > 0 Then
            Dim xDate As Date
            Dim uG, uM, uA As Integer
            Dim bExcl As Boolean = False

            For Each dr1 As DataRow In dtv.Rows
                xDate = DateHelper.FromTimeIndex(CType(dr1("k"), Integer), #3/20/1997#)
                uG = xDate.Day : uM = xDate.Month
                ' The year is replaced, so the entry repeats every year on the same day and month.
                uA = data2.Year
                ' In a view that crosses the year end, months after data2's month fall in data1's
                ' year. Example: 17 December in 29 November to 9 January.
                If uM > data2.Month Then uA = data1.Year
                ' 29 February is moved to the 28th when data2's year is not divisible by 4. The
                ' text is then prefixed with the date DateSerial builds from the original day.
                bExcl = (bBisestile = False And uG = 29 And uM = 2)

                If bExcl = False Then
                    xDate = DateSerial(uA, uM, uG)

                Else
                    xDate = DateSerial(uA, uM, 28)
                End If

                ' The date is checked again because moving the year can take it outside the view.
                If xDate <= data2 And xDate >= data1 Then
                    xId = CType(dr1("a"), ULong)
                    ' The first character of the decrypted title is a permission tag, read by its
                    ' character code below. The rest is the visible text.
                    mystemp = CipherHelper.DecryptTitle(xId, 12, CType(dr1("b"), String), 1, -1, False, True)
                    If Len(mystemp) > 0 Then
                        AP = CType(dr1("g"), UShort)
                        If AP = 1000 Then
                            iCat = 30
                        Else
                            iCat = 12
                        End If
                        If CipherHelper.CanView(iCat, CType(Asc(mystemp.Substring(0, 1)), Byte)) Then
                            Try
                                ' Mid returns an empty string rather than throwing on short text.
                                ' A null column still ends in the Catch and gives the default
                                ' color.
                                color = Mid(CType(dr1("f"), String), 4)
                            Catch ex As Exception
                                color = "aaccff"
                            End Try

                            mystemp = mystemp.Substring(1)
                            If bExcl = True Then
                                mystemp = DateSerial(uA, uM, uG) & ": " & mystemp
                            End If
                            ' Shown as a full day (86399 seconds ends at 23:59:59). isSpecial
                            ' gives the tag "$" plus the id, which the edit, move and delete paths
                            ' treat as not being an event.
                            AddCalendarItem(xId, xDate, DateAdd(DateInterval.Second, 86399, xDate), mystemp, color, 0, True)
                        End If

                    End If
                End If
            Next
            dtv = Nothing
        End If
        dtv = Nothing
        '

        ss = AppConfig.GetQueryByKey("c4514")
        ' Keeps events that overlap the view. SaveCalendarItem stores the end time index in i and
        ' the start time index in k.
        ss = ss & " and i>" & CType(DateHelper.ToTimeIndex(data1, #7/15/1986#) - 1, String)
        ss = ss & " and k<" & CType(DateHelper.ToTimeIndex(data2, #3/20/1997#) + 1, String)
        If iItem <> 9999 Then ss = ss & " and g=" & iItem.ToString
        ss = ss & ";"
        dtv = Database.QueryTable(ss, "")

        If dtv.Rows.Count > 0 Then
            For Each dr1 As DataRow In dtv.Rows
                xId = CType(dr1("a"), ULong)
                xx1 = New EventRecord
                If CipherHelper.DecryptRecord(dr1("b").ToString, 12, xx1.Fields, xx1.Key, xId) <= 0 OrElse DateHelper.IsLevelAllowed(xx1.Fields(1)) = False Then
                    Continue For
                End If

                AP = CType(dr1("g"), UShort)
                If AP = 1000 Then
                    iCat = 30
                Else
                    iCat = 12
                End If

                Try
                    ' The end time comes from Fields(3). When the all-day flag Fields(4) is "1",
                    ' the end becomes 23:59:59 of that day.
                    dhStart = DateHelper.FromTimeIndex(CType(xx1.Fields(3), Integer), #3/20/1997#)
                    If CType(xx1.Fields(4), String) = "1" Then
                        dhStart = (DateAdd(DateInterval.Second, -1, DateAdd(DateInterval.Day, 1, dhStart.Date)))
                    End If

                    ' The start comes from Fields(2) and the text from Fields(8). Any exception
                    ' here drops only this row, and loading continues.
                    AddCalendarItem(xId, DateHelper.FromTimeIndex(CType(xx1.Fields(2), Integer), #3/20/1997#), dhStart, CType(xx1.Fields(8), String), NormalizeColor(dr1("f").ToString), AP)

                Catch ex As Exception
                End Try
            Next
            dtv = Nothing
        End If
        '
        dtv = Nothing
        ' The early Exit Sub above happens before WaitCursor is set, so no path leaves the wait
        ' cursor on.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Accepts "#AARRGGBB" (nine characters) and returns RRGGBB, or passes six characters through
    ''' unchanged. Anything else gives "aaccff". Example: "#ffaaccff" gives "aaccff". The result is
    ''' the form that AddCalendarItem parses as "&amp;H" plus hex.
    ''' </summary>
    Private Function NormalizeColor(ByVal colorText As String) As String
        Dim color As String = "aaccff"

        If Mid$(colorText, 1, 1) = "#" Then
            If Len(colorText) = 9 Then
                color = Mid$(colorText, 4)
            End If

        ElseIf Len(colorText) = 6 Then
            Try
                ' controllo formato colore
                color = colorText

            Catch ex As Exception

            End Try
        End If

        Return color
    End Function

    Private Function NormalizeColor(Color As System.Drawing.Color) As String
        ' The result depends on the format ColorToHexString produces. Only the two forms above
        ' keep the actual color.
        Return NormalizeColor(ValueConverter.ColorToHexString(Color))
    End Function

    ''' <summary>
    ''' Expands one repeat rule into the dates that fall inside the view. RecursRule character 1 is
    ''' the type, character 2 is non-zero when the rule has an end date, and the rest depends on the
    ''' type. Each occurrence starts at its date plus the original time of day and lasts as long as
    ''' the original, or until 23:59:59 for all-day items.
    ''' </summary>
    Public Sub AddRecurringItems(itemFields As String(), rangeStart As Date, rangeEnd As Date, itemId As ULong, category As Integer, startDay As Integer, endDay As Integer, Optional ByVal itemColor As String = "aaccff", Optional isSpecial As Boolean = False)
        ' calcolo degli eventi RRULE

        Dim i As Integer = 0
        Dim controllo1 As Integer = 0
        Dim RecursRule As String = itemFields(7)
        Dim isAllDay As Boolean = (itemFields(4) = "1")
        Dim desc As String = itemFields(8)

        Dim fromDate As Date = DateHelper.FromTimeIndex(CType(itemFields(2), Integer), #3/20/1997#)
        Dim fromTime As TimeSpan = fromDate.TimeOfDay
        ' Seconds from midnight to the first occurrence's start, without seconds. Example: 09:15
        ' gives 33300.
        Dim secFromStart As Integer = (fromTime.Hours * 60 + fromTime.Minutes) * 60
        Dim toDate As Date = DateHelper.FromTimeIndex(CType(itemFields(3), Integer), #3/20/1997#)

        ' durata in secondi
        Dim iDiff As Integer = CInt(DateDiff("s", fromDate, toDate))
        If isAllDay Then
            ' All-day occurrences always end at 23:59:59 of their own day, whatever the stored end
            ' is.
            iDiff = 86399
        End If
        ' A non-digit second character makes this conversion throw.
        Dim hasEndDate As Integer = CType(RecursRule.Substring(1, 1), Integer)

        ' giorno di inizio della ricorrenza
        Dim initialDate As Date = DateHelper.FromDayNumber(startDay, #7/15/1986#)

        ' ultimo giorno della ricorrenza
        Dim lastDay As Date = #12/31/9998#

        ' Without an end date lastDay keeps its far default, so only rangeEnd limits the
        ' expansion.
        If hasEndDate > 0 Then
            lastDay = DateHelper.FromDayNumber(endDay, #4/28/1989#)
        End If

        Dim currDate As Date = rangeStart
        ' Together with the next lines this clips the range to the later of the view start and the
        ' rule start, and the earlier of the view end and the rule end.
        If initialDate > currDate Then currDate = initialDate

        ' data ultima fascia
        Dim endDate As Date = rangeEnd
        If lastDay < endDate Then endDate = lastDay

        ' Number of days in the clipped range, counted inclusively. It is zero or negative when
        ' the rule ends before the view starts, so the weekly loop then adds nothing.
        Dim nGiorni As Integer = CInt(DateDiff("d", currDate, endDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)

        Dim itemStart, itemEnd As Date
        Dim actualDate As Date = currDate
        Dim giornoI, giornoF As Byte
        Dim iDay, iMonth, annoI As Integer

        ' date escluse dalla ricorrenza
        Dim xDate As Date() = EventStore.GetExceptionDates(RecursRule)

        ' Types: 0 adds nothing, 1 is weekly on a day mask, 3 is Monday to Friday, 2 is every n
        ' days, 4 is a day of the month every n months, 5 is the nth weekday every n months, 6 is
        ' a fixed day and month each year, and 7 is the nth weekday of a fixed month each year.
        Dim freqType As Byte = CByte(Val(Mid(RecursRule, 1, 1)))
        Dim xFreq As Integer = 1
        Select Case freqType
            Case 0
            Case 1, 3
                ' Types 1 and 3 read the week interval from characters 5-6.
                xFreq = CInt(RecursRule.Substring(4, 2))
                ' settSS1 is the number of weeks from currDate to the next cycle week, with weeks
                ' counted from six days before the first day. It is added as whole weeks to
                ' currDate, and nGiorni loses the same days.
                Dim settSS1 As Integer = CInt((xFreq - DateDiff("w", DateAdd("d", -6, initialDate), currDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod xFreq) Mod xFreq)
                Dim numo As Integer = 0
                Dim ww(6) As Byte
                Dim dayIdx As Byte
                If freqType = 1 Then
                    ' Characters 3-4 are a hex mask. Bit i (1 to 7) sets ww(i - 1), and ww is
                    ' indexed by DayOfWeek with 0 = Sunday. Example: "3E" is 62, which sets bits 1
                    ' to 5 and so Sunday to Thursday.
                    Dim ktr1 As String = RecursRule.Substring(2, 2)
                    numo = Convert.ToInt32(ktr1, 16)

                    For i = 1 To 7
                        If (numo And CInt(Math.Pow(2, i))) = Math.Pow(2, i) Then
                            ww(i - 1) = 1
                            controllo1 = controllo1 + 1
                        End If
                    Next

                Else
                    For i = 1 To 5
                        ' Type 3 sets ww(1) to ww(5), Monday to Friday, whatever the mask
                        ' characters hold.
                        ww(i) = 1
                    Next
                    controllo1 = 5
                End If
                ' A mask with no day set produces no occurrences.
                If controllo1 = 0 Then
                    'esce fuori
                    Exit Sub
                End If
                ' Jumps to the next week of the cycle. nGiorni is cut by the same number of days,
                ' so the loop still ends at the same date.
                currDate = DateAdd("ww", settSS1, currDate)
                nGiorni = nGiorni - (7 * settSS1)
                '
                dayIdx = CType(currDate.DayOfWeek, Byte)
                ' Moves currDate forward to the first marked weekday and drops the skipped days
                ' from nGiorni, so that ww((dayIdx + i) Mod 7) is the weekday of actualDate in the
                ' loop below.
                For i = 0 To 6
                    If ww(((dayIdx + i) Mod 7)) = 1 Then
                        If i > 0 Then
                            currDate = DateAdd("d", i, currDate)
                            dayIdx = CType(currDate.DayOfWeek, Byte)
                            nGiorni = nGiorni - i
                        End If
                        Exit For
                    End If
                Next

                ' i counts days from currDate. Changing i inside the loop (the week skip below)
                ' moves actualDate by whole weeks.
                For i = 0 To nGiorni - 1
                    actualDate = DateAdd("d", i, currDate.Date)
                    If ww((dayIdx + i) Mod 7) = 1 Then
                        If xDate.ToList.IndexOf(actualDate) < 1 Then
                            ' se non è un'eccezione
                            itemStart = DateAdd("s", secFromStart, actualDate)
                            itemEnd = DateAdd("s", iDiff, itemStart)
                            '
                            AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                        End If
                    End If

                    ' On the weekday equal to (weekStartDay + 5) Mod 7, the loop skips (xFreq - 1)
                    ' whole weeks. Example: weekStartDay 2 gives 0, which is DayOfWeek.Sunday.
                    If (weekStartDay + 5) Mod 7 = actualDate.DayOfWeek Then
                        ' raddoppio l'intervallo ad ogni settimana
                        If xFreq > 1 Then i = i + ((xFreq - 1) * 7)

                    End If
                    '
                Next

            ' Every n days: the interval is in characters 3-6. Example: rule starting on day 1,
            ' interval 3, view starting on day 11: 10 Mod 3 = 1, (3 - 1) Mod 3 = 2, so the first
            ' date is day 13, which follows days 1, 4, 7 and 10.
            Case 2
                ' ------------------------------  ogni n giorni
                xFreq = CType(RecursRule.Substring(2, 4), Integer)

                ' in actualDate ci porto la data di inizio eventi
                If xFreq > 1 And rangeStart > initialDate Then
                    ' vado alla prima ricorrenza prevista dopo la data iniziale

                    actualDate = DateAdd(DateInterval.Day, (xFreq - DateDiff(DateInterval.Day, initialDate, rangeStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod xFreq) Mod xFreq, currDate.Date)

                End If
                ' The loop starts at currDate when no shift is needed, and ends at the clipped
                ' endDate.
                Do Until actualDate.Date > endDate.Date
                    If xDate.ToList.IndexOf(actualDate) < 1 Then
                        itemStart = DateAdd("s", secFromStart, actualDate)
                        itemEnd = DateAdd("s", iDiff, itemStart)

                        AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                    End If
                    actualDate = DateAdd("d", xFreq, actualDate.Date)
                Loop

            ' Day of month in characters 3-4 and month interval in characters 5-6. roba is the
            ' number of whole intervals from the first month to the view start. Example: day 15
            ' starting in January, interval 2, view starting on 20 June: DateDiff gives 5, 5 \ 2 =
            ' 2, so the jump reaches 15 May, and the loop then steps to 15 July.
            Case 4
                ' ------------------------------ ogni n mesi

                ' in actualDate ci porto la 1a data di inizio eventi
                actualDate = DateSerial(initialDate.Year, initialDate.Month, CType(RecursRule.Substring(2, 2), Integer))
                xFreq = CType(RecursRule.Substring(4, 2), Integer)
                Dim softdate As Date = DateSerial(initialDate.Year, initialDate.Month, 1)
                Dim roba As Integer = CType(DateDiff("m", softdate, rangeStart, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) \ xFreq, Integer)

                ' imposto la 1^ data
                actualDate = DateAdd("m", roba * xFreq, actualDate)
                'cerco prima scadenza successiva
                Do Until actualDate >= rangeStart And actualDate >= initialDate
                    actualDate = DateAdd("m", xFreq, actualDate)
                Loop

                ' Steps by xFreq months until past lastDay or rangeEnd. Only dates on or after
                ' rangeStart are added.
                Do Until actualDate > lastDay
                    ' loop da actualDate a scadenza
                    '
                    If actualDate > rangeEnd Then
                        Exit Do
                    End If
                    '
                    If actualDate >= rangeStart Then
                        If xDate.ToList.IndexOf(actualDate) < 1 Then
                            itemStart = DateAdd("s", secFromStart, actualDate)
                            itemEnd = DateAdd("s", iDiff, itemStart)

                            AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                        End If
                    End If

                    actualDate = DateAdd("m", xFreq, actualDate)
                Loop

            ' Character 3 is the week number (5 means last), character 4 is the weekday (1 =
            ' Sunday, as GetNthWeekday compares DayOfWeek with weekDay - 1), and characters 5-6
            ' are the month interval.
            Case 5
                ' --------------------------- il primo...
                giornoI = CType(RecursRule.Substring(2, 1), Byte)
                giornoF = CType(RecursRule.Substring(3, 1), Byte)
                xFreq = CType(RecursRule.Substring(4, 2), Integer)

                ' calcolo della prima ricorrenza

                ' creo una data nel primo giorno del mese
                Dim softDate As Date = DateSerial(initialDate.Year, initialDate.Month, 1)
                ' prima data possibile nel mese
                actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                ' If the match in the starting month falls before the rule's first day, counting
                ' starts one month later.
                If actualDate < initialDate Then ' c'è la valore che mi fa saltare al mese dopo
                    softDate = DateAdd("m", 1, softDate)
                    actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                End If

                Do Until actualDate > lastDay
                    ' se la data è successiva alla data minima dell'intervallo e successiva/uguale inizio
                    If actualDate > rangeEnd Then
                        Exit Do
                    End If
                    '
                    If actualDate >= rangeStart Then
                        If xDate.ToList.IndexOf(actualDate) < 1 Then
                            itemStart = DateAdd("s", secFromStart, actualDate)
                            itemEnd = DateAdd("s", iDiff, itemStart)

                            AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                        End If
                    End If

                    ' The month is stepped through softDate, the first of the month, so each month
                    ' gets its own nth-weekday lookup.
                    softDate = DateAdd("m", xFreq, softDate)
                    actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                Loop

            ' Day in characters 3-4 and month in 5-6, the same characters the first query filters
            ' on. Only one occurrence is checked. December takes rangeStart's year and other
            ' months take rangeEnd's year, so a view across the year end puts December in the
            ' earlier year.
            Case 6
                ' ogni giorno e mese dell'anno
                iMonth = CType(RecursRule.Substring(4, 2), Integer)
                iDay = CType(RecursRule.Substring(2, 2), Integer)

                If iMonth = 12 Then
                    annoI = rangeStart.Year
                Else
                    annoI = rangeEnd.Year
                End If

                ' 29 February is skipped in years not divisible by 4.
                If iMonth = 2 AndAlso iDay = 29 AndAlso (annoI Mod 4 > 0) Then
                    Exit Sub
                End If

                actualDate = DateSerial(annoI, iMonth, iDay)

                If actualDate <= rangeEnd And actualDate >= rangeStart Then
                    If xDate.ToList.IndexOf(actualDate) < 1 Then
                        itemStart = DateAdd("s", secFromStart, actualDate)
                        itemEnd = DateAdd("s", iDiff, itemStart)

                        AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                    End If
                End If

            ' Week number in character 3, weekday in 4 and month in 5-6. xFreq is not read for
            ' this type and keeps its initial 1, so the loop steps one year at a time.
            Case 7
                ' Il xxxx di YYY ogni anno
                giornoI = CType(RecursRule.Substring(2, 1), Byte)
                giornoF = CType(RecursRule.Substring(3, 1), Byte)
                iMonth = CType(RecursRule.Substring(4, 2), Integer)

                ' calcolo della prima ricorrenza nell'intervallo

                ' creo una data nel primo giorno del mese
                Dim softDate As Date = DateSerial(initialDate.Year, iMonth, 1)

                ' prima data possibile nel mese
                actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                If actualDate < initialDate Then ' c'è la valore che mi fa saltare all'anno dopo
                    softDate = DateAdd("yyyy", 1, softDate)
                    actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                End If

                Do Until actualDate > lastDay
                    ' se la data è successiva alla data minima dell'intervallo e successiva/uguale inizio
                    If actualDate > rangeEnd Then
                        Exit Do
                    End If
                    '
                    If actualDate >= rangeStart Then
                        If xDate.ToList.IndexOf(actualDate) < 1 Then
                            itemStart = DateAdd("s", secFromStart, actualDate)
                            itemEnd = DateAdd("s", iDiff, itemStart)

                            AddCalendarItem(itemId, itemStart, itemEnd, desc, itemColor)
                        End If
                    End If

                    softDate = DateAdd("yyyy", xFreq, softDate)
                    actualDate = GetNthWeekday(giornoI, giornoF, softDate)
                Loop

        End Select
        '
    End Sub

    ''' <summary>
    ''' weekNumber 1 to 4: finds the first matching weekday in the month and adds weekNumber - 1
    ''' weeks. 5 or more: steps back from the first of the next month to the last matching weekday.
    ''' weekDay is 1-based from Sunday. Example: weekNumber 2 with weekDay 2 in a month that starts
    ''' on a Wednesday finds Monday the 6th, then the 13th.
    ''' </summary>
    Private Function GetNthWeekday(weekNumber As Byte, weekDay As Byte, monthDate As Date) As Date
        ' ritorna la data dello mese/giorno della settimana di monthDate
        Dim i As Integer
        Dim dt1 As Date = DateSerial(monthDate.Year, monthDate.Month, 1) ' 

        If weekNumber < 5 Then
            For i = 1 To 7
                If dt1.DayOfWeek = weekDay - 1 Then
                    Exit For
                End If
                dt1 = DateAdd("d", 1, dt1)
            Next
            dt1 = DateAdd("ww", weekNumber - 1, dt1)

        Else

            dt1 = DateAdd("m", 1, dt1)
            '
            For i = 1 To 7
                dt1 = DateAdd("d", -1, dt1)
                If dt1.DayOfWeek = weekDay - 1 Then
                    Exit For
                End If
            Next

        End If
        '
        Return dt1
    End Function

    ''' <summary>
    ''' Opens the editor for a new event (calItem Nothing) or an existing one, then updates the view
    ''' from what the editor returns. Category 1000 uses ContactPicker and EventEditForm, and every
    ''' other category uses EventEditForm2. Every early exit goes to closed, which resets the cursor
    ''' and clears the selection.
    ''' </summary>
    Private Sub EditEvent(calItem As Calendar.CalendarItem, startDate As Date, endDate As Date, Optional ByVal sFirstChar As String = "")
        ' gestisce nuovo/modifica
        ' calItem is nothing -> nuovo appuntamento
        Dim cCodice As ULong
        Dim color As String = "aaccff"

        If canEdit = False Then Exit Sub

        Dim vista As Integer = CInt(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedValue)
        ' 9999 stands for all categories in the combo and is passed to the editor as category 0.
        If vista = 9999 Then vista = 0

        If calItem IsNot Nothing Then
            ' The Tag must be numeric here. Callers reach this method only for items whose Tag
            ' passes IsNumeric.
            cCodice = CType((calItem.Tag), ULong)

        End If
        '
        Dim xx1 As New EventRecord
        ' lanciare maschera di edit appuntamento nella categoria corrente
        Dim iGiornoMese As Byte = 0

        Me.Cursor = Cursors.WaitCursor

        If vista = 1000 Then
            ' odv
            Dim selectedID As ULong = 0
            Dim selSbj As String = ""
            Dim iRiga As Integer, iErr As Integer
            Dim dr1 As DataRow

            If cCodice = 0 Then
                ' nuovo
                If canEdit = False Then GoTo closed
                With My.Forms.ContactPicker
                    ' The last contact category used is stored per user, with "9999" as the
                    ' default. It is compared after the dialog so the setting is rewritten only
                    ' when the user changed it.
                    Dim xStr As String = SettingsStore.GetValue("CatOfficeContacts", "9999", AppSettings.UserSection, False)
                    If IsNumeric(xStr) Then
                        iRiga = CType(xStr, Integer)
                        .SelectedCategoryId = iRiga
                    End If

                    .ShowDialog()
                    If .DialogResult = DialogResult.Cancel Then
                        ' click exit
                        GoTo closed
                    End If
                    selectedID = .SelectedKey
                    selSbj = .SelectedName

                    ' salvo la selezione effetuata
                    If CType(xStr, Integer) <> .SelectedCategoryId Then
                        SettingsStore.SetValue("CatOfficeContacts", .SelectedCategoryId.ToString, AppSettings.UserSection, False)
                    End If

                    .Close()
                    .Dispose()
                End With

            Else
                ' exists
                Try
                    ' For an existing record, column m holds the linked contact key and b holds
                    ' the encrypted fields. Any failure while reading or decrypting leaves without
                    ' opening the editor.
                    dr1 = Database.QueryTable("select b,m from tt where a=" & cCodice.ToString, AppSettings.DatabasePath).Rows(0)
                    selectedID = CType(dr1("m"), ULong)
                    '
                    iErr = CipherHelper.DecryptRecord(CType(dr1("b"), String), 12, xx1.Fields, xx1.Key, cCodice)
                    iGiornoMese = CType(xx1.Fields(0), Byte)

                    ' Fields(0) is the record's tag byte. Without write permission on it, the
                    ' editor is not opened.
                    If CipherHelper.CanWrite(CalendarDataCode, iGiornoMese, False) = False Then
                        GoTo closed
                    End If

                Catch ex As Exception
                    GoTo closed
                End Try

                selSbj = calItem.Text
            End If

            ' viene evocata la gestione di un contatto
            With My.Forms.EventEditForm
                .RecordId = cCodice
                .ContactName = selSbj
                .ContactId = selectedID
                .StartDate = startDate
                .EndDate = endDate
                .IsFromCalendar = True

                .ShowDialog()
                '
                If .DialogResult = DialogResult.OK Then

                    ' visto che ho preso i nuovi dati cancello la vecchia data

                    MainCalendar.DeleteItem()

                    ' The old item is removed from the control and the edited one added.
                    ' RefreshView then reloads everything from the database anyway.
                    AddCalendarItem(.RecordId, .StartDate, .EndDate, .ContactName, color, vista)
                    ' scrivo nuova data e ricreo calendario
                    RefreshView(GetVisibleDays(), 0)
                End If
                .Close()

            End With

        Else
            With My.Forms.EventEditForm2
                .EventId = cCodice
                .StartDate = startDate ' inizio selezione o inizio item
                .EndDate = endDate ' fine selezione/item
                .CalendarId = vista
                ' Treats the range as all-day when it starts at 00:00 and lasts 1439 minutes plus
                ' any number of whole days. Example: 00:00 to 23:59 gives 1439, and two days give
                ' 2879.
                Dim t1 As Boolean = (startDate.Hour = 0 AndAlso startDate.Minute = 0 AndAlso DateDiff(DateInterval.Minute, startDate, endDate) Mod 1440 = 1439)
                .IsAllDay = t1
                If cCodice = 0 Then
                    ' solo numero di cat parte giorno-mese che e dipende da iItem
                    ' per 9999 è 0
                    If canEdit = False Then GoTo closed
                    .Subject = sFirstChar
                    xx1.Fields(0) = CType(AppSettings.DefaultTag, String)
                    xx1.Fields(1) = "0"
                    xx1.Fields(2) = CType(DateHelper.ToTimeIndex(startDate, #7/15/1986#), String)
                    xx1.Fields(3) = CType(DateHelper.ToTimeIndex(endDate, #4/28/1989#), String)
                    xx1.Fields(4) = CType(IIf(t1 = True, "1", "0"), String)
                    xx1.Fields(5) = "0"
                    xx1.Fields(6) = "0"
                    xx1.Fields(3) = ""
                    xx1.Fields(4) = ""
                    xx1.Fields(5) = ""
                    xx1.Fields(6) = ""

                Else
                    ' Query c4572 ends with the id comparison, so the id is appended directly.
                    Dim dr1 As DataRow = Database.QueryTable(AppConfig.GetQueryByKey("c4572") & cCodice.ToString, AppSettings.DatabasePath).Rows(0)
                    Dim mins As Integer = CipherHelper.DecryptRecord(CType(dr1("b"), String), CalendarDataCode, xx1.Fields, xx1.Key, cCodice)
                    iGiornoMese = CType(xx1.Fields(0), Byte)

                    ' Locked items are not edited. A message is shown and the method leaves.
                    If calItem.Locked Then
                        MsgBox(Localization.GetText("w2872", "It isn't possible to edit event"))
                        GoTo closed
                    End If

                    ' Keeps the item's current color, which is used below when the event is
                    ' redrawn.
                    color = NormalizeColor(calItem.BackgroundColor)

                    .CalendarColor = color
                End If

                If My.Forms.EventEditForm2.ShowDialog = DialogResult.OK Then

                    ' visto che ho preso i nuovi dati e quelli originali mi servono per cancellare
                    ' vecchia data
                    Dim ss As String = AppConfig.GetQueryByKey("c4501") & SelectedEventId.ToString & " limit 1;"
                    Dim dtt As DataTable = Nothing
                    Dim xRow As DataRow
                    dtt = Database.QueryTable(ss, "")
                    If dtt.Rows.Count = 0 Then GoTo closed
                    xRow = dtt.Rows(0)
                    CipherHelper.DecryptRecord(xRow("b").ToString, CalendarDataCode, xx1.Fields, xx1.Key, SelectedEventId)
                    dtt = Nothing

                    ' All-day results are normalised to 00:00 of the start day and 23:59:59 of the
                    ' end day.
                    If .IsAllDay = True Then
                        .StartDate = .StartDate.Date
                        .EndDate = (DateAdd(DateInterval.Second, -1, DateAdd(DateInterval.Day, 1, .EndDate.Date)))
                    End If

                    Dim isCatChanged1 As Boolean = (vista <> .CalendarId)
                    vista = .CalendarId
                    ' The editor's repeat start and end day numbers become AddRecurringItems'
                    ' startDay and endDay.
                    Dim cat As Integer = .RecurrenceStartDay
                    Dim idElenco As Integer = .RecurrenceEndDay

                    If cCodice = 0 Then
                        cCodice = .EventId
                        color = NormalizeColor(.CalendarColor)
                        If .HasRecurrence = True Then
                            ' ricorrente
                            AddRecurringItems(xx1.Fields, MainCalendar.ViewStart, MainCalendar.ViewEnd, cCodice, vista, cat, idElenco, color)
                        Else
                            AddCalendarItem(cCodice, .StartDate, .EndDate, .Subject, color, vista)

                            ' An end at minute 59 usually means an all-day item. Such an item
                            ' changes the visible rows, so the scroll bar is sized again.
                            If .EndDate.Minute = 59 Then
                                ' se fa evento giornaliero aggiorno scroll bar

                                UpdateScrollBar()
                            End If
                        End If
                        ' Makes MainCalendar_ItemDoubleClick ignore the next double-click, so the
                        ' gesture that opened this editor does not also open the new item.
                        skipNextDoubleClick = True

                    Else
                        ' When both dates stay on the same days and there is no repeat rule, only
                        ' the text and times change.
                        If calItem.StartDate.Date = .StartDate.Date And calItem.EndDate.Date = .EndDate.Date And .HasRecurrence = False Then
                            ' modifico solo il testo dell'appuntamento
                            calItem.StartDate = .StartDate
                            calItem.EndDate = .EndDate
                            calItem.Text = .Subject
                            MainCalendar.DeleteItem()

                            If isCatChanged1 = True Then
                                color = .CalendarColor
                            End If

                            AddCalendarItem(cCodice, .StartDate, .EndDate, .Subject, color, vista)
                            RefreshView(GetVisibleDays(), 0)

                        Else
                            ' tolgo di mezzo la data attuale
                            MainCalendar.Items.Remove(calItem)
                            If .HasRecurrence = True Then
                                ' Runs backwards so removing an item does not shift the indexes
                                ' still to be checked. Every occurrence with the same id is
                                ' removed before the rule is expanded again.
                                For n1 As Integer = MainCalendar.Items.Count - 1 To 0 Step -1
                                    If MainCalendar.Items(n1).Tag.ToString = cCodice.ToString Then
                                        MainCalendar.Items.Remove(MainCalendar.Items(n1))
                                    End If
                                Next
                                ' ricorrente
                                AddRecurringItems(xx1.Fields, MainCalendar.ViewStart, MainCalendar.ViewEnd, cCodice, vista, cat, idElenco, color)
                                RefreshView(GetVisibleDays(), 0)

                            Else
                                AddCalendarItem(cCodice, .StartDate, .EndDate, .Subject, color, vista)
                                RefreshView(GetVisibleDays(), 0)

                            End If
                        End If
                    End If
                Else

                    ' When the editor is cancelled and returns no id, calItem is taken out of the
                    ' control.
                    If .EventId = 0 Then

                        MainCalendar.Items.Remove(calItem)
                    End If
                    MainCalendar.ItemsTimeFormat = "HH:mm"
                End If

                .Dispose()
            End With
        End If

        '
closed:
        ' Reached by every path, including the GoTo exits above.
        Me.Cursor = Cursors.Default
        MainCalendar.SetSelectionRange(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' In agenda mode the item goes into agendaItems and the method returns Nothing. Otherwise it
    ''' is added to MainCalendar and returned. The agenda key is the start minute plus the id, so
    ''' adding the same id twice at the same minute makes SortedDictionary.Add throw.
    ''' </summary>
    Private Function AddCalendarItem(itemId As ULong, startDate As Date, endDate As Date, itemText As String, Optional ByVal itemColor As String = "aaccff", Optional ByVal category As Integer = 0, Optional isSpecial As Boolean = False, Optional parentId As ULong = 0) As Calendar.CalendarItem
        '
        If visibleDays = 0 Then
            ' agenda web browser
            Dim fTime As String = "1"
            ' An end at 23:59 marks an untimed entry, which the agenda shows without hours.
            If endDate.Hour = 23 And endDate.Minute = 59 Then
                fTime = "0"
            End If
            agendaItems.Add(startDate.ToString("yyyyMMddHHmm") & CType(itemId, String), fTime & Chr(31) & startDate.ToString & Chr(31) & endDate.ToString & Chr(31) & itemText & Chr(31) & itemColor & Chr(31) & CType(category, String))
            Return Nothing
        End If

        Dim cEvento As New Calendar.CalendarItem(MainCalendar, startDate, endDate, itemText)

        Try
            ' itemColor must be plain hex digits, which "&H" turns into an Integer. Anything else
            ' falls back to the default color.
            cEvento.ApplyColor(Drawing.Color.FromArgb(CType("&H" & itemColor, Integer)))

        Catch ex As Exception
            cEvento.ApplyColor(Drawing.Color.FromArgb(CType("&Haaccff", Integer)))

        End Try
        cEvento.Category = category

        ' A numeric Tag marks a database event. "$" plus the id marks a yearly entry, which the
        ' IsNumeric checks keep out of editing, moving and deleting.
        If isSpecial = False Then
            cEvento.Tag = itemId.ToString
        Else
            cEvento.Tag = "$" & itemId.ToString
        End If

        MainCalendar.Items.Add(cEvento)
        Return cEvento
    End Function


    ''' <summary>
    ''' An item whose text is empty is not created, and the selection highlight is removed.
    ''' </summary>
    Private Sub MainCalendar_ItemCreating(sender As Object, e As Calendar.CalendarItemCancelEventArgs) Handles MainCalendar.ItemCreating
        If e.Item.Text = "" Then
            e.Cancel = True

            ' escludo sfondo blu
            MainCalendar.SelectedElementStart = Nothing
            MainCalendar.SelectedElementEnd = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A newly created item is saved at once, which also gives it its database id in Tag.
    ''' </summary>
    Private Sub MainCalendar_ItemCreated(sender As Object, e As Calendar.CalendarItemCancelEventArgs) Handles MainCalendar.ItemCreated
        SaveCalendarItem(e.Item)

        ' escludo sfondo blu
        MainCalendar.SelectedElementStart = Nothing
        MainCalendar.SelectedElementEnd = Nothing

    End Sub

    ''' <summary>
    ''' Saves one item as a new or updated record and returns its id, or 0 when writing is
    ''' restricted. A Tag that is not numeric, or is 0, gets a new id from GetNowStamp and the
    ''' default tag in Fields(0). The fields are encrypted into b, the rule text goes into s, and
    ''' the hash t is computed over id, timestamp, b, f and s. Column i stores the end time index
    ''' and k the start time index, the columns LoadEvents queries.
    ''' </summary>
    Private Function SaveCalendarItem(calItem As Calendar.CalendarItem, Optional ByVal ruleText As String = "", Optional ByVal randomCode As Integer = 0) As ULong
        ' tratto creazione/modifica evento calendario
        If CipherHelper.IsRestricted(CalendarDataCode, 2) Then Return 0

        If IsNumeric(calItem.Tag) = False Then
            SelectedEventId = 0

        Else
            SelectedEventId = CType(calItem.Tag, ULong)
        End If

        Dim xx1 As New EventRecord
        If SelectedEventId = 0 Then
            SelectedEventId = Database.GetNowStamp()
            xx1.Fields(0) = AppSettings.DefaultTag.ToString

        End If

        ' The Tag now holds a ULong, not a string. The other code reads it through ToString and
        ' IsNumeric, which accept both.
        calItem.Tag = SelectedEventId
        Dim bIsAllDayEvent As Integer = CType(IIf(IsWholeDay(calItem.StartDate, calItem.EndDate), 1, 0), Integer)

        xx1.Fields(1) = "0"
        xx1.Fields(2) = DateHelper.ToTimeIndex(calItem.StartDate, #3/20/1997#).ToString
        xx1.Fields(3) = DateHelper.ToTimeIndex(calItem.EndDate, #3/20/1997#).ToString
        xx1.Fields(4) = bIsAllDayEvent.ToString
        xx1.Fields(5) = "0"
        xx1.Fields(6) = "0"
        xx1.Fields(7) = ruleText
        xx1.Fields(8) = calItem.Text
        xx1.Fields(9) = ""
        xx1.Fields(10) = ""

        Dim rawBytes As Byte() = Nothing
        Dim sxtr As String = CipherHelper.EncryptRecord(xx1.Fields, xx1.Key, SelectedEventId, rawBytes)
        Dim sxte As String = ruleText
        Dim minCode As Integer = 0
        Dim maxCode As Integer = 147
        ' Int(Rnd() * 147) gives a value from 0 to 146 when the caller passes none.
        If randomCode = 0 Then randomCode = CInt(Int(Rnd() * (maxCode - minCode)) + minCode)
        Dim iItem As Integer = CInt(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedValue)
        Dim xVal As Integer = 0
        Dim yVal As Integer = bIsAllDayEvent
        Dim iSta As Integer = 0

        Dim iDStart As Integer = DateHelper.ToTimeIndex(calItem.StartDate, #3/20/1997#)
        Dim iStart As Integer = DateHelper.ToTimeIndex(calItem.EndDate, #7/15/1986#)
        Dim lVal As Integer = 0
        Dim iDEnd As Integer = 0
        Dim xFo As String = "#ffaaccff"

        Dim v3 As Long = Database.GetTimestamp(0)
        Dim v4 As String = Database.ComputeRecordHash(SelectedEventId, v3, sxtr, xFo, sxte, "", "", "")
        ' Single quotes in b and s are doubled because the values are inlined into the SQL text.
        Dim upDa As String = Database.BuildSaveSql("b='" & Replace(sxtr, "'", "''") & "',f='" & xFo & "',s='" & Replace(sxte, "'", "''") & "',t='" & v4 & "',q=" & randomCode.ToString & ", g=" & iItem.ToString & ", h=" & iSta.ToString & ",i=" & iStart.ToString & ",j=" & iDEnd.ToString & ",k=" & iDStart.ToString & ",l=" & lVal.ToString & ",x=" & xVal.ToString & ",y=" & yVal.ToString, SelectedEventId, CalendarDataCode, 0, v3)
        Database.Execute(upDa, True, "")
        '
        Return SelectedEventId

    End Function


    ''' <summary>
    ''' Ignored while an item is selected, so double-clicking an item reaches ItemDoubleClick only.
    ''' forceAllDay opens the editor on the selected days as an all-day event.
    ''' </summary>
    Public Sub HandleNewItemClick(sender As Object, e As EventArgs, Optional ByVal forceAllDay As Boolean = False) Handles MainCalendar.DoubleClick
        ' new event
        If MainCalendar.GetSelectedItems.Count > 0 Then

            Exit Sub
        End If

        ' The selection must be turned into dates before the editor opens, and EditEvent reads
        ' them from selectionStart and selectionEnd.
        UpdateSelectionRange(forceAllDay)

        EditEvent(Nothing, selectionStart, selectionEnd)
    End Sub

    ''' <summary>
    ''' Turns the control's selected cells into start and end dates. With no selection,
    ''' selectionStart and selectionEnd keep their previous values.
    ''' </summary>
    Public Sub UpdateSelectionRange(Optional ByVal forceAllDay As Boolean = False)
        '
        If MainCalendar.SelectedElementStart IsNot Nothing Then
            ' calcolo inizio e fine selezione dall'item selection del calendario
            selectedStartElement = MainCalendar.SelectedElementStart
            selectedEndElement = MainCalendar.SelectedElementEnd
            '
            Dim selStart, selEnd As Date
            selStart = selectedStartElement.Date ' primo che lancio
            selEnd = selectedEndElement.Date ' ultimo che lancio prima della pressta del tasto
            Dim min1, min2 As TimeSpan

            ' A selection dragged upward ends before it starts, so the two dates are swapped.
            If selEnd < selStart Then
                Dim xdate As Date
                xdate = selEnd : selEnd = selStart : selStart = xdate
            End If

            min1 = selStart.TimeOfDay : min2 = selEnd.TimeOfDay

            ' Both ends at midnight, as month-grid cells are, count as an all-day selection.
            If min1.TotalSeconds = 0 And min2.TotalSeconds = 0 Then forceAllDay = True

            If forceAllDay = True Then

                ' Whole days run from 00:00 of the first day to 23:59:59 of the last.
                selStart = DateSerial(selStart.Year, selStart.Month, selStart.Day)
                selEnd = DateSerial(selEnd.Year, selEnd.Month, selEnd.Day)
                selEnd = (DateAdd(DateInterval.Second, -1, DateAdd(DateInterval.Day, 1, selEnd)))

            Else
                ' l'utente seleziona 00:00 e fine giorno 23:59:
                ' gli attribuisco un giorno intero
                If GetVisibleDays() = 42 And selStart = selEnd And selStart.Hour = 0 Then
                    ' A single month-grid cell at hour 0 is moved to 08:00.
                    selStart = DateAdd("H", 8, selStart)
                    selEnd = DateAdd("H", 8, selEnd)

                End If

                ' Each cell's date is its start, so one unit is added to include the last cell.
                ' Example: cells 10:00 and 10:30 on a 30-minute scale give 10:00 to 11:00.
                selEnd = DateAdd(DateInterval.Minute, GetMinutesPerUnit(), selEnd)
            End If

            selectionStart = selStart
            selectionEnd = selEnd
        End If
    End Sub

    ''' <summary>
    ''' Each flag swallows one double-click and is then cleared. Only items with a numeric Tag open
    ''' the editor.
    ''' </summary>
    Private Sub MainCalendar_ItemDoubleClick(sender As Object, e As Calendar.CalendarItemEventArgs) Handles MainCalendar.ItemDoubleClick
        ' cambia esistente

        If skipNextDoubleClick = True Then
            skipNextDoubleClick = False
        Else
            If suppressEvents = True Then
                suppressEvents = False
            Else
                If IsNumeric(e.Item.Tag) Then
                    EditEvent(e.Item, e.Item.StartDate, e.Item.EndDate)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves an item after the control has moved or resized it. It uses originalStart and
    ''' originalEnd, which MouseDown captured before the change.
    ''' </summary>
    Private Sub MainCalendar_ItemDatesChanged(sender As Object, e As Calendar.CalendarItemEventArgs) Handles MainCalendar.ItemDatesChanged
        Dim viii As Calendar.CalendarItem = e.Item

        ' If no item was clicked first, the changed item itself is the reference for the unchanged
        ' test.
        If clickedItem Is Nothing Then
            clickedItem = viii
        End If

        ' Same dates as at mouse down on the same item means nothing was moved.
        If viii.StartDate = originalStart And viii.EndDate = originalEnd And viii.Tag.ToString = clickedItem.Tag.ToString Then
            Exit Sub
        End If

        ' A "$" item (a yearly contact date) is no event: the view is drawn again as it was.
        If IsNumeric(viii.Tag) = False Then
            ' Reloading restores the yearly entry to where it was, since such entries are not
            ' saved.
            RefreshView(-1)
            Exit Sub
        End If

        SelectedEventId = CType(viii.Tag, ULong)
        '

        Dim durationInMinutes As Long = DateDiff(DateInterval.Minute, viii.StartDate, viii.EndDate)

        Dim startValue As Date = viii.StartDate
        Dim endValue As Date = viii.EndDate

        ' A length of 1439 minutes plus whole days marks an all-day item. Its start is moved back
        ' to midnight and the end follows from the length.
        If durationInMinutes Mod 1440 = 1439 Then
            ' move entire day
            startValue = startValue.Date
            endValue = DateAdd(DateInterval.Minute, durationInMinutes, startValue)

        End If

        ' In the month grid, or for an item that spanned more than one day, only the date moves.
        ' Example: an item from 09:30 to 10:30 dropped on another day keeps 09:30 to 10:30 on that
        ' day.
        If GetVisibleDays() = 42 Or originalStart.Day <> originalEnd.Day Then
            startValue = DateAdd(DateInterval.Minute, originalStart.TimeOfDay.TotalMinutes, startValue.Date)
            endValue = DateAdd(DateInterval.Minute, durationInMinutes, startValue)
        End If

        ' Writes the new dates. The false flag means update, not delete, and originalStart is
        ' passed as the date the item had.
        EventStore.UpdateEvent(SelectedEventId, startValue, endValue, False, originalStart)

        RefreshView(-1)
    End Sub

    Private Sub MainCalendar_KeyDown(sender As Object, e As KeyEventArgs) Handles MainCalendar.KeyDown
        ' cancella
        If MainCalendar.GetSelectedItems.Count = 0 Then Exit Sub

        ' Delete or Backspace removes the first selected item, but only when its Tag is numeric.
        If (e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back) AndAlso IsNumeric(MainCalendar.GetSelectedItems(0).Tag) Then
            DeleteEvent(MainCalendar.GetSelectedItems(0).Tag.ToString, MainCalendar.GetSelectedItems(0).StartDate, MainCalendar.GetSelectedItems(0).EndDate)
        End If
    End Sub

    ''' <summary>
    ''' A non-numeric itemTag ("$" item) is no event and is not deleted.
    ''' </summary>
    Private Sub DeleteEvent(itemTag As String, startDate As Date, endDate As Date)
        If IsNumeric(itemTag) = False Then Exit Sub
        EventStore.UpdateEvent(CType(itemTag, ULong), startDate, endDate, True, startDate)
        ' RefreshView() with its defaults returns to the 7-day week on currentDate, scrolled to
        ' the working start.
        RefreshView()
    End Sub

    ''' <summary>
    ''' Keeps the control's own vertical scroll bar (0 to Maximum) in proportion to the time offset.
    ''' Example: Maximum 48, 16 units scrolled, maxValue 48 and 18 units visible gives 48 * 16 / (48
    ''' - 18) = 25.6, rounded to 26.
    ''' </summary>
    Private Sub MainCalendar_Scroll(sender As Object, e As ScrollEventArgs) Handles MainCalendar.Scroll
        Dim cScrollPos As Integer = (-MainCalendar.TimeUnitsOffset) * CType(MainCalendar.TimeScale, Integer)


        ' hit test
        Dim pLoc As System.Windows.Forms.Calendar.ICalendarSelectableElement

        ' Hit-tests only 3 points above the bottom, unlike UpdateScrollBar. If nothing is hit, the
        ' scroll bar is left as it is.
        pLoc = MainCalendar.HitTest(New System.Drawing.Point(220, MainCalendar.Height - 3))
        If pLoc Is Nothing Then Exit Sub

        Dim timePosition As Integer = (pLoc.Date.Hour * 60) + pLoc.Date.Minute

        Dim visibleRange As Integer = (timePosition - cScrollPos) \ CType(MainCalendar.TimeScale, Integer)
        Dim maxValue As Integer = (24 * 60) \ CType(MainCalendar.TimeScale, Integer)

        Dim cTime1, cTime2 As Integer

        cTime1 = visibleRange

        cTime2 = (-MainCalendar.TimeUnitsOffset)
        ' visibleRange is reused here as the number of units from the offset to the end of the
        ' day.
        visibleRange = (maxValue + MainCalendar.TimeUnitsOffset)

        If cTime2 < 0 Then
            cTime2 = 0
        End If

        If visibleRange > maxValue Then
            visibleRange = maxValue

        End If

        If cTime2 = 0 Then
            MainCalendar.VerticalScroll.Value = 0
        Else
            If visibleRange = maxValue Then
                MainCalendar.VerticalScroll.Value = (MainCalendar.VerticalScroll.Maximum)
            Else
                MainCalendar.VerticalScroll.Value = Math.Min(MainCalendar.VerticalScroll.Maximum, CInt((MainCalendar.VerticalScroll.Maximum * cTime2) / (maxValue - cTime1)))

            End If
        End If
    End Sub

    Private Function IsWholeDay(startDate As Date, endDate As Date) As Boolean
        ' True only for exactly 00:00:00 to 23:59:59. SaveCalendarItem stores the result as the
        ' all-day flag.
        Return (startDate.Hour = 0 And startDate.Minute = 0 And startDate.Second = 0) And (endDate.Hour = 23 And endDate.Minute = 59 And endDate.Second = 59)
    End Function

    ''' <summary>
    ''' Selects the first category, then shows targetDate in the current kind of view and selects it
    ''' in the mini month.
    ''' </summary>
    Public Sub GoToDate(targetDate As Date)
        ' vado al giorno
        My.Forms.MainForm.CategoryCombo.SelectedIndex = 0

        currentDate = targetDate
        RefreshView(GetVisibleDays(), 0)
        MiniMonthView.ViewStart = currentDate

        ' dovrebbe essere un click sul calendario
        MiniMonthView.SelectionStart = targetDate.Date
        MiniMonthView.SelectionEnd = targetDate.Date

        MainCalendar.FindDay(currentDate)

    End Sub

    Private Sub MiniMonthView_Click(sender As Object, e As EventArgs) Handles MiniMonthView.Click
        Dim monthView As Calendar.MonthView = CType(sender, Calendar.MonthView)

        ' Read before currentDate changes, so the view kind is kept.
        Dim cIntervallo As Integer = GetVisibleDays()

        Dim selected As Date
        selected = CType(monthView.SelectionStart, Date)

        ' A selection equal to the default Date value is ignored.
        If selected.Date = Nothing Then
            Exit Sub
        End If

        currentDate = monthView.SelectionStart
        ' dovrebbe essere un click sul calendario
        If cIntervallo > 25 Then
            ' The month grid starts up to six days before the first of the month, so ViewStart
            ' plus 15 days always falls in the month shown. Example: a grid starting on the 27th
            ' of the previous month gives the 11th of the month shown. The view is reloaded only
            ' when the month changes.
            If currentDate.Month <> DateAdd(DateInterval.Day, 15, MainCalendar.ViewStart.Date).Month Then
                RefreshView(GetVisibleDays(), 0)
            End If
        Else
            RefreshView(GetVisibleDays(), 0)
            'giorno
        End If

        MainCalendar.FindDay(currentDate)

    End Sub

    Private Sub TimeScrollBar_Scroll(sender As Object, e As ScrollEventArgs) Handles TimeScrollBar.Scroll

        ' The scroll bar value is the number of units scrolled, and the control wants it as a
        ' negative offset.
        MainCalendar.TimeUnitsOffset = -TimeScrollBar.Value
    End Sub

    Private Sub DelayTimer_Tick(sender As Object, e As EventArgs) Handles DelayTimer.Tick
        ' Disabled first so the timer fires only once per start.
        DelayTimer.Enabled = False
        ' Shows the stored selection while the editor is open and clears it afterward.
        MainCalendar.SetSelectionRange(selectedStartElement, selectedEndElement)

        EditEvent(Nothing, selectionStart, selectionEnd)

        MainCalendar.SetSelectionRange(Nothing, Nothing)
    End Sub

    Private Sub YearComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles YearComboBox.SelectedIndexChanged
        ' Changes made by code under suppressEvents do not reload the view.
        If suppressEvents = True Then Exit Sub
        Dim iYear As Integer = currentDate.Year
        Dim iNew As Integer = CType(YearComboBox.Text, Integer)
        Dim iDiff As Integer = iYear - iNew
        If iDiff = 0 Then Exit Sub
        ' Moves currentDate by the difference in years and keeps its day and month. DateAdd turns
        ' 29 February into 28 February in a year without it.
        currentDate = DateAdd(DateInterval.Year, -iDiff, currentDate)

        RefreshView(GetVisibleDays(), 0)

        MiniMonthView.ViewStart = currentDate
        MiniMonthView.SelectionStart = currentDate.Date
        MiniMonthView.SelectionEnd = currentDate.Date


        MainCalendar.FindDay(currentDate)


    End Sub

    Private Sub MainCalendar_ItemSelected(sender As Object, e As Calendar.CalendarItemEventArgs) Handles MainCalendar.ItemSelected
        ' Clearing these makes MainCalendar_MouseCaptureChanged reset the slot selection instead
        ' of restoring an old one.
        mouseSelStart = Nothing
        mouseSelEnd = Nothing
    End Sub

    ''' <summary>
    ''' Records what was clicked for the drag and menu logic. suppressEvents is saved in hScr and
    ''' set for the duration, and each exit path puts the saved value back.
    ''' </summary>
    Private Sub MainCalendar_MouseDown(sender As Object, e As MouseEventArgs) Handles MainCalendar.MouseDown
        Dim hScr As Boolean

        '
        ' imposto a true per 'bypassare' evento scroll
        ' vado quindi a selezionare la cella/posizione
        '
        hScr = suppressEvents : suppressEvents = True


        ' cerco la cella corrente
        Dim ctl1 As System.Windows.Forms.Calendar.ICalendarSelectableElement
        ctl1 = MainCalendar.HitTest(e.Location)

        '
        ' e vado alla data del calendario nel mini calendario
        '
        Try
            ' Syncs the mini month to the clicked day. A click that hits nothing throws on ctl1
            ' and is ignored.
            MiniMonthView.ViewStart = ctl1.Date.Date
            MiniMonthView.SelectionStart = ctl1.Date.Date
            MiniMonthView.SelectionEnd = (DateAdd(DateInterval.Second, -1, DateAdd(DateInterval.Day, 1, ctl1.Date.Date)))
        Catch ex As Exception
        End Try

        clickedItem = TryCast(ctl1, Calendar.CalendarItem)
        If Not clickedItem Is Nothing Then
            originalStart = clickedItem.StartDate
            originalEnd = clickedItem.EndDate
            ' An item ending at 23:59 (an all-day item) is left to the control and gets no context
            ' menu.
            If originalEnd.TimeOfDay.TotalMinutes Mod 1440 = 1439 Then suppressEvents = hScr : Exit Sub
        End If
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Read-only users get no right-click menus.
            If canEdit = False Then suppressEvents = hScr : Exit Sub

            ' A right-click outside the current selection moves the selection to the clicked cell.
            ' A right-click inside it shows the slot menu.
            If MainCalendar.SelectedElementStart IsNot Nothing And MainCalendar.SelectedElementEnd IsNot Nothing Then
                If ctl1.Date > MainCalendar.SelectedElementEnd.Date Or ctl1.Date < MainCalendar.SelectedElementStart.Date Then

                    MainCalendar.SelectedElementStart = ctl1
                    MainCalendar.SelectedElementEnd = ctl1
                Else

                    SlotContextMenu.Show(Me, New Point(e.X, e.Y))
                End If
            Else
                ' lo slot selezionato non è modificabile
                If clickedItem IsNot Nothing Then
                    ' Edit and Delete are hidden for "$" yearly entries, and ItemContextMenu is
                    ' shown in both cases.
                    If IsNumeric(clickedItem.Tag) = False Then
                        ItemContextMenu.Items.Item("EditMenuItem").Visible = False
                        ItemContextMenu.Items.Item("DeleteMenuItem").Visible = False
                    Else
                        ItemContextMenu.Items.Item("EditMenuItem").Visible = True
                        ItemContextMenu.Items.Item("DeleteMenuItem").Visible = True
                    End If
                End If


                ItemContextMenu.Show(Me, New Point(e.X, e.Y))

            End If
        End If

        '
        suppressEvents = hScr
    End Sub

    ''' <summary>
    ''' Puts the selection in ascending order and keeps a copy for MainCalendar_MouseCaptureChanged,
    ''' which can run after the control has reset its own selection.
    ''' </summary>
    Private Sub MainCalendar_MouseUp(sender As Object, e As MouseEventArgs) Handles MainCalendar.MouseUp
        ' per selezione orari verticali
        If CType(MainCalendar.SelectedElementStart, System.Windows.Forms.Calendar.ICalendarSelectableElement) IsNot Nothing Then
            If MainCalendar.SelectedElementStart.Date > MainCalendar.SelectedElementEnd.Date Then

                mouseSelStart = MainCalendar.SelectedElementEnd
                mouseSelEnd = MainCalendar.SelectedElementStart
                MainCalendar.SelectedElementStart = mouseSelStart
                MainCalendar.SelectedElementEnd = mouseSelEnd
                MainCalendar.SetSelectionRange(mouseSelStart, mouseSelEnd)
            Else

                mouseSelStart = MainCalendar.SelectedElementStart
                mouseSelEnd = MainCalendar.SelectedElementEnd
            End If
            '
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If CType(MainCalendar.SelectedElementStart, System.Windows.Forms.Calendar.ICalendarSelectableElement) IsNot Nothing Then
                ' A right button release over a selection also opens the slot menu.
                SlotContextMenu.Show(Me, New Point(e.X, e.Y))
            End If
            '

        End If
    End Sub

    ''' <summary>
    ''' Restores the selection that MouseUp saved whenever the control still has one.
    ''' </summary>
    Private Sub MainCalendar_MouseCaptureChanged(sender As Object, e As EventArgs) Handles MainCalendar.MouseCaptureChanged
        ' recupero selezzione cell da mouseup
        If CType(MainCalendar.SelectedElementStart, System.Windows.Forms.Calendar.ICalendarSelectableElement) Is Nothing Then Exit Sub
        MainCalendar.SelectedElementStart = mouseSelStart
        MainCalendar.SelectedElementEnd = mouseSelEnd
        '
    End Sub

#End Region

#Region " SlotContextMenu - event handlers"

    Private Sub CreateEventMenuItem_Click(sender As Object, e As EventArgs) Handles CreateEventMenuItem.Click
        ' Uses the current selection as HandleNewItemClick does for a double-click. The all-day
        ' option stays off.
        HandleNewItemClick(Nothing, Nothing)
    End Sub

#End Region

#Region " ItemContextMenu - event handlers"

    ''' <summary>
    ''' Recolors the first selected item and stores the color straight away. For a "$" yearly entry
    ''' the id is the text after the "$". The update sets e to a new timestamp, f to the color and t
    ''' to a new hash. Nothing is written when the chosen color equals the current one.
    ''' </summary>
    Private Sub ChangeColorMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeColorMenuItem.Click

        If MainCalendar.GetSelectedItems.Count = 0 Then Exit Sub
        Dim selItem = MainCalendar.GetSelectedItems(0)
        Dim usrcode As Long = Database.GetTimestamp(0)

        If ColorChooser.ShowDialog() <> DialogResult.Cancel Then
            ' propagazione a tutti
            If selItem.BackgroundColor <> ColorChooser.Color Then
                selItem.ApplyColor(ColorChooser.Color)
                Me.Refresh()

                Dim fcolor As String = ValueConverter.ColorToHexString(selItem.BackgroundColor)

                Dim XStr As ULong = 0

                With selItem
                    If IsNumeric(.Tag) Then
                        XStr = CType(.Tag, ULong)
                    Else
                        XStr = CType(CType(.Tag, String).Substring(1), ULong)

                    End If

                    '
                    Dim Xte As String = Database.GetRecordHash(XStr, usrcode, "", fcolor, "", "", "")
                    Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & CStr(usrcode) & ",f='" & fcolor & "',t='" & Xte & "' where a=" & CStr(XStr) & ";", True, "")

                End With

            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' delete effective
        If MainCalendar.GetSelectedItems.Count = 0 Then Exit Sub

        ' DeleteEvent ignores items whose Tag is not numeric, so yearly entries are never deleted
        ' here.
        DeleteEvent(MainCalendar.GetSelectedItems(0).Tag.ToString, MainCalendar.GetSelectedItems(0).StartDate, MainCalendar.GetSelectedItems(0).EndDate)
    End Sub

    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        If MainCalendar.GetSelectedItems.Count = 0 Then Exit Sub
        ' EditMenuItem is hidden for "$" items in MouseDown, so the Tag here is numeric.
        EditEvent(MainCalendar.GetSelectedItems(0), MainCalendar.GetSelectedItems(0).StartDate, MainCalendar.GetSelectedItems(0).EndDate)
    End Sub

#End Region

    ''' <summary>
    ''' After a 600 ms pause on the UI thread, shows the item's text as a tooltip for 2000 ms. This
    ''' happens only when the text is wider than the item, so it would be cut off. The tip appears
    ''' at the item's first bounds rectangle.
    ''' </summary>
    Private Sub MainCalendar_ItemMouseHover(sender As Object, e As Calendar.CalendarItemEventArgs) Handles MainCalendar.ItemMouseHover
        Dim toolTip1 As ToolTip = itemToolTip

        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(600)

        toolTipText = e.Item.Text
        Dim size1 As Size
        size1 = TextRenderer.MeasureText(toolTipText, MainCalendar.Font)

        If e.Item.Bounds.Width >= size1.Width Then Exit Sub

        toolTip1.ToolTipTitle = ""
        ' coordinate corrette
        Dim rects = e.Item.GetAllBounds
        toolTip1.Show(toolTipText, Me, rects(0).X, rects(0).Y, 2000)


    End Sub

    ''' <summary>
    ''' Attaches the click handler to the links again after each document load, including the load
    ''' started by DocumentText in RefreshView.
    ''' </summary>
    Private Sub AgendaBrowser_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles AgendaBrowser.DocumentCompleted
        ' associo eventi ai link
        Dim locLinks As List(Of HtmlBrowser.Element) = AgendaBrowser.Document.Links
        For Each lnk1 As HtmlBrowser.Element In locLinks
            lnk1.AttachEventHandler("onclick", AddressOf AgendaLink_Click)
        Next

    End Sub

    ''' <summary>
    ''' The link's Name is the agenda key, and its first 8 characters give year, month and day. The
    ''' view switches to that single day and the mini month follows.
    ''' </summary>
    Private Sub AgendaLink_Click(sender As Object, e As EventArgs)
        Dim activeLink As HtmlBrowser.Element = AgendaBrowser.Document.ActiveElement
        Dim a2 As String = activeLink.GetAttribute("href")

        ' ricavo la data del link
        Dim fData As Date

        fData = DateSerial(CInt(activeLink.Name.Substring(0, 4)), CInt(activeLink.Name.Substring(4, 2)), CInt(activeLink.Name.Substring(6, 2)))
        currentDate = fData

        RefreshView(1, , fData)

        '
        MiniMonthView.ViewStart = fData
        MiniMonthView.SelectionStart = fData.Date
        MiniMonthView.SelectionEnd = fData.Date

    End Sub

    Private Sub TodayLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TodayLink.LinkClicked
        ' Goes to today at midnight through GoToDate, which also resets the category selection.
        GoToDate(Date.Now.Date)
    End Sub

    Private Sub CalendarForm_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
    End Sub

    ''' <summary>
    ''' ScrollTimeByUnits moves by one time unit. -1 moves toward earlier hours.
    ''' </summary>
    Private Sub UpButton_Click(sender As Object, e As EventArgs) Handles UpButton.Click
        ' scroll up
        MainCalendar.ScrollTimeByUnits(-1)
    End Sub

    Private Sub DownButton_Click(sender As Object, e As EventArgs) Handles DownButton.Click
        ' scroll down
        MainCalendar.ScrollTimeByUnits(1)

    End Sub

End Class
