''' <summary>
''' The organiser's program-wide state: folders, the open database and its session keys, the
''' logged-in user with his rights, the user's numbered settings (Values) and the licence fields.
''' A Module, so CustomerForm can name its members without the prefix.
''' </summary>
Public Module AppSettings

#Region "Folders and paths"
    ''' <summary>Where new databases and the encrypted file store go; CloudFolderForm may move it.</summary>
    Public DataFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Dralano")
    Public ReadOnly Property ProfilesFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Dralano")
    ''' <summary>The "My docs" folder that receives the plain copies of opened attachments.</summary>
    Public ReadOnly Property DocumentsFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Dralano")
    Public ReadOnly Property ExportPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>Set by MainForm.PrepareWorkspace for the open profile and database.</summary>
    Public EncryptedFolder As String = "", TemplateFolder As String = "", WorkFolder As String = ""
    Public TempFolder As String = "", ModulesFolder As String = ""
    ''' <summary>The plain copy of an attachment while its program is being started.</summary>
    Public OpenedFilePath As String = ""

    Public ReadOnly Property UserProfilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
    Public ReadOnly Property DropboxFolderName As String = "Dropbox"
    Public ReadOnly Property OneDriveFolderName As String = "OneDrive"
    Public ReadOnly Property GoogleDriveFolderName As String = "Google Drive"

    Public Function IsCloudFolderAvailable(ByVal folderName As String) As Boolean
        Return IO.Directory.Exists(IO.Path.Combine(UserProfilePath, folderName))
    End Function
#End Region

#Region "Open database and session"
    Public DatabasePath As String = ""
    Public DatabaseId As ULong = 0
    ''' <summary>The database's ID (hex of the session table's hash); "" when none is open.</summary>
    Public c3440 As String = ""
    ''' <summary>The session table, masked with SecondaryTable (MainForm.XorWithSessionKey).</summary>
    Public PrimaryTable As Byte()
    Public ReadOnly SecondaryTable As Byte() = NewMask()
    ''' <summary>Profile key of the open database: settings section and profile folder name.</summary>
    Public UserSection As String = ""
    Public RecordKey As String = ""
    Public PasswordMask As String = "", KeyHashHex As String = "", ArchiveKey As String = ""
    Public ArchiveEnabled As Boolean = False
    Public ReadOnly Property ArchiveIndex As Integer = 0
    Public SqlitePassFile As String = "", DataEncryptionKey As String = ""
    Public SessionFileSet As Boolean = False
    Public UserLevel As Integer = 0, SaveFailCount As Integer = 0
    Public LatestRowId As ULong = 0
    Public ReadOnly Property HashSalt As String = ""
    ''' <summary>Rounds of the user-row verifier (column f of the p=2 rows).</summary>
    Public ReadOnly Property HashRounds As Integer = 10437
    ''' <summary>Rounds of the hash that keys the user record (MainForm.OpenDatabase uses 6771).</summary>
    Public ReadOnly Property KeyHashRounds As Integer = 6771
    Public ReadOnly Property RequiredDbVersion As Integer = 10
    ''' <summary>The private records are shown (PIN or passphrase given).</summary>
    Public IsLoggedIn As Boolean = False
    ''' <summary>Code of the view shown in the main window.</summary>
    Public c0624 As Integer = 0
    Public CleanupRequested As Boolean = False, IsModified As Boolean = False
    Public ReadOnly Property DeviceId As String = Environment.MachineName

    ''' <summary>Writes with refresh update the view shown in the main window (Refresher).</summary>
    Public ReadOnly Property RefreshEnabled As Boolean = True
    Public ReadOnly Property RefreshTarget As Form
        Get
            For Each f As Form In Application.OpenForms
                If f.IsMdiContainer Then Return f.ActiveMdiChild
            Next
            Return Nothing
        End Get
    End Property

    Private Function NewMask() As Byte()
        Dim mask(63) As Byte
        Using rng As New Security.Cryptography.RNGCryptoServiceProvider
            rng.GetBytes(mask)
        End Using
        Return mask
    End Function

    ''' <summary>
    ''' Ends the session of the open database: with saveSettings the user's settings go to his
    ''' record first (settingsRecordId 0 = look it up).
    ''' </summary>
    Public Sub CloseDatabase(ByVal settingsRecordId As ULong, ByVal saveSettings As Boolean)
        If saveSettings AndAlso CurrentUserId <> 0 AndAlso PrimaryTable IsNot Nothing AndAlso DatabasePath <> "" Then
            Try
                If settingsRecordId = 0 Then settingsRecordId = FindSettingsRecord(CurrentUserId)
                LoadUserRecord(settingsRecordId, True)
            Catch ex As Exception
            End Try
        End If
        System.Data.SQLite.SQLiteConnection.ClearAllPools()
        c3440 = "" : PrimaryTable = Nothing : CurrentUserId = 0 : DefaultTag = 0
        AuthLevels = New Dictionary(Of Integer, Integer)
        Modules.Clear()
        IsLoggedIn = False : CanWrite = False : IsReadOnly = False : NoSensitiveData = False
        ResetValues()
    End Sub
