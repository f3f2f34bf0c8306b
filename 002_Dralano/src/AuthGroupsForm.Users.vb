' Lists encrypted role records and group definitions from the database, lets the user edit,
' create, delete and re-password them, and keeps a grid of per-function rights in step with the
' selected group. For each role row, a per-row key is decrypted with _keyBytes, and that key
' decrypts the Chr(31)-separated record, which becomes the ExistingList item Tag. Selecting an
' item copies its fields into the edit controls and into _roleRecord, _roleId, _roleGroup,
' _roleName and _roleFlags, which OnSaveClicked later compares against and re-encrypts from.
' _passwordState is set to 0 for a new record, 1 for an edit and 2 once a password was entered,
' and OnSaveClicked reads it together with _roleId. Group definitions live in _groupListText and
' _entriesById, and their rights are hex triplets that ApplyPermissions reads, pads and writes
' back.
Option Compare Text

#Region "Imports"

Imports System.Text

#End Region ' Imports

Partial Public Class AuthGroupsForm
    Inherits System.Windows.Forms.Form

#Region "Local functions"

    ''' <summary>
    ''' Runs query "c4555" and, for each row, decrypts column "o" with _keyBytes into a row key,
    ''' then decrypts column "s" with that key into the record text. A row whose decryption throws
    ''' is skipped by the Catch, and an empty result is skipped too. Neither ExistingList nor
    ''' _selectedRows is cleared here.
    ''' </summary>
    Private Sub LoadEntries()
        ' Load list of users depending on group selected
        Dim s As String = AppConfig.GetQueryByKey("c4555")
        Dim dt As DataTable = Database.QueryTable(s, AppSettings.DatabasePath)
        Dim iRoleId As ULong = 0
        Dim cPro As String = ""
        Dim cPut As String = ""
        Dim crypt As New EncryptionHelper
        Dim bKeyPtj() As Byte = Nothing
        Dim tt As String() = Nothing
        Dim newLvi As ListViewItem
        Dim cImageKey As String = ""
        Dim iImageIndex As Integer = -1

        For Each dr As DataRow In dt.Rows

            ' Column "a" is the row id, and it is compared with the decrypted tt(0) below. A
            ' record is listed only when its own stored id matches the row it sits in.
            iRoleId = dr("a")

            Try
                s = dr("o").ToString
                ' s keeps the encrypted column "o" text, and it is stored on SubItems(0).Tag
                ' below. OnSaveClicked stores the same kind of value (cPwd) for new items.
                bKeyPtj = crypt.DecryptSuffixIvToBytes(s, _keyBytes, "base64")
                cPro = dr("s").ToString

                cPut = crypt.DecryptSuffixIv(cPro, bKeyPtj, "base64")

                If cPut.Length > 0 Then

                    ' tt(0) : role_id
                    ' tt(1) : flags
                    ' tt(2) : accesslevel
                    ' tt(3) : rolename

                    tt = cPut.Split(Chr(31))

                    ' Only one missing field is supplied, so a record shorter than seven fields
                    ' still has fewer than eight after this.
                    If tt.Length < 8 Then
                        '## Missing fields - a default is added
                        cPut &= Chr(31) & AppConfig.DigitZeroText
                        ' The padded cPut, not the stored text, becomes the item Tag. A
                        ' seven-field record therefore reaches OnEntrySelected with eight fields,
                        ' and tt(7) equals AppConfig.DigitZeroText.
                        tt = cPut.Split(Chr(31))
                    End If

                    ' A record whose access level equals GuardianKind is never listed. Only its
                    ' row id is remembered.
                    If tt(2) <> AppSettings.GuardianKind.ToString Then
                        ' Template-level records are hidden unless the current user is a super
                        ' user.
                        If Not ((tt(2) = AppSettings.TemplateLevel.ToString) And (AppSettings.IsSuperUser = False)) Then
                            '## Add user
                            If CULng(tt(0)) = iRoleId Then
                                ' The display text gets leading spaces by kind. A template record
                                ' with flag DigitOneText gets three spaces and image 2, any other
                                ' template record gets two spaces and image 5, and every other
                                ' record gets one space and no image.
                                cImageKey = " " & tt(3)
                                If tt(2) = AppSettings.TemplateLevel.ToString Then
                                    If tt(1) = AppConfig.DigitOneText Then
                                        cImageKey = "  " & cImageKey
                                        iImageIndex = 2
                                    Else
                                        cImageKey = " " & cImageKey
                                        iImageIndex = 5
                                    End If
                                Else
                                    iImageIndex = -1
                                End If
                                ' The role id string is the item key, which is what RemoveByKey in
                                ' OnPlaceholderClick looks up.
                                newLvi = ExistingList.Items.Add(iRoleId.ToString, cImageKey, iImageIndex)
                                newLvi.Tag = cPut
                                newLvi.SubItems(0).Tag = s
                                ' Every listed record's flag number is collected here, and
                                ' OnSaveClicked takes the highest one plus one for a new record.
                                _selectedRows.Add(CInt(tt(1)))
                            End If
                        End If
                    Else
                        _guardianId = iRoleId ' the heirs' row, rewritten by SaveSpecialEntry
                    End If
                End If
            Catch ex As Exception
                cPut = ""
            End Try

        Next

        PanelFooter.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the selected item's Tag, not the database, so it sees whatever LoadEntries or
    ''' OnSaveClicked last stored there. Records with fewer than four fields are ignored.
    ''' </summary>
    Private Sub OnEntrySelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExistingList.SelectedIndexChanged
        'Select current user group

        If ExistingList.SelectedItems.Count = 0 Then Return
        _currentRow = ExistingList.SelectedItems(0).Index
        _roleRecord = ExistingList.SelectedItems(0).Tag.ToString

        '## Get role info 
        Dim tt As String() = _roleRecord.Split(Chr(31))
        If tt.Length < 4 Then Return


        ' _roleId holds the role id of the selected record; zero means a new, unsaved
        ' record in OnSaveClicked.
        _roleId = CULng(tt(0))


        '## Set access level
        Select Case tt(4)
            ' Field 4 maps to the radio buttons: "99" selects RadioOptionC,
            ' AppConfig.DigitZeroText selects RadioOptionA, and any other number selects
            ' DefaultRadio with that value, so "12" sets NumericKeySize to 12. BuildRecordString
            ' reverses this mapping, so an untouched form rebuilds the same field.
            Case "99"
                RadioOptionC.Checked = True
            Case AppConfig.DigitZeroText
                RadioOptionA.Checked = True
            Case Else
                DefaultRadio.Checked = True
                NumericKeySize.Value = CInt(tt(4))
        End Select
        ' When the selected record is the current user's own, the group combo is disabled and that
        ' record's group cannot be changed here.
        ComboAlgorithm.Enabled = Not (AppSettings.CurrentUserId = _roleId)

        _roleGroup = CInt(tt(2))
        _roleName = tt(3)

        _roleFlags = CInt(tt(1))

        ' The password box is emptied on every selection, so nothing typed for one record carries
        ' over to the next.
        TextBoxIterations.Text = "" ' Password box
        Try
            ' Fields 6 and 7 may be absent in short records, and each Try falls back to empty
            ' text.
            TextBoxOutput.Text = tt(6)
        Catch ex As Exception
            TextBoxOutput.Text = ""
        End Try

        Try
            TextBoxSalt.Text = tt(7)
        Catch ex As Exception
            TextBoxSalt.Text = ""
        End Try

        TextBoxKey.Text = _roleName

        '### Select the group in the list
        Dim i As Integer
        ' Finds the combo item whose key equals the record's group. If no item matches, the
        ' selection is left as it was.
        For i = 0 To ComboAlgorithm.Items.Count - 1
            If ComboAlgorithm.Items(i).key = _roleGroup Then
                ComboAlgorithm.SelectedIndex = i
                Exit For
            End If
        Next
        ' When the loop above changed the combo index, OnKeySelectionChanged has already called
        ' ApplyPermissions for the same group.
        Call ApplyPermissions(_roleGroup)

        '## Is role protected from editing
        _autoSave = tt(0) <> AppSettings.CurrentUserId.ToString

        ' _autoSave is False only for the current user's own record, and it hides RadioOptionA,
        ' CheckUppercase and the ButtonAdd delete action for that record.
        PanelToolbar.Visible = True
        PanelToolbar.Enabled = True
        PanelEditRight.Visible = True
        RadioOptionA.Enabled = _autoSave
        CheckUppercase.Visible = _autoSave

        PanelFooter.Visible = True
        ' The left edit panel stays disabled until the edit handler or the new-record handler
        ' enables it.
        panEditLeft1.Enabled = False
        ButtonAdd.Visible = _autoSave
        ButtonAdd.Enabled = True
        ButtonRemove.Visible = True
        ButtonRemove.Enabled = True

        GridFunctions.ClearSelection()

    End Sub

    ''' <summary>
    ''' Puts the selected record into edit mode with password state 1. The box is filled with twelve
    ''' masked characters only for display, because OnSaveClicked reads TextBoxIterations only for
    ''' new records or when _passwordState is 2.
    ''' </summary>
    Private Sub OnNewEntryClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        'Edit user

        _passwordState = 1  '' change Password is set to 1

        SetReadOnlyMode(True)

        panEditLeft1.Enabled = True
        LabelIterations.Visible = True
        ' ButtonBrowse runs OnImportClicked, which is the only place that moves the state to 2.
        ButtonBrowse.Text = Localization.GetText(2492, "")
        ButtonBrowse.Visible = True
        TextBoxIterations.PasswordChar = "l"c
        TextBoxIterations.Font = New Font("Wingdings", 11)
        TextBoxIterations.Text = StrDup(12, "x")
        TextBoxIterations.Visible = True

    End Sub


    ''' <summary>
    ''' Clears the form for a new record.
    ''' </summary>
    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMoveUp.Click
        'New User
        ResetGrid2()
        SetReadOnlyMode(True)

        ' State 0 together with _roleId = 0 makes OnSaveClicked treat the form as a new
        ' record.
        _passwordState = 0 ''new record has password
        _roleId = 0
        _roleRecord = ""
        _currentRow = -1
        _roleGroup = 0

        PanelFooter.Visible = True
        panEditLeft1.Enabled = True
        ' An index of -1 makes OnKeySelectionChanged return early. OnSaveClicked refuses to save
        ' until a group is picked.
        ComboAlgorithm.SelectedIndex = -1
        ComboAlgorithm.Enabled = True
        LabelIterations.Visible = True
        ButtonBrowse.Text = Localization.GetText(70, "")
        ButtonBrowse.Visible = True

        TextBoxKey.Text = ""
        TextBoxOutput.Text = ""
        TextBoxSalt.Text = ""

        TextBoxIterations.Text = ""
        ' vbNullChar turns masking off, so the new password is typed in plain text.
        TextBoxIterations.PasswordChar = vbNullChar
        TextBoxIterations.Font = New Font("Verdana", 10)
        TextBoxIterations.Visible = True
        TextBoxKey.Focus()

    End Sub


    ''' <summary>
    ''' Only the group and the name are compared, so changes to the radios or the other text boxes
    ''' close the editor without asking. With Option Compare Text, renaming "Sales" to "SALES"
    ''' counts as unchanged.
    ''' </summary>
    Private Sub OnDiscardClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEsc1.Click
        'Discard changes

        Dim iSel As Integer = 0
        If ComboAlgorithm.SelectedIndex > -1 Then
            iSel = ComboAlgorithm.SelectedItem.key
        End If

        If (iSel = _roleGroup) _
        And (TextBoxKey.Text = _roleName) Then
            '# Nothing was changed- so exit
        Else
            ' Answering No keeps the editor open with its contents.
            If MessageBox.Show(Localization.GetText(64, ""), Application.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        SetReadOnlyMode(False)
        panEditLeft1.Enabled = False
        ' After a new record is discarded, _roleId is 0, so the footer and edit buttons
        ' stay hidden until a group is selected.
        PanelFooter.Visible = _roleId > 0
        ' _roleId > 0 means a saved record is still selected. For a new record that was discarded,
        ' _roleId is still 0 from OnCancelClicked.
        ButtonRemove.Visible = _roleId > 0
        ButtonAdd.Visible = _roleId > 0
        LabelIterations.Visible = False
        ButtonBrowse.Visible = False
        TextBoxIterations.Visible = False

    End Sub

    ''' <summary>
    ''' Produces the eight-field Chr(31) text in the same order that LoadEntries reads and
    ''' OnSaveClicked writes, with field 5 always AppConfig.DigitZeroText. It requires a selected
    ''' combo item, which OnSaveClicked checks before calling it.
    ''' </summary>
    Private Function BuildRecordString(roleId As ULong, iUserNumber As Integer) As String
        ' Build the record of the group as it stands in the form
        Dim t(7) As String

        't(0) : roleid
        't(1) : flags
        't(2) : accesslevel
        't(3) : rolename

        t(0) = roleId.ToString
        t(1) = iUserNumber.ToString
        t(2) = ComboAlgorithm.SelectedItem.key
        t(3) = TextBoxKey.Text
        If RadioOptionC.Checked Then
            t(4) = "99"
        ElseIf RadioOptionA.Checked Then
            t(4) = AppConfig.DigitZeroText
        Else
            t(4) = NumericKeySize.Value.ToString
        End If
        t(5) = AppConfig.DigitZeroText

        t(6) = TextBoxOutput.Text
        t(7) = TextBoxSalt.Text

        Return Join(t, Chr(31))

    End Function

    ''' <summary>
    ''' Validates the name, then the group, and for a new record also the password and
    ''' TextBoxOutput, stopping at the first failure. A changed record is then re-encrypted, hashed
    ''' and written with one SQL update, and the list item is refreshed.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK1.Click
        'Save user group

        If TextBoxKey.Text = "" Then

            MessageBox.Show(Localization.GetText(4524, ""))
            Exit Sub
        End If

        If ComboAlgorithm.SelectedIndex = -1 Then

            MessageBox.Show(Localization.GetText(4533, ""))
            Exit Sub
        End If

        ' _roleId is 0 only after OnCancelClicked, so that state alone marks a new record.
        Dim bNew As Boolean = (_roleId = 0)
        If bNew Then '' it is a new record
            If TextBoxIterations.Text = "" Then
                MessageBox.Show(Localization.GetText(70, ""))
                Exit Sub
            End If

            If TextBoxOutput.Text = "" Then
                MessageBox.Show(Localization.GetText(2499, ""))
                Exit Sub
            End If
        End If

        Dim lvi As ListViewItem = Nothing
        Dim crypt As New EncryptionHelper
        Dim cID As String = ""
        Dim cHash As String = ""
        Dim cPkey As String = ""
        Dim cPwd As String = ""
        Dim key9 As String = ""
        Dim r As New CipherHelper.BackupOptions
        Dim cRecord As String = ""
        Dim iHashId As Integer = 0

        Dim iRecords As Integer = ComboAlgorithm.SelectedItem.key

        Dim t(7) As String
        Dim bKeyPtj() As Byte = Nothing
        Dim b As Boolean = True

        ' An edit is skipped when no new password was entered and the rebuilt record matches the
        ' selected one. With Option Compare Text this comparison ignores letter case.
        If Not bNew AndAlso _passwordState < 2 AndAlso BuildRecordString(_roleId, _roleFlags) = _roleRecord Then
            '## No change- we can avoid the update
        Else

            'For editing
            If Not bNew Then

                'First get the existing record
                Dim drx As DataRow = Database.QueryTable(AppConfig.GetQueryFragment(4501) & _roleId.ToString, AppSettings.DatabasePath).AsEnumerable()(0)

                ' The stored columns b, f, s, o and u are kept, so any column not recomputed below
                ' is written back as it was.
                cID = drx("b")
                cHash = drx("f")
                cPkey = drx("s")
                cPwd = drx("o")
                key9 = drx("u")

                ' Recovers the row key from column "o" the same way LoadEntries does, and cPkey is
                ' later re-encrypted with this key.
                bKeyPtj = crypt.DecryptSuffixIvToBytes(cPwd, _keyBytes, "base64")
            End If

            'New user record
            If bNew Then

                ' A new record takes its id from Database.GetNowStamp.
                _roleId = Database.GetNowStamp()

                ' The new flag number is the highest collected one plus one. For example, {1, 3,
                ' 4} gives 5, and an empty list gives 1.
                For i = 0 To _selectedRows.Count - 1
                    If _selectedRows(i) > iHashId Then
                        iHashId = _selectedRows(i)
                    End If
                Next
                iHashId += 1
                _selectedRows.Add(iHashId)
                r.Fields(1) = iHashId.ToString
                t(1) = iHashId.ToString

            End If

            If Not bNew Then
                Dim tx As String() = _roleRecord.Split(Chr(31))
                ' An edit keeps the stored flag number. b becomes False when the name is unchanged
                ' (compared case-insensitively), and then key9 keeps its stored value.
                t(1) = tx(1)
                If TextBoxKey.Text = tx(3) Then
                    b = False
                End If
            End If

            If bNew Or (_passwordState = 2) Then
                'Change password (_passwordState = 2) or new record

                Dim pbkdf2_key() As Byte = Nothing

                ' Without the master key the save stops here, before anything is encrypted or
                ' written.
                Dim bKeyHint() As Byte = CipherHelper.GetMasterKey()
                If bKeyHint Is Nothing Then
                    MessageBox.Show(Localization.GetText(148, ""))
                    Exit Sub
                End If

                Dim bKeyPwd() As Byte = Encoding.UTF8.GetBytes(TextBoxIterations.Text)
                ' pbkdf2_key is derived from the password with AppSettings.KeyHashRounds and is
                ' the key that encrypts cID below.
                pbkdf2_key = crypt.ComputeHash(bKeyPwd, AppSettings.KeyHashRounds, CryptoSysPKI.HashAlgorithm.Sha256)

                ' Field 3 is a separate password hash with its own round count, and it also feeds
                ' cHash.
                r.Fields(3) = crypt.HashToBase64(bKeyPwd, 10437, CryptoSysPKI.HashAlgorithm.Sha256)

                ' Field 4 holds the master key wrapped with the password bytes.
                r.Fields(4) = CipherHelper.WrapKey(bKeyHint, bKeyPwd)
                r.Fields(0) = _roleId.ToString
                r.Fields(2) = iRecords.ToString

                ' Only template-level records get field 5 set to AppConfig.DigitOneText and field
                ' 7 holding _keyBytes in base64. Every other record gets DigitZeroText and an
                ' empty string.
                r.Fields(5) = IIf(iRecords = AppSettings.TemplateLevel, AppConfig.DigitOneText, AppConfig.DigitZeroText)
                r.Fields(6) = AppConfig.DigitZeroText
                r.Fields(7) = IIf(iRecords = AppSettings.TemplateLevel, CryptoSysPKI.Cnv.ToBase64(_keyBytes), "")

                ' A new record gets a fresh 32-byte row key, stored encrypted under _keyBytes in
                ' column "o". An edit reuses the key decrypted earlier.
                If bNew Then
                    '1 - Create a personal key
                    bKeyPtj = crypt.GenerateRandomBytes(32, 0)

                    '2 - Add it to the record
                    cPwd = crypt.EncryptSuffixIv(bKeyPtj, _keyBytes, "base64")
                End If

                ' The row key is also kept in field 8, inside the password-encrypted block.
                r.Fields(8) = CryptoSysPKI.Cnv.ToBase64(bKeyPtj)
                r.Fields(9) = "0000"

                'The users name remains unchanged
                If Not bNew Then
                    r.Fields(1) = t(1)
                End If

                ' All fields are joined by CipherHelper.JoinFields and encrypted under the
                ' password-derived key, so column "b" opens only with that password.
                cID = CryptoSysPKI.Cnv.ToBase64(crypt.EncryptWithPassword(CipherHelper.JoinFields(r.Fields, r.FieldIds), pbkdf2_key, _
                                                                32, 7437))

                ' cHash depends only on the role id and field 3, so the same id and password
                ' always give the same value.
                cHash = crypt.HashToBase64(System.Text.Encoding.UTF8.GetBytes(_roleId.ToString & r.Fields(3)), _
                                    AppSettings.HashRounds, CryptoSysPKI.HashAlgorithm.Sha256) 'deterministic with user and password


            End If

            'UPDATE VALUES
            '-------------------------------

            't(0) = roleid
            't(2) = accesslevel
            't(3) = rolename

            t(0) = _roleId.ToString
            ' t(1) was set above, either to the new flag number or to the stored one.
            t(2) = iRecords.ToString
            t(3) = TextBoxKey.Text

            ' Uses the same radio-to-field mapping as BuildRecordString.
            If RadioOptionC.Checked Then
                t(4) = "99"
            ElseIf RadioOptionA.Checked Then
                t(4) = AppConfig.DigitZeroText
            Else
                t(4) = NumericKeySize.Value.ToString
            End If
            t(5) = AppConfig.DigitZeroText

            t(6) = TextBoxOutput.Text
            t(7) = TextBoxSalt.Text

            ' For an edit this text matches BuildRecordString's output. It is what LoadEntries
            ' decrypts from column "s".
            cRecord = Join(t, Chr(31))

            '--ENCRYPT mRECORD
            cPkey = crypt.EncryptSuffixIv(cRecord, bKeyPtj, "base64")

            ' b is True for every new record and for any rename.
            If b Then
                'A random ID is assigned every time a usergroup is renamed
                Dim ix As Integer = CryptoSysPKI.Rng.Number(0, 26)
                Dim cHashLength As Integer = 17
                Dim hOtp() As Byte = crypt.ComputeHash(Encoding.ASCII.GetBytes(_roleId.ToString & _databaseId.ToString & _databaseCreated.ToString), _
                                                 ix + cHashLength, CryptoSysPKI.HashAlgorithm.Sha256)
                ' The first character is Chr(ix + 97), which sets the round count ix + 17 used for
                ' hOtp. For example, ix = 2 gives "c" and 19 rounds.
                key9 = Chr(ix + 97).ToString & crypt.EncryptSuffixIv(_roleId.ToString & Chr(31) & t(3) & Chr(31) & t(2), hOtp, "base64")


            End If

            'UPDATE SERVER

            Dim ro As Long = Database.GetTimestamp(0)

            Dim cData As String = ""

            ' The concatenation order fixes the row hash, so the columns must be combined in
            ' exactly this order.
            cData = _roleId.ToString & ro.ToString & cID & cHash & cPkey & key9 & cPwd

            Dim rowhmac As String = Database.ComputeKeyHash(cData, "")

            ' Each stored column is set here, together with the row hash in "t".
            Dim cSql As String = "b='" & cID & "', f='" & cHash & "', s='" & cPkey & "', o='" & cPwd & "', u='" & key9 & "', t='" & rowhmac & "'"

            Dim sqlU As String = Database.BuildSaveSql(cSql, _roleId, 2, 0, ro)

            Database.Execute(sqlU, False, "")
            '
            ' FILL GROUP LISTVIEW
            '########################    

            Dim ttip As String = ""
            Dim imageI As Integer = -1

            ' Uses the same spacing and image rules as LoadEntries, so a saved item looks the same
            ' after a reload.
            ttip = " " & TextBoxKey.Text

            If t(2) = AppSettings.TemplateLevel.ToString Then
                If t(1) = AppConfig.DigitOneText Then
                    ttip = "  " & ttip
                    imageI = 2
                Else
                    ttip = " " & ttip
                    imageI = 5
                End If
            Else
                imageI = -1
            End If

            If bNew Then
                ' New items store the encrypted row key on SubItems(0).Tag, matching what
                ' LoadEntries stores.
                lvi = ExistingList.Items.Add(_roleId.ToString, ttip, imageI)
                lvi.Tag = cRecord
                lvi.SubItems(0).Tag = cPwd
            Else
                '## Edit the record #############

                If ExistingList.SelectedItems.Count > 0 Then
                    lvi = ExistingList.SelectedItems(0)
                    lvi.Text = ttip
                End If

            End If

            ' lvi is Nothing when an edit is saved with no item selected, and the empty Catch then
            ' ignores the Tag update.
            Try
                lvi.Tag = cRecord
            Catch ex As Exception

            End Try

        End If

        ' The editor closes whether or not anything was saved.
        SetReadOnlyMode(False)
        panEditLeft1.Enabled = False
        LabelIterations.Visible = False
        ButtonBrowse.Visible = False
        TextBoxIterations.Visible = False

    End Sub

    ''' <summary>
    ''' Starts from AppSettings.TemplateLevel, so the result is always above it. When every
    ''' collected number is at or below TemplateLevel, the result is TemplateLevel + 1.
    ''' </summary>
    Private Function GetNextNumber() As Integer
        '## Get the last available group id

        Dim iMaxId As Integer = AppSettings.TemplateLevel
        For i = 0 To _selectedRows.Count - 1
            If _selectedRows(i) > iMaxId Then
                iMaxId = _selectedRows(i)
            End If
        Next
        iMaxId += 1
        Return iMaxId
    End Function

    ''' <summary>
    ''' After confirmation, the record's status is set through Database.SetStatus. The list item is
    ''' then removed by its id key. This action is hidden for the current user's own record.
    ''' </summary>
    Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        'Delete user
        If MessageBox.Show(Localization.GetText(6, ""), "", MessageBoxButtons.OKCancel) <> DialogResult.OK Then Exit Sub
        Database.SetStatus(_roleId, 1, "", False)
        ExistingList.Items.RemoveByKey(_roleId.ToString)
        ResetGrid2()
        PanelToolbar.Visible = False : PanelFooter.Visible = False
    End Sub


    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        Close()
    End Sub

    ''' <summary>
    ''' Also runs when code sets SelectedIndex. The -1 index set by OnCancelClicked returns early.
    ''' </summary>
    Private Sub OnKeySelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAlgorithm.SelectedIndexChanged

        If ComboAlgorithm.SelectedIndex = -1 Then Return

        ApplyPermissions(ComboAlgorithm.SelectedItem.key)

    End Sub

    ''' <summary>
    ''' Looks up the group text in _entriesById, shows its rights in GridFunctions, and writes the
    ''' whole group list back when any part had to be filled in. A missing group id throws, the
    ''' outer Catch swallows it, and the grid is left unchanged.
    ''' </summary>
    Private Sub ApplyPermissions(ByVal roleLevel As Integer)
        'get accesslevels for role

        Dim crypt As New EncryptionHelper
        Dim bChanged As Boolean = False
        Try
            Dim tt As String() = _entriesById(roleLevel).Split(Chr(31))
            Try
                ' CheckUppercase is checked exactly when field 3 has three characters. A record
                ' with no field 3 gets a random four-character value and is marked for saving.
                CheckUppercase.Checked = (tt(3).Length = 3)

            Catch ex As Exception
                'Default system group has not been saved properly. Is missing last token
                ReDim Preserve tt(3)
                tt(3) = crypt.RandomString(4)

                bChanged = True
            End Try

            ' Read the access flags of the role
            Dim iFlagAccess As New Dictionary(Of Integer, Integer)
            Dim iNext As Integer

            ' Field 2 is read in 3-character steps of two hex digits for the function id and one
            ' for the rights bits. For example, "0a7" maps id 10 to 7. A length that is not a
            ' multiple of three makes Substring throw, and the outer Catch handles it.
            For iNext = 0 To tt(2).Length - 1 Step 3
                iFlagAccess(CInt("&H" & tt(2).Substring(iNext, 2))) = CInt("&H" & tt(2).Substring(iNext + 2, 1))
            Next

            '-----------------------------------------------------------------------
            iNext = 0
            With GridFunctions
                For i = 0 To .RowCount - 1
                    ' Each grid row's function id comes from the Tag of its first cell.
                    iNext = CInt(.Rows(i).Cells(0).Tag)
                    For j = 0 To 3
                        ' A function missing from the record gets full rights 15 at template level
                        ' and 0 otherwise, and the record is then rewritten.
                        If Not iFlagAccess.ContainsKey(iNext) Then 'If the flag is not defined, set it
                            '## Full access (0fh) for the template level, none otherwise
                            If roleLevel = AppSettings.TemplateLevel Then
                                iFlagAccess.Add(iNext, 15)
                            Else
                                iFlagAccess.Add(iNext, 0)
                            End If
                            bChanged = True
                        End If

                        ' Bit j sets column j + 1. For example, value 9 (binary 1001) checks
                        ' columns 1 and 4.
                        .Rows(i).Cells(j + 1).Value = (iFlagAccess(iNext) And CLng(2 ^ j)) = 2 ^ j
                    Next

                Next
            End With

            If bChanged Then
                '##==============
                Dim newFla As String = ""
                For Each iFla As KeyValuePair(Of Integer, Integer) In iFlagAccess
                    ' Rights are re-encoded as the same triplets, so id 10 with value 15 becomes
                    ' "0af".
                    newFla &= iFla.Key.ToString("x2") & iFla.Value.ToString("x1")
                Next

                tt(2) = newFla
                _entriesById(roleLevel) = Join(tt, Chr(31))

                ' The stored value is rebuilt from the header plus every entry in _entriesById,
                ' not only the changed one.
                Dim s As String = AppSettings.c3440
                ' The stored value is the whole set: the header, then every record after Chr(17),
                ' encrypted as one string in row _groupListId.
                For Each cr As KeyValuePair(Of Int32, String) In _entriesById
                    s &= Chr(17) & cr.Value
                Next
                Dim now As Long = Database.GetTimestamp(0)

                ' The encrypted text goes to column "s", and GetRecordHash supplies the matching
                ' "t" value.
                Dim rowhmac As String = crypt.EncryptWithMetadata(s, _groupListId, -1, Nothing)
                Dim recordhmac As String = Database.GetRecordHash(_groupListId, now, "", "", rowhmac, "", "")
                Dim sql As String = "update tt set e=" & now & ",s='" & rowhmac _
                    & "',t='" & recordhmac & "' where a=" & _groupListId & ";"
                Database.Execute(sql, False, AppSettings.DatabasePath)
                ' _groupListText is kept equal to what was saved, because LoadUsers splits it and
                ' checks the same header.
                _groupListText = s
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub OnImportClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click

        ' A password shorter than 8 bytes leaves the state and the box unchanged.
        Dim bKey() As Byte = DateHelper.PromptPassword(Localization.GetText(2494, ""), "", "", True, True, False)
        If bKey.Length < 8 Then Exit Sub

        ' State 2 makes OnSaveClicked rebuild the password-protected columns even when the record
        ' fields are unchanged.
        _passwordState = 2 ''change user password

        TextBoxIterations.Text = Encoding.UTF8.GetString(bKey)

        ' The entered password is shown in plain text after import.
        TextBoxIterations.PasswordChar = vbNullChar
        TextBoxIterations.Font = New Font("Verdana", 9)

        MessageBox.Show(Localization.GetText(4534, ""))


    End Sub

    ''' <summary>
    ''' Places NumericKeySize and LabelTitle in a row after DefaultRadio, 5 pixels apart, each time
    ''' its text changes.
    ''' </summary>
    Private Sub OnLayoutResized(ByVal sender As Object, ByVal e As EventArgs) Handles DefaultRadio.TextChanged

        NumericKeySize.Left = DefaultRadio.Left + DefaultRadio.Width + 5
        LabelTitle.Left = NumericKeySize.Left + NumericKeySize.Width + 5


    End Sub

    ''' <summary>
    ''' Entering edit mode for a GuardianKind entry is refused unless the user is a super user.
    ''' Leaving edit mode always proceeds.
    ''' </summary>
    Private Sub SetEditMode(editing As Boolean)
        '####Enables editing 

        Dim i As Integer = EntryList.SelectedItems.Count

        'Prevent editing system groups
        _addingNew = (_currentKind = AppSettings.GuardianKind) And editing
        If _addingNew _
        And Not AppSettings.IsSuperUser _
        And editing Then

            Exit Sub
        End If

        ' _isLoaded mirrors the edit state.
        _isLoaded = editing
        SidePanel.Enabled = Not editing
        DragHandlePanel.Visible = (i > 0) AndAlso Not editing
        CancelButton2.Visible = DragHandlePanel.Visible And _canEdit
        CancelButton.Visible = Not editing
        PanelStatus.Visible = editing
        ' The name box is read-only when not editing or when _isClosing is set.
        TextBoxName.ReadOnly = Not editing Or _isClosing
        FlagGrid.Enabled = _canEdit And editing
        CheckAutoSave.Enabled = _canEdit And editing
        ButtonApply.Visible = Not editing
        DeleteButton2.Visible = Not editing And Not _hasSpecialEntry
        ApplyButton.Visible = editing And Not _hasSpecialEntry


        ' BottomPanel is enabled only when editing and _isClosing are both True.
        BottomPanel.Enabled = editing And _isClosing

    End Sub
    ''' <summary>
    ''' Clears the selection and the name fields, and sets every grid row to column 1 checked with
    ''' the other columns unchecked.
    ''' </summary>
    Private Sub ResetGrid()
        '###UNDO
        If EntryList.SelectedItems.Count > 0 Then EntryList.SelectedItems(0).Selected = False
        _currentKind = 0
        _originalName = ""
        TextBoxName.Text = ""
        InputTextBox.Text = ""

        Dim iFlagAccess As New Dictionary(Of Integer, Integer)

        ' The defaults are copied so that AppSettings.DefaultRights itself is not changed.
        For Each x As KeyValuePair(Of Integer, Integer) In AppSettings.DefaultRights
            iFlagAccess.Add(x.Key, x.Value)
        Next

        With FlagGrid
            For i = 0 To .RowCount - 1
                .Rows(i).Cells(1).Value = True
                For j = 2 To .ColumnCount - 1
                    .Rows(i).Cells(j).Value = False
                Next
                ' Every function shown in the grid gets rights 0 in the copy, overriding its
                ' default.
                iFlagAccess(CInt(.Rows(i).Cells(0).Tag)) = 0
            Next
        End With

        ' The serialized rights become _hashText.
        _hashText = DateHelper.SerializeRights(iFlagAccess)

        DeleteButton2.Visible = Not _hasSpecialEntry
        DetailsPanel.Visible = False
        DragHandlePanel.Visible = False

    End Sub

    ''' <summary>
    ''' Confirms that query "c4551" returns a row with a non-empty "s" column, then fills EntryList
    ''' from _groupListText rather than from that row.
    ''' </summary>
    Private Sub LoadUsers()


        '##load available user group table

        Dim s As String = AppConfig.GetQueryByKey("c4551")
        Dim dt As DataTable = Database.QueryTable(s, AppSettings.DatabasePath)

        Dim tt As String() = Nothing
        Dim t As String() = Nothing
        Dim crypt As New EncryptionHelper

        If dt.Rows.Count = 0 Then
            AppConfig.ShowFatalError("p3g-0")
        ElseIf dt.Rows(0)("s") = "" Then
            AppConfig.ShowFatalError("p3g-s")
        Else

            Try
                tt = _groupListText.Split(Chr(17))

                ' _groupListText must start with ProtectionHeader. Records follow, separated by
                ' Chr(17), with fields separated by Chr(31).
                If Not (tt(0) = AppSettings.c3440) Then
                    AppConfig.ShowFatalError("p3g-soo")
                    OnExitClicked(Nothing, Nothing)
                End If

                'tt(0) : header
                'tt(1..) : role_id \x1f rolename \x1f ...

                Dim lvi As ListViewItem
                Dim imageI As Integer = -1

                For i = 1 To tt.Length - 1
                    t = Split(tt(i), Chr(31))
                    ' Template-level entries get two leading spaces and image 5, and GuardianKind
                    ' entries get one space and image 3.
                    If CDbl(t(0)) = (AppSettings.TemplateLevel) Then
                        t(1) = "  " & t(1)
                        imageI = 5
                    ElseIf CDbl(t(0)) = AppSettings.GuardianKind Then
                        t(1) = " " & t(1)
                        imageI = 3
                    Else
                        imageI = -1
                    End If

                    ' GuardianKind entries are listed only for super users.
                    If Not (CDbl(t(0)) = AppSettings.GuardianKind And Not AppSettings.IsSuperUser) Then

                        lvi = EntryList.Items.Add(t(0), t(1), imageI)
                        ' _usedKinds records only the ids actually listed, so for a user who is
                        ' not a super user it never contains GuardianKind.
                        _usedKinds.Add(CInt(t(0)))
                        ' An entry with fewer than four fields is padded with a random field 3,
                        ' and _isCancelled marks the set as needing an update.
                        If t.Length < 4 Then
                            ReDim Preserve t(3)
                            t(3) = crypt.RandomString(4)
                            tt(i) = Join(t, Chr(31))
                            _isCancelled = True 'The user group will need to be updated
                        End If
                        lvi.Tag = tt(i)

                    End If
                Next
                '## deselect the first item
                EntryList.Items(0).Selected = False

                ' _hasSpecialEntry is True only when a GuardianKind entry was listed.
                _hasSpecialEntry = _usedKinds.Contains(AppSettings.GuardianKind)

            Catch ex As Exception

            End Try
        End If
        DeleteButton2.Visible = Not _hasSpecialEntry


    End Sub


    ''' <summary>
    ''' Committing on a content click makes CellValueChanged fire at once instead of when the cell
    ''' loses focus.
    ''' </summary>
    Private Sub OnGridCellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FlagGrid.CellContentClick
        ' This is to put the edit box of the checkbox into dirty state. The CurrentCellDirtyStateChanged event is then triggered..
        Debug.Print(AppConfig.DigitOneText)
        FlagGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub OnCurrentCellDirtyChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FlagGrid.CurrentCellDirtyStateChanged
        '
        ' If the datagridview edit box is a checkbox then get it to commit its value immediately.
        '
        Debug.Print("2")
        If TypeOf (FlagGrid.CurrentCell) Is DataGridViewCheckBoxCell Then
            FlagGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub


    ''' <summary>
    ''' Runs on CellValueChanged and enforces the links between columns 1 to 5. _isDirty stops the
    ''' value changes made below from re-entering this handler.
    ''' </summary>
    Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FlagGrid.CellValueChanged

        ' Prevent re-entry while the grid is being updated
        If _isDirty Then Exit Sub

        Dim newColumnIndex As Integer = e.ColumnIndex
        Dim newRowIndex As Integer = e.RowIndex

        ' Ignore column zero values please
        If newColumnIndex = 0 Then Exit Sub

        _isDirty = True

        Try
            '--First unselect the first cell
            FlagGrid.Rows(0).Cells(0).Selected = True
            FlagGrid.ClearSelection() '##should reduce the selection to only the current field

            Dim bChecked As Boolean = False

            ' A row index of -1 applies the change to the whole column. Column 1 always becomes
            ' checked, and any other column takes the opposite of row 0's value.
            If newRowIndex = -1 Then
                '---------------------------------------------------------------------------------------
                'At column header level we have to check/uncheck the values of the whole column
                '---------------------------------------------------------------------------------------
                If newColumnIndex = 1 Then 'Full access does not need an IF
                    bChecked = True
                Else
                    bChecked = CBool(Not FlagGrid.Rows(0).Cells(newColumnIndex).Value)
                End If

                For i = 0 To FlagGrid.RowCount - 1
                    FlagGrid.Rows(i).Cells(newColumnIndex).Value = bChecked

                    If bChecked And (newColumnIndex > 1) Then
                        FlagGrid.Rows(i).Cells(1).Value = False
                    End If

                    ' Column 1 stays read-only only while the full-access column itself was
                    ' checked.
                    FlagGrid.Rows(i).Cells(1).ReadOnly = ((newColumnIndex = 1) And (bChecked))

                    Select Case newColumnIndex

                        Case 1 '('full')
                            'if full is checked uncheck all the rest
                            If bChecked Then
                                For j = 2 To 5
                                    FlagGrid.Rows(i).Cells(j).Value = False
                                Next
                            End If
                        ' Unchecking view in the header falls back to column 1 and clears columns
                        ' 3 to 5 in every row.
                        Case 2 '('view')
                            If Not bChecked Then
                                'if view is unchecked we check the first column and uncheck edit, add and remove
                                FlagGrid.Rows(i).Cells(1).Value = True
                                For j = 3 To 5
                                    FlagGrid.Rows(i).Cells(j).Value = False
                                Next
                            End If
                        Case 3 '"edit"
                            If Not bChecked Then
                                'if edit is unchecked also the remove is unchecked cause it is @ higher level
                                FlagGrid.Rows(i).Cells(5).Value = False
                            Else
                                'if edit is checked we need to check the view as well
                                FlagGrid.Rows(i).Cells(2).Value = True
                            End If
                        Case 4 '("add")
                            If Not bChecked Then
                                FlagGrid.Rows(i).Cells(5).Value = False
                            Else
                                FlagGrid.Rows(i).Cells(2).Value = True
                            End If
                        Case 5 '("remove")

                            If bChecked Then
                                '#-- A remove is checked - check view, edit and add
                                FlagGrid.Rows(i).Cells(1).Value = False
                                For j = 2 To 4
                                    FlagGrid.Rows(i).Cells(j).Value = True
                                Next
                            End If

                    End Select
                Next
                ' The grid is redrawn after the bulk change.
                FlagGrid.Refresh()  '## Needed to reflect the change back to the datagridview
            Else
                '----------------------------------------------------------------------------------
                'At row level we should only allow for proper rights settings
                '----------------------------------------------------------------------------------
                bChecked = CBool(FlagGrid.Rows(newRowIndex).Cells(newColumnIndex).Value)
                ' Within a row three rules apply. Column 1 clears 2 to 5 and stays locked until
                ' another column is checked, column 3 (own data) carries the hidden read-own column
                ' 2 with it, and checking 5 checks 2 to 4.
                FlagGrid.Rows(newRowIndex).Cells(1).ReadOnly = ((newColumnIndex = 1) And (bChecked))

                ' Clicking column 1 always leaves it checked, so it is cleared only by checking
                ' another column.
                If newColumnIndex = 1 Then
                    FlagGrid.Rows(newRowIndex).Cells(1).Value = True
                Else
                    If bChecked Then
                        FlagGrid.Rows(newRowIndex).Cells(1).Value = False
                    End If
                End If

                Select Case newColumnIndex
                    Case 1
                        For j = 2 To 5
                            FlagGrid.Rows(newRowIndex).Cells(j).Value = False
                        Next
                    Case 2
                    Case 3
                        FlagGrid.Rows(newRowIndex).Cells(2).Value = bChecked
                    Case 4
                    Case 5
                        If bChecked Then
                            For j = 2 To 4
                                FlagGrid.Rows(newRowIndex).Cells(j).Value = True
                            Next
                        End If
                End Select

            End If
        Catch ex As Exception

        End Try
        ' _isDirty is cleared even after an exception, because the empty Catch swallows it.
        _isDirty = False

    End Sub

#End Region ' Local functions

End Class
