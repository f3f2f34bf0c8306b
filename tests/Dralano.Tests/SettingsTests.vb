Imports Xunit

' AppSettings is the program's one state, so the test classes that set it must not run side by side.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The organiser's state: settings shared with the reminder, the user's settings record, the rights
''' tables, the category lists, the recurrence rules and the folder tree, each through its own code
''' on a database file of its own.
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own uniquely named database
    ''' file.
    ''' </summary>
    Private ReadOnly _database As String = IO.Path.Combine(IO.Path.GetTempPath(), "state-" & Guid.NewGuid().ToString("N") & ".mydb")
    ''' <summary>
    ''' 1024 bytes, filled in the constructor.
    ''' </summary>
    Private ReadOnly _sessionTable(1023) As Byte

    Public Sub New()
        ' The fixed seed gives the same bytes on every run and in every instance.
        Dim random As New Random(7)
        random.NextBytes(_sessionTable)
        AppSettings.DatabasePath = _database
        ' Creates the schema in the new file before a session is opened on it.
        Database.Execute(Database.GetSchemaSql(), False, _database)
        OpenSession()
    End Sub

    Private Sub OpenSession()
        ' A clone is passed, so changes to PrimaryTable never reach _sessionTable, and OpenSession
        ' can rebuild the same session after CloseDatabase.
        AppSettings.PrimaryTable = CType(_sessionTable.Clone(), Byte())
        AppSettings.CurrentUserId = 5
        AppSettings.DefaultTag = 1
        ' ModulesAndRightsFollowTheUsersGroup checks these entries: modules 12 and 70 on, 11 off,
        ' and FeatureRights(7) including bit 8.
        AppSettings.AuthLevels = New Dictionary(Of Integer, Integer) From {{12, 1}, {11, 0}, {70, 8}, {7, 15}, {15, 1}}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The database is closed first, then the path is cleared and the file deleted.
        AppSettings.CloseDatabase(0, False)
        AppSettings.DatabasePath = ""
        IO.File.Delete(_database)
    End Sub

    <Fact>
    Public Sub LastOpenDatabaseSavedByTheOrganiserIsReadByTheReminder()
        ' LastOpenDatabase is shared per user outside this database, so the old value is saved and
        ' put back in Finally.
        Dim before As String = SettingsStore.GetValue("LastOpenDatabase", "", "", True)
        Try
            SettingsStore.SaveValue("LastOpenDatabase", _database, "", True)
            ' Written through SettingsStore and read through RegistrySettings; both must reach the
            ' same value.
            Assert.Equal(_database, RegistrySettings.GetOrCreateRegistryValue("LastOpenDatabase", "", "", True))
        Finally
            SettingsStore.SetValue("LastOpenDatabase", before, "", True)
        End Try
    End Sub

    <Fact>
    Public Sub EachProfileKeepsItsOwnSettingsAndAbsentValuesGiveTheDefault()
        ' Fresh GUID-based profile names ensure that no earlier run left values under them.
        Dim profileA As String = "p" & Guid.NewGuid().ToString("N"), profileB As String = "p" & Guid.NewGuid().ToString("N")
        SettingsStore.SetValue("CatClass", "7", profileA, False)
        Assert.Equal("7", SettingsStore.ReadValue("CatClass", "9999", profileA, False))
        ' profileB was never written, so the default comes back.
        Assert.Equal("9999", SettingsStore.GetValue("CatClass", "9999", profileB, False))
        ' The key under profileB does not exist, so the given default 6 is returned.
        Assert.Equal(6, SettingsStore.ReadRegistryValue("HKEY_CURRENT_USER", "Software\" & profileB, "iFirstDayOfWeek", 6))
    End Sub

    <Fact>
    Public Sub ModulesAndRightsFollowTheUsersGroup()
        AppSettings.LoadUserSettings(5)
        Assert.NotEqual(0, AppSettings.Modules(0))
        Assert.NotEqual(0, AppSettings.Modules(12))
        Assert.NotEqual(0, AppSettings.Modules(70))
        Assert.Equal(0, AppSettings.Modules(11))
        Assert.Equal(0, AppSettings.Modules(16))
        Assert.Equal(8, AppSettings.FeatureRights(7) And 8)
        Assert.Equal(0, AppSettings.FeatureRights(99))
    End Sub

    <Fact>
    Public Sub ModuleListTextFlagsEachModuleAndLeavesTheOthersOn()
        ' The test expects flag 1 for 12 and 30, and 0 for 11 and 70.
        Dim flags = AppSettings.c0096("0c10b046" & "0")
        Assert.Equal(1, flags(12))
        Assert.Equal(0, flags(11))
        Assert.Equal(0, flags(70))
        Assert.Equal(1, flags(30))
    End Sub

    <Fact>
    Public Sub SettingsAndPinStoredBySettingsAreReadAtTheNextLogin()
        AppSettings.LoadUserSettings(5)
        AppSettings.Values(10) = "42"
        AppSettings.SetSessionCode("4711", True)
        ' Closing the database clears the session, so GetPin returns an empty string until the
        ' next login.
        AppSettings.CloseDatabase(0, False)
        Assert.Equal("", AppSettings.GetPin())

        ' The same table and user are loaded again; the PIN and option 10 must come back from the
        ' stored settings record.
        OpenSession()
        AppSettings.LoadUserSettings(5)
        Assert.Equal("4711", AppSettings.GetPin())
        ' The default "7" must not appear, because "42" was stored.
        Assert.Equal("42", AppSettings.GetOption(10, "7"))
    End Sub

    <Fact>
    Public Sub CategoryListShowsTheUsersStoredCategoriesBetweenTheChosenEntries()
        Dim crypto As New EncryptionHelper
        Dim separator As String = ChrW(17)
        For Each owner In {"9", "5"}
            ' Adding the owner to the now stamp gives the two records different ids.
            Dim id As ULong = Database.GetNowStamp() + CULng(owner)
            ' Fields are joined with ChrW(17); the stored ids 1 and 2 carry the names Work and
            ' Home.
            Dim b As String = crypto.EncryptWithMetadata(owner & separator & "1" & separator & "0" & separator & "Work" & separator & "2" & separator & "0" & separator & "Home", id, -1, Nothing)
            Database.Execute(Database.BuildSaveSql("q=15,b='" & b & "'", id, 10, 0, 0), False, "")
        Next

        Dim list As New CategoryList(10, 15, -1, True, True, True, True, False)
        ' The stored ids appear between "9999" at the start and "9998" at the end.
        Assert.Equal({"9999", "1", "2", "0", "9998"}, list.Select(Function(item) item.c3999).ToArray())
        Assert.Equal("Home", list.GetDisplayName("2"))
        Assert.Equal(2, list.c0328("2"))
        ' Position 9 lies past the five entries, so the given default comes back.
        Assert.Equal("-1", list.GetValueAt(9, "-1"))
    End Sub

    <Fact>
    Public Sub AnExcludedDayStandsWhereTheReminderReadsIt()
        Dim day As Date = #5/14/2025#
        ' The day's count from the base date, written as four hex digits.
        Dim hexDay As String = DateTimeHelpers.IntToHex(DateTimeHelpers.CountDaysBetween(day, #3/20/1997#), 4)
        Dim rule As String = EventStore.ApplyRecurrenceStart("114401", hexDay, False)
        Assert.Equal("114401", rule.Substring(0, 6))
        ' The rule keeps its first six characters and carries the excluded day from position 14.
        Assert.Equal(hexDay, rule.Substring(14))
        ' Applying the same day again leaves the rule unchanged, so a day is never listed twice.
        Assert.Equal(rule, EventStore.ApplyRecurrenceStart(rule, hexDay, False))
        Assert.True(Array.IndexOf(EventStore.GetExceptionDates(rule), day) >= 1)
        ' With True the day is removed, leaving the six leading characters and eight zeros.
        Assert.Equal("114401" & "00000000", EventStore.ApplyRecurrenceStart(rule, hexDay, True))
    End Sub

    <Fact>
    Public Sub LastOccurrenceIsWhereTheCountOfOccurrencesEnds()
        Dim first As Date = #6/2/2025#
        ' Starting 2 June 2025 with five occurrences, the last one is expected on 30 June.
        Dim last As Date = EventStore.GetLastOccurrence(1, first, 5, first, 2, "0101000", 0, 0)
        Assert.Equal(#6/30/2025#, last)
        ' Counting from the first to the last date gives 5 again, so the two functions agree.
        Assert.Equal(5, EventStore.CountOccurrences(1, first, last, 2, "0101000", 0, 0))
        Assert.Equal(3, EventStore.CountOccurrences(5, #1/1/2025#, #12/31/2025#, 4, "0000000", 4, 5))
    End Sub

    <Fact>
    Public Sub FolderTreeIsLoadedAsItWasSaved()
        ' Controls are made on the one UI thread the tests share.
        OnUiThread(Sub()
                       Dim tree As New TreeView
                       Dim root As TreeNode = tree.Nodes.Add("Documents")
                       root.Tag = "0"
                       root.Nodes.Add("Taxes & bills").Tag = "3"
                       root.Nodes(0).Nodes.Add("2024").Tag = "7"

                       Dim copy As New TreeView
                       ' Round trip: the saved text of one tree is loaded into an empty one.
                       TreeSerializer.LoadTree(TreeSerializer.SaveTree(tree), copy)
                       ' The & in a node's text survives the round trip.
                       Assert.Equal("Taxes & bills", copy.Nodes(0).Nodes(0).Text)
                       Assert.Equal("7", copy.Nodes(0).Nodes(0).Nodes(0).Tag)
                       ' After loading, the tree's own Tag is "7", the highest node tag, and
                       ' NewNodeTag gives the next one, "8".
                       Assert.Equal("7", copy.Tag)
                       Assert.Equal("8", TreeSerializer.NewNodeTag(copy.Tag.ToString))
                   End Sub)
    End Sub

    ''' <summary>Opening a database from before column u adds it (as OpenDatabase does) and stamps and rehashes each record.</summary>
    <Fact>
    Public Sub AnOldDatabaseGainsColumnUAndItsRecordsAreStampedAndRehashed()
        Dim id As ULong = Database.GetNowStamp(), stamp As Long = Database.GetTimestamp(-1440)
        ' A record is saved with its computed hash, and column u is dropped in the same batch, so
        ' the file looks like one from before that column.
        Database.Execute(Database.BuildSaveSql("b='note',t='" & Database.ComputeRecordHash(id, stamp, "note", "", "") & "'", id, 14, 0, stamp) & "ALTER TABLE tt DROP COLUMN u;", False, "")
        Try
            ' EnsureColumn runs on the shared UI thread.
            OnUiThread(Sub() Database.EnsureColumn("u", 2))
        Finally
            ' The backup the upgrade leaves beside the database, <database>.yyMMddHHmmss.
            For Each copy In IO.Directory.GetFiles(IO.Path.GetDirectoryName(_database), IO.Path.GetFileName(_database) & ".*").Where(Function(f) f <> _database)
                IO.File.Delete(copy)
            Next
        End Try
        Dim row As DataRow = Database.QueryRow("a=" & id)
        ' The upgrade must give the record a new stamp and a hash that matches it.
        Assert.NotEqual(stamp, CLng(row("e")))
        Assert.Equal(Database.GetRecordHash(id, CLng(row("e"))), CStr(row("t")))
    End Sub

    <Fact>
    Public Sub TheDaysBackupIsACopyOfTheDatabaseInTheChosenFolder()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "bkp-" & Guid.NewGuid().ToString("N"))
        ' The default Nothing lets Finally tell an absent value from a set one, and delete it
        ' instead of writing it back.
        Dim before As String = SettingsStore.GetValue("LocalBackupDirectory", Nothing, "", False)
        Try
            SettingsStore.SetValue("LocalBackupDirectory", folder, "", False)
            ' After Initialize, Poll makes the day's backup in the chosen folder.
            BackupManager.Initialize()
            BackupManager.Poll()
            Dim copies() As String = IO.Directory.GetFiles(folder)
            ' Exactly one file is expected, byte for byte equal to the database.
            Assert.Single(copies)
            Assert.Equal(IO.File.ReadAllBytes(_database), IO.File.ReadAllBytes(copies(0)))
        Finally
            Using key = RegistrySettings.OpenSettingsKey("", False)
                If before Is Nothing Then key.DeleteValue("LocalBackupDirectory") Else key.SetValue("LocalBackupDirectory", before)
            End Using
            ' The temporary folder is removed only if the backup created it.
            If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
