Imports Xunit

''' <summary>
''' The Contacts view (export and import, year-less birthdays, labels), the contact picker and Find
''' over every module, each through its menu items, dialogs and buttons on a database of its own.
''' </summary>
<Collection("AppSettings")>
Public Class ContactsFindTests
    Implements IClassFixture(Of StartFixture)
    Private ReadOnly _start As StartFixture
    ''' <summary>
    ''' Each test gets its own folder, since xUnit makes an instance per test, and the GUID keeps it
    ''' apart from earlier runs.
    ''' </summary>
    Private ReadOnly _folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "contacts-" & Guid.NewGuid().ToString("N"))).FullName

    Public Sub New(start As StartFixture)
        _start = start
        ' Messages from earlier tests are cleared so the assertions see only this test's.
        UiHarness.Messages.Clear()
    End Sub

    ''' <summary>Imports two contacts (their names end in tag) from a Google CSV through Contacts > Import; Anna has the two events given (type and value each).</summary>
    Private Sub ImportGoogleCsv(tag As String, Optional events As String = ",,,")
        Dim file As String = IO.Path.Combine(_folder, tag & ".csv")
        ' 32 columns in Google's CSV layout. Anna's birthday has no year (--03-05), her groups are
        ' split by " ::: ", and her first address is quoted over two lines, so a quoted field must
        ' be read across a line break. The events string fills her last four cells, which are
        ' empty by default. Carl has a full birthday and one group.
        IO.File.WriteAllText(file, "Name,Given Name,Family Name,Birthday,Notes,Group Membership,E-mail 1 - Type,E-mail 1 - Value,Phone 1 - Type,Phone 1 - Value,Address 1 - Type,Address 1 - Formatted,Address 1 - Street,Address 1 - City,Address 1 - PO Box,Address 1 - Region,Address 1 - Postal Code,Address 1 - Country,Address 1 - Extended Address," &
            "Address 2 - Type,Address 2 - Formatted,Address 2 - Street,Address 2 - City,Address 2 - PO Box,Address 2 - Region,Address 2 - Postal Code,Address 2 - Country,Address 2 - Extended Address,Event 1 - Type,Event 1 - Value,Event 2 - Type,Event 2 - Value" & vbCrLf &
            "Anna " & tag & ",Anna," & tag & ",--03-05,Likes tea,Friends " & tag & " ::: * My Contacts,Home,anna@example.org,Mobile,+49 111,Home,""Main St 1" & vbCrLf & "Berlin"",Main St 1,Berlin,,,10115,Germany,,Work,Side St 2,Side St 2,Hamburg,,,20095,Germany,," & events & vbCrLf &
            "Carl " & tag & ",Carl," & tag & ",1970-07-14,,Golf " & tag & ",Work,carl@example.com,Work,+49 222,,,,,,,,,,,,,,,,,,,,,," & vbCrLf)
        ' The harness answers the import's file dialog with this path.
        UiHarness.SavePath = file
        ' UndoMenuItem2 is the Contacts > Import item as clicked here.
        _start.Form.UndoMenuItem2.PerformClick()
    End Sub

    ''' <summary>The decrypted records of the contacts whose display name ends in tag; with labels, field 1 holds the label ids the list filters by.</summary>
    Private Function Contacts(tag As String, Optional labels As Boolean = False) As List(Of String())
        Dim found As New List(Of String())
        ' Every contact row (p=11) of the shared database, whoever imported it; the tag filter
        ' below keeps only this test's own.
        For Each row As DataRow In Database.QueryTable("select a,b,s from tt where d=0 and p=11;", "").Rows
            Dim record As New CipherHelper.ContactRecord
            ' Each record is decrypted under its own a, the id it was written with.
            CipherHelper.DecryptRecord(row("b").ToString, 11, record.c3767, record.c2018, CULng(row("a")))
            If labels Then record.c3767(1) = row("s").ToString
            ' Field 3 is the display name, and the tag at its end keeps each test's contacts apart
            ' in the shared database.
            If record.c3767(3).EndsWith(" " & tag) Then found.Add(record.c3767)
        Next
        Return found
    End Function

    <Theory>
    <InlineData(",", "Comma")>
    <InlineData(vbTab, "Tab")>
    Public Sub ExportedContactsImportAgain(separator As String, tag As String)
        Dim exported As String = IO.Path.Combine(_folder, tag & "-export.csv")
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ImportGoogleCsv(tag)
                       UiHarness.SavePath = exported
                       ' Comma and tab exports come from two different menu items. The same path
                       ' is then imported again, so each contact ends up stored twice.
                       If separator = "," Then _start.Form.CutMenuItem.PerformClick() Else _start.Form.PasteEntryMenuItem.PerformClick()
                       _start.Form.UndoMenuItem2.PerformClick()
                   End Sub)
        Dim lines() As String = IO.File.ReadAllLines(exported)
        Assert.StartsWith("Name" & separator & "Given Name" & separator, lines(0))
        ' 96 cells in the export header, counted with the same separator.
        Assert.Equal(96, lines(0).Split(CChar(separator)).Length)
        ' Both contacts came back a second time, field for field.
        Dim records = Contacts(tag)
        For Each name In {"Anna " & tag, "Carl " & tag}
            ' Each name must be found exactly twice, once from the first import and once from the
            ' re-import, with all fields equal.
            Dim pair = records.Where(Function(r) r(3) = name).ToList()
            Assert.Equal(2, pair.Count)
            Assert.Equal(pair(0), pair(1))
        Next
        ' Field 24 of Anna's last copy lists her addresses, with items split by ChrW(17) and parts
        ' by ChrW(31). The first parts, Home and Work, are the CSV's two address types in order,
        ' kept through export and import.
        Assert.Equal({"Home", "Work"}, records.Last(Function(r) r(4) = "Anna")(24).Split(ChrW(17)).Select(Function(item) item.Split(ChrW(31))(0)))
        ' Each imported contact carries its own hash, the one the integrity check computes.
        For Each r As DataRow In Database.QueryTable(AppConfig.GetQueryByKey("c4527"), "").Select("p=11")
            Assert.Equal(CStr(r("t")), Database.GetRecordHash(CULng(r("a")), CLng(r("e")), CStr(r("b")), CStr(r("f")), CStr(r("s"))))
        Next
    End Sub

    <Fact>
    Public Sub BirthdayWithoutAYearShowsAndEveryEventIsKeptByTheEditor()
        Dim card As String = "", editor As String = ""
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ' Anna gets an Anniversary on 12 June 2010 and an Other event on 1
                       ' September 2015.
                       ImportGoogleCsv("Yearless", "Anniversary,2010-06-12,Other,2015-09-01")
                       With Global.Dralano.My.MyProject.Forms.ContactsForm
                           .ContactList.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Anna Yearless").Selected = True
                           ' The card shown for the selected contact, read as HTML.
                           card = .DetailsBrowser.Document.Body.InnerHtml
                           UiHarness.Respond = Function(d)
                                                  ' A ContactForm whose birthday picker is not visible
                                                  ' yet is claimed without acting and left alone until
                                                  ' the picker shows, in the same way the
                                                  ' ContactPicker responder below waits for its lists.
                                                  ' Any other form returns False.
                                                  If Not TypeOf d Is ContactForm OrElse Not DirectCast(d, ContactForm).BirthdayPicker.Visible Then Return TypeOf d Is ContactForm
                                                  ' The picker's text holds only day and month, and is
                                                  ' compared with 5 March formatted as dd MMMM.
                                                  editor = DirectCast(d, ContactForm).BirthdayPicker.Text
                                                  ' Both events are put in the calendar.
                                                  For Each box In AllControls(DirectCast(d, ContactForm).DatesPanel).OfType(Of CheckBox)() : box.Checked = True : Next
                                                  DirectCast(d, ContactForm).OkButton.PerformClick()
                                                  Return True
                                              End Function
                           .EditButton.PerformClick()
                           UiHarness.Respond = Nothing
                       End With
                   End Sub)
        ' No message mentioning Date means the year-less birthday raised no date error.
        Assert.Empty(UiHarness.Messages.Where(Function(m) m.Contains("Date")))
        ' Format "M" gives day and month in the current culture, so the year 2000 never shows.
        Assert.Contains(Format(#3/5/2000#, "M"), card)
        Assert.Equal(Format(#3/5/2000#, "dd MMMM"), editor)
        Dim anna As String() = Contacts("Yearless").First(Function(r) r(4) = "Anna")
        ' After the editor saved, field 17 still holds the year-less birthday as imported.
        Assert.Equal("--03-05", anna(17))
        ' Saving writes each event back in its place among the others.
        Assert.Equal({"Anniversary", "Other"}, anna(29).Split(ChrW(17)).Select(Function(d) d.Split(ChrW(31))(0)))
        ' Each event put in the calendar reads back under the id of its own row.
        Dim titles = Database.QueryTable("select a,b from tt where d=0 and p=19 and q=1;", "").Rows.Cast(Of DataRow).Select(Function(r) CipherHelper.DecryptTitle(CULng(r("a")), 12, CStr(r("b")), 0, -1, False, False))
        ' Anna's Other event appears in the calendar titled with her display name and the event
        ' type.
        Assert.Contains("Anna Yearless: Other", titles)
    End Sub

    <Fact>
    Public Sub QuotedHeaderImportsAndAGroupJoinsItsLabelWhateverItsCase()
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ImportGoogleCsv("Quoted")
                       Dim file As String = IO.Path.Combine(_folder, "quoted-header.csv")
                       ' A second file whose header cells are quoted and whose only group,
                       ' "friends quoted", differs from the first import's "Friends Quoted" by
                       ' case alone.
                       IO.File.WriteAllText(file, """Name"",""Given Name"",""Family Name"",""Group Membership""" & vbCrLf & """Dora Quoted"",""Dora"",""Quoted"",""friends quoted ::: * My Contacts""" & vbCrLf)
                       UiHarness.SavePath = file
                       _start.Form.UndoMenuItem2.PerformClick()
                   End Sub)
        ' Dora's given name landing in field 4 shows that the quoted header was matched.
        Assert.Equal("Dora", Contacts("Quoted").Single(Function(r) r(3) = "Dora Quoted")(4))
        ' With labels, field 1 holds label ids. Dora's being equal to Anna's means her group
        ' joined the existing label instead of making a new one.
        Assert.Equal(Contacts("Quoted", True).Single(Function(r) r(3) = "Anna Quoted")(1), Contacts("Quoted", True).Single(Function(r) r(3) = "Dora Quoted")(1))
    End Sub

    <Fact>
    Public Sub ExportThatCannotBeWrittenIsReported()
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ImportGoogleCsv("Unwritten")
                       UiHarness.Messages.Clear()
                       UiHarness.SavePath = "/proc/contacts.csv"      ' no file can be made there
                       ' CutMenuItem is the comma export, as in the round-trip test.
                       _start.Form.CutMenuItem.PerformClick()
                   End Sub)
        ' After the question whether to export all, the failure.
        Assert.Contains("contacts.csv", UiHarness.Messages.Last())
    End Sub

    <Fact>
    Public Sub ImportedLabelsAreOfferedAndFilterTheList()
        Dim offered As New List(Of String), listed As New List(Of String)
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ' A second import adds its own labels beside those of the first.
                       ImportGoogleCsv("LabelsA")
                       ImportGoogleCsv("LabelsB")
                       ' The label names offered in the category combo, read from each
                       ' CategoryItem.
                       offered.AddRange(_start.Form.CategoryCombo.Items.Cast(Of CategoryItem).Select(Function(i) i.c1375))
                       ' Choosing Golf LabelsB filters the contacts list down to its members.
                       _start.Form.CategoryCombo.SelectedIndex = offered.IndexOf("Golf LabelsB")
                       listed.AddRange(Global.Dralano.My.MyProject.Forms.ContactsForm.ContactList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                       ' Set back to index 0 so the filter does not carry into later tests.
                       _start.Form.CategoryCombo.SelectedIndex = 0
                   End Sub)
        Assert.Contains("Friends LabelsA", offered)
        Assert.Contains("Golf LabelsB", offered)
        ' Carl LabelsA belongs to Golf LabelsA, a label of its own, so only Carl LabelsB is
        ' listed.
        Assert.Equal({"Carl LabelsB"}, listed)
    End Sub

    <Fact>
    Public Sub PickedContactIsHandedBackToTheCaller()
        Dim key As ULong, name As String = "", result As DialogResult
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ImportGoogleCsv("Picked")
                       ' Claims the picker and waits until its list holds both imported contacts,
                       ' then chooses Carl by exact text; FindStringExact gives -1 when the text
                       ' is absent.
                       UiHarness.Respond = Function(d)
                                              If Not TypeOf d Is ContactPicker Then Return False
                                              With DirectCast(d, ContactPicker)
                                                  ' The lists are bound by the picker's timer after it shows.
                                                  If .ContactList.Items.Count < 2 Then Return True
                                                  .ContactList.SelectedIndex = .ContactList.FindStringExact("Carl Picked")
                                                  .OkButton.PerformClick()
                                              End With
                                              Return True
                                          End Function
                       ' As the transaction form and the calendar call it.
                       With Global.Dralano.My.MyProject.Forms.ContactPicker
                           .SelectedCategoryId = 9999
                           ' ShowDialog returns only after OK, with the chosen key and name left
                           ' on the picker.
                           result = .ShowDialog()
                           key = .SelectedKey
                           name = .SelectedName
                       End With
                       UiHarness.Respond = Nothing
                   End Sub)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("Carl Picked", name)
        ' The returned key must be the row of Carl's record: decrypted under that key, its display
        ' name is Carl Picked, and Single requires exactly one such row.
        Assert.Equal("Carl Picked", Database.QueryTable("select a,b from tt where a=" & key & ";", "").Rows.Cast(Of DataRow).Select(Function(r)
                                                                                                                                     Dim record As New CipherHelper.ContactRecord
                                                                                                                                     CipherHelper.DecryptRecord(r("b").ToString, 11, record.c3767, record.c2018, key)
                                                                                                                                     Return record.c3767(3)
                                                                                                                                 End Function).Single())
    End Sub

    ''' <summary>Saves a record of a module as its form does: the fields in b, the title in f, the module's own columns.</summary>
    Private Function SaveRecord(kind As Byte, fields() As String, title As String, columns As String) As ULong
        ' The id is a fresh stamp. The pause keeps apart the four saves below, made one after
        ' another, because each kind's id must be told apart in the Find list.
        Dim id As ULong = Database.GetNowStamp()
        Threading.Thread.Sleep(2)
        ' The title is stored the way the forms store it, with owner tag and level 0 in front,
        ' encrypted under the same id.
        title = CipherHelper.EncryptField(Chr(AppSettings.DefaultTag) & Chr(0) & title, id, AppSettings.DefaultTag, Nothing)
        ' columns starts with a comma so it can be appended after the b and f assignments.
        Database.Execute(Database.BuildSaveSql("b='" & CipherHelper.EncryptRecord(fields, Nothing, id, Nothing) & "',f='" & title & "'" & columns, id, kind, 0, 0), False, "")
        Return id
    End Function

    ''' <summary>For a user whose group has no right to the contacts, so the Find list leaves them out.</summary>
    <Fact>
    Public Sub FindFindsOneRecordOfEachKindAndOpensItInItsView()
        Dim tag As String = AppSettings.DefaultTag.ToString
        Dim day As Date = Today.AddDays(3)
        ' The event starts at 10:00 three days from today, as a time index from the same base date
        ' the calendar tests use, and ends 6 index steps later.
        Dim start As Integer = DateHelper.ToTimeIndex(day.AddHours(10), #3/20/1997#)
        ' One record per kind, each with quokka in its searchable text: a calendar event (12), a
        ' note (14), a task (15) and a budget entry (17), as the views checked below show. Every
        ' field 0 is the user's own tag.
        Dim records As New Dictionary(Of Integer, ULong) From {
            {12, SaveRecord(12, {tag, "0", start.ToString, (start + 6).ToString, "0", "0", "-1", "", "quokka meeting", "", ""}, "", ",g=0,k=" & start)},
            {14, SaveRecord(14, {tag, "0", Now.ToString, Now.ToString, "quokka note", "the quokka sleeps"}, "quokka note", ",g=0")},
            {15, SaveRecord(15, {tag, "0", "feed the quokka", ""}, "feed the quokka", ",g=0,q=0,x=0,y=0,i=0,j=0,k=0")},
            {17, SaveRecord(17, {tag, "0", "quokka food", "", Format(Today, "yyyy-MM-dd"), "12500", "1", "0", "", "0", "0", "EUR"}, "", ",q=0,i=" & DateHelper.ToDayNumber(Today, #4/28/1989#))}}
        ' Kept so it can be restored in Finally.
        Dim rights As Dictionary(Of Integer, Integer) = AppSettings.AuthLevels
        Dim found As New List(Of String), opened As New List(Of String)
        Try
            ' A copy without module 11, so contacts are left out of Find for this user.
            AppSettings.AuthLevels = rights.Where(Function(r) r.Key <> 11).ToDictionary(Function(r) r.Key, Function(r) r.Value)
            OnUiThread(Sub()
                           _start.Form.SwitchView(0)
                           For Each kind In records.Keys
                               ' busy makes each opening of Find be driven once; a later call for
                               ' the same opening is claimed without clicking again.
                               Dim busy As Boolean = False
                               UiHarness.Respond = Function(d)
                                                      If Not TypeOf d Is FindDialog Then Return False
                                                      If busy Then Return True
                                                      busy = True
                                                      With DirectCast(d, FindDialog)
                                                          .SearchTextBox.Text = "quokka"
                                                          .FindButton.PerformClick()
                                                          ' The results of the first search are kept, each as
                                                          ' module and title.
                                                          If found.Count = 0 Then found.AddRange(.ResultsList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ": " & i.SubItems(1).Text))
                                                          ' The result whose Tag is this kind's record id is
                                                          ' selected and opened.
                                                          .ResultsList.Items.Cast(Of ListViewItem).First(Function(i) i.Tag.ToString = records(kind).ToString).Selected = True
                                                          .GotoButton.PerformClick()
                                                      End With
                                                      Return True
                                                  End Function
                               ' ContactButton, as clicked here, opens the Find dialog the
                               ' responder drives.
                               _start.Form.ContactButton.PerformClick()
                               With Global.Dralano.My.MyProject.Forms
                                   ' Notes, tasks and budget show the opened record as the
                                   ' selected item of their list. The calendar has no list here,
                                   ' so it is checked by the day its mini month selects.
                                   Dim selected As ListView = If(kind = 14, .NotesForm.NoteList, If(kind = 15, CType(.TaskListForm.TaskList, ListView), If(kind = 17, .BudgetForm.FileListView, Nothing)))
                                   ' Each entry pairs the active form's code with whether the
                                   ' opened view shows this record.
                                   opened.Add(_start.Form.ActiveFormCode & " " & If(selected Is Nothing, .CalendarForm.MiniMonthView.SelectionStart.Date = day, String.Join(",", selected.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Tag.ToString)) = records(kind).ToString))
                               End With
                           Next
                           UiHarness.Respond = Nothing
                       End Sub)
        Finally
            ' Restored even when a step fails, so other tests keep the full rights.
            AppSettings.AuthLevels = rights
        End Try
        ' The list follows the order Find gives, not the order in which the records were saved.
        Assert.Equal({"Calendar: quokka meeting", "Tasks: feed the quokka", "Notes: quokka note", "Budget: quokka food"}, found)
        ' Each kind opened in the view whose code matches it.
        Assert.Equal({"12 True", "14 True", "15 True", "17 True"}, opened)
        ' No message, so the missing contact rights caused no error during the search.
        Assert.Empty(UiHarness.Messages)
    End Sub
End Class
