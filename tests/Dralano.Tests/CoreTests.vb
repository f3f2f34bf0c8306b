Imports Xunit

''' <summary>
''' The main window's core jobs on a database the start created: the user's name after log-in, the
''' auto-lock, the integrity check, the restore of a local backup and Help > Website.
''' </summary>
<Collection("AppSettings")>
Public Class CoreTests
    Implements IClassFixture(Of StartFixture)
    ''' <summary>
    ''' The fixture instance outlives each test, so its form and database are shared by all tests of
    ''' this class. Tests that change the database, settings or harness values undo the change in a
    ''' Finally block so later tests start from the same state.
    ''' </summary>
    Private ReadOnly _start As StartFixture

    ''' <summary>
    ''' Because the class implements IClassFixture, xUnit passes the one StartFixture to this
    ''' constructor for every test.
    ''' </summary>
    Public Sub New(start As StartFixture)
        _start = start
    End Sub

    ''' <summary>File > Open of the fixture's database, logging in with the given passphrase.</summary>
    Friend Shared Sub Open(ByVal start As StartFixture, Optional ByVal passphrase As String = "correct horse 42")
        ' Log-in happens during OpenDatabase, so the harness passphrase is set before it. Clearing
        ' Messages means later assertions see only what this opening and the steps after it
        ' report.
        UiHarness.Passphrase = passphrase
        UiHarness.Messages.Clear()
        OnUiThread(Sub()
                       ' The loader wait and OpenDatabase run in the same UI-thread call, so the
                       ' database opens only after the wait returns.
                       WaitForLoader(start.Form)
                       start.Form.OpenDatabase(start.Path)
                   End Sub)
    End Sub

    <Fact>
    Public Sub StatusBarShowsTheUsersNameWithoutTheListMarker()
        Open(_start)
        ' The expected text is the localized label followed by ": alice" with nothing else around
        ' the name.
        Assert.Equal(Localization.GetText(4529, "") & ": alice", _start.Form.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub AutoLockHidesThePrivateRecordsAgain()
        Open(_start)
        OnUiThread(Sub()
                       _start.Form.PreviousToolButton.PerformClick()   ' Show private records (PIN)
                       ' The click must have logged the user in, because that is the state the
                       ' auto-lock has to undo.
                       Assert.True(AppSettings.IsLoggedIn)
                       ' A 100 ms interval makes the lock fire within the test. DoEvents keeps
                       ' messages flowing while this loop holds the UI thread, so the timer can
                       ' tick. The 5-second limit turns a lock that never comes into a failed
                       ' assertion instead of a hang.
                       _start.Form.AutoLockTimer.Interval = 100
                       Dim until As Date = Now.AddSeconds(5)
                       While AppSettings.IsLoggedIn AndAlso Now < until
                           Application.DoEvents()
                       End While
                   End Sub)
        Assert.False(AppSettings.IsLoggedIn)
        ' After the lock, the log-in menu item can be used again.
        Assert.True(_start.Form.LogMenuItem2.Enabled)
    End Sub

    <Fact>
    Public Sub IntegrityCheckPassesANewDatabaseAndFailsATamperedRow()
        Open(_start)
        ' The text after this prefix is the count of failing rows, 0 for the new database and 1
        ' after the change below.
        Dim failing As String = Localization.GetText("w2878", "") & ": "
        OnUiThread(Sub() _start.Form.ToolsMenuItem.PerformClick())
        ' Single() also checks that the check reported exactly one message.
        Assert.Contains(failing & "0  (", UiHarness.Messages.Single())
        ' The p=3 row's time changes without its hash.
        Database.Execute(AppConfig.UpdateStatementPrefix & " e=e+1 where " & AppConfig.ParamThreeFilter & ";", False, "")
        ' The Finally subtracts the same 1 again, so the row matches its hash and later tests see
        ' a passing database.
        Try
            OnUiThread(Sub() _start.Form.ToolsMenuItem.PerformClick())
            ' Last() is used because Messages now holds the reports of both checks.
            Assert.Contains(failing & "1  (", UiHarness.Messages.Last())
        Finally
            Database.Execute(AppConfig.UpdateStatementPrefix & " e=e-1 where " & AppConfig.ParamThreeFilter & ";", False, "")
        End Try
    End Sub

    ''' <summary>Settings saved with a change while Contacts shows: its module stays checked, so Contacts stays shown.</summary>
    <Fact>
    Public Sub SavedSettingsKeepTheListedViewWhoseModuleStaysOn()
        Open(_start)
        Dim views As New List(Of Integer)
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       ' Both passes save a changed value, and ActiveFormCode is recorded after
                       ' each save. The expected result is {11, 11}, view 11 both times.
                       For Each change As Integer In {1, -1}   ' the auto-lock minutes one up, then back
                           Using settings As New BackupSettingsForm
                               settings.Show()
                               settings.IntervalMinutes.Value += change
                               settings.CancelButton.PerformClick()   ' OK
                           End Using
                           views.Add(_start.Form.ActiveFormCode)
                       Next
                   End Sub)
        Assert.Equal({11, 11}, views)
    End Sub

    <Fact>
    Public Sub RestoreReplacesTheOpenDatabaseWithItsBackup()
        Open(_start)
        ' The card's id is read before the backup. Finding the same id after the restore shows
        ' that the restored file is in use.
        Dim card As ULong = Database.QueryId(AppConfig.ParamThreeFilter, "", False)
        ' The old backup folder is kept for the Finally. Backups go to a "bkp" folder next to the
        ' fixture's database.
        Dim folder As String = SettingsStore.GetValue("LocalBackupDirectory", "", "", False)
        SettingsStore.SetValue("LocalBackupDirectory", IO.Path.Combine(IO.Path.GetDirectoryName(_start.Path), "bkp"), "", False)
        Try
            OnUiThread(Sub() _start.Form.OptionsMenuItem.PerformClick())   ' Backup database to local drive
            ' Single() checks that the backup reported one message, which is the copy's path. That
            ' path becomes SavePath for the restore below.
            UiHarness.SavePath = UiHarness.Messages.Single()               ' the copy made
            ' The card's status changes only in the open database after the backup, so the restore
            ' has something to undo.
            Database.SetStatus(card, 7)                                      ' the account card deleted
            UiHarness.AnswerYes = True
            OnUiThread(Sub()
                           WaitForLoader(_start.Form)
                           _start.Form.HelpMenuItem.PerformClick()   ' Restore database from local drive
                       End Sub)
            ' After the restore, the same path is open again and a primary table is loaded.
            Assert.Equal(_start.Path, AppSettings.DatabasePath)
            Assert.NotNull(AppSettings.PrimaryTable)
            Assert.Equal(card, Database.QueryId(AppConfig.ParamThreeFilter, "", False))
        Finally
            UiHarness.AnswerYes = False
            UiHarness.SavePath = _start.Path
            SettingsStore.SetValue("LocalBackupDirectory", folder, "", False)
            ' The status reset goes to the fixture's database file, leaving the card as the other
            ' tests expect it.
            Database.SetStatus(card, 0, _start.Path)
        End Try
    End Sub

    <Fact>
    Public Sub HelpWebsiteHandsTheAddressToTheBrowserAndTheProgramStaysOpen()
        ' GetTempFileName creates an empty file, so ReadAllText returns "" until the script writes
        ' its first argument into it.
        Dim got As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(got & ".sh", "echo ""$1"" > " & got)
        Dim browser As String = Environment.GetEnvironmentVariable("BROWSER")
        Environment.SetEnvironmentVariable("BROWSER", "sh " & got & ".sh")   ' what xdg-open starts, with no desktop
        Try
            OnUiThread(Sub() _start.Form.ValidateMenuItem.PerformClick())   ' Help > Website
            Dim until As Date = Now.AddSeconds(10)
            ' The browser runs as a separate process, so the test polls every 100 ms for up to 10
            ' seconds.
            While IO.File.ReadAllText(got) = "" AndAlso Now < until
                Threading.Thread.Sleep(100)
            End While
            ' Trim removes the newline that echo appends.
            Assert.Equal(AppConfig.GetConstantText(330), IO.File.ReadAllText(got).Trim())
            Assert.True(_start.Form.Visible)
        Finally
            ' Restoring the saved value puts BROWSER back as it was, or removes it when it was
            ' unset.
            Environment.SetEnvironmentVariable("BROWSER", browser)
            IO.File.Delete(got)
            IO.File.Delete(got & ".sh")
        End Try
    End Sub
End Class

''' <summary>Settings > Change passphrase, then the database opens with the new passphrase only.</summary>
<Collection("AppSettings")>
Public Class PassphraseChangeTests
    Implements IClassFixture(Of StartFixture)
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
    End Sub

    <Fact>
    Public Sub NewPassphraseOpensTheDatabaseAndTheOldIsRefused()
        ' Opens with the default passphrase, which the change dialog asks for as the current one.
        CoreTests.Open(_start)
        UiHarness.NewPassphrase = "Brand New Horse 42!"
        OnUiThread(Sub()
                       Using settings As New BackupSettingsForm
                           settings.Show()
                           settings.OptionsTabs.SelectTab("RestrictedTab")   ' asks the current passphrase
                           settings.ResetButton2.PerformClick()              ' Change passphrase: current, then the new one twice
                       End Using
                       ' Closing the database forces the next Open to log in again.
                       _start.Form.IndexMenuItem.PerformClick()             ' File > Close Database
                   End Sub)

        CoreTests.Open(_start)
        ' The old passphrase is refused with only the localized w2148 message, and no primary
        ' table is loaded.
        Assert.Equal({Localization.GetText("w2148", "")}, UiHarness.Messages)
        Assert.Null(AppSettings.PrimaryTable)

        CoreTests.Open(_start, "Brand New Horse 42!")
        Assert.Empty(UiHarness.Messages)
        ' The new passphrase opens with no message, and c3440 matches the fixture's DatabaseId.
        Assert.Equal(_start.DatabaseId, AppSettings.c3440)
    End Sub
End Class
