' Creates a new password database file with its first rows, then leaves the session set up as
' after an open. The handler stops the refresh timer and, when no database or c3440 is known, may
' hand off to open or restore. It resets session values in AppSettings, asks for a save path
' (renaming any existing file), then takes a key and user from LoginForm and a PIN from
' PinEntryForm. From these it builds a files row, a master row and an archive row through
' Database.BuildSaveSql and Database.Execute, stores the resulting keys and IDs in AppSettings,
' and finally calls CreateRecord and then CreateDatabase. A second handler closes the active MDI
' child before opening a database.
Option Compare Text

Imports System.IO
Imports System.Text

Imports CryptoSysPKI

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------
    ' I N S T A N C E   V A R I A B L E S
    '------------------------------------------------------------------------------------------


#Region " Windows Form Designer generated code "

#End Region

    '------------------------------------------------------------------------------------------
    ' S U B   N E W D B
    ' 
    ' Create a new password database.
    '------------------------------------------------------------------------------------------
    Private Sub CreateDatabase2() Handles PasteMenuItem.Click
        Dim sql As String = ""                      ' SQL instruction
        Dim crypto As New EncryptionHelper()        ' CryptoSysPKI functions
        Dim dbKey As Byte()                         ' database encryption key
        Dim pinCode As String = "0000"
        Dim masterRecord As String = ""
        Dim sigver As String = ""
        Dim factor As ULong = 0

        RefreshTimer.Stop()

        ' With no database yet the user chooses first: 1 create (below), 2 open, 3 restore from the
        ' cloud.
        If AppSettings.DatabasePath = "" And AppSettings.c3440 = "" Then
            ' Cancelling the choice dialog leaves everything unchanged. Choices 2 and 3 open or
            ' download a database and return, so any other choice falls through to creation.
            If DatabaseChoiceForm.ShowDialog() <> DialogResult.OK Then Return
            If DatabaseChoiceForm.SelectedChoice = 2 Then OpenDatabase("") : Return
            If DatabaseChoiceForm.SelectedChoice = 3 Then DownloadDatabase_Click(Nothing, Nothing) : Return
        End If
        ' These values are cleared before the save dialog, so a later cancel still leaves the
        ' previous session's table and c3440 discarded.
        AppSettings.UserLevel = 0                   ' don't know the user yet
        AppSettings.PrimaryTable = Nothing           ' discard any session plaintext we may have
        AppSettings.c3440 = ""                   ' discard username
        AppSettings.SessionFileSet = False          ' session file is not specified yet

        Try
            ' Any exception from detaching the idle handler is ignored, so creation goes on either
            ' way.
            RemoveHandler Application.Idle, AddressOf OnIdleUpdate
        Catch ex As Exception
        End Try

        StatusLabel2.Text = Localization.GetText("w2152", "")
        UpdateMenuState()
        UpdateMenuVisibility(0)
        ShowOverview(Nothing, Nothing)
        ' An empty path from the dialog ends the method with DatabasePath left empty.
        AppSettings.DatabasePath = ShowSaveDatabaseDialog()

        ' No filename yet?
        If AppSettings.DatabasePath = "" Then Return

        ' An existing file is never overwritten. A locked file aborts with a message; otherwise
        ' the file is renamed with its last-write time appended as path_yyyy-MM-dd_HH-mm-ss. If
        ' the rename fails, the same message is shown and the method aborts.
        If File.Exists(AppSettings.DatabasePath) Then
            If FileHelper.IsFileLocked(AppSettings.DatabasePath) Then
                MessageBox.Show(Localization.GetText("w2629", ""), Localization.GetText("w0027", ""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Try
                Dim backupSuffix As String = Format(File.GetLastWriteTime(AppSettings.DatabasePath), "yyyy-MM-dd_HH-mm-ss")
                Rename(AppSettings.DatabasePath, AppSettings.DatabasePath & "_" & backupSuffix)
            Catch ex As Exception
                MessageBox.Show(Localization.GetText("w2629", ""), Localization.GetText("w0027", ""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End Try
        End If

        ' AdminRole is only the fallback, since a confirmed login replaces it with SelectedValue.
        Dim dbUser As String = AppConfig.AdminRole        ' default user

        ' Get password
        With LoginForm
            .Mode = 2
            .TitleText = Localization.GetText("w2482", "")
            .PathText = AppSettings.DatabasePath            ' disk filename
            .PasswordLabelText = Localization.GetText("w4580", "")
            ' On Cancel the session table and c3440 are cleared again and the form is disposed
            ' before exiting.
            If .ShowDialog() = DialogResult.Cancel Then
                AppSettings.PrimaryTable = Nothing
                AppSettings.c3440 = ""
                .Dispose()
                Exit Sub
            End If
            ' The form's copy of the key is set to Nothing so that only dbKey holds it until it is
            ' wiped below.
            dbKey = .ResultBytes       ' database encryption key
            .ResultBytes = Nothing
            dbUser = .SelectedValue      ' user
            .Dispose()
        End With

        ' keyBytes (32 random bytes) encrypts the session buffer, the c3440 bytes and a generated
        ' key. sessionBuffer (1024 random bytes) also yields the hash stored beside its
        ' ciphertext.
        Dim keyBytes As Byte() = crypto.GenerateRandomBytes(32, 0)
        Dim sessionBuffer As Byte() = crypto.GenerateRandomBytes(1024, 0)
        Dim cobpk As String = Cnv.ToBase64(crypto.EncryptWithPassword(sessionBuffer, keyBytes, 32, 7437))
        Dim cobpke As String = crypto.HashToBase64(sessionBuffer, 10437, HashAlgorithm.Sha256)

        ' User ID
        AppSettings.c3440 = crypto.HashToHex(sessionBuffer, 10013)
        ' c3440 is the hex hash of sessionBuffer, and it is encrypted under keyBytes in the same
        ' way as the buffer itself.
        Dim cobiu8 As Byte() = System.Text.Encoding.UTF8.GetBytes(AppSettings.c3440)
        Dim cobui As String = Cnv.ToBase64(crypto.EncryptWithPassword(cobiu8, keyBytes, 32, 7437))

        ' Lock user data
        Dim cobiu8a As Byte() = System.Text.Encoding.UTF8.GetBytes(KeyBuffers.GenerateKey())
        Dim cobuh As String = Cnv.ToBase64(crypto.EncryptWithPassword(cobiu8a, keyBytes, 32, 7437))

        ' UserSection and an empty SqlitePassFile are set first because PrepareWorkspace is given
        ' UserSection.
        AppSettings.UserSection = ExtractKeyCharacters()
        AppSettings.SqlitePassFile = ""
        PrepareWorkspace(AppSettings.DatabasePath, AppSettings.UserSection, False)

        ' Database deletion key
        Dim cobdcl As String = CipherHelper.WrapKey(keyBytes, dbKey)

        ' Database key
        Dim dbHash As Byte() = crypto.ComputeHash(dbKey, 6771, HashAlgorithm.Sha256)
        ' CurrentKeyHash goes into field 3 of the master record and into the sigver input. dbHash,
        ' derived above, is the key that encrypts the master record.
        CurrentKeyHash = crypto.HashToBase64(dbKey, 10437, HashAlgorithm.Sha256)

        ' Verification string
        Dim verification As String = crypto.HashToBase64(dbKey, 2, HashAlgorithm.Sha256)
        ' dbKey is wiped only after cobdcl, dbHash and CurrentKeyHash have been derived from it.
        ' Any later use would read wiped bytes.
        Wipe.Data(dbKey)

        ' Ask user for PIN
        With PinEntryForm
            ' EnteredPin replaces the initial "0000". The PIN is stored in field 9 and passed to
            ' SetSessionCode.
            .ShowDialog()
            pinCode = .EnteredPin
            .Dispose()
        End With

        Me.Cursor = Cursors.WaitCursor

        ' factor is the master row's id. It is also field 0, part of the sigver and srv inputs,
        ' and the stored LatestRowId.
        factor = Database.GetNowStamp()
        Dim record As New CipherHelper.BackupOptions
        record.Fields(0) = factor.ToString()          ' id
        record.Fields(1) = AppConfig.DigitOneText
        record.Fields(2) = AppSettings.TemplateLevel.ToString()
        record.Fields(3) = CurrentKeyHash
        record.Fields(4) = cobdcl
        record.Fields(5) = AppConfig.DigitOneText
        record.Fields(6) = AppConfig.DigitOneText
        record.Fields(9) = pinCode
        ' recordKey and metaKey are kept base64-encoded in fields 7 and 8. metaKey encrypts the
        ' header text, and recordKey encrypts metaKey.
        Dim recordKey() As Byte = crypto.GenerateRandomBytes(32, 0)
        record.Fields(7) = Cnv.ToBase64(recordKey)
        Dim metaKey() As Byte = crypto.GenerateRandomBytes(32, 0)
        record.Fields(8) = Cnv.ToBase64(metaKey)
        ' The fields are joined with their ids and encrypted under dbHash. sigver hashes factor
        ' followed by CurrentKeyHash using HashRounds rounds.
        masterRecord = Cnv.ToBase64(crypto.EncryptWithPassword(CipherHelper.JoinFields(record.Fields, record.FieldIds), dbHash, 32, 7437))
        sigver = crypto.HashToBase64(System.Text.Encoding.UTF8.GetBytes(factor.ToString() & CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256)   ' verifier

        ' The schema SQL comes first, and both row statements are appended so that a single
        ' Execute call creates the tables and the first two rows.
        sql = Database.GetSchemaSql()                       ' initialize SQL insertion string

        ' Initialize files table
        Dim stamp As Long = Database.GetTimestamp(0L)

        Dim rowid As ULong = Database.GetNowStamp()
        ' infod hashes the row id, stamp and column values and is stored in column t.
        Dim infod As String = Database.ComputeRecordHash(rowid, stamp, cobpk, cobpke, cobui, "", cobuh, "")
        sql &= Database.BuildSaveSql("b='" & cobpk & "', f='" & cobpke & "', s='" & cobui & "', o='" & cobuh & "', t='" & infod & "'", rowid, 1, 0, stamp)

        ' Header record
        Dim rndzz As Integer = CryptoSysPKI.Rng.Number(0, 26)       ' get random number between 0 and 26
        ' The round count is rndzz + 17, and srv begins with the letter Chr(rndzz + 97). For
        ' example, rndzz 3 gives 20 rounds and prefix "d", so the prefix records how many rounds
        ' were used.
        Dim siglen As Integer = 17
        Dim lsig As Byte() = crypto.ComputeHash(System.Text.Encoding.ASCII.GetBytes(factor.ToString() & rowid.ToString() & stamp.ToString()), rndzz + siglen, HashAlgorithm.Sha256)
        Dim srv As String = Chr(rndzz + 97).ToString() & crypto.EncryptSuffixIv(factor.ToString() & ChrW(31) & dbUser & ChrW(31) & AppSettings.TemplateLevel.ToString(), lsig, "base64")

        ' Master record
        Dim lhdr As String = record.Fields(0) & ChrW(31) & record.Fields(1) & ChrW(31) & AppSettings.TemplateLevel.ToString() & ChrW(31) & dbUser & ChrW(31) & "15" & ChrW(31) & AppConfig.DigitZeroText & ChrW(31) & ChrW(31) & AppConfig.DigitZeroText
        ' lhdr's values are separated by ChrW(31), including one empty value between the two
        ' DigitZeroText entries.
        Dim metaEnc As String = crypto.EncryptSuffixIv(lhdr, metaKey, "base64")                                      ' encrypted meta-data content
        Dim keyEnc As String = crypto.EncryptSuffixIv(metaKey, recordKey, "base64")

        infod = Database.ComputeRecordHash(factor, stamp, masterRecord, sigver, metaEnc, srv, keyEnc, "")
        sql &= Database.BuildSaveSql("b='" & masterRecord & "', f='" & sigver & "', s='" & metaEnc & "', o='" & keyEnc & "', u='" & srv & "', t='" & infod & "'", factor, 2, 0, stamp)

        ' The schema, files row and master row are written here, before the session values that
        ' depend on them are set.
        Database.Execute(sql, False, "")
        record = Nothing

        AppSettings.LatestRowId = factor                     ' store the latest rowid
        ' sessionBuffer is XORed only after every encryption and hash that reads it, and it is
        ' then kept as PrimaryTable.
        XorWithSessionKey(sessionBuffer)
        AppSettings.PrimaryTable = sessionBuffer     ' save session plaintext buffer

        AppSettings.RecordKey = DateHelper.ToKeyString(recordKey)   ' store the key we created

        SettingsStore.SaveValue("LastOpenDatabase", AppSettings.DatabasePath, "", True)

        ' today is the day number for the current date plus ExpiryDays. It is converted to UInt16
        ' when passed to DayNumberToDate.
        Dim today As UInt32 = ValueConverter.DateToDayNumber(DateAdd(DateInterval.Day, AppSettings.ExpiryDays, Now.Date))

        ' Initialize archive database
        Dim arch As New LicenseClient()
        arch.SetExpiryDate(ValueConverter.DayNumberToDate(CType(today, UInt16)), 0, False)
        AppSettings.ExpiryDate = ValueConverter.DayNumberToDate(CType(today, UInt16))   ' the trial's end, as the licence check at open sets it

        Dim archrow As ULong = Database.GetNowStamp()
        ' The archive row's b column encrypts the day number followed by "@0".
        Dim arch0 As String = CipherHelper.EncryptField(today.ToString() & "@0", archrow, -1, Nothing)

        AppSettings.ArchiveKey = crypto.RandomString(15)                ' random archive key for this session
        Dim archinfo() As String = {AppSettings.TemplateLevel.ToString(), AppConfig.AdminRole, DateHelper.SerializeRights(DateHelper.DefaultAuthLevels(15)), crypto.RandomString(4)}
        AppSettings.ArchiveEnabled = True
        ' arch1 is c3440, then ChrW(17), then archinfo joined by ChrW(31).
        Dim arch1 As String = AppSettings.c3440 & ChrW(17) & Join(archinfo, ChrW(31))
        Dim arch1e As String = crypto.EncryptWithMetadata(arch1, archrow, -1, Nothing)

        infod = Database.ComputeRecordHash(archrow, stamp, arch0, "", arch1e, "", "", "")
        ' sql is reassigned rather than appended, so the archive row, with its ArchiveIndex
        ' column, runs as its own statement.
        sql = Database.BuildSaveSql("b='" & arch0 & "',s='" & arch1e & "',t='" & infod & "',i=" & AppSettings.ArchiveIndex.ToString(), archrow, 3, 0, stamp)
        Database.Execute(sql, False, "")

        ' Set global session parameters 
        AppSettings.SetDefaultAttributes(factor)             ' set default encoding/signature attributes for new records
        ' The PIN is handed to the session before CreateRecord, and CreateDatabase runs after
        ' CreateRecord.
        AppSettings.SetSessionCode(pinCode, False)
        AppSettings.RecentValues(33) = ""              ' reset last-added key
        CreateRecord()

        ' Initialize record for password-protected database
        CreateDatabase()

        StatusLabel2.Text = Localization.GetText("w0155", "") & ": " & AppSettings.DatabasePath
        StatusLabel.Text = Localization.GetText(4529, "") & ": " & dbUser

        UpdateMenuState()                           ' update main form toolbar
        Me.Cursor = Cursors.Default

        With HtmlMessageForm
            .BodyHtml = Localization.GetText("w2158", "") & vbCrLf & AppSettings.DatabasePath
            .ShowDialog()
            .Dispose()
        End With

        ' Attributes are re-read and toolbar views set by rights only once the database and its
        ' rows exist.
        Refresher.ReloadAttributes(False)                  ' Re-read any attributes now that database exists
        UpdateToolbarVisibility()                          ' views by rights, as after an open
        BackupMenuItem2.Enabled = True

    End Sub

    Private Sub MdiChildActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindMenuItem.Click, OpenButton.Click
        ' The active MDI child is closed before OpenDatabase is called with an empty path.
        CloseActiveChild(Me.ActiveMdiChild)
        OpenDatabase("")

    End Sub


End Class