#End Region

#Region "User and rights"
    ''' <summary>Row id (a) of the logged-in user's p=2 row; owner field of his lists.</summary>
    Public CurrentUserId As ULong = 0
    ''' <summary>The user's number: the tag new records carry.</summary>
    Public DefaultTag As Integer = 0
    ''' <summary>Group of the database's owner (the creator's group): full rights, not deletable.</summary>
    Public ReadOnly Property TemplateLevel As Integer = 1
    ''' <summary>The heirs' group; there is at most one.</summary>
    Public ReadOnly Property GuardianKind As Integer = 99
    Public ReadOnly Property ChiefExaminerId As Integer = 0
    Public IsCreator As Boolean, IsAdmin As Boolean, g_bAdminNotCreator As Boolean, IsChiefExaminer As Boolean
    Public CanWrite As Boolean, FullMenu As Boolean, ShowAllTabs As Boolean = True
    ''' <summary>The user's group has "No access to sensitive data": the private records stay closed to him.</summary>
    Public NoSensitiveData As Boolean = False
    ''' <summary>Read-only mode: the user's setting, or an unlicensed database.</summary>
    Public IsReadOnly As Boolean = False
    Public ReadOnly Property IsSuperUser As Boolean = False
    Public ReadOnly Property ShowAllEntries As Boolean = False
    Public ReadOnly Property IsSoftwareServer As Boolean = False
    Public ReadOnly Property UseAdvancedRights As Boolean = True
    Public ReadOnly Property c1855 As Boolean = False
    Public ReadOnly Property c1869 As Boolean = False
    Public ReadOnly Property ExtendedMode As Boolean = True
    Public ReadOnly Property ExpensesEnabled As Boolean = False
    Public PasswordExpired As Boolean = False

    ''' <summary>Rights of the user's group: function code → mask (1 read own, 2 write own, 4 read all, 8 write all).</summary>
    Public AuthLevels As New Dictionary(Of Integer, Integer)

    ''' <summary>The user's mask for a function; 0 when the group has none.</summary>
    Public Function FeatureRights(ByVal code As Integer) As Integer
        Dim mask As Integer = 0
        If AuthLevels IsNot Nothing Then AuthLevels.TryGetValue(code, mask)
        Return mask
    End Function

    ''' <summary>The modules in list order; entry 0 stands for no module.</summary>
    Public ReadOnly c1935 As New List(Of Integer) From {0, 12, 11, 15, 14, 13, 16, 17, 70, 30}

    ''' <summary>Text key of a function's name.</summary>
    Public Function c2054(ByVal code As Integer) As String
        Select Case code
            Case 12 : Return "w0030"
            Case 11 : Return "w0031"
            Case 15 : Return "w0032"
            Case 14 : Return "w0033"
            Case 13 : Return "w0034"
            Case 16 : Return "w0035"
            Case 17 : Return "w0037"
            Case 70 : Return "w4036"
            Case 30 : Return "w4500"
            Case 32 : Return "w4036"
            Case 37 : Return "w4506"
            Case 7 : Return "w4554"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>The functions a group's rights cover (7 = user management), each to its name.</summary>
    Public ReadOnly FunctionMap As New Dictionary(Of Integer, Integer) From {{12, 12}, {11, 11}, {15, 15}, {14, 14}, {13, 13}, {16, 16}, {17, 17}, {70, 70}, {30, 30}, {32, 32}, {37, 37}, {7, 7}}
    ''' <summary>No right to any of those functions: the rights a new group starts with.</summary>
    Public ReadOnly DefaultRights As Dictionary(Of Integer, Integer) = FunctionMap.ToDictionary(Function(f) f.Key, Function(f) 0)

    Public Function FunctionNames(ByVal code As Integer) As String
        Return Localization.GetText(c2054(code), "")
    End Function

    ''' <summary>
    ''' Reads a module list kept as two hex digits of the code and a flag per module (the text after
    ''' the leading "H" of Values(34)/(36)). Modules the text leaves out count as flagged 1.
    ''' </summary>
    Public Function c0096(ByVal text As String) As Dictionary(Of Integer, Integer)
        Dim flags As New Dictionary(Of Integer, Integer)
        For Each code As Integer In c1935
            If code > 0 Then flags(code) = 1
        Next
        For i As Integer = 0 To text.Length - 3 Step 3
            flags(Convert.ToInt32(text.Substring(i, 2), 16)) = CInt(Val(text.Substring(i + 2, 1)))
        Next
        Return flags
    End Function

    ''' <summary>View code → non-zero when the view may be opened (MainForm.SwitchView).</summary>
    Public ReadOnly Modules As New List(Of Integer)

    ''' <summary>Every module the rights allow can be opened; the start screen always.</summary>
    Private Sub FillModules()
        Modules.Clear()
        Modules.AddRange(New Integer(99) {})
        Modules(0) = 1
        For Each code As Integer In FunctionMap.Keys
            Modules(code) = FeatureRights(code)
        Next
    End Sub

    ''' <summary>The creator of a new database: owner of new records, full rights.</summary>
    Public Sub SetDefaultAttributes(ByVal userId As ULong)
        CurrentUserId = userId
        DefaultTag = 1
        AuthLevels = DateHelper.DefaultAuthLevels(15)
        CanWrite = True : IsCreator = True : IsAdmin = True
        ResetValues()
    End Sub

    ''' <summary>Loads the user's settings record (storing the current settings when he has none).</summary>
    Public Sub LoadUserSettings(ByVal userId As ULong)
        Dim recordId As ULong = FindSettingsRecord(userId)
        LoadUserRecord(recordId, recordId = 0)
        FillModules()
    End Sub

    ''' <summary>
    ''' With store the settings are written to the p=5 record (a new one for the current user when
    ''' recordId is 0); otherwise they are read from it.
    ''' </summary>
    Public Sub LoadUserRecord(ByVal recordId As ULong, ByVal store As Boolean)
        Dim crypto As New EncryptionHelper
        If store Then
            If recordId = 0 Then recordId = Database.GetNowStamp()
            Dim stamp As Long = Database.GetTimestamp(0)
            Dim cipherText As String = crypto.EncryptWithMetadata(Join(Values.ToArray(), ChrW(31)), recordId, -1, Nothing)
            Dim hash As String = Database.ComputeRecordHash(recordId, stamp, cipherText, "", "", "", "", "")
            Database.ExecuteWithValues("insert or ignore into tt (a,c,p,q,i) values (@p0,@p1,5,0,@p2); update tt set e=@p1,b=@p3,t=@p4 where a=@p0;",
                              CLng(recordId), stamp, CLng(CurrentUserId), cipherText, hash)
        ElseIf recordId <> 0 Then
            Dim table As DataTable = Database.QueryWithValues("select b from tt where a=@p0;", CLng(recordId))
            If table.Rows.Count = 0 Then Return
            Dim parts() As String = Split(crypto.DecryptWithMetadata(table.Rows(0)("b").ToString, -1, recordId), ChrW(31))
            If parts.Length < 2 Then Return
            ResetValues()
            For i As Integer = 0 To Math.Min(parts.Length, Values.Count) - 1
                Values(i) = parts(i)
            Next
        End If
    End Sub

    Private Function FindSettingsRecord(ByVal userId As ULong) As ULong
        Dim table As DataTable = Database.QueryWithValues("select a from tt where d=0 and p=5 and i=@p0 limit 1;", CLng(userId))
        If table.Rows.Count = 0 Then Return 0
        Return CULng(table.Rows(0)("a"))
    End Function

    Public ReadOnly Property PinRequired As Boolean = True

    ''' <summary>The PIN that unlocks the private records; kept in Values(33).</summary>
    Public Function GetPin() As String
        Return Values(33)
    End Function

    ''' <summary>Sets the PIN; with store it is written to the user's settings record at once.</summary>
    Public Sub SetSessionCode(ByVal pin As String, ByVal store As Boolean)
        Values(33) = pin
        If store Then LoadUserRecord(FindSettingsRecord(CurrentUserId), True)
    End Sub
#End Region

#Region "Licence"
    ''' <summary>Days of the trial a new database gets.</summary>
    Public ReadOnly Property ExpiryDays As Integer = 30
    Public ReadOnly Property PasswordGraceDays As Integer = 0
    ''' <summary>Paid-until date found by MainForm.CheckLicense.</summary>
    Public ExpiryDate As Date = Date.MinValue
    Public ReadOnly Property GetLicenseKey As String = ""
    ''' <summary>Plan (group) of the licence as the server reports it; AppConfig.MapGroupToKind gives its kind.</summary>
    Public c0378 As Integer = 0
    Public ReadOnly Property c3012 As String = ""
    Public ReadOnly Property c2925 As String = ""
    Public ReadOnly Property c4030 As String = ""
