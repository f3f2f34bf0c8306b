Imports Xunit

''' <summary>
''' The office (a customer's consultation with a service line from the catalogue, his
''' appointments), the licence window, About and the budget categories, on the database the start
''' created (the fixture of StartTests).
''' </summary>
Partial Public Class StartTests

    ''' <summary>
    ''' Pumps the message loop with DoEvents, so timers and posted messages on the UI thread keep
    ''' running while the condition is polled; after 20 seconds it returns without failing and
    ''' leaves the caller's assertions to notice.
    ''' </summary>
    Private Shared Sub WaitUntil(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not done() AndAlso Now < until
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' View > Customers; a new customer is added with the view's own button, which selects him.
    ''' Dialogs not named here are answered by the test's own answer, then by the harness.
    ''' </summary>
    Private Function OpenCustomer(ByVal lastName As String, ByVal answer As Func(Of Form, Boolean)) As CustomerForm
        Dim office As CustomerForm = Nothing
        ' ContactForm is filled as "Bob" with the given last name and display name "<lastName>,
        ' Bob", then confirmed; returning True tells the harness the dialog was handled.
        UiHarness.Respond = Function(dialog)
                                    If Not TypeOf dialog Is ContactForm Then Return answer(dialog)
                                    With DirectCast(dialog, ContactForm)
                                        .FirstNameBox.Text = "Bob"
                                        .LastNameBox.Text = lastName
                                        .DisplayNameBox.Text = lastName & ", Bob"
                                        .OkButton.PerformClick()
                                    End With
                                    Return True
                                End Function
        OnUiThread(Sub()
                       _start.Form.FeatureMenuItem30.PerformClick()
                       ' The default instance from My.Forms is the one the menu click showed, so
                       ' the test drives the same window.
                       office = Global.Dralano.My.MyProject.Forms.CustomerForm
                       ' The add is clicked only once LoadTimer has been disabled, that is, after
                       ' the view's timed load has finished.
                       WaitUntil(Function() Not office.LoadTimer.Enabled)
                       office.cmdAddContact.PerformClick()
                   End Sub)
        Return office
    End Function

    <Fact>
    Public Sub CreatorHoldsTheRightsOfTheOfficeServices()
        ' Open prepares the fixture's database before each test in this class.
        Open()
        ' 32 shows a consultation's files, 37 its service lines and the catalogue (CustomerForm).
        Assert.Equal(15, AppSettings.FeatureRights(32))
        ' Both feature entries are expected to hold 15 for the user who created the database.
        Assert.Equal(15, AppSettings.FeatureRights(37))
    End Sub

    ''' <summary>
    ''' The catalogue gets a service (the service dialog's edit button), the consultation a line of
    ''' it, given a note before the save; the stored line, confirmed unchanged and then deleted in
    ''' an edit that is cancelled, stays as saved.
    ''' </summary>
    <Fact>
    Public Sub ServiceLineFromTheCatalogueIsSavedWithItsAmount()
        Open()
        ' Format uses the current culture, so the typed price and the expected list text match; in
        ' en-US 80.5 becomes "80.50".
        Dim price As String = Format(80.5D, "0.00")
        Dim saved As String() = Nothing
        Dim kept As String() = Nothing
        Dim unchanged As String = Nothing
        Try
            ' ServiceAddForm is answered more than once; its _selectionText and _pendingId fields
            ' tell the visits apart. Any other dialog returns False and goes to the harness.
            Dim office = OpenCustomer("Service", Function(dialog)
                                                     If TypeOf dialog Is ServicePriceForm Then
                                                         With DirectCast(dialog, ServicePriceForm)
                                                             ' Adds a catalogue entry named "Consultation hour"
                                                             ' with the price, confirms it, and goes back to the
                                                             ' service dialog.
                                                             .AddButton.PerformClick()
                                                             .NameTextBox.Text = "Consultation hour"
                                                             .PriceTextBox.Text = price
                                                             .ConfirmButton.PerformClick()
                                                             .BackButton.PerformClick()
                                                         End With
                                                     ElseIf TypeOf dialog Is ServiceAddForm Then
                                                         With DirectCast(dialog, ServiceAddForm)
                                                             ' On the first visit nothing is chosen yet:
                                                             ' EditButton opens the catalogue, which the
                                                             ' ServicePriceForm branch fills, and the new entry
                                                             ' is then picked by its exact name.
                                                             If ._selectionText = "" Then
                                                                 .EditButton.PerformClick()
                                                                 .ItemComboBox.SelectedIndex = .ItemComboBox.FindStringExact("Consultation hour")
                                                             ' A line with a nonzero _pendingId is a stored one
                                                             ' and is confirmed without changes; the later check
                                                             ' of its state relies on this.
                                                             ElseIf ._pendingId = 0 Then
                                                                 .NoteTextBox.Text = "Paid in cash"   ' the new line, not yet saved
                                                             End If
                                                             .ConfirmButton.PerformClick()
                                                         End With
                                                     Else
                                                         Return False
                                                     End If
                                                     Return True
                                                 End Function)
            ' A Func, so it reads the list when called; it joins columns 1 and 2 of each row, for
            ' example "Consultation hour 80.50".
            Dim lines = Function() office.ServiceListView.Items.Cast(Of ListViewItem)().Select(Function(line) line.SubItems(1).Text & " " & line.SubItems(2).Text).ToArray()
            OnUiThread(Sub()
                           ' New note, then the service dialog (first visit); reselecting row 0
                           ' and editing it reopens the dialog on the unsaved line, where the note
                           ' is added, and OK saves.
                           office.AddConsultButton.PerformClick()
                           office.NoteTextBox.Text = "First consultation"
                           office.AddServiceButton.PerformClick()
                           office.ServiceListView.Items(0).Selected = True
                           office.EditRowButton.PerformClick()
                           office.OkButton.PerformClick()
                           ' The saved note is selected again and its lines read back from the database.
                           saved = lines()
                       End Sub)
            ' Exactly one line is expected, carrying the catalogue name and the formatted price.
            Assert.Equal({"Consultation hour " & price}, saved)
            ' In an edit the stored line is confirmed unchanged, then deleted; the edit is cancelled, another saved.
            OnUiThread(Sub()
                           office.EditButton.PerformClick()
                           office.ServiceListView.Items(0).Selected = True
                           office.EditRowButton.PerformClick()
                           ' The line's Tag is read right after the unchanged confirmation; its
                           ' leading field is its state.
                           unchanged = CStr(office.ServiceListView.Items(0).Tag)
                           office.ServiceListView.Items(0).Selected = True
                           ' AnswerYes is on only around the delete, so that confirmation box is
                           ' answered yes and later prompts are not.
                           UiHarness.AnswerYes = True
                           office.DeleteRowButton.PerformClick()
                           UiHarness.AnswerYes = False
                           ' Cancelling discards the deletion; a fresh edit saved without changes
                           ' must then read back the same lines as before.
                           office.CancelButton.PerformClick()
                           office.EditButton.PerformClick()
                           office.OkButton.PerformClick()
                           kept = lines()
                       End Sub)
        Finally
            ' The hooks are cleared even on failure, so the next test does not inherit these
            ' answers.
            UiHarness.Respond = Nothing
            UiHarness.AnswerYes = False
        End Try
        ' State 0: the line confirmed unchanged is not marked to be rewritten.
        Assert.StartsWith("0 ", unchanged)
        Assert.Equal(saved, kept)
    End Sub

    ''' <summary>Show all puts the customer's notes on one page; a note's &lt; and &amp; show as typed.</summary>
    <Fact>
    Public Sub ShowAllListsTheNotesAsTyped()
        Open()
        Dim page As String = Nothing
        Try
            ' The contact dialog is the only one answered; every other dialog goes to the harness.
            Dim office = OpenCustomer("Notes", Function(dialog) False)
            OnUiThread(Sub()
                           office.AddConsultButton.PerformClick()
                           office.NoteTextBox.Text = "Fees < 100 & paid"
                           office.OkButton.PerformClick()
                           ' Checking Show all replaces the note box text with the combined page;
                           ' it is unchecked afterwards to return to the single-note view.
                           office.ShowAllCheckBox.Checked = True
                           page = office.NoteTextBox.Text   ' the page given to the browser
                           office.ShowAllCheckBox.Checked = False
                       End Sub)
        Finally
            UiHarness.Respond = Nothing
        End Try
        ' The typed < and & must arrive HTML-encoded inside the paragraph.
        Assert.Contains(">Fees &lt; 100 &amp; paid</p>", page)
    End Sub

    <Fact>
    Public Sub CustomerAppointmentIsSavedInTheOfficeCalendar()
        Open()
        ' Tomorrow at 10:00, so the appointment lies in the future.
        Dim start As Date = Today.AddDays(1).AddHours(10)
        Dim listed As String() = Nothing
        Dim rows As DataTable
        Try
            ' EventEditForm gets the start time and is confirmed; other dialogs are left to the
            ' harness.
            Dim office = OpenCustomer("Appointment", Function(dialog)
                                                         If Not TypeOf dialog Is EventEditForm Then Return False
                                                         DirectCast(dialog, EventEditForm).StartPicker.Value = start
                                                         DirectCast(dialog, EventEditForm).OkButton.PerformClick()
                                                         Return True
                                                     End Function)
            OnUiThread(Sub()
                           office.AddPlanningButton.PerformClick()
                           ' Choosing the customer again reads his appointments from the database.
                           Dim customer As Integer = office.ContactComboBox.SelectedIndex
                           ' Assigning the same index would raise no change, so the combo moves to
                           ' 0 and back to make the view reload.
                           office.ContactComboBox.SelectedIndex = 0
                           office.ContactComboBox.SelectedIndex = customer
                           listed = office.ConsultationListView.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
                       End Sub)
            ' Reads columns g and k of the rows in tt with d=0 and p=12 whose m is the selected
            ' contact.
            rows = Database.QueryWithValues("select g,k from tt where d=0 and p=12 and m=@p0;", CLng(office.SelectedContactId))
        Finally
            UiHarness.Respond = Nothing
        End Try
        Assert.Equal({start.ToShortDateString & " " & start.ToString("HH:mm")}, listed)
        ' Single fails unless exactly one such row exists; its g must be 1000.
        Assert.Equal(1000L, CLng(rows.Rows.Cast(Of DataRow)().Single()("g")))
        ' k must equal the start converted by DateHelper.ToTimeIndex against the same base date
        ' the code passes.
        Assert.Equal(CLng(DateHelper.ToTimeIndex(start, #3/20/1997#)), CLng(rows.Rows(0)("k")))
    End Sub

    ''' <summary>Tools > License shows the backend stand-in's page; Next posts /ott and shows its refusal.</summary>
    <Fact>
    Public Sub LicenceWindowEndsInTheBackendsRefusal()
        Open()
        ' Free-port probe, as in NetworkTests: bind port 0, read the port, release it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(StartTests).Assembly.Location), "Backend.exe")
        Dim server As Process = Process.Start(New ProcessStartInfo(exe, port.ToString()) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim settings = Global.Dralano.My.MySettings.Default
        Dim backend As String = settings.backend_url
        Try
            server.StandardOutput.ReadLine()
            ' backend_url points at the local server; the Finally block restores the saved value.
            settings("backend_url") = "http://127.0.0.1:" & port
            OnUiThread(Sub()
                           ' Clearing the default instance makes the menu build a fresh
                           ' LicenseForm, which then uses the new URL.
                           Global.Dralano.My.MyProject.Forms.LicenseForm = Nothing
                           _start.Form.BackupMenuItem2.PerformClick()
                           With Global.Dralano.My.MyProject.Forms.LicenseForm
                               .NextButton.PerformClick()
                               .CancelButton.PerformClick()
                           End With
                       End Sub)
        Finally
            settings("backend_url") = backend
            server.Kill()
            server.WaitForExit()
        End Try
        ' The only message shown is the server's reply "0".
        Assert.Equal({"0"}, UiHarness.Messages)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTrialsEndRightAfterCreation()
        Dim about As String = ""
        ' SavePath answers the save dialog of File > New Database with second.mydb, beside the
        ' fixture's database.
        UiHarness.SavePath = IO.Path.Combine(IO.Path.GetDirectoryName(_start.Path), "second.mydb")
        UiHarness.Respond = Function(dialog)
                                    If Not TypeOf dialog Is AboutBox Then Return False
                                    about = DirectCast(dialog, AboutBox).DescriptionBox.Text
                                    DirectCast(dialog, AboutBox).CloseButton.PerformClick()
                                    Return True
                                End Function
        Try
            OnUiThread(Sub()
                           _start.Form.IndexMenuItem.PerformClick()       ' File > Close Database
                           ' With the expiry cleared, creating the database sets a new trial end,
                           ' which About then reports.
                           AppSettings.ExpiryDate = Date.MinValue          ' as the program starts
                           _start.Form.PasteMenuItem.PerformClick()       ' File > New Database
                           _start.Form.PrintMenuItem.PerformClick()       ' Help > About
                       End Sub)
        Finally
            UiHarness.Respond = Nothing
            ' The save path and the last-open entry go back to the fixture's database, so later
            ' tests reopen that file.
            UiHarness.SavePath = _start.Path
            SettingsStore.SetValue("LastOpenDatabase", _start.Path, "", True)
        End Try
        ' Expects today plus AppSettings.ExpiryDays after ": ".
        Assert.Contains(": " & CStr(Today.AddDays(AppSettings.ExpiryDays)), about)
    End Sub

    ''' <summary>The "…" beside the budget filter adds a category and saves; the filter stays on &lt; All &gt;.</summary>
    <Fact>
    Public Sub SavingTheBudgetCategoriesKeepsTheFilter()
        Open()
        Dim filter As Object = Nothing
        ' The exact-type check matches only a plain Form such as the one InputBox builds, never a
        ' program form derived from Form.
        UiHarness.Respond = Function(dialog)
                                    If TypeOf dialog Is CategoryForm Then
                                        DirectCast(dialog, CategoryForm).AddButton.PerformClick()
                                        DirectCast(dialog, CategoryForm).SaveButton.PerformClick()
                                    ElseIf dialog.GetType() Is GetType(Form) Then
                                        ' The name asked by InputBox.
                                        dialog.Controls.OfType(Of TextBox)().Single().Text = "Food"
                                        dialog.AcceptButton.PerformClick()
                                    Else
                                        Return False
                                    End If
                                    Return True
                                End Function
        Try
            OnUiThread(Sub()
                           _start.Form.FeatureMenuItem17.PerformClick()   ' View > Budget
                           Dim budget = Global.Dralano.My.MyProject.Forms.BudgetForm
                           ' The filter is set to "9999"; after Apply saves the categories and
                           ' reloads them, the same value must still be selected.
                           budget.CurrencySource.SelectedValue = "9999"
                           budget.ApplyButton.PerformClick()
                           filter = budget.CurrencySource.SelectedValue
                       End Sub)
        Finally
            UiHarness.Respond = Nothing
        End Try
        Assert.Equal("9999", filter)
    End Sub
End Class
