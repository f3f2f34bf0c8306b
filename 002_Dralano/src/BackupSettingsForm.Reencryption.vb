Option Compare Text

Imports CryptoSysPKI
Imports System.Data.SQLite
Imports System.IO
Imports System.Text

Partial Public Class BackupSettingsForm
    Inherits System.Windows.Forms.Form

    Private Sub ReencryptDatabase(sender As Object, e As EventArgs) Handles DefaultsButton.Click

        Dim sql As String = ""
        Dim dt As DataTable = Nothing
        Dim clsAES As New EncryptionHelper
        Dim batchSize As Integer = 50
        Dim oldKdk As String = AppSettings.c3440
        Dim csvFilename As String = ""
        Dim old_kdb As Byte()
        Dim kdv2 As Byte()
        Dim opts As Object

        Dim sd As New StringBuilder
        With sd
            .Append("<h3>Re-encryption of data</h3>")
            .Append("<p>This procedure will</p>")
            .Append("<ol><li>Create a <strong>new database</strong> with <strong>new encryption keys</strong>.</li>" & Chr(13) & Chr(10))
            .Append("<li>ALL (!) data will be copied from the old database to the new one with modified encryption.</li>" & Chr(13) & Chr(10))
            .Append("<li>Eventually, the <strong>old database will be made unusable</strong>, ")
            .Append("both locally on this device and in the cloud.</li></ol>" & Chr(13) & Chr(10) & Chr(13) & Chr(10))
            .Append("<p>Data conversion and transfer will take some time, depending on the size of the database.</p>" & Chr(13) & Chr(10))
            .Append("<p>For cloud backup and syncing you need to register the new database with your account.</p>" & Chr(13) & Chr(10))
            .Append("<p>Any copy of the old database on other devices will be destroyed ")
            .Append("when accessing it while connected to internet.</p>" & Chr(13) & Chr(10) & Chr(13) & Chr(10))
            .Append("<p>&nbsp;</p><p>Proceed?</p>")
        End With

        Dim msg As String = Localization.GetText("w2721", sd.ToString)
        ' Localized texts write tags with square brackets.
        msg = msg.Replace("[", "<").Replace("]", ">")
        With HtmlMessageForm
            .ShowCloseButton = True
            .BodyHtml = msg
            .FormWidth = 500
            .FormHeight = 400
            .TopMost = True
            .ShowDialog()
            ' Cancel leaves everything untouched.
            If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                .Close()
                .Dispose()
                Exit Sub
            Else
                .Close()
                .Dispose()
            End If
        End With
        sd.Clear()

        ' First ask for a keyfile for the OLD database
        old_kdb = DateHelper.PromptPassword(Localization.GetText("w2747", ""), Localization.GetText("w2723", ""), "LightBlue", False, False, False)
        ' A keyfile shorter than 8 bytes ends the procedure before any new file is made.
        If old_kdb.Length < 8 Then GoTo ext
        Dim p4 As String = clsAES.HashToBase64(old_kdb, 10437, HashAlgorithm.Sha256)
        ' The keyfile must match the hash stored for the logged-in session.
        If p4 <> MainForm.CurrentKeyHash Then
            MessageBox.Show(Localization.GetText("w2148", ""))

            GoTo ext
        Else
            Dim sfn As String = Path.GetFileNameWithoutExtension(AppSettings.DatabasePath)
            If sfn.Length > 15 Then
                If sfn.Substring(sfn.Length - 15, 1) = "_" And IsNumeric(sfn.Substring(sfn.Length - 14)) Then
                    sfn = sfn.Substring(0, sfn.Length - 15)
                End If
            End If
            Dim ext1 As String = Path.GetExtension(AppSettings.DatabasePath)
            Dim dir1 As String = Path.GetDirectoryName(AppSettings.DatabasePath)
            Dim src As String = AppSettings.DatabasePath
            Dim dst As String = dir1 & "\" & sfn & "_" & Now.ToString("yyyyMMddHHmmss") & ext1
            sql = AppConfig.GetQueryByKey("c4501") & AppSettings.CurrentUserId & ";"
            dt = Database.QueryTable(sql, src)
            If dt.Rows.Count = 0 Then
                MessageBox.Show(Localization.GetText("w2727", ""))
                GoTo ext
            End If

            opts = New CipherHelper.BackupOptions
            Dim ugRow As DataRow = Nothing
            For Each dr1 As DataRow In dt.Rows
                ' Only the first row whose f equals this hash is used; Exit For ends the search.
                If dr1("f").ToString = clsAES.HashToBase64(Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & MainForm.CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256) Then
                    Dim old_ugkv As Byte() = clsAES.ComputeHash(old_kdb, 6771, HashAlgorithm.Sha256)
                    Dim old_ugPP As Byte() = clsAES.DecryptWithPassword(dr1("b").ToString, old_ugkv, 32, 7437)
                    ' An empty result means the old keyfile does not open the stored key, so
                    ' nothing is converted.
                    If old_ugPP.Length = 0 Then
                        MsgBox(Localization.GetText("w2151", ""))
                        GoTo ext
                    End If
                    CreateDataStore()
                    CipherHelper.ParseFields(old_ugPP, opts.Fields, opts.FieldIds)
                    ugRow = dr1
                    Exit For
                End If
            Next
            dt = Nothing

            Me.Cursor = Cursors.WaitCursor

            ' GENERATE A NEW RANDOM MASTER KEY AND SALT PAIR Kdb and Sdb
            Dim Kdb As Byte() = clsAES.GenerateRandomBytes(32, 0)
            ' The salt is 32*32 = 1024 bytes.
            Dim Sdb As Byte() = clsAES.GenerateRandomBytes(32 * 32, 0)

            Dim sdbb64 As String = Cnv.ToBase64(clsAES.EncryptWithPassword(Sdb, Kdb, 32, 7437))
            Dim sdbchk As String = clsAES.HashToBase64(Sdb, 10437, HashAlgorithm.Sha256)

            ' GENERATE A KEY DERIVATION KEY KDK AND CHECKPOINT
            AppSettings.c3440 = clsAES.HashToHex(Sdb, 10013)
            Dim kdkb As Byte() = Encoding.UTF8.GetBytes(AppSettings.c3440)
            Dim kdkb64 As String = Cnv.ToBase64(clsAES.EncryptWithPassword(kdkb, Kdb, 32, 7437))

            ' PASSWORD CHECKPOINT
            kdv2 = DateHelper.PromptPassword(Localization.GetText("w2494", ""), Localization.GetText("w2725", ""), "PaleGreen", True, True, False)
            If kdv2.Length < 8 Then AppSettings.c3440 = oldKdk : GoTo ext

            Dim maxl As Integer = Encoding.UTF8.GetString(kdv2).Length
            If maxl > 12 Then maxl = 12
            Dim kfv2 As Byte() = clsAES.ComputeHash(kdv2, 7813 + (12 - maxl) * 6547 + kdv2(3), HashAlgorithm.Sha256)
            Dim ugkf As String = Cnv.ToBase64(clsAES.EncryptWithPassword(Kdb, kfv2, 32, 7437))
            opts.Fields(4) = ugkf

            Dim ug_kfv As Byte() = clsAES.ComputeHash(kdv2, 6771, HashAlgorithm.Sha256)
            opts.Fields(3) = clsAES.HashToBase64(kdv2, 10437, HashAlgorithm.Sha256)
            MainForm.CurrentKeyHash = CStr(opts.Fields(3))

            Dim ugks As String = Cnv.ToBase64(clsAES.EncryptWithPassword(CipherHelper.JoinFields(opts.Fields, opts.FieldIds), ug_kfv, 32, 7437))
            Dim ugkfv As String = clsAES.HashToBase64(Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & MainForm.CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256)

            ' IF BOTH COMPLETED SUCCESSFULLY, PERMANENTLY STORE PBKDF2 DATABASE SALT
            ' AND ENCRYPTED RANDOM MASTER KEY K AND SALT PAIR AND KDK IN IMPORT DATABASE
            Dim seq As Long = Database.GetTimestamp(0)
            Dim rawField As String = ""
            Dim pwd34 As String = ""
            Dim pwd56 As String = ""
            Dim pwd910 As String = ""
            Dim un2 As String = ""

            Dim sid As ULong = 0
            sql = Database.GetSchemaSql()

            sid = Database.GetNowStamp()
            un2 = Database.ComputeRecordHash(sid, seq, sdbb64, sdbchk, kdkb64, "", "", "")
            ' Record 1 holds the encrypted salt, its checkpoint and the encrypted KDK. Its t field
            ' is the hash over those same values.
            sql = sql & Database.BuildSaveSql("b='" & sdbb64 & "', f='" & sdbchk & "', s='" & kdkb64 & "', t='" & un2 & "'", sid, 1, 0, seq)

            ' The user row keeps s and o; its u (id, name, type) is keyed by the p=1 row's id and time
            ' (LoginForm), so it is encrypted again under those of the new p=1 row.
            Dim ugu As String = ugRow("u").ToString
            Dim ugp1 As DataRow = Database.QueryTable(AppConfig.GetQueryByKey("c4504"), src).Rows(0)
            Dim ugn As Integer = Asc(ugu.Substring(0, 1)) - 97
            ugu = clsAES.DecryptSuffixIv(ugu.Substring(1), clsAES.ComputeHash(Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & ugp1("a").ToString & ugp1("c").ToString), ugn + 17, HashAlgorithm.Sha256), "base64")
            ugu = Chr(ugn + 97) & clsAES.EncryptSuffixIv(ugu, clsAES.ComputeHash(Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & sid.ToString & seq.ToString), ugn + 17, HashAlgorithm.Sha256), "base64")
            un2 = Database.ComputeRecordHash(AppSettings.CurrentUserId, seq, ugks, ugkfv, ugRow("s").ToString, ugu, ugRow("o").ToString, "")
            sql = sql & Database.BuildSaveSql("e=" & seq & ",b='" & ugks & "', f='" & ugkfv & "', t='" & un2 & "'", AppSettings.CurrentUserId, 2, 0, seq)
            ' The schema and both key records go into dst in a single call, before any user row.
            Database.Execute(sql, False, dst)

            ' Re-encrypt and save KI and KV for each user
            Dim pwd12 As Byte() = Nothing
            Dim r_count As Integer = 0
            Dim sb_csv As New StringBuilder
            Dim sz As Integer = AppSettings.SecondaryTable.Length

            ' Sdb is masked in place with the repeating c4387 bytes from here on. sdbb64 and
            ' sdbchk were already taken from the unmasked value, so this loop must stay after
            ' them. Every record below is encrypted with the masked form.
            For r_count = 0 To Sdb.Length - 1
                Sdb(r_count) = Sdb(r_count) Xor AppSettings.SecondaryTable(r_count Mod sz)
            Next

            r_count = 0

            Dim thumbs As New Dictionary(Of ULong, String)
            sql = AppConfig.GetQueryByKey("c4506")
            dt = Database.QueryTable(sql, src)
            For Each dr1 As DataRow In dt.Rows
                ' Re-encrypt data with each user record
                r_count = r_count + 1

                sid = CULng(dr1("a"))

                pwd34 = ""
                rawField = CStr(dr1("b"))
                If rawField.Length > 0 Then
                    ' If decryption fails, the result is Nothing and the field is saved as an
                    ' empty string.
                    pwd12 = clsAES.DecryptWithMetadataToBytes(rawField, 41, sid)     ' Decrypt
                    If pwd12 IsNot Nothing Then
                        pwd34 = clsAES.EncryptWithMetadata(pwd12, sid, AppSettings.DefaultTag, Sdb)     ' super encrypt
                    End If
                End If

                pwd56 = ""
                rawField = CStr(dr1("f"))
                Select Case CInt(dr1("p"))
                    ' For these record types, f is copied unchanged instead of being re-encrypted.
                    Case 4 To 9, 12, 19
                        pwd56 = rawField
                    Case Else
                        If rawField.Length > 0 Then
                            pwd12 = clsAES.DecryptWithMetadataToBytes(rawField, 41, sid)     ' Decrypt
                            If pwd12 IsNot Nothing Then
                                pwd56 = clsAES.EncryptWithMetadata(pwd12, sid, AppSettings.DefaultTag, Sdb)     ' super encrypt
                            End If
                        End If
                End Select
                pwd910 = CStr(dr1("s"))
                ' The p=3 row's s begins with the KDK, which OpenDatabase compares with the session's: it is
                ' encrypted again with the new KDK in place of the old.
                If CInt(dr1("p")) = 3 Then pwd910 = clsAES.EncryptWithMetadata(Encoding.UTF8.GetString(clsAES.DecryptWithMetadataToBytes(pwd910, 41, sid)).Replace(oldKdk, AppSettings.c3440), sid, AppSettings.DefaultTag, Sdb)
                ' A stored file's key (s) and thumbnail (u) are encrypted with the database key too.
                If CInt(dr1("p")) = 70 Then
                    pwd910 = clsAES.EncryptWithMetadata(clsAES.DecryptWithMetadataToBytes(pwd910, 41, sid), sid, AppSettings.DefaultTag, Sdb)
                    If dr1("u").ToString <> "" Then
                        dr1("u") = clsAES.EncryptWithMetadata(clsAES.DecryptWithMetadataToBytes(dr1("u").ToString, 41, sid), sid, AppSettings.DefaultTag, Sdb)
                        thumbs(sid) = dr1("u").ToString
                    End If
                End If
                ' The row hash is recomputed over the new field values, so it matches what is
                ' written.
                un2 = Database.ComputeRecordHash(sid, CLng(dr1("e")), pwd34, pwd56, pwd910, dr1("u").ToString, dr1("o").ToString, "")

                sb_csv.Append(AppConfig.GetQueryByKey("c4573"))
                sb_csv.Append(CStr(sid) & "," & CLng(dr1("c")) & ",0," & CLng(dr1("e")))
                sb_csv.Append("," & CLng(dr1("g")) & "," & CLng(dr1("h")) & "," & CLng(dr1("i")))
                sb_csv.Append("," & CLng(dr1("j")) & "," & CLng(dr1("k")) & "," & CLng(dr1("l")))
                sb_csv.Append("," & CUInt(dr1("p")) & "," & CUInt(dr1("q")))
                sb_csv.Append(",'" & pwd34 & "','" & pwd56 & "','" & pwd910 & "','" & un2 & "');" & Chr(13) & Chr(10))

                ' Rows are written every 50 and again at the last row. With 120 rows that means
                ' writes at 50, 100 and 120, so the final partial batch is not lost.
                If r_count Mod batchSize = 0 Or r_count = dt.Rows.Count Then
                    '   display current message, then process batch
                    WaitMessageForm.labMsg.Text = Localization.GetText("w2728", "Saving converted records") & " " & _
                    (r_count - batchSize + 1).ToString & " - " & r_count.ToString & _
                    " (" & Localization.GetText("w0017", "total: ").ToLower & dt.Rows.Count.ToString & ")"
                    ' DoEvents lets the progress label repaint during the long loop.
                    Application.DoEvents()

                    Database.Execute(sb_csv.ToString, False, dst)
                    sb_csv.Clear()
                End If

            Next
            dt = Nothing

            ' Finally, reset invalid bad login attempts
            Database.Execute(AppConfig.UpdateStatementPrefix & " i=0,j=0 where p=6", False, dst)
            ' c4573 leaves out x, y, u, o, m, w, z, n and v: they are taken from src as they are; the user
            ' row gets its s and its new u.
            Database.ExecuteWithValues("attach database @p0 as nd; update nd.tt as r set x=o.x, y=o.y, u=o.u, o=o.o, m=o.m, w=o.w, z=o.z, n=o.n, v=o.v from main.tt as o where o.a=r.a; " &
                                       "update nd.tt set s=@p1, u=@p2 where a=@p3; detach database nd;", Path.GetFullPath(dst), ugRow("s").ToString, ugu, AppSettings.CurrentUserId)
            For Each thumb As KeyValuePair(Of ULong, String) In thumbs
                Database.ExecuteWithValues("attach database @p0 as nd; update nd.tt set u=@p1 where a=@p2; detach database nd;", Path.GetFullPath(dst), thumb.Value, thumb.Key)
            Next
            ' The data folder is named after the user section, which comes from the KDK: it takes the new
            ' KDK's name, and the folder setting that PrepareWorkspace reads at the next log-in follows it.
            Dim newFolder As String = AppSettings.EncryptedFolder.Replace("\" & AppSettings.UserSection & "_", "\" & MainForm.ExtractKeyCharacters() & "_")
            If Directory.Exists(AppSettings.EncryptedFolder) Then Directory.Move(AppSettings.EncryptedFolder.Replace("\enc\", ""), newFolder.Replace("\enc\", ""))
            SettingsStore.SetValue(AppConfig.GetConstantText(329), newFolder, "", False)
            ' This runs on the old file src only after every row has been copied into dst.
            Database.RandomizeRowFields(src)

            ' This clears the session key and user so the main window goes back to the logged-out
            ' state.
            AppSettings.c3440 = ""
            AppSettings.CurrentUserId = 0
            MainForm.StatusLabel2.Text = Localization.GetText("w2152", "")
            MainForm.ShowOverview(Nothing, Nothing)

            ' c0225 holds the masked Sdb only while PostZzSet and StoreKeyRecord run, and is
            ' cleared right after. When the post does not return DigitOneText, the old KDK is
            ' recorded in the new file.
            AppSettings.PrimaryTable = Sdb
            Dim e3a As New LicenseClient
            If e3a.PostZzSet(oldKdk) <> AppConfig.DigitOneText Then
                StoreKeyRecord(oldKdk, dst)
            End If
            AppSettings.PrimaryTable = Nothing

            ' Release all pooled SQLite connections
            SQLiteConnection.ClearAllPools()
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' RENAME ORIGINAL DATABASE BY prepending 'D'
            Dim db_old As String = "D" & Now.ToString("yyyyMMddHHmmss") & "_" & sfn & ext1
            My.Computer.FileSystem.RenameFile(AppSettings.DatabasePath, db_old)

            ' and then rename new database to target name
            My.Computer.FileSystem.RenameFile(dst, Path.GetFileName(AppSettings.DatabasePath))

            ' GENERATE A FINAL COMPLETION MESSAGE
            With sd
                .Append("<h3>Re-encryption of data</h3>")
                .Append("<p>Your data have been successfully re-encrypted with completely new random base keys.<p>&nbsp;</p>")
                .Append("<p>You can login to the database by entering the new passphrase.</p>")
                .Append("<p>This database needs to be registered to your cloud account if you wish cloud backup and syncing.</p>")
                .Append("<p>The original database has been renamed to ([c0374]) and its data have become unreadable.</p>")
            End With

            msg = Localization.GetText("w2729", sd.ToString)
            ' The placeholder must be replaced before brackets become angle brackets, or it would
            ' turn into a tag.
            msg = msg.Replace("[c0374]", """" & db_old & """")
            msg = msg.Replace("[", "<").Replace("]", ">")
            With HtmlMessageForm
                .ShowCloseButton = False
                .BodyHtml = msg
                .FormWidth = 500
                .FormHeight = 400
                .TopMost = True
                .ShowDialog()
                .Close()
                .Dispose()
            End With


            ' RESTART MAIN WINDOW WITH NEW DATABASE (src is the re-encrypted file now). The form is closed,
            ' not disposed: its modal loop still runs until the log-in below is done.
            Me.Close()
            MainForm.OpenDatabase(src)
            GoTo ext

        End If
' Every exit after the first dialog passes here, which restores the cursor and drops the key
' buffers.
ext:
        old_kdb = Nothing
        kdv2 = Nothing
        opts = Nothing

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StoreKeyRecord(ByVal keyText As String, Optional ByVal dbFile As String = "")

        Dim mylog As String = Database.GetRowSummary(dbFile)
        ' An empty summary means there is nothing to update.
        If mylog.Length = 0 Then Exit Sub

        ' Any failure here, including a malformed summary, is swallowed and nothing is written.
        Try
            Dim recId As ULong = CULng(Split(mylog, " ", , CompareMethod.Text)(0))
            Dim keyList As String = Split(mylog, " ", , CompareMethod.Text)(1)

            ' if already exists, don't insert again
            Dim j As Integer = keyList.Length - 1
            ' The list is read as consecutive 64-character entries. A key already present is not
            ' added again.
            For i As Integer = 0 To j Step 64
                If keyText = keyList.Substring(i, 64) Then Exit Sub
            Next

            ' append the new entry to the list
            Dim clsAES As New EncryptionHelper
            ' The whole list, including the new entry, is encrypted again before it is saved.
            keyList = clsAES.EncryptWithMetadata(keyList & keyText, recId, -1, Nothing)
            ' The row's hash is computed again over the new list.
            Dim row As DataRow = Database.QueryRow(AppConfig.ParamThreeFilter, dbFile)
            Dim hash As String = Database.ComputeRecordHash(recId, CLng(row("e")), row("b").ToString, keyList, row("s").ToString, row("u").ToString, row("o").ToString)
            Database.Execute(AppConfig.UpdateStatementPrefix & " f='" & keyList & "', t='" & hash & "' where a=" & CStr(recId) & ";", True, dbFile)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BrowseBackupDirectory(sender As Object, e As EventArgs) Handles cmdLocalBackupPath.Click

        ' User input from dialog of desired folder for file open

        Dim fbd As New FolderBrowserDialog

        Dim BU_path As String = SettingsStore.c3027("LocalBackupDirectory", "", "", False)

        ' With no stored setting, the default is a bkp folder beside the database, created if it
        ' is missing.
        If BU_path = "" Then
            Dim m As New IO.FileInfo(AppSettings.DatabasePath)
            BU_path = m.DirectoryName & "\bkp"
            My.Computer.FileSystem.CreateDirectory(BU_path)
        End If

        fbd.SelectedPath = BU_path
        fbd.ShowNewFolderButton = True

        If fbd.ShowDialog = DialogResult.Cancel Then
            Exit Sub  ' No selection
        End If

        BU_path = fbd.SelectedPath
        BackupPathBox.Text = BU_path
        ' The folder is saved only when the user confirms the dialog.
        SettingsStore.c2453("LocalBackupDirectory", BU_path, "", False)

    End Sub

    Private Sub OnOptionItemChecked(sender As Object, e As EventArgs) Handles ModulesListBox.SelectedIndexChanged
        ' local field validation

        Dim index As Integer = ModulesListBox.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected.
        If index = -1 Then Exit Sub

        ' _itemCodes is read by the same index as the list items.
        Select Case _itemCodes(index)

            Case 70
                ' check if not currently a master keyfile
                Dim k As Boolean = ModulesListBox.GetItemChecked(index)
                ' Checking item 70 while the kind is below 2 asks for confirmation; answering No
                ' unchecks it again.
                If k And AppConfig.MapGroupToKind(AppSettings.c0378) < 2 Then

                    If MessageBox.Show(Localization.GetText("w4075", ""), AppConfig.AppTitle, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then

                        ModulesListBox.SetItemChecked(index, False)

                    End If

                End If
                ConfirmCheckBox.Visible = False
        End Select
    End Sub


    Private Sub BrowseDataFolder(sender As Object, e As EventArgs) Handles ReportButton.Click

        Dim fbd As New FolderBrowserDialog

        Dim dir_common As String = AppSettings.EncryptedFolder
        Dim dir_new As String
        Dim dir_old As String

        ' If the stored path cannot be cut down, the dialog opens at its default folder.
        Try
            dir_common = dir_common.Replace("\enc\", "")
            dir_common = dir_common.Substring(0, InStrRev(dir_common, "\") - 1)
            fbd.SelectedPath = dir_common
        Catch ex As Exception

        End Try
        fbd.ShowNewFolderButton = True
        ' The keystrokes are queued before ShowDialog, so they reach the dialog once it opens.
        SendKeys.Send("{TAB}{TAB}{RIGHT}")
        If fbd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub  ' No folder chosen
        Else
            dir_common = fbd.SelectedPath
        End If

        ' Now, for app reinstallation on a new device where user has specified its data path
        ' and wish to copy it, fbd.selectedpath will point to empty Dralano dir.
        ' so we need to make a reasonable guess if user is unaware of the dir/files structure

        ' The following code should always work except if user has manually changed folder or structure

        dir_new = fbd.SelectedPath & "\".Replace("\\", "\")
        ' This keeps the part of the path from c0633 onward. For a path "C:\x\Dralano\acct\enc\"
        ' with c0633 "acct", the result is "acct\enc\".
        dir_old = AppSettings.EncryptedFolder.Substring(InStr(AppSettings.EncryptedFolder, "\" & AppSettings.UserSection, CompareMethod.Text))
        If InStr(dir_new, dir_old, CompareMethod.Text) = 0 Then

            'if new dir doesn't contain user selected Dralano directory and account name

            If InStr(dir_new, "\Dralano\", CompareMethod.Text) = 0 Then

                ' dir_new doesn't contain our basing folder root 'dralano" so add it
                dir_new = dir_new & "Dralano\" & dir_old

            Else

                ' contains root but not account not directory structure of account eg enc etc so add it
                dir_new = dir_new & dir_old

            End If

        End If
        ' fix double slashes and concat "\" if necessary
        dir_new = Replace(dir_new & "\", "\\", "\", 1)

        ' The text box shows the chosen folder without the account part.
        BackupFolderText.Text = dir_new.Replace("\" & dir_old, "")

    End Sub

    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs) Handles OptionsTabs.DrawItem
        DateHelper.DrawTab(OptionsTabs, e, Nothing)
    End Sub

End Class
