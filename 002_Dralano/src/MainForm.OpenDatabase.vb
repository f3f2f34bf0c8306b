Option Compare Text

Imports System.IO
Imports System.Text
Imports CryptoSysPKI

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Opens an existing database in stages: it clears the previous session, picks a file, upgrades
    ''' the schema if needed, and reads the files row. It then asks LoginForm for the password and
    ''' checks it against the user row. It decrypts the user's fields with a hash of the password,
    ''' derives the random database key from them, and verifies that key against the stored hash.
    ''' Only then does it set the session state and rights. Exits by Exit Sub skip CleanUp; every
    ''' GoTo and normal fall-through ends there.
    ''' </summary>
    Public Sub OpenDatabase(Optional ByVal fileName As String = "")

        Dim recordCount As Integer = 1
        Dim table As DataTable = Nothing
        Dim crypto As New EncryptionHelper
        Dim keyBytes() As Byte = Nothing
        Dim sSQL As String = ""
        Dim sKeyEnc As String = ""
        Dim uid As ULong = 0
        Dim spwhash As String = ""
        Dim numfields As Integer = 0
        Dim dbk() As Byte = Nothing
        Dim s15enc As String = ""
        Dim s15 As String = ""
        Dim o15 As String = ""
        Dim saltOffset As Integer = 0
        Dim p17enc() As Byte = Nothing
        Dim frnd As Integer = 17
        ' Taken once, so every row rewritten during this open gets the same timestamp, and the
        ' password-age test uses the same moment.
        Dim dtNow As Long = Database.GetTimestamp(0)

        ' The timer starts again only at the very end of a successful open, so a cancelled or
        ' failed open leaves it stopped.
        RefreshTimer.Stop()
        ShowOverview(Nothing, Nothing)
        ' Flush cached database if any
        If Len(AppSettings.c3440) > 0 Then
            ' A non-empty c3440 marks an open session, so it is flushed before the session fields
            ' below are cleared.
            AppSettings.CloseDatabase(0, True)
        End If
        AppSettings.PrimaryTable = Nothing
        AppSettings.c3440 = "" ' Discard password
        AppSettings.CurrentUserId = 0  ' And sessionid since we are logging out
        AppSettings.SaveFailCount = 0  ' Reset number of save fails to 0
        UpdateMenuVisibility(0)
        AppSettings.ShowAllTabs = True  ' Reset flag to show all tabs on re-login
        HideFeatureButtons() ' Close all tabs
        StatusLabel2.Text = Localization.GetText("w2152", "")
        StatusLabel.Text = Localization.GetText(4523, "")
        ' Falls back to the user's local application data folder when no directory has been
        ' stored.
        Dim MainFileDirectory As String = SettingsStore.GetValue("MainFileDirectory",
            System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "", False)

        ' Ask user to browse to database if not specified in the program parameters
        If fileName = "" Then
            Dim ofd As New OpenFileDialog
            With ofd
                .Title = Localization.GetText("w2648", "")
                .InitialDirectory = MainFileDirectory
                .Filter = Localization.GetText("w2168", "") & AppConfig.GetConstantText(327)
                If .ShowDialog(Me) = DialogResult.Cancel Then GoTo CleanUp
                fileName = .FileName
                .Dispose()
            End With
        End If

        ' An empty name does nothing here and falls through to CleanUp.
        If fileName = "" Then
        ElseIf Not File.Exists(fileName) Then
            MessageBox.Show(Localization.GetText("w2159", ""))
        Else
            ' A file that fails the SQLite check is dropped silently, with no message.
            If Not FileHelper.IsSqliteFile(fileName) Then GoTo CleanUp
            ' When a companion file exists, made by appending ".nc" to the chosen name, the open
            ' is refused with a message.
            If File.Exists(fileName & ".nc") Then
                MessageBox.Show(Localization.GetText("w2917", ""))
            Else
                ' The open writes rows back (missing columns, regenerated keys, login counters),
                ' so read-only is cleared first. Setting Normal clears every other attribute too,
                ' and a failure aborts the open.
                If File.GetAttributes(fileName).HasFlag(FileAttributes.ReadOnly) Then
                    Try
                        File.SetAttributes(fileName, FileAttributes.Normal)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        GoTo CleanUp
                    End Try
                End If

                ' The directory is stored under the key text from GetConstantText(328), which
                ' differs from the literal "MainFileDirectory" read above.
                If MainFileDirectory <> Path.GetDirectoryName(fileName) Then
                    SettingsStore.SetValue(AppConfig.GetConstantText(328), Path.GetDirectoryName(fileName), "", False)
                End If

                AppSettings.DatabasePath = fileName

                Dim dbVersion As Integer = CipherHelper.GetDatabaseVersion(fileName)
                ' A version of -1 stops the open without a message.
                If dbVersion = -1 Then
                    GoTo CleanUp
                End If
                ' Upgrades when the version is below 10 or below the required version. The file is
                ' backed up before UpgradeDatabase runs.
                If dbVersion < 10 Or dbVersion < AppSettings.RequiredDbVersion Then
                    My.Forms.WaitMessageForm.labMsg.Text = "Backup old database"
                    ' DoEvents lets the wait form repaint its label before the long backup and
                    ' upgrade run on the UI thread.
                    Application.DoEvents()
                    DateHelper.BackupFile(fileName, False, True)
                    CipherHelper.UpgradeDatabase(AppSettings.RequiredDbVersion)
                    My.Forms.WaitMessageForm.labMsg.Text = ""
                    Application.DoEvents()
                    My.Forms.WaitMessageForm.Close()
                End If
                Dim dbInfoColIndexes As String = AppConfig.GetConstantText(335)
                ' Columns are added when missing: w, m and z get the type text from constant 335
                ' with a zero default, and o, v and u are TEXT with an empty default. They must
                ' exist before the reads of o and u further down.
                Database.EnsureColumn("w", 2, dbInfoColIndexes, AppConfig.DigitZeroText)
                Database.EnsureColumn("m", 3, dbInfoColIndexes, AppConfig.DigitZeroText)
                Database.EnsureColumn("z", 3, dbInfoColIndexes, AppConfig.DigitZeroText)
                Database.EnsureColumn("o", 3, "TEXT", "''")
                Database.EnsureColumn("v", 3, "TEXT", "''")
                Database.EnsureColumn("u", 2, "TEXT", "''")
                Database.Execute(AppConfig.GetConstantText(336), True, AppSettings.DatabasePath)

                Dim t_rowE As DataRow = Nothing, t_idE As ULong = 0, t_tE As Long = 0
                sSQL = AppConfig.GetQueryByKey("c4504")
                ' The first row returned supplies id a, time c, the encrypted session buffer b,
                ' its hash f, the encrypted user ID s and the encrypted key buffer o. These
                ' correspond to b, f, s and o of the files row written at creation.
                table = Database.QueryTable(sSQL, "")
                If table.Rows.Count = 0 Then
                    ' Exits without CleanUp if ShowFatalError returns.
                    AppConfig.ShowFatalError("Nop1")
                    Exit Sub
                End If
                t_rowE = table.Rows(0)
                t_idE = t_rowE("a")
                t_tE = t_rowE("c")
                sKeyEnc = t_rowE("b").ToString
                s15enc = t_rowE("f").ToString
                s15 = t_rowE("s").ToString
                o15 = t_rowE("o").ToString
                table = Nothing

                Dim soldpw As String = ""
                ' Digits of the row id followed by its time, e.g. id 123 and time 456 give
                ' "123456". The value seeds LoginForm and is reused for the authority-field hash
                ' further down.
                Dim pwchars As String = t_idE.ToString & t_tE.ToString
                With My.Forms.LoginForm
                    .Mode = 0
                    .SeedText = pwchars
                    .TitleText = Localization.GetText("w2482", "")
                    .PathText = AppSettings.DatabasePath
                    ' Cancelling clears the session user and buffer and leaves without going
                    ' through CleanUp.
                    If .ShowDialog = DialogResult.Cancel Then
                        AppSettings.PrimaryTable = Nothing
                        AppSettings.c3440 = ""
                        .Dispose()
                        Exit Sub
                    Else
                        recordCount = .RecordCount
                        uid = .SelectedKey
                        ' A zero key means no user was chosen; the sub exits with the cursor
                        ' unchanged.
                        If uid = 0 Then Exit Sub
                        soldpw = .SelectedValue
                        keyBytes = .ResultBytes
                        .ResultBytes = Nothing   ' must do this to avoid being disposed by form dispose
                    End If
                    ' Uses the same derivation as CurrentKeyHash at creation, so the user-row
                    ' verifier below can be recomputed from it.
                    CurrentKeyHash = crypto.HashToBase64(keyBytes, 10437, HashAlgorithm.Sha256)
                    .Dispose()
                End With

                ' The files-row time minus now is divided by 864000 and passed to Int, which
                ' rounds toward negative infinity; the grace days are then added. For example, a
                ' difference of -1728000 gives -2, and a grace of 5 makes 3, so the flag becomes
                ' True.
                AppSettings.PasswordExpired = Int((t_tE - dtNow) / 864000) + AppSettings.PasswordGraceDays > 0
                Me.Cursor = Cursors.WaitCursor

                ' First reproduce the shared db key:
                Dim sharedKey() As Byte = crypto.ComputeHash(keyBytes, 6771, HashAlgorithm.Sha256)

                ' A style of 0 aborts. Style 1 allows the in-place upgrade of old master fields
                ' below, and any style above 1 enables the login-counter check.
                Dim oldstyleflag As Integer = CipherHelper.GetKeyStyle(True, "", False)
                If oldstyleflag = 0 Then GoTo CleanUp

                Dim t_rowi As DataRow = Nothing
                ' The user id is appended as a bare number to the query text from c4501.
                sSQL = AppConfig.GetQueryByKey("c4501") & uid.ToString
                Dim userTable As DataTable = Database.QueryTable(sSQL, "")
                If userTable.Rows.Count = 0 Then GoTo CleanUp
                t_rowi = userTable.Rows(0)
                Dim sFirstName As String = ""
                Dim sLastName As String = ""
                Dim sAuthorityId As String = ""
                Dim se15 As String = ""
                Dim dictPWenc As New CipherHelper.BackupOptions
                ' Same formula as the sigver verifier at creation: the hash of uid followed by
                ' CurrentKeyHash, with HashRounds rounds. A wrong password therefore fails here,
                ' before any decryption.
                If t_rowi("f").ToString = crypto.HashToBase64(Encoding.UTF8.GetBytes(uid.ToString & CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256) Then
                    ' OK pw good:
                    sFirstName = t_rowi("s").ToString
                    sLastName = t_rowi("o").ToString
                    sAuthorityId = t_rowi("u").ToString
                    ' sharedKey matches dbHash from creation, because both hash the password bytes
                    ' the same way. An empty result is treated as a failed decryption.
                    Dim K2fromL2() As Byte = crypto.DecryptWithPassword(t_rowi("b").ToString, sharedKey, 32, 7437)
                    If K2fromL2.Length = 0 Then
                        MsgBox(Localization.GetText("w2151", ""))
                        t_rowi = Nothing : userTable = Nothing
                        GoTo CleanUp
                    Else
                        ' ParseFields undoes JoinFields from creation, filling Fields and FieldIds
                        ' and returning how many fields it parsed.
                        numfields = CipherHelper.ParseFields(K2fromL2, dictPWenc.Fields, dictPWenc.FieldIds)
                    End If
                Else
                    MessageBox.Show(Localization.GetText("w2148", ""))
                    GoTo CleanUp
                End If
                t_rowi = Nothing : userTable = Nothing
                ' With no fields, only the message is shown and control falls out to CleanUp.
                If numfields = 0 Then
                    MessageBox.Show("User Error 97")
                Else
                    Dim authCode As Integer = 0
                    Dim sK2fromL2 As String = dictPWenc.Fields(4)
                    ' Fields(4) is the value CipherHelper.WrapKey produced at creation from the
                    ' random key and the password bytes. Together with the password it yields dbk,
                    ' the key for the files row.
                    dbk = CipherHelper.DeriveDatabaseKey(sK2fromL2, keyBytes)
                    keyBytes = Nothing

                    ' The decrypted value is the 1024-byte session buffer. Its hash must equal the
                    ' stored f value, just as cobpke was computed at creation.
                    Dim DecDBKey As Byte() = crypto.DecryptWithPassword(sKeyEnc, dbk, 32, 7437)
                    If s15enc <> crypto.HashToBase64(DecDBKey, 10437, HashAlgorithm.Sha256) Then
                        dbk = Nothing
                        ' A mismatch waits 300 ms before the message, then falls through to
                        ' CleanUp.
                        System.Threading.Thread.Sleep(300)
                        MsgBox(Localization.GetText("w2159", "") & " " & Localization.GetText("w2149", ""))
                    Else
                        ' database password OK
                        Dim s15dec As Byte() = crypto.DecryptWithPassword(s15, dbk, 32, 7437)
                        Dim p16mdec As Byte() = Nothing
                        ' Databases without an o value get a freshly generated key buffer. It is
                        ' encrypted under dbk and written to the files row with the same row kind
                        ' 1 used at creation.
                        If o15 = "" Then
                            ' create a new p16mdec
                            p16mdec = Encoding.UTF8.GetBytes(KeyBuffers.GenerateKey())
                            Dim p16menc As String = Cnv.ToBase64(crypto.EncryptWithPassword(p16mdec, dbk, 32, 7437))
                            Dim sT As String = Database.GetRecordHash(t_idE, dtNow, "", "", "", "", p16menc)
                            sSQL = Database.BuildSaveSql("o='" & p16menc & "', t='" & sT & "'", t_idE, 1, 0, dtNow)
                            Database.Execute(sSQL, True, AppSettings.DatabasePath)
                        Else
                            p16mdec = crypto.DecryptWithPassword(o15, dbk, 32, 7437)
                        End If
                        dbk = Nothing
                        ' Restores the user ID that creation stored, encrypted, as cobui.
                        AppSettings.c3440 = Encoding.UTF8.GetString(s15dec) ' p15
                        AppSettings.PasswordMask = crypto.HashStringWithAlgorithmOne(AppSettings.c3440, 7) ' p15msk
                        AppSettings.KeyHashHex = crypto.HashToHex(s15dec, 3791)
                        ' ExtractKeyCharacters reads c3440, so this call must follow the
                        ' assignment above.
                        AppSettings.UserSection = ExtractKeyCharacters()
                        ' The buffer must hold at least 64 bytes: the first 16 become the IV and
                        ' the next 48 the key. A shorter buffer makes Array.Copy throw.
                        Array.Copy(p16mdec, 0, KeyBuffers.Iv, 0, 16)
                        Array.Copy(p16mdec, 16, KeyBuffers.Key, 0, 48)

                        Dim s15_e As String = ""
                        Dim se16() As Byte = Nothing
                        ' Upgrades master records of style 1 whose admin field is DigitOneText.
                        ' Fields(7) shorter than 30 characters marks a record without a record
                        ' key; Base64 of 32 random bytes is 44 characters, so a record that
                        ' already has a key is left as it is.
                        If oldstyleflag = 1 And dictPWenc.Fields(5) = AppConfig.DigitOneText Then
                            If dictPWenc.Fields(7).Length < 30 Then
                                dictPWenc.Fields(2) = AppSettings.TemplateLevel.ToString
                                Dim l16() As Byte = crypto.GenerateRandomBytes(32, 0)
                                dictPWenc.Fields(7) = Cnv.ToBase64(l16)
                                se16 = crypto.GenerateRandomBytes(32, 0)
                                dictPWenc.Fields(8) = Cnv.ToBase64(se16)
                                ' Built in the same field order as the meta header written at
                                ' creation, under a new metaKey (se16), which is in turn encrypted
                                ' under the new record key (l16).
                                s15_e = dictPWenc.Fields(0) & Chr(31) & dictPWenc.Fields(1) & Chr(31) & AppSettings.TemplateLevel.ToString & Chr(31) & AppConfig.AdminRole & Chr(31) & "15" & Chr(31) & AppConfig.DigitZeroText & AppConfig.DigitZeroText
                                sFirstName = crypto.EncryptSuffixIv(s15_e, se16, "base64")
                                sLastName = crypto.EncryptSuffixIv(se16, l16, "base64")
                                ' The letter written in front of the authority field stores this
                                ' offset, and the hash is run for offset + 17 rounds, which gives
                                ' 17 to 43.
                                saltOffset = Rng.Number(0, 26)
                                frnd = 17
                                p17enc = crypto.ComputeHash(Encoding.ASCII.GetBytes(uid.ToString & t_idE.ToString & dtNow.ToString), saltOffset + frnd, HashAlgorithm.Sha256)
                                sAuthorityId = Chr(saltOffset + 97).ToString & crypto.EncryptSuffixIv(uid.ToString & Chr(31) & soldpw & Chr(31) & AppSettings.TemplateLevel.ToString, p17enc, "base64")
                                ' Insert into database:
                                Dim encFields As String = Cnv.ToBase64(crypto.EncryptWithPassword(CipherHelper.JoinFields(dictPWenc.Fields, dictPWenc.FieldIds), sharedKey, 32, 7437))
                                Dim sk16 As String = Database.GetRecordHash(uid, dtNow, encFields, "", sFirstName, "", sLastName)
                                Dim sa As String = Database.BuildSaveSql("b='" & encFields & "', s='" & sFirstName & "', o='" & sLastName & "', t='" & sk16 & "'", uid, 2, 0, dtNow)
                                Database.Execute(sa, True, "")
                            End If
                        End If
                        ' The record key comes from Fields(7), either the stored value or the one
                        ' just regenerated.
                        AppSettings.RecordKey = DateHelper.ToKeyString(Cnv.FromBase64(dictPWenc.Fields(7)))
                        ' Recovers the offset from the prefix letter, e.g. "c" gives 2 and so 19
                        ' rounds. An empty field gives 0, so 17 rounds.
                        frnd = If(sAuthorityId = "", 0, Asc(sAuthorityId.Substring(0, 1)) - 97)
                        ' For digits, UTF-8 and ASCII produce the same bytes, so this hash uses
                        ' the same input form as the creation hash of master id, files id and
                        ' time.
                        p17enc = crypto.ComputeHash(Encoding.UTF8.GetBytes(uid.ToString & pwchars), frnd + 17, HashAlgorithm.Sha256)
                        ' Mid from position 2 drops the one-letter prefix before decryption.
                        Dim sk17 As String() = crypto.DecryptSuffixIv(Mid(sAuthorityId, 2), p17enc, "base64").Split(Chr(31))
                        ' Fewer than three parts, as when decryption fails, causes the field to be
                        ' rewritten under the current hash with a direct update of tt that sets e,
                        ' u and t.
                        If sk17.Length < 3 Then
                            sAuthorityId = Chr(frnd + 97).ToString & crypto.EncryptSuffixIv(uid.ToString & Chr(31) & soldpw & Chr(31) & dictPWenc.Fields(2).ToString, p17enc, "base64")
                            ' Insert into database:
                            Dim sk16 As String = Database.GetRecordHash(uid, dtNow, "", "", "", sAuthorityId, "")
                            Dim sa As String = "update tt set e=" & dtNow & ",u='" & sAuthorityId & "',t='" & sk16 & "' where a=" & uid & ";"
                            Database.Execute(sa, False, AppSettings.DatabasePath)
                        End If
                        se16 = Cnv.FromBase64(dictPWenc.Fields(8))
                        s15_e = crypto.DecryptSuffixIv(sFirstName, se16, "base64")
                        ' The header written at creation has eight fields, including an empty
                        ' seventh. A header with fewer than nine fields gets one more zero field,
                        ' so indexes up to 8 are safe.
                        Dim sk15 As String() = s15_e.Split(Chr(31))
                        If sk15.Length < 9 Then
                            s15_e = s15_e & Chr(31) & AppConfig.DigitZeroText
                            sk15 = s15_e.Split(Chr(31))
                        End If
                        ' Index 2 holds the authority code (TemplateLevel at creation), index 4
                        ' the allowed count ("15" at creation) and index 5 the running counter.
                        authCode = CInt(sk15(2))
                        AppSettings.IsCreator = authCode = AppSettings.TemplateLevel
                        AppSettings.IsAdmin = dictPWenc.Fields(1) = AppConfig.DigitOneText
                        AppSettings.g_bAdminNotCreator = AppSettings.IsCreator And (Not AppSettings.IsAdmin)
                        AppSettings.IsChiefExaminer = sk15(2) = AppSettings.ChiefExaminerId.ToString
                        Dim nAuth As Integer = CInt(sk15(4))
                        Dim nValid As Integer = CInt(sk15(5))

                        AppConfig.IsClosing = False
                        ' When the counter has reached the allowance, ExportImportDatabase runs
                        ' and IsClosing stays False. Otherwise CheckOverride decides IsClosing.
                        ' Closing resets the counter to zero; anything else increments it. The
                        ' header is then re-encrypted and saved.
                        If oldstyleflag > 1 AndAlso CipherHelper.KeyOverrideAllowed() Then
                            If nValid >= nAuth Then
                                Dim newform As New LicenseClient
                                Dim result2 As String = newform.ExportImportDatabase(0, False, False)
                            Else
                                AppConfig.IsClosing = Refresher.CheckOverride(False)
                            End If

                            Dim bDirty As Boolean = False
                            If AppConfig.IsClosing Then
                                ' Ensure last logged in auth set back to normal
                                If sk15(5) <> AppConfig.DigitZeroText Then
                                    sk15(5) = AppConfig.DigitZeroText   ' the normal value
                                    bDirty = True
                                End If
                            Else
                                ' increment last logged in auth
                                sk15(5) = (CInt(sk15(5)) + 1).ToString
                                bDirty = True
                            End If
                            s15_e = Join(sk15, Chr(31))
                            sFirstName = crypto.EncryptSuffixIv(s15_e, se16, "base64")
                            ' sSQL holds the record hash first and then, on the next line, the
                            ' statement that embeds it.
                            sSQL = Database.GetRecordHash(uid, dtNow, "", "", sFirstName, "", "")

                            sSQL = Database.BuildSaveSql("s='" & sFirstName & "', t='" & sSQL & "'", uid, 0, 0, dtNow)
                            Database.Execute(sSQL, False, "")
                            ' For example, with an allowance of 15 and a counter of 15, the export
                            ' branch runs, the counter goes to 16, and End terminates the process.
                            If CInt(sk15(5)) > CInt(sk15(4)) Then
                                MessageBox.Show(Localization.GetText(4546, ""))
                                End
                            End If
                        End If
                        AppSettings.CurrentUserId = uid
                        AppSettings.DefaultTag = CInt(dictPWenc.Fields(1))
                        ' As at creation, the buffer is XOR-masked before it is kept as
                        ' PrimaryTable.
                        XorWithSessionKey(DecDBKey)
                        AppSettings.PrimaryTable = DecDBKey
                        ' Needs UserSection, which was set from c3440 above.
                        PrepareWorkspace(fileName, AppSettings.UserSection, False)
                        ProcessStoredBlocks(AppSettings.DatabasePath)
                        BackgroundLoader.RunWorkerAsync(1)
                        SettingsStore.SetValue("LastOpenDatabase", AppSettings.DatabasePath, "", True)
                        ' r4 of 0 with an expired password becomes 1. A value of 0 later shows a
                        ' message and forces read-only; a value of 2 stops before the view switch
                        ' and the timers.
                        Dim r4 As Integer = CheckLicense()
                        If r4 = 0 And AppSettings.PasswordExpired Then r4 = 1
                        sSQL = AppConfig.GetQueryByKey("c4551")
                        ' The first row is the archive row of kind 3 from creation. Its s column
                        ' holds the encrypted user ID and the group rights.
                        table = Database.QueryTable(sSQL, AppSettings.DatabasePath)
                        Try
                            t_rowE = table.Rows(0)
                            Dim sOldOrgSec As String = t_rowE("s")
                            Dim idOldOrgSec As ULong = t_rowE("a")

                            Dim sDec As String = ""
                            ' An empty s with the admin flag rebuilds the default rights in the
                            ' creation format and saves them, then leaves the Try with the default
                            ' AuthLevels, skipping the group and toolbar loops. A decrypted value
                            ' without ChrW(17) is treated as empty, so the next pass rebuilds it.
                            While True
                                If sOldOrgSec = "" Then
                                    If dictPWenc.Fields(5) = AppConfig.DigitOneText Then
                                        AppSettings.AuthLevels = DateHelper.DefaultAuthLevels(15)
                                        Dim new_orgsecond() As String = {AppSettings.TemplateLevel.ToString, AppConfig.AdminRole, DateHelper.SerializeRights(DateHelper.DefaultAuthLevels(15)), crypto.RandomString(4)}
                                        AppSettings.CanWrite = True
                                        sDec = AppSettings.c3440 & Chr(17) & Join(new_orgsecond, Chr(31))
                                        sOldOrgSec = crypto.EncryptWithMetadata(sDec, idOldOrgSec, -1, Nothing)
                                        Dim new_encrypt As String = Database.GetRecordHash(idOldOrgSec, dtNow, "", "", sOldOrgSec, "", "")
                                        Dim new_update As String = Database.BuildSaveSql("s='" & sOldOrgSec & "',t='" & new_encrypt & "'", idOldOrgSec, 3, 0, dtNow)
                                        Database.Execute(new_update, False, "")
                                    Else
                                        AppConfig.ShowFatalError("p3-s0")
                                    End If
                                    Exit Try
                                Else
                                    ' A failed decryption also reaches the ChrW(17) test when
                                    ' ShowFatalError returns, and so leads to a rebuild.
                                    sDec = crypto.DecryptWithMetadata(sOldOrgSec, -1, idOldOrgSec)
                                    If sDec = "" Then
                                        AppConfig.ShowFatalError("p3-s1")
                                    End If
                                    If InStr(sDec, Chr(17)) Then
                                        Exit While
                                    Else
                                        sOldOrgSec = ""
                                    End If
                                End If
                            End While
                            ' Section 0 must be the session's user ID; each further section is one
                            ' group of ChrW(31)-joined fields.
                            Dim sections() As String = sDec.Split(Chr(17))
                            If sections(0) <> AppSettings.c3440 Then
                                AppConfig.ShowFatalError("p3-s2")
                            End If
                            ' 1 or more authority code(s):
                            Dim parts() As String = Nothing

                            For idx As Integer = 1 To sections.Length - 1
                                parts = sections(idx).Split(Chr(31))
                                Try
                                    ' The first group whose code equals the user's authority code
                                    ' supplies the rights, and the loop stops there.
                                    If parts(0) = authCode.ToString Then
                                        AppSettings.AuthLevels = DateHelper.AuthStr2AuthDicc(parts(2), 0)
                                        Try
                                            ' A 3-character suffix is the group's "No access to sensitive data";
                                            ' what may be written follows the group's rights.
                                            AppSettings.NoSensitiveData = parts(3).Length = 3
                                            AppSettings.CanWrite = True
                                        Catch ex As Exception
                                            ' Reached when the group has no fourth field; writing
                                            ' is then allowed only at the creator level.
                                            AppSettings.CanWrite = authCode = AppSettings.TemplateLevel
                                        End Try
                                        Exit For
                                    End If
                                Catch ex As Exception
                                    AppConfig.ShowFatalError("p3-s3")
                                End Try
                            Next
                            ' Each toolbar item's Tag selects its rights entry. A zero entry, a
                            ' missing entry or a non-numeric tag hides the item.
                            For n As Integer = 0 To MainToolStrip2.Items.Count - 1
                                Try
                                    MainToolStrip2.Items(n).Visible = AppSettings.AuthLevels(CInt(MainToolStrip2.Items(n).Tag)) <> (0)
                                Catch ex As Exception
                                    MainToolStrip2.Items(n).Visible = False
                                End Try
                            Next
                        Catch ex As Exception
                            AppConfig.ShowFatalError("p3-r")
                        End Try
                        table = Nothing

                        If r4 = 0 Then MsgBox(Localization.GetText(4545, ""))
                        StatusLabel2.Text = Localization.GetText("w0155", "") & ": " & AppSettings.DatabasePath
                        StatusLabel.Text = Localization.GetText(4529, "") & ": " & soldpw
                        AppSettings.LoadUserSettings(uid) ' Loads user's settings for them
                        If Not AppConfig.IsClosing Then
                            ' Values is filled by LoadUserSettings just above, so these reads
                            ' depend on that call.
                            AppSettings.ShowAllTabs = AppSettings.Values(30) = AppConfig.DigitOneText
                            If AppSettings.ShowAllTabs And AppSettings.Values(31).ToString = AppConfig.DigitOneText Then
                                Refresher.CheckOverride(False)
                            End If

                            DateHelper.Logg.Log(AppConfig.GetConstantText(337))
                        End If

                        Dim ti3 As String = AppSettings.Values(36)
                        Try
                            UpdateToolbarVisibility()
                        Catch ex As Exception
                            MessageBox.Show(AppConfig.GetConstantText(338))
                            GoTo CleanUp
                        End Try

                        ' Restores the idle handler that database creation removes.
                        AddHandler Application.Idle, AddressOf OnIdleUpdate
                        Dim interval_min As Integer = CInt(AppSettings.Values(0))
                        ' Minutes are converted to milliseconds, e.g. 5 gives 300000. The timer
                        ' runs only when Values(25) is not zero.
                        If interval_min > 0 Then AutoLockTimer.Interval = interval_min * 60000
                        If interval_min > 0 And AppSettings.Values(25) <> AppConfig.DigitZeroText Then AutoLockTimer.Enabled = True Else AutoLockTimer.Enabled = False

                        AppSettings.CanWrite = AppSettings.CanWrite Or AppSettings.IsChiefExaminer

                        AppSettings.Values(23) = AppSettings.Values(41)
                        ' And binds tighter than Or, so this is (Values(23) is one And CanWrite)
                        ' Or IsChiefExaminer.
                        AppSettings.FullMenu = AppSettings.Values(23).ToString = AppConfig.DigitOneText And AppSettings.CanWrite Or AppSettings.IsChiefExaminer

                        ' The comparison is evaluated first, then And Not IsCreator, so the
                        ' creator is never read-only through this setting.
                        AppSettings.IsReadOnly = AppSettings.Values(38) = AppConfig.DigitOneText And Not AppSettings.IsCreator
                        AppSettings.IsReadOnly = AppSettings.IsReadOnly Or (r4 = 0)

                        NextToolButton.Visible = AppSettings.FullMenu And AppSettings.CanWrite
                        PreviousToolButton.Visible = (Not AppSettings.FullMenu) And AppSettings.CanWrite And Not AppSettings.NoSensitiveData
                        LogMenuItem2.Enabled = AppSettings.FullMenu And AppSettings.CanWrite
                        LogMenuItem2.Visible = AppSettings.CanWrite And Not AppSettings.NoSensitiveData
                        LockButton.Visible = Not AppSettings.IsReadOnly And AppSettings.CanWrite And Not AppSettings.IsChiefExaminer
                        ExportMenuItem.Visible = (Not AppSettings.IsReadOnly And Not AppSettings.IsChiefExaminer) And AppSettings.CanWrite
                        OptionsMenuItem2.Visible = Not AppSettings.IsReadOnly Or AppSettings.CanWrite
                        BackupMenuItem2.Enabled = True
                        UpdateMenuState()

                        ' A licence result of 2 leaves the view and the timers untouched.
                        If r4 = 2 Then GoTo CleanUp
                        Dim opt As Byte = 0, method As Byte = 0
                        Try
                            ' The view method is read only when option 5 is positive; a conversion
                            ' failure falls back to method 0.
                            opt = CByte(AppSettings.Values(5))
                            If opt > 0 Then
                                method = CByte(AppSettings.Values(4))
                                method = CByte(AppSettings.Values(4))
                            End If
                        Catch ex As Exception
                            method = 0
                        End Try
                        SwitchView(method)
                        BackupManager.Initialize()
                        ' The timers start only after rights, view and backups are in place.
                        RefreshTimer.Start()
                        StatusTimer.Start()
                    End If
                End If
            End If
        End If

' Shared exit for aborted, failed and successful opens alike.
CleanUp:
        HideFeatureButtons()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' GetRowSummary yields an id and a text separated by a space. The text is split into
    ''' 64-character chunks, and each chunk for which PostZzSet does not return DigitOneText is
    ''' kept. When any chunk is dropped, the rest is re-encrypted (or emptied) into f along with new
    ''' e and t values. Any error, including a text length that is not a multiple of 64, is
    ''' swallowed. The return value is the whole summary length, id and space included,
    ''' integer-divided by 64.
    ''' </summary>
    Private Function ProcessStoredBlocks(ByVal dbPath As String) As Integer
        Dim r As String = Database.GetRowSummary(dbPath)
        If r.Length > 0 Then
            Try
                Dim uid As ULong = CULng(Split(r, " ")(0))
                Dim u As String = Split(r, " ")(1)
                If u.Length > 0 Then
                    Dim su As String = ""
                    Dim nf As New LicenseClient
                    ' For example, a 128-character text makes two calls, at offsets 0 and 64.
                    For z As Integer = 0 To u.Length - 1 Step 64
                        If (nf.PostZzSet(u.Substring(z, 64)) <> AppConfig.DigitOneText) Then
                            su &= u.Substring(z, 64)
                        End If
                    Next
                    If su <> u Then
                        Dim enc As New EncryptionHelper
                        Dim s3 As String = ""
                        ' When every chunk is dropped, f is written as an empty string.
                        If (su.Length > 0) Then s3 = enc.EncryptWithMetadata(su, uid, -1, Nothing)
                        Dim sNow As Long = Database.GetTimestamp(0)
                        Dim sT As String = Database.GetRecordHash(uid, sNow, "", s3, "", "", "")
                        Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & sNow & ",f='" & s3 & "',t='" & sT & "' where a=" & uid & ";", True, "")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        Return (r.Length \ 64)
    End Function

    ''' <summary>
    ''' Takes every eighth character of c3440, starting at index 0. A 20-character value gives
    ''' indexes 0, 8 and 16, so three characters; an empty value gives "".
    ''' </summary>
    Friend Function ExtractKeyCharacters() As String
        Dim sb As New StringBuilder
        For z As Integer = 0 To AppSettings.c3440.Length - 1 Step 8
            sb.Append(AppSettings.c3440.Substring(z, 1))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Masks the session key table in place with AppSettings.SecondaryTable; EncryptionHelper.DeriveKey
    ''' takes the mask off again byte by byte.
    ''' </summary>
    Private Sub XorWithSessionKey(ByVal buffer() As Byte)
        ' The mask repeats cyclically, so byte i uses SecondaryTable(i Mod length); XORing twice
        ' restores the data. An empty mask table makes Mod throw.
        For i As Integer = 0 To buffer.Length - 1
            buffer(i) = buffer(i) Xor AppSettings.SecondaryTable(i Mod AppSettings.SecondaryTable.Length)
        Next
    End Sub

    ''' <summary>
    ''' Reads the row selected by ParamThreeFilter. Because nLastDays is 0, the row is rewritten
    ''' only when its i value is negative, which sets i to 0 and refreshes the record hash.
    ''' </summary>
    Private Sub ResetRecordIndex()
        Dim nLastDays As Integer = 0
        Dim row As DataRow = Database.QueryRow(AppConfig.ParamThreeFilter, "")
        Dim uidEm As ULong = row("a")
        Dim iOld As Integer = row("i")
        If (iOld < nLastDays) Then
            Dim t As Long = Database.GetTimestamp(0)
            Dim sT As String = Database.GetRecordHash(uidEm, t, "", "", "", "", "")
            Database.Execute(Database.BuildSaveSql("t='" & sT & "', i=" & nLastDays.ToString, uidEm, 0, 0, t), True, "")
        End If
    End Sub

    ''' <summary>
    ''' Stores the header's flags and offset on the row selected by ParamThreeFilter, with 15 as the
    ''' final argument.
    ''' </summary>
    Private Sub SaveExpiryLocally(ByVal clic As Header2)
        Dim row As ULong = Database.QueryId(AppConfig.ParamThreeFilter, "", False)
        CipherHelper.SaveAccountCard(row, clic.Flags, clic.Offset, 15)
    End Sub

End Class
