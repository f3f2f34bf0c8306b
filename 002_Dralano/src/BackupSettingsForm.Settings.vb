' Moves the form's options between its controls and several stores: AppSettings.Values, a few
' SettingsStore entries, My.Settings, and one encrypted database record that holds the editable
' lists. LoadSettings fills the controls and calls PopulateListCombos, which decrypts that record.
' SaveSettings reads the controls back and writes the record again. The save handler may first
' relocate the encrypted-files folder, then saves, and compares BuildSnapshot output with
' _initialSnapshot to decide whether the user record, toolbar and overview need refreshing. The
' list-editor handlers all act on the combo stored in ItemEditorPanel.Tag. Because of Option
' Compare Text, every plain string =, <> and comparison in this file ignores case.
Option Compare Text
Imports System.IO
Imports System.Text
Imports CryptoSysPKI

Partial Public Class BackupSettingsForm
    Inherits Form

    ''' <summary>
    ''' Copies stored options into the controls, repairing out-of-range stored values on the way.
    ''' Values(5) and Values(25) are indexes into the radio-name arrays, so those arrays must keep
    ''' the order SaveSettings uses when it writes the indexes back.
    ''' </summary>
    Private Sub LoadSettings()
        Dim radio As New RadioButton, timeText As String, dbFile As FileInfo
        Dim encFolder As String, baseFolder As String, parentFolder As String
        Try
            ' If the stored profile cannot be applied, the exception is swallowed and the combo
            ' keeps its current selection.
            Me.ProfileCombo.SelectedValue = AppSettings.GetOption(4, AppConfig.DigitZeroText)
        Catch ex As Exception
            'Ok.
        End Try
        If AppSettings.Values(5).ToString = "-1" Then AppSettings.Values(5) = AppConfig.DigitZeroText
        ' This second check sends any value not found inside the text "0 1 2" back to
        ' AppConfig.DigitZeroText before it is used to look up a timescale radio name.
        If InStr("0 1 2", AppSettings.Values(5), vbTextCompare) = 0 Then AppSettings.Values(5) = AppConfig.DigitZeroText
        radio = Me.ModeRadioB.Parent.Controls(_timescaleRadioNames(AppSettings.Values(5)))
        radio.Checked = True
        Me.CopyModeCombo.SelectedValue = AppSettings.GetOption(26, AppConfig.DigitZeroText)
        Me.ArchiveCombo.SelectedValue = AppSettings.GetOption(10, "7")
        Me.HostCombo.SelectedValue = AppSettings.GetOption(11, "30")
        timeText = ""
        Try
            ' Only the first five characters are kept, so "08:00:00" becomes "08:00" and can match
            ' an up-down item. The catch supplies the default when the stored value cannot be
            ' read.
            timeText = Mid(AppSettings.Values(12).ToString, 1, 5)
        Catch ex As Exception
            timeText = "08:00"
        End Try
        Me.IntervalUpDown.SelectedItem = timeText
        Try
            timeText = Mid(AppSettings.Values(13).ToString, 1, 5)
        Catch ex As Exception
            timeText = "17:00"
        End Try
        Me.DelayUpDown.SelectedItem = timeText
        Try
            timeText = Mid(AppSettings.Values(14).ToString, 1, 5)
        Catch ex As Exception
            timeText = "07:30"
        End Try
        Me.LimitUpDown.SelectedItem = timeText
        ' The lists are loaded here, between the time fields and the mode radios, from their own
        ' encrypted record rather than from AppSettings.Values.
        PopulateListCombos()
        ' A stored "-1" or any number above 3 resets the mode to AppConfig.DigitOneText before it
        ' picks a radio name.
        If AppSettings.Values(25).ToString = "-1" Or CInt(AppSettings.Values(25)) > 3 Then AppSettings.Values(25) = AppConfig.DigitOneText
        radio = Me.ModeRadio.Parent.Controls(_modeRadioNames(AppSettings.Values(25)))
        radio.Checked = True
        Me.AutoRunCheck.Checked = AppSettings.Values(41) = AppConfig.DigitOneText
        If Not IsNumeric(AppSettings.Values(0)) Then AppSettings.Values(0) = "5"
        Me.IntervalMinutes.Value = Int(AppSettings.Values(0))
        ' This value is kept so that OnSaveClick can tell whether the name box changed and the
        ' session code must be set again.
        _originalPath = AppSettings.GetPin()
        Me.NameTextBox.Text = _originalPath
        Me.CompressCheck.Checked = CInt(AppSettings.Values(1)) > 0
        Me.AutoLoginCheck.Checked = AppSettings.Values(38) = AppConfig.DigitOneText
        ' Setting SyncCheck can raise OnSyncCheckChanged, which copies its state into ReportCheck
        ' and NotifyCheck. Those two are set on the next lines, so their stored values overwrite
        ' the copy.
        Me.SyncCheck.Checked = CInt(AppSettings.Values(30)) = 1
        Me.ReportCheck.Checked = CInt(AppSettings.Values(31)) = 1
        Me.NotifyCheck.Checked = CInt(AppSettings.Values(32)) = 1
        Me.ShowHintsCheck.Checked = AppSettings.Values(37) = AppConfig.DigitOneText
        dbFile = New FileInfo(AppSettings.DatabasePath)
        ' The default is a "bkp" folder beside the database file, used when no
        ' LocalBackupDirectory setting exists.
        Me.BackupPathBox.Text = SettingsStore.ReadSetting("LocalBackupDirectory", dbFile.DirectoryName & "\bkp", "", False)
        encFolder = SettingsStore.ReadSetting("EncFileFolder", AppSettings.EncryptedFolder, "", False)
        baseFolder = encFolder
        baseFolder = baseFolder.Replace("\enc\", "")
        ' InStrRev gives the 1-based position of the last backslash, and Substring uses it as a
        ' length, so the trailing separator is kept. For example, "C:\Data\P_main\enc\" loses
        ' "\enc\" to become "C:\Data\P_main", then becomes "C:\Data\". With no backslash the
        ' result is empty.
        parentFolder = baseFolder.Substring(0, InStrRev(baseFolder, "\", -1, vbTextCompare))
        Me.BackupFolderText.Text = parentFolder
    End Sub
    ''' <summary>
    ''' Clears every list combo, then refills each one from the decrypted list record. The combos
    ''' end up empty if no record is found, if decryption yields nothing, or if the record belongs
    ''' to another user.
    ''' </summary>
    Private Sub PopulateListCombos()
        Dim index As Integer, targetCombo As ComboBox, combo As ComboBox, item As String
        For index = 0 To _listComboNames.Length - 1
            combo = TryCast(Me.ListCombo.Parent.Controls(_listComboNames(index)), ComboBox)
            combo.Items.Clear()
        Next
        _configId = Database.FindId("d=0 and p=9 and q=11", "")
        ' With no existing record, ResetListConfig(0) is asked for an id. A zero from it skips
        ' loading, so the combos stay empty.
        If _configId = 0 Then _configId = AppSettings.ResetListConfig(0)
        If _configId <> 0 Then
            Dim sql As String, table As DataTable, row As DataRow, plainText As String
            sql = AppConfig.GetQueryByKey("c4532") & _configId.ToString
            table = Database.QueryTable(sql, "")
            Dim crypto As New EncryptionHelper
            If table.Rows.Count > 0 Then
                row = table.Rows(0)
                ' Decryption takes the record id, so ciphertext read from one record is decrypted
                ' only with that record's id.
                plainText = crypto.DecryptWithMetadata(row.Item("b").ToString, 11, _configId)
                If plainText <> "" Then
                    ' The plain text is the user id followed by one segment per combo, separated
                    ' by Chr(17). Within a segment, the items are separated by Chr(31). Segment
                    ' index + 1 belongs to _listComboNames(index), so that array's order must
                    ' match the order SaveSettings writes.
                    Dim parts As String() = Split(plainText, Chr(17), , vbTextCompare)
                    If parts(0) = AppSettings.CurrentUserId.ToString Then
                        Dim entries() As String = Nothing
                        For index = 0 To _listComboNames.Length - 1
                            targetCombo = Me.ListCombo.Parent.Controls(_listComboNames(index))
                            entries = Split(parts(index + 1), Chr(31), , vbTextCompare)
                            For Each item In entries
                                targetCombo.Items.Add(item)
                            Next
                        Next
                    End If
                End If
            End If
            row = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Writes the controls back to AppSettings.Values, then re-encrypts and stores the list record
    ''' in one SQL batch. It also applies the auto-lock interval to MainForm straight away.
    ''' </summary>
    Private Sub SaveSettings()
        Dim buffer As String = "", position As Integer, sql As String, timestamp As Long, recordId As ULong
        If Me.ProfileCombo.SelectedIndex = -1 Then
            AppSettings.Values(4) = AppConfig.DigitZeroText
        Else
            AppSettings.Values(4) = Me.ProfileCombo.SelectedValue.ToString
        End If
        Dim combo As ComboBox, listData As StringBuilder
        Dim crypto As EncryptionHelper, cipherText As String, recordHash As String
        Dim index As Integer
        With Me.TemplateComboBox
            ' With no selection the currency stays as it is.
            If .SelectedIndex <> -1 Then
                AppSettings.Values(39) = .SelectedItem.ToString.Substring(0, 3)
            End If
        End With
        For position = 0 To _timescaleRadioNames.Length - 1
            If CType(Me.ModeRadioB.Parent.Controls(_timescaleRadioNames(position)), RadioButton).Checked Then
                AppSettings.Values(5) = position.ToString
            End If
        Next
        ' Both checklists are encoded the same way: "H", then for each code in c1935 from index 1
        ' on, its two-digit hex form and a flag. For example, codes 12 and 11, with only the first
        ' checked, give "H", "0c", the one digit, "0b", the zero digit. A code absent from the
        ' checklist's id list is written as unchecked.
        position = -1
        With Me.ItemsCheckList
            buffer = "H"
            For index = 1 To AppSettings.c1935.Count - 1
                position = _primaryItemIds.IndexOf(AppSettings.c1935(index))
                If position > -1 Then
                    If .GetItemChecked(position) Then
                        buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitOneText 'Checked.
                    Else
                        buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitZeroText 'Unchecked.
                    End If
                Else
                    buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitZeroText 'Unchecked.
                End If
            Next
            AppSettings.Values(34) = buffer
        End With
        With Me.ModulesListBox
            buffer = "H"
            For index = 1 To AppSettings.c1935.Count - 1
                position = _itemCodes.IndexOf(AppSettings.c1935(index))
                If position > -1 Then
                    If .GetItemChecked(position) Then
                        buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitOneText 'Checked.
                    Else
                        buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitZeroText 'Unchecked.
                    End If
                Else
                    buffer &= AppSettings.c1935(index).ToString("x2") & AppConfig.DigitZeroText 'Unchecked.
                End If
            Next
            AppSettings.Values(36) = buffer
        End With
        ' When nothing is selected, SelectedValue is Nothing and ToString throws, so the catch
        ' stores the fallback value instead.
        Try
            AppSettings.Values(26) = Me.CopyModeCombo.SelectedValue.ToString
        Catch ex As Exception
            AppSettings.Values(26) = AppConfig.DigitTwoText
        End Try
        Try
            AppSettings.Values(10) = Me.ArchiveCombo.SelectedValue.ToString
        Catch ex As Exception
            AppSettings.Values(10) = "7"
        End Try
        Try
            AppSettings.Values(11) = Me.HostCombo.SelectedValue.ToString
        Catch ex As Exception
            AppSettings.Values(11) = "30"
        End Try
        AppSettings.Values(12) = CStr(Me.IntervalUpDown.SelectedItem)
        AppSettings.Values(13) = CStr(Me.DelayUpDown.SelectedItem)
        AppSettings.Values(14) = CStr(Me.LimitUpDown.SelectedItem)
        AppSettings.Values(30) = CStr(IIf(Me.SyncCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
        AppSettings.Values(31) = CStr(IIf(Me.ReportCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
        AppSettings.Values(32) = CStr(IIf(Me.NotifyCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
        AppSettings.Values(37) = CStr(IIf(Me.ShowHintsCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
        SettingsStore.WriteSetting("LocalBackupDirectory", Me.BackupPathBox.Text, "", False)
        sql = ""
        timestamp = Database.GetTimestamp(0)
        ' When no list record exists, a new id is taken from GetNowStamp and an insert is put in
        ' front of the update. Both then run in the single Execute call below, so the update finds
        ' the row.
        recordId = Database.QueryId("p=9 and q=11", "", False)
        If recordId = 0 Then
            recordId = Database.GetNowStamp()
            sql &= AppConfig.GetQueryByKey("c4568") & CStr(recordId) & "," & CStr(timestamp) & ",9,11);"
        End If
        listData = New StringBuilder
        For index = 0 To _listComboNames.Length - 1
            combo = CType(Me.ListCombo.Parent.Controls(_listComboNames(index)), ComboBox)
            buffer = AppSettings.JoinComboItems(combo)
            ' The joined text loses its first character before being added after Chr(17).
            ' PopulateListCombos splits the segments in that same layout.
            If buffer <> "" Then buffer = buffer.Substring(1)
            listData.Append(Chr(17) & buffer)
        Next
        crypto = New EncryptionHelper
        ' The user id goes first so that PopulateListCombos can refuse lists stored for another
        ' user. Encryption takes recordId, which is why the id must be settled before this call.
        cipherText = crypto.EncryptWithMetadata(AppSettings.CurrentUserId.ToString & listData.ToString, recordId, -1, Nothing)
        ' The hash covers the id, the timestamp and the new ciphertext, and is stored in column t
        ' in the same update.
        recordHash = Database.GetRecordHash(recordId, timestamp, cipherText, "", "", "", "")
        sql &= AppConfig.UpdateStatementPrefix & " e=" & timestamp & ",b='" & cipherText & "',t='" & recordHash & "' where a=" & recordId & ";"
        Database.Execute(sql, True, "")
        For index = 0 To _modeRadioNames.Length - 1
            If CType(Me.ModeRadio.Parent.Controls(_modeRadioNames(index)), RadioButton).Checked Then
                AppSettings.Values(25) = index.ToString
            End If
        Next
        AppSettings.Values(0) = Me.IntervalMinutes.Value.ToString
        ' Minutes become milliseconds for the timer. For example, 5 minutes gives 300000.
        MainForm.AutoLockTimer.Interval = CInt(Me.IntervalMinutes.Value * 60000)
        AppSettings.Values(41) = CStr(IIf(Me.AutoRunCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
        Dim nameText As String = Me.NameTextBox.Text
        ' Only a numeric entry of four or more characters, other than "0000", is kept. "1234" is
        ' stored, while "123" or "0000" stores an empty string.
        If nameText.Length > 3 And IsNumeric(nameText) And nameText <> "0000" Then
            AppSettings.Values(33) = nameText
        Else
            AppSettings.Values(33) = ""
        End If
        AppSettings.Values(1) = CStr(IIf(Me.CompressCheck.Checked, 1, 0))
        AppSettings.Values(38) = CStr(IIf(Me.AutoLoginCheck.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText))
    End Sub

    ''' <summary>
    ''' Applies the settings, moving the encrypted-files folder first when the chosen location
    ''' changed. It then saves, and refreshes dependent views only when the snapshot differs from
    ''' _initialSnapshot. The calendar timescale in My.Settings is updated in every case.
    ''' </summary>
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles CancelButton.Click
        Dim folderName As String, targetFolder As String, timescale As String
        If AppSettings.PrimaryTable IsNot Nothing Then
            folderName = AppSettings.UserSection & "_" & System.IO.Path.GetFileNameWithoutExtension(AppSettings.DatabasePath) & "\enc\"
            ' This avoids a doubled separator when the chosen folder ends in a
            ' backslash. For example, "C:\Data\" & "\" & "P_main\enc\" gives
            ' "C:\Data\P_main\enc\".
            targetFolder = Me.BackupFolderText.Text.TrimEnd("\"c) & "\" & folderName
            ' The move is skipped when the computed folder equals the current one, so saving
            ' without changing the location touches no files.
            If AppSettings.EncryptedFolder <> targetFolder Then
                Try
                    Directory.CreateDirectory(targetFolder)
                    ' Both the profile folder and its enc subfolder are marked hidden. Attribute
                    ' failures are ignored, and the file move below is still attempted.
                    Dim folder As New DirectoryInfo(targetFolder.Replace("\enc\", ""))
                    If (folder.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then folder.Attributes = folder.Attributes Or FileAttributes.Hidden
                    folder = New DirectoryInfo(targetFolder)
                    If (folder.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then folder.Attributes = folder.Attributes Or FileAttributes.Hidden

                Catch ex As Exception
                    'OK.
                    If Not Directory.Exists(targetFolder) Then
                        ' The error is shown and the save stops only when the target folder still
                        ' does not exist.
                        MessageBox.Show(ex.Message)
                        Exit Sub
                    End If
                End Try
                If Directory.GetFiles(AppSettings.EncryptedFolder).Length > 0 Then
                    If MessageBox.Show(Localization.GetText("w4068", ""), "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Dim di As New DirectoryInfo(AppSettings.EncryptedFolder)
                        For Each fi As FileInfo In di.GetFiles
                            ' Only files whose names are exactly 34 characters long, with "@" as
                            ' the 29th character, are moved. Files in the old folder that don't
                            ' match stay behind.
                            If fi.Name.Length = 34 AndAlso fi.Name.Substring(28, 1) = "@" Then
                                fi.MoveTo(Path.Combine(targetFolder, fi.Name))
                            End If
                        Next
                    End If
                End If
                ' The folder setting switches to the new location even when the user declines the
                ' move.
                AppSettings.EncryptedFolder = targetFolder
                SettingsStore.WriteSetting("EncFileFolder", AppSettings.EncryptedFolder, "", False)
            End If

            SaveSettings()
            ' Settings are saved before this comparison, so any change made on the form shows up
            ' here and triggers the reload and refresh steps.
            If BuildSnapshot() <> _initialSnapshot Then
                Dim userRecordId As ULong = Database.QueryId("p=5 and i=" & AppSettings.CurrentUserId, "", False), newPath As String = NameTextBox.Text
                AppSettings.LoadUserRecord(userRecordId, True)
                If newPath <> _originalPath Then
                    ' The session code is set again only when the name box text differs from the
                    ' value read in LoadSettings.
                    AppSettings.SetSessionCode(Me.NameTextBox.Text, True)
                End If
                MainForm.UpdateToolbarVisibility()
                Dim columnIndex As Integer = 0
                ' This maps the active form code to a 1-based column. Unlisted codes leave 0 and
                ' skip the refresh check. Values(36) is "H" then hex code and flag per column, so the
                ' column's flag is character columnIndex * 3.
                Select Case MainForm.ActiveFormCode
                    Case 12
                        columnIndex = 1
                    Case 11
                        columnIndex = 2
                    Case 15
                        columnIndex = 3
                    Case 14
                        columnIndex = 4
                    Case 13
                        columnIndex = 5
                    Case 16
                        columnIndex = 6
                    Case 17
                        columnIndex = 7
                    Case 70
                        columnIndex = 8
                    Case 30
                        columnIndex = 9
                End Select
                If columnIndex > 0 Then
                    ' A zero flag means the active form's column was just turned off, so MainForm
                    ' switches to the overview.
                    If AppSettings.Values(36).ToString.Substring(columnIndex * 3, 1) = AppConfig.DigitZeroText Then
                        MainForm.ShowOverview(Nothing, Nothing)
                    End If
                End If
            End If
        End If
        ' The selected timescale is read before Close. My.Settings is written only when the value
        ' actually changed.
        timescale = Me.BatchCombo.SelectedValue.ToString
        Me.Close()

        If My.Settings.calendar_timescale <> timescale Then
            My.Settings.calendar_timescale = timescale
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving. If BuildSnapshot no longer matches _initialSnapshot, the
    ''' user is asked first, and answering No keeps the form open.
    ''' </summary>
    Private Sub OnCancelClick(sender As Object, e As EventArgs) Handles ApplyButton.Click
        If BuildSnapshot() <> _initialSnapshot Then
            If MessageBox.Show(Localization.GetText("w0064", ""), Application.ProductName, MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        End If
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Joins every value in AppSettings.Values with the name box text, with no separators. An
    ''' exception partway through returns whatever was gathered so far.
    ''' </summary>
    Private Function BuildSnapshot() As String
        Dim snapshot As New StringBuilder, value As String
        Try
            For Each value In AppSettings.Values
                snapshot.Append(value)
            Next
            snapshot.Append(Me.NameTextBox.Text)
        Catch ex As Exception
            'Ok.
        End Try
        Return snapshot.ToString
    End Function

    ''' <summary>
    ''' Snaps the picker to a five-minute step. Setting Value raises this handler again, but the
    ''' rounded value passes the check, so the second call changes nothing.
    ''' </summary>
    Private Sub OnPickerValueChanged(sender As Object, e As EventArgs)
        Dim picker As DateTimePicker = DirectCast(sender, DateTimePicker), current As DateTime = picker.Value
        If current <> RoundToFiveMinutes(picker.Value) Then picker.Value = RoundToFiveMinutes(picker.Value)
    End Sub
    ''' <summary>
    ''' Remainders 1 to 3 round up and 4 rounds down. For example, 10:03 becomes 10:05, 10:01
    ''' becomes 10:05 and 10:04 becomes 10:00. Seconds are left as they are.
    ''' </summary>
    Private Function RoundToFiveMinutes(value As DateTime) As DateTime
        Dim remainder As Integer = value.Minute Mod 5
        Select Case remainder
            Case 0
                Return value
            Case Is > 3
                Return value.AddMinutes(-remainder)
            Case Else
                Return value.AddMinutes(5 - remainder)
        End Select
    End Function

    ''' <summary>
    ''' Changes the password that protects the user's master key. The current password must match
    ''' MainForm.CurrentKeyHash and the stored f column. The user record is then decrypted, the
    ''' master key in field 4 is unwrapped, and both are re-encrypted under keys derived from the
    ''' new password. Every failure path jumps to zx, which clears local references and restores the
    ''' cursor.
    ''' </summary>
    Private Sub OnExportClick(sender As Object, e As EventArgs) Handles ResetButton2.Click
        Dim storedKey As String = "", keyLength As Integer = 0, keyHash As Byte() = Nothing
        Dim password As Byte() = DateHelper.PromptPassword(Localization.GetText("w2748", ""), Localization.GetText("w2747", ""), "LightBlue", False, False, False)
        ' Passwords shorter than 8 bytes end the operation. This also guarantees that password(3),
        ' used below, exists.
        If password.Length < 8 Then GoTo zx
        Dim masterKey As Byte() = Nothing
        Dim record As New CipherHelper.BackupOptions
        Dim mainWindow As MainForm = MainForm
        Dim crypto As New EncryptionHelper
        Dim passwordHash As String = crypto.HashToBase64(password, 10437, HashAlgorithm.Sha256)
        If passwordHash = mainWindow.CurrentKeyHash Then
            'Decipher password and re-encipher with new.
            Dim sql As String = AppConfig.GetQueryByKey("c4501") & CStr(AppSettings.CurrentUserId)
            Dim table As DataTable = Database.QueryTable(sql, "")
            If table.Rows.Count > 0 Then
                ' When the f column does not match this hash, nothing is decrypted, masterKey
                ' stays Nothing, and the check after this block reports the failure.
                If table.Rows(0).Item("f").ToString = crypto.HashToBase64(System.Text.Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & mainWindow.CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256) Then
                    keyHash = crypto.ComputeHash(password, 6771, HashAlgorithm.Sha256)
                    Dim decrypted As Byte() = crypto.DecryptWithPassword(table.Rows(0).Item("b").ToString, keyHash, 32, 7437)
                    If decrypted.Length = 0 Then
                        MsgBox(Localization.GetText("w2151", ""))
                        GoTo zx
                    End If
                    If CipherHelper.ParseFields(decrypted, record.Fields, record.FieldIds) = 1 Then
                        storedKey = record.Fields(4)
                        keyLength = Encoding.UTF8.GetString(password).Length
                        If keyLength > 12 Then keyLength = 12
                        ' The character count, capped at 12, and the fourth password byte both
                        ' feed the derivation argument. For 10 characters and a fourth byte of 65,
                        ' it is 7813 + 2 * 6547 + 65 = 20972. Any password of 12 or more
                        ' characters gives 7813 plus that byte.
                        Dim oldKeyHash As Byte() = crypto.ComputeHash(password, 7813 + (12 - keyLength) * 6547 + password(3), HashAlgorithm.Sha256)
                        masterKey = crypto.DecryptWithPassword(storedKey, oldKeyHash, 32, 7437)
                        If masterKey.Length = 0 Then
                            MsgBox(Localization.GetText("w2151", "") & ".")
                            GoTo zx
                        End If
                    Else
                        MsgBox(Localization.GetText("w2151", "") & ".")
                        GoTo zx
                    End If
                End If
            End If
            table = Nothing
            If masterKey Is Nothing Then
                MsgBox(Localization.GetText("w2151", ""))
                GoTo zx
            End If
            password = DateHelper.PromptPassword(Localization.GetText("w2749", ""), Localization.GetText("w2518", ""), "PaleGreen", True, True, False)
            If password.Length < 8 Then GoTo zx
            keyLength = Encoding.UTF8.GetString(password).Length
            If keyLength > 12 Then keyLength = 12
            ' This uses the same derivation as the unwrap above, so the key can be unwrapped again
            ' later from the new password alone.
            Dim newKeyHash As Byte() = crypto.ComputeHash(password, 7813 + (12 - keyLength) * 6547 + password(3), HashAlgorithm.Sha256)
            Dim encryptedKey As String
            encryptedKey = Cnv.ToBase64(crypto.EncryptWithPassword(masterKey, newKeyHash, 32, 7437))
            record.Fields(4) = encryptedKey
            keyHash = crypto.ComputeHash(password, 6771, HashAlgorithm.Sha256)
            Dim encryptedRecord As String = Cnv.ToBase64(crypto.EncryptWithPassword(CipherHelper.JoinFields(record.Fields, record.FieldIds), keyHash, 32, 7437))
            ' The stored hash is updated before the database write, and the new user hash below is
            ' built from it. Column f and MainForm therefore hold values derived from the same new
            ' password.
            mainWindow.CurrentKeyHash = crypto.HashToBase64(password, 10437, HashAlgorithm.Sha256)
            Dim userHash As String, timestamp As Long
            userHash = crypto.HashToBase64(System.Text.Encoding.UTF8.GetBytes(AppSettings.CurrentUserId.ToString & mainWindow.CurrentKeyHash), AppSettings.HashRounds, HashAlgorithm.Sha256)
            timestamp = Database.GetTimestamp(0)
            Dim recordHash As String, assignments As String
            recordHash = Database.GetRecordHash(AppSettings.CurrentUserId, timestamp, encryptedRecord, userHash, "", "", "")
            assignments = "e=" & timestamp & ",b='" & encryptedRecord & "', f='" & userHash & "', t='" & recordHash & "'"
            sql = Database.BuildSaveSql(assignments, AppSettings.CurrentUserId, 2, 0, timestamp)
            Database.Execute(sql, True, "")
        Else
            MessageBox.Show(Localization.GetText("w2210", ""))
        End If
zx:
        mainWindow = Nothing
        password = Nothing
        record = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The items panel starts hidden on every tab change. On the restricted tab it is shown only
    ''' after MainForm.VerifyKey succeeds; otherwise the first tab is selected again.
    ''' </summary>
    Private Sub OnTabSelected(sender As Object, e As EventArgs) Handles OptionsTabs.SelectedIndexChanged
        Me.ItemsPanel.Visible = False
        If Me.OptionsTabs.SelectedTab.Name = "RestrictedTab" Then
            'Need to check the password.
            If MainForm.VerifyKey() Then
                Me.ItemsPanel.Visible = True
                Exit Sub
            End If
            Me.OptionsTabs.SelectTab("FirstTabPage")
        End If
    End Sub

    ''' <summary>
    ''' Sync drives both dependent boxes, so turning it off also clears Report and Notify.
    ''' </summary>
    Private Sub OnSyncCheckChanged(sender As Object, e As EventArgs) Handles SyncCheck.CheckedChanged
        AppSettings.c4319 = Me.SyncCheck.Checked
        Me.ReportCheck.Checked = Me.SyncCheck.Checked
        Me.NotifyCheck.Checked = Me.SyncCheck.Checked
    End Sub

    ''' <summary>
    ''' Marks the focused list combo as the one the editor buttons act on, and clears the selection
    ''' in every other list.
    ''' </summary>
    Private Sub OnListComboEnter(sender As Object, e As EventArgs) Handles PrimaryComboBox.GotFocus, UnitCombo.GotFocus, LimitCombo.GotFocus, SortCombo.GotFocus, FilterCombo.GotFocus, TargetCombo.GotFocus, DestCombo.GotFocus, SourceCombo.GotFocus, ListCombo.GotFocus
        Dim activeCombo As ComboBox = DirectCast(sender, ComboBox), otherCombo As ComboBox
        For index As Integer = 0 To _listComboNames.Length - 1
            otherCombo = CType(Me.ListCombo.Parent.Controls(_listComboNames(index)), ComboBox)
            If Not otherCombo Is activeCombo Then otherCombo.SelectedIndex = -1
        Next
        ' The editor panel is moved level with the focused combo, and Tag holds that combo for the
        ' add, remove, rename and delete handlers.
        Me.ItemEditorPanel.Top = activeCombo.Top - 2
        Me.ItemEditorPanel.Tag = sender
        ' These are hidden after the loop because clearing another combo's selection can raise
        ' ShowActionButtons, which shows them. They reappear once the user picks an item.
        Me.CloseButton.Visible = False
        Me.ApplyButton2.Visible = False
        Me.ItemEditorPanel.Visible = True
    End Sub
    Private Sub OnRemoveItemClick(sender As Object, e As EventArgs) Handles CloseButton.Click
        If Me.ItemEditorPanel.Tag Is Nothing Then Exit Sub
        Dim combo As ComboBox = CType(Me.ItemEditorPanel.Tag, ComboBox)
        ' Removal needs a selected item and an OK confirmation. Changes stay in the combo until
        ' SaveSettings writes the list record.
        If combo.SelectedIndex = -1 Then Exit Sub
        If MsgBox(combo.Text & ": " & vbCrLf & vbCrLf & Localization.GetText("w0006", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
        combo.Items.Remove(combo.SelectedItem)
    End Sub

    Private Sub OnAddItemClick(sender As Object, e As EventArgs) Handles ResetButton.Click
        If Me.ItemEditorPanel.Tag Is Nothing Then Exit Sub
        ' An empty result, which InputBox also returns on cancel, adds nothing. Duplicate entries
        ' are not checked.
        Dim newItem As String = InputBox("", , "")
        If newItem <> "" Then
            Dim combo As ComboBox = CType(Me.ItemEditorPanel.Tag, ComboBox)
            combo.Items.Add(newItem)
        End If
    End Sub

    Private Sub OnRenameItemClick(sender As Object, e As EventArgs) Handles ApplyButton2.Click
        If Me.ItemEditorPanel.Tag Is Nothing Then Exit Sub
        Dim combo As ComboBox = CType(Me.ItemEditorPanel.Tag, ComboBox)
        If combo.SelectedItem Is Nothing Then Exit Sub
        Dim newName As String = InputBox("", , combo.Text)
        ' Option Compare Text would treat a case-only edit as equal, so the ordinal check lets
        ' "paris" be renamed to "Paris".
        If newName <> "" AndAlso Not String.Equals(newName, combo.Text, StringComparison.Ordinal) Then
            ' The entry is blanked and then replaced at the selected index. The combo is then
            ' refreshed and its Text set, so the edit box shows the new name.
            combo.Items(combo.SelectedIndex) = ""
            combo.Items(combo.SelectedIndex) = newName
            combo.Refresh()
            combo.Text = newName
        End If
    End Sub

    Private Sub OnDeleteListClick(sender As Object, e As EventArgs) Handles CancelButton2.Click
        If Me.ItemEditorPanel.Tag Is Nothing Then Exit Sub
        Dim combo As ComboBox = CType(Me.ItemEditorPanel.Tag, ComboBox)
        ' The number is read from the combo's name starting at its sixth character and passed to
        ' ResetListConfig. Reloading every list afterwards discards unsaved edits in all of them,
        ' not only this one.
        AppSettings.ResetListConfig(CInt(combo.Name.Substring(5)))
        combo.SelectedIndex = -1
        PopulateListCombos()
    End Sub

    Private Sub ShowActionButtons(sender As Object, e As EventArgs) Handles PrimaryComboBox.SelectedIndexChanged, UnitCombo.SelectedIndexChanged, LimitCombo.SelectedIndexChanged, SortCombo.SelectedIndexChanged, FilterCombo.SelectedIndexChanged, TargetCombo.SelectedIndexChanged, DestCombo.SelectedIndexChanged, SourceCombo.SelectedIndexChanged, ListCombo.SelectedIndexChanged
        'User has changed a combo-box.
        Me.CloseButton.Visible = True
        ' Both buttons act on the selected item, so they are shown once a selection changes and
        ' hidden again in OnListComboEnter.
        Me.ApplyButton2.Visible = True
    End Sub
End Class