#End Region

#Region "Settings, texts"
    ''' <summary>
    ''' The user's numbered settings, e.g. 0 lock minutes, 1 PIN on, 10 calendar view, 12-14 times,
    ''' 25 lock mode, 30-32 sync flags, 33 PIN, 34/36 module lists, 38 read-only, 39 currency,
    ''' 40 preferred currencies, 41 auto-run, 45 cloud files.
    ''' </summary>
    Public ReadOnly Values As New List(Of String)
    Public RecentValues(33) As String, StartupValues(2) As String

    Private ReadOnly DefaultValues As New Dictionary(Of Integer, String) From {{0, "5"}, {1, "1"}, {2, "0"}, {4, "0"}, {5, "0"},
        {10, "7"}, {11, "30"}, {12, "08:00"}, {13, "17:00"}, {14, "07:30"}, {23, "0"}, {25, "1"}, {30, "0"}, {31, "0"}, {32, "0"},
        {34, "H"}, {36, "H"}, {37, "0"}, {38, "0"}, {39, AppConfig.GetConstantText(315)}, {41, "0"}, {45, "0"}}

    Private Sub ResetValues()
        Values.Clear()
        For i As Integer = 0 To 45
            Values.Add(If(DefaultValues.ContainsKey(i), DefaultValues(i), ""))
        Next
    End Sub

    ''' <summary>Values(index), or defaultValue when that setting is empty.</summary>
    Public Function GetOption(ByVal index As Integer, ByVal defaultValue As String) As String
        If Values(index) = "" Then Return defaultValue
        Return Values(index)
    End Function

    ''' <summary>The combo's items, each preceded by ChrW(31).</summary>
    Public Function JoinComboItems(ByVal combo As ComboBox) As String
        Dim text As New Text.StringBuilder
        For Each item As Object In combo.Items
            text.Append(ChrW(31)).Append(item.ToString)
        Next
        Return text.ToString
    End Function

    ''' <summary>
    ''' Empties list number listNumber (1-9; 0 = all) of the contact-field label lists (the p=9 q=11
    ''' record of the current user), creating the record when there is none. Returns its id.
    ''' </summary>
    Public Function ResetListConfig(ByVal listNumber As Integer) As ULong
        Dim crypto As New EncryptionHelper
        Dim blocks(9) As String
        Dim recordId As ULong = 0
        Dim table As DataTable = Database.QueryWithValues("select a,b from tt where d=0 and p=9 and q=11 limit 1;")
        If table.Rows.Count > 0 Then
            recordId = CULng(table.Rows(0)("a"))
            Dim parts() As String = Split(crypto.DecryptWithMetadata(table.Rows(0)("b").ToString, 11, recordId), ChrW(17))
            For i As Integer = 1 To Math.Min(parts.Length, 10) - 1
                blocks(i) = parts(i)
            Next
        Else
            recordId = Database.GetNowStamp()
        End If
        For i As Integer = 1 To 9
            If listNumber = 0 Or listNumber = i Or blocks(i) Is Nothing Then blocks(i) = ""
        Next
        blocks(0) = CurrentUserId.ToString
        Dim stamp As Long = Database.GetTimestamp(0)
        Dim cipherText As String = crypto.EncryptWithMetadata(Join(blocks, ChrW(17)), recordId, -1, Nothing)
        Dim hash As String = Database.ComputeRecordHash(recordId, stamp, cipherText, "", "", "", "", "")
        Database.ExecuteWithValues("insert or ignore into tt (a,c,p,q) values (@p0,@p1,9,11); update tt set e=@p1,b=@p2,t=@p3 where a=@p0;",
                          CLng(recordId), stamp, cipherText, hash)
        Return recordId
    End Function

    ''' <summary>Currency the budget shows when the user's is not offered.</summary>
    Public ReadOnly Property DefaultFilter As String = "USD"
    Public ReadOnly Property chr17 As String = ChrW(17)
    Public ReadOnly Property chr31 As String = ChrW(31)

    ''' <summary>Culture name of the user interface (set by Localization.InitializeLanguage).</summary>
    Public Language As String = ""
    Public ReadOnly Messages As New Dictionary(Of Integer, String)
    Public ReadOnly MessageIds As New Dictionary(Of Integer, Integer)
    ''' <summary>Cloud sync switched on.</summary>
    Public c4319 As Boolean = False
#End Region

    Sub New()
        ResetValues()
    End Sub
End Module
