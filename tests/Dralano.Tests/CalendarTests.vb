Imports Xunit

''' <summary>
''' The calendar of the started organiser: events saved through the event editor and its series
''' question, and a contact's birthday as the calendar view shows it.
''' </summary>
<Collection("AppSettings")>
Public Class CalendarTests
    Implements IClassFixture(Of StartFixture)
    ''' <summary>
    ''' The started organiser from the fixture; one instance serves every test of the class, so
    ''' events and contacts saved by one test stay in the database the others read.
    ''' </summary>
    Private ReadOnly _start As StartFixture
    ''' <summary>
    ''' 1 June 2026 at 9:00 is a Monday, and the tests only add hours and whole weeks to it, so
    ''' every start stays on a Monday that the weekly Monday pattern covers.
    ''' </summary>
    Private Shared ReadOnly Monday As Date = #6/1/2026 9:00:00 AM#

    Public Sub New(start As StartFixture)
        _start = start
        ' Clears any responder an earlier test of the same collection left behind, so this test's
        ' dialogs are answered only where it sets one.
        UiHarness.Respond = Nothing
    End Sub

    ''' <summary>Opens the editor on an event at a start (0: a new weekly series), gives it a subject and saves; the series question gets the button named.</summary>
    Private Function Save(id As ULong, start As Date, text As String, Optional choice As String = "") As ULong
        ' Claims only the series question and clicks the button whose name is choice; returning
        ' False leaves every other form to the harness. Find(...)(0) throws when no control has
        ' that name, so a save that brings up the question needs a real button name in choice.
        UiHarness.Respond = Function(f)
                                If Not TypeOf f Is EditRecurringEventForm Then Return False
                                CType(f.Controls.Find(choice, True)(0), Button).PerformClick()
                                Return True
                            End Function
        OnUiThread(Sub()
                       ' The editor gets a one-hour span from start. For an existing id, the start
                       ' picks which occurrence of the series is edited, as the later saves one
                       ' and two weeks on show.
                       Using editor As New EventEditForm2 With {.EventId = id, .StartDate = start, .EndDate = start.AddHours(1)}
                           editor.Show()
                           editor.SubjectText.Text = text
                           ' A new event becomes a weekly series on Monday, so later saves of the
                           ' same id a week or two on hit one of its occurrences.
                           If id = 0 Then
                               editor.WeeklyRadio.PerformClick()
                               editor.MondayCheck.Checked = True
                           End If
                           editor.SaveButton.PerformClick()
                           ' After saving, EventId is the record that was written. For id 0 that
                           ' is the new series. For "only this event" it is a record of its own,
                           ' which is why the split occurrence's subject can be read under the
                           ' returned id apart from the series.
                           id = editor.EventId
                       End Using
                   End Sub)
        ' id is captured by the lambda, so the value assigned on the UI thread is what is
        ' returned.
        Return id
    End Function

    Private Shared Function Subject(id As ULong) As String
        Dim saved As New EventRecord
        ' Column b of the row whose a is the id holds the encrypted record. It is decrypted with
        ' 12 and the id as record id, the same pair that wrote it, and field 8 of an event is its
        ' subject.
        CipherHelper.DecryptRecord(Database.QueryScalar("b", "a=" & id), 12, saved.Fields, saved.Key, id)
        Return saved.Fields(8)
    End Function

    ''' <summary>Every row of the table with its change stamp and contents.</summary>
    Private Shared Function Rows() As String
        ' Ordering by a makes two snapshots line up row for row, so any insert, delete or changed
        ' column between them makes the strings differ.
        Return String.Join(";", Database.QueryTable("select a,d,e,b,s,k from tt order by a", "").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    <Fact>
    Public Sub RenamingTheWholeSeriesKeepsTheOccurrenceChangedBeforeApart()
        Dim series As ULong = Save(0, Monday, "Standup")
        ' The second Monday is split off on its own. Its returned id is kept so its subject can be
        ' checked after the series is renamed.
        Dim moved As ULong = Save(series, Monday.AddDays(7), "Standup moved", "OnlyThisEventButton")
        ' The rule in column s is read after the split, so the rename below is compared against
        ' the rule the split left.
        Dim rule As String = Database.QueryScalar("s", "a=" & series)
        Save(series, Monday.AddDays(14), "Team standup", "AllEventsButton")
        ' Comparing the rule before and after the rename shows that renaming all events leaves the
        ' pattern, and with it the split-off occurrence, as it was.
        Assert.Equal(18, rule.Length)
        Assert.Equal(rule, Database.QueryScalar("s", "a=" & series))
        Assert.Equal("Team standup", Subject(series))
        Assert.Equal("Standup moved", Subject(moved))
    End Sub

    <Fact>
    Public Sub CancelInTheSeriesQuestionWritesNothing()
        ' 11:00 on the Monday. The snapshot is taken after the series exists, so only the
        ' cancelled save is compared.
        Dim series As ULong = Save(0, Monday.AddHours(2), "Review")
        Dim before As String = Rows()
        Save(series, Monday.AddDays(7).AddHours(2), "Renamed", "CancelButton")
        Assert.Equal(before, Rows())
    End Sub

    <Fact>
    Public Sub LaterOccurrenceShowsTheSeriesCountAndCanBeSplitOffAsASingleEvent()
        ' shownCount is Decimal because NumericUpDown.Value is.
        Dim series As ULong = 0, shownCount As Decimal = 0
        ' Unlike Save, this responder answers the series question with the following-events
        ' choice.
        UiHarness.Respond = Function(f)
                                If Not TypeOf f Is EditRecurringEventForm Then Return False
                                CType(f, EditRecurringEventForm).FollowingEventsButton.PerformClick()
                                Return True
                            End Function
        OnUiThread(Sub()
                       Using editor As New EventEditForm2 With {.StartDate = Monday.AddHours(4), .EndDate = Monday.AddHours(5)}
                           editor.Show()
                           editor.SubjectText.Text = "Course"
                           editor.WeeklyRadio.PerformClick()
                           editor.MondayCheck.Checked = True
                           ' The range starts on the Monday's date with five occurrences: 1, 8,
                           ' 15, 22 and 29 June.
                           editor.RangeStartPicker.Value = Monday.Date
                           editor.OccurrenceCount.Value = 5
                           editor.SaveButton.PerformClick()
                           series = editor.EventId
                       End Using
                       ' The third Monday, from here on without a pattern.
                       Using editor As New EventEditForm2 With {.EventId = series, .StartDate = Monday.AddDays(14).AddHours(4), .EndDate = Monday.AddDays(14).AddHours(5)}
                           editor.Show()
                           ' Read on the third occurrence (15 June) before anything changes: the
                           ' editor must still show the series' total of 5, not a count from this
                           ' occurrence on.
                           shownCount = editor.OccurrenceCount.Value
                           ' No recurrence together with the following-events answer turns the
                           ' occurrence from 15 June on into one single event.
                           editor.NoRecurrenceRadio.PerformClick()
                           editor.SaveButton.PerformClick()
                       End Using
                   End Sub)
        Assert.Equal(5D, shownCount)
        ' The split-off event is found by its start: p=12, d=0, an empty rule, and k equal to 15
        ' June 13:00 as a time index from the same base date the Find test's records use.
        Dim alone As String = Database.QueryScalar("a", "p=12 and d=0 and s='' and k=" & DateHelper.ToTimeIndex(Monday.AddDays(14).AddHours(4), #3/20/1997#))
        ' It keeps the series' subject, since only the pattern changed.
        Assert.Equal("Course", Subject(CULng(alone)))
        Assert.Equal("2", Database.QueryScalar("s", "a=" & series).Substring(1, 1))
    End Sub

    <Fact>
    Public Sub EventNoLongerAllDayStartsAtTheNextHalfHour()
        Dim start As Date
        ' The next half hour after the current time, on the Monday's date. At 14:10 the minutes
        ' are 850; 850 \ 30 = 28 and 28 * 30 + 30 = 870, giving 14:30. At exactly 14:30 the result
        ' is 15:00. CLng first rounds the minutes to the nearest whole one.
        Dim expected As Date = Monday.Date.AddMinutes((CLng(Now.TimeOfDay.TotalMinutes) \ 30) * 30 + 30)
        OnUiThread(Sub()
                       Using editor As New EventEditForm2 With {.StartDate = Monday, .EndDate = Monday.AddHours(1)}
                           editor.Show()
                           ' Turning all-day on and then off again makes the editor choose a new
                           ' start time.
                           editor.AllDayCheck.Checked = True
                           editor.AllDayCheck.Checked = False
                           start = editor.StartDatePicker.Value
                       End Using
                   End Sub)
        Assert.Equal(expected, start)
    End Sub

    ''' <summary>The calendar view (View > Calendar) on the day given, in the view the menu item names.</summary>
    Private Function OpenCalendar(day As Date, view As ToolStripMenuItem) As Calendar.Calendar
        ' The date is set before the menu item picks the view, and the calendar control is looked
        ' up only after both.
        _start.Form.SwitchView(12)
        Global.Dralano.My.MyProject.Forms.CalendarForm.GoToDate(day)
        view.PerformClick()
        Dim shown As Calendar.Calendar = CType(Global.Dralano.My.MyProject.Forms.CalendarForm.Controls.Find("MainCalendar", True)(0), Calendar.Calendar)
        ' Refresh repaints at once, so the items and item bounds the tests read come from a
        ' painted view.
        shown.Refresh()
        Return shown
    End Function

    ''' <summary>Presses, moves and releases the left button on the calendar as a user's mouse does.</summary>
    Private Shared Sub Drag(shown As Calendar.Calendar, from As Point, [to] As Point)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected on Control, so they are reached by
        ' reflection; being overridable, each call runs the calendar's own handler. Move and
        ' release both use to, so passing the same point for from and to makes a plain click.
        For Each [step] In {("OnMouseDown", from), ("OnMouseMove", [to]), ("OnMouseUp", [to])}
            GetType(Control).GetMethod([step].Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(shown, {New MouseEventArgs(MouseButtons.Left, 1, [step].Item2.X, [step].Item2.Y, 0)})
        Next
    End Sub

    ''' <summary>A view of December 2026 with a contact whose birthday, on 17 December, the calendar shows.</summary>
    Private Function DecemberWithBirthday(view As ToolStripMenuItem) As Calendar.Calendar
        ' The contact is made only once: a later call finds the p=19 row stored by the first call
        ' and reuses that birthday.
        If Database.QueryScalar("a", "p=19") = "" Then
            Using contact As New ContactForm
                contact.Show()
                contact.DisplayNameBox.Text = "Berg, Ann"
                contact.BirthdayCheck.Checked = True
                contact.BirthdayPicker.Value = #12/17/1990#
                ' CalendarCheck is what puts the birthday into the calendar.
                contact.CalendarCheck.Checked = True
                contact.OkButton.PerformClick()
            End Using
        End If
        ' 17 December 2026: the birthday from 1990 must show in that year.
        Return OpenCalendar(#12/17/2026#, view)
    End Function

    Private Shared Function Birthday(shown As Calendar.Calendar) As Calendar.CalendarItem
        ' Birthday items are told apart by a Tag starting with "$", while series items carry their
        ' id as Tag. FirstOrDefault gives Nothing when no birthday is shown, and the callers'
        ' .StartDate or .Bounds then throws.
        Return shown.Items.FirstOrDefault(Function(i) i.Tag.ToString.StartsWith("$"))
    End Function

    ''' <summary>A series every third week on Monday and Wednesday from 25 May, in weeks that begin on Monday: June shows only its week of the 15th.</summary>
    <Fact>
    Public Sub SeriesEveryThirdWeekKeepsBothWeekdaysInItsWeeks()
        Dim weekStart As String = AppSettings.Values(26)
        ' Setting 26 is kept in weekStart for restoring and set to "2" for this test only.
        AppSettings.Values(26) = "2"
        ' Dropping the default CalendarForm makes the next use create a new one, which reads the
        ' changed setting.
        Global.Dralano.My.MyProject.Forms.CalendarForm = Nothing
        Dim days As New List(Of Integer)
        Try
            UiHarness.Respond = Nothing
            Dim series As ULong = 0
            OnUiThread(Sub()
                           ' 25 May 2026, a week before Monday, is the series' first occurrence.
                           Using editor As New EventEditForm2 With {.StartDate = Monday.AddDays(-7), .EndDate = Monday.AddDays(-7).AddHours(1)}
                               editor.Show()
                               editor.SubjectText.Text = "Every third week"
                               editor.WeeklyRadio.PerformClick()
                               editor.MondayCheck.Checked = True
                               editor.WednesdayCheck.Checked = True
                               ' Counting every third week from 25 May, the next weeks are those
                               ' of 15 June and 6 July, so June holds only Monday 15 and Wednesday
                               ' 17.
                               editor.WeeklyInterval.Value = 3
                               editor.NoEndDateRadio.Checked = True
                               editor.SaveButton.PerformClick()
                               series = editor.EventId
                           End Using
                           ' Only items tagged with this series' id and starting in June are kept,
                           ' and their days are what the assert checks.
                           days = OpenCalendar(Monday, _start.Form.ExitMenuItem3).Items.Where(Function(i) i.Tag.ToString = series.ToString AndAlso i.StartDate.Month = 6).Select(Function(i) i.StartDate.Day).ToList()
                       End Sub)
        Finally
            ' Restored in Finally, and the form dropped again on the UI thread, so later tests get
            ' a calendar built under the original setting even when this one fails.
            AppSettings.Values(26) = weekStart
            OnUiThread(Sub() Global.Dralano.My.MyProject.Forms.CalendarForm = Nothing)
        End Try
        Assert.Equal({15, 17}, days)
    End Sub

    <Fact>
    Public Sub NewAllDayEventOpensTheEditorOnTheSelectedDayAsAllDay()
        Dim opened As String = ""
        UiHarness.Respond = Function(f)
                                ' Claims the editor that the new all-day command opens, records
                                ' its date and all-day flag, and discards it so nothing is saved.
                                If Not TypeOf f Is EventEditForm2 Then Return False
                                With CType(f, EventEditForm2)
                                    ' Date & " " & Boolean formats with the current culture. The
                                    ' expected value is built the same way, so both sides match in
                                    ' any culture.
                                    opened = .StartDatePicker.Value.Date & " " & .AllDayCheck.Checked
                                    .DiscardButton.PerformClick()
                                End With
                                Return True
                            End Function
        OnUiThread(Sub()
                       Dim shown As Calendar.Calendar = OpenCalendar(Monday, _start.Form.SaveFileMenuItem)
                       ' The middle of the view is clicked with no movement before the command
                       ' runs; the assert expects the Monday the view was opened on.
                       Dim slot As New Point(shown.Width \ 2, shown.Height \ 2)
                       Drag(shown, slot, slot)
                       ' RedoMenuItem is the command clicked here, and the editor it opens is
                       ' answered by the responder above.
                       _start.Form.RedoMenuItem.PerformClick()
                   End Sub)
        Assert.Equal(Monday.Date & " True", opened)
    End Sub

    <Fact>
    Public Sub BirthdayShowsInAMonthViewThatCrossesTheYearEnd()
        ' The birthday from 1990 must appear on 17 December 2026 in a month view whose grid
        ' reaches past the year end.
        OnUiThread(Sub() Assert.Equal(#12/17/2026#, Birthday(DecemberWithBirthday(_start.Form.ExitMenuItem3)).StartDate))
    End Sub

    <Fact>
    Public Sub DraggingABirthdayWritesNothing()
        Dim before As String = ""
        OnUiThread(Sub()
                       Dim shown As Calendar.Calendar = DecemberWithBirthday(_start.Form.RecentFilesMenuItem2)
                       ' The snapshot is taken after the view is open, so only the drag is
                       ' compared.
                       before = Rows()
                       Dim item As Rectangle = Birthday(shown).Bounds
                       ' Pressed 5 pixels inside the item's top-left corner and released 9 pixels
                       ' past its right edge on the same line: a move of the item's width plus 4
                       ' pixels.
                       Drag(shown, item.Location + New Size(5, 5), item.Location + New Size(item.Width + 9, 5))
                   End Sub)
        Assert.Equal(before, Rows())
    End Sub
End Class
