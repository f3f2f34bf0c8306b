Option Compare Text

Imports System.Text
Imports CryptoSysPKI

Partial Public Class AuthGroupsForm
    Inherits System.Windows.Forms.Form

#Region "page setup"

    Private Sub OnEntrySelected2(sender As Object, e As EventArgs) Handles EntryList.SelectedIndexChanged
        If Me.EntryList.SelectedItems.Count = 0 Then Exit Sub

        ' get atributes selected in datagridview (category as hex, rights as hex)
        _lastIndex = Me.EntryList.SelectedItems(0).Index
        Dim s As String = Me.EntryList.SelectedItems(0).Tag.ToString()
        ' Each tag holds four fields separated by ChrW(31): group key, name, rights string and
        ' random suffix. Fields 2 and 3 are read below, so a tag with fewer than four fields
        ' cannot be loaded.
        Dim s1 As String() = s.Split(New Char() {ChrW(31)})
        If s1.Length < 2 Then Exit Sub

        ' load category and description
        _currentKind = s1(0)
        _originalName = s1(1)
        _hashText = s1(2)
        ' The suffix length carries the default flag. A checked default stores the four-character
        ' random suffix with its first character dropped, so only a length of 3 reads back as
        ' default.
        _isEncrypting = s1(3).Length = 3 ' default
        ApplyFieldVisibility()
        CheckAutoSave.Checked = _isEncrypting
        Me.TextBoxName.Text = _originalName


        ' load rights
        ' First create a dictionary of the currrent groups and their rights
        Dim dict3 As New Dictionary(Of Integer, Integer)
        ' The rights string uses three characters per group: two hex digits for the group key,
        ' then one hex digit for its rights mask. For example, "0A5" gives group 10 with mask 5,
        ' which is bits 0 and 2.
        For j As Integer = 0 To s1(2).Length - 1 Step 3
            dict3(CInt("&H" & s1(2).Substring(j, 2))) = CInt("&H" & s1(2).Substring(j + 2, 1))
        Next

        ' Load each row in the datagridview with the rights that group has
        Dim cou14 As Integer = 0 ' number of rights
        Dim k5 As Integer = 0 ' temp key
        Dim f1 As Boolean = False ' sub-group selected if true
        _isDirty = True ' the grid is being updated: the click rules of OnGridCellClick stay out
        With Me.FlagGrid
            For i As Integer = 0 To .RowCount - 1
                cou14 = 0
                k5 = .Rows(i).Cells(0).Tag ' the group key
                ' check if entry is not in the dictionary
                If Not dict3.ContainsKey(k5) Then
                    ' Grid groups missing from the owner's string get all four bits (15). Those
                    ' missing from any other group's string get no rights.
                    If _currentKind = AppSettings.TemplateLevel Then
                        dict3.Add(k5, 15)
                    Else
                        dict3.Add(k5, 0)
                    End If
                    ' Marks that defaults were filled in, so the save at the end writes them back
                    ' to the stored string.
                    f1 = True
                End If

                ' enter rights into gridview columns 2, 3, 4, 5
                For j As Integer = 0 To 3
                    ' Bit j of the mask maps to grid column j+2. Column 1 is the default column,
                    ' checked only when no bit is set.
                    .Rows(i).Cells(j + 2).Value = ((dict3(k5) And Math.Pow(2, j)) = Math.Pow(2, j))
                    If .Rows(i).Cells(j + 2).Value = True Then cou14 += 1
                Next
                .Rows(i).Cells(1).Value = (cou14 = 0) ' otherwise default box is checked
            Next
        End With
        _isDirty = False

        ' over-ride configuration if required
        _canEdit = (_currentKind <> AppSettings.TemplateLevel)
        ' The guardian entry shows the password panel instead of the rights details.
        _isClosing = (_currentKind = AppSettings.GuardianKind)
        CancelButton2.Visible = _canEdit
        DeleteButton.Visible = (_currentKind <> AppSettings.GuardianKind)
        CheckAutoSave.Visible = _canEdit And Not _isClosing
        BottomPanel.Visible = _isClosing
        BottomPanel.Enabled = False
        DragHandlePanel.Visible = True ' do this last as refreshes screen

        ' disable editing of fields (datagridview, description and default)
        FlagGrid.Enabled = False
        TextBoxName.ReadOnly = True
        CheckAutoSave.Enabled = False
        Me.DetailsPanel.Visible = Not _isClosing

        ' The save only writes if the encoded rights now differ from the stored string.
        If f1 Then OnSaveEntry(Nothing, Nothing) ' if clicked in background, return to this group

    End Sub
    Private Sub ApplyFieldVisibility()
        ' The rights controls are hidden while adding a guardian and for the guardian entry
        ' itself.
        Dim showRights As Boolean = Not _addingNew And _currentKind <> AppSettings.GuardianKind
        HeaderLabel.Visible = showRights
        LabelAboutLink.Visible = showRights
        HeirLabel.Visible = showRights
        LabelVersion.Visible = showRights
        LabelDocsLink.Visible = showRights
        LabelHelpLink.Visible = showRights
        CheckAutoSave.Visible = showRights
        FlagGrid.Visible = showRights
    End Sub
    Private Sub OnBeginEdit(sender As Object, e As EventArgs) Handles DeleteButton.Click
        SetEditMode(True)
    End Sub
    Private Sub OnAddEntry(sender As Object, e As EventArgs) Handles CancelButton.Click, DeleteButton2.Click
        _canEdit = True
        ResetGrid()
        SetEditMode(True)
        _lastIndex = -1 ' no item selected
        Me.DetailsPanel.Visible = True

        ' enable fields for input
        CheckAutoSave.Enabled = True
        CheckAutoSave.Visible = True
        TextBoxName.Focus()

        ' creating new group
        _addingNew = (sender.name = "DeleteButton2")
        ApplyFieldVisibility()
        BottomPanel.Visible = _addingNew
        BottomPanel.Enabled = _addingNew
        If _addingNew Then
            Me.TextBoxName.Text = Localization.GetText(4821, "")
            ButtonReset.Focus()
        End If

    End Sub

#End Region


#Region "save button"


    Private Sub OnCancelEdit(sender As Object, e As EventArgs) Handles CloseButton.Click

        ' check if changes have been made
        If (EncodeFlags() <> _hashText Or TextBoxName.Text <> _originalName Or (_isEncrypting <> CheckAutoSave.Checked)) Then
            If MessageBox.Show(Localization.GetText(64, ""), Application.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        SetEditMode(False)
        CancelButton.Visible = True

        Me.DetailsPanel.Visible = (EntryList.SelectedItems.Count > 0)
        ' revert back to current group settings (needs to be done in case not visible)
        If _currentKind > 0 Then OnEntrySelected2(Nothing, Nothing)
    End Sub

#End Region

#Region "buttons"

    ' save group to list and data store

    Private Sub OnSaveEntry(sender As Object, e As EventArgs) Handles ButtonReset.Click
        If TextBoxName.Text = "" Then
            MessageBox.Show(Localization.GetText(4524, ""))
        Else
            If _addingNew Then
                ' A guardian entry cannot be saved without its password.
                If Me.InputTextBox.Text = "" Then
                    MessageBox.Show(Localization.GetText(4609, ""))
                    Exit Sub
                End If
                SaveSpecialEntry() ' guardian
            Else
                Dim defaultCount As Integer = 0
                With Me.FlagGrid
                    For i As Integer = 0 To .RowCount - 1
                        ' Column 1 is the default column. If every row has it checked, the group
                        ' has no rights anywhere.
                        If .Rows(i).Cells(1).Value = True Then defaultCount += 1
                    Next
                    If defaultCount = Me.FlagGrid.RowCount And Not _addingNew Then
                        MessageBox.Show(Localization.GetText(4527, "")) '  every user on system needs right to own group
                        Exit Sub
                    End If
                End With

                Dim crypt As New EncryptionHelper

                ' if changes have been made to new or existing group, update listview and data store
                Dim p0 As String = EncodeFlags()
                If p0 <> _hashText Or Me.TextBoxName.Text <> _originalName Or _isEncrypting <> Me.CheckAutoSave.Checked Then ' changes
                    ' add new entry
                    Dim k As Integer = _currentKind
                    ' A kind of 0 means the entry is not yet in the list.
                    If k = 0 Then ' creating new group
                        k = NextKindId()
                        If Not _usedKinds.Contains(k) Then _usedKinds.Add(k)
                    End If

                    Dim s2 As String = crypt.RandomString(4) ' generate 4-byte random hash (as hex) for tt.
                    ' A checked default is stored as a three-character suffix. OnEntrySelected2
                    ' reads that length back as the default flag.
                    If CheckAutoSave.Checked Then s2 = s2.Substring(1)

                    ' Uses the same four-field layout that OnEntrySelected2 parses.
                    Dim s1 As String = k.ToString() & ChrW(31) & Me.TextBoxName.Text & ChrW(31) & p0 & ChrW(31) & s2
                    ' get length of key with '--' around it and default icon used in listview
                    Dim imgIdx As Integer = -1
                    If _currentKind = 0 Then ' first line of group listview
                        Dim s3 As String = Me.TextBoxName.Text
                        If k = AppSettings.GuardianKind Then
                            s3 = "-- " & s3 & " --"
                            imgIdx = 3
                        End If

                        Dim lvi As ListViewItem = EntryList.Items.Add(k.ToString(), s3, imgIdx)
                        lvi.Tag = s1
                        lvi.Selected = True
                    Else
                        Dim s3 As String = TextBoxName.Text
                        If k = AppSettings.TemplateLevel Then s3 = " ---- " & s3 & " ----"
                        If k = AppSettings.GuardianKind Then s3 = " -- " & s3 & " --"
                        ' Updates the item picked at the last selection. _lastIndex must still
                        ' point at it.
                        EntryList.Items(_lastIndex).Text = s3
                        EntryList.Items(_lastIndex).Tag = s1
                    End If
                End If

                ' Writes to the store only when the serialized list has changed.
                SyncStateToDatabase()
            End If
            ' Only one guardian may exist, so the add-guardian button is hidden once one is
            ' listed.
            _hasSpecialEntry = _usedKinds.Contains(AppSettings.GuardianKind)
            DeleteButton2.Visible = Not _hasSpecialEntry
            SetEditMode(False)
            _addingNew = False

            ' if there were any updates, refresh listview
            DetailsPanel.Visible = EntryList.SelectedItems.Count > 0

        End If
    End Sub
    Private Sub SaveSpecialEntry()
        ' saves changes

        Dim crypt As New EncryptionHelper

        ' add or update entry if changes were made
        Dim p1 As String = TextBoxName.Text
        ' Applies the edit-content column toggle to every row before the rights are encoded, so p0
        ' includes it. The call does nothing for the owner kind or while the grid is disabled.
        OnKindLabelClick(Me.LabelDocsLink, Nothing)
        Dim p0 As String = EncodeFlags()
        Dim k As Integer = _currentKind
        If Not _usedKinds.Contains(AppSettings.GuardianKind) Then _usedKinds.Add(AppSettings.GuardianKind)
        Dim s2 As String = crypt.RandomString(4) ' generate 4-byte random hash (as hex) for classification.

        Dim s1 As String = AppSettings.GuardianKind.ToString() & ChrW(31) & p1 & ChrW(31) & p0 & ChrW(31) & s2
        ' update listview
        Dim s3 As String = p1
        s3 = "-- " & s3 & " --"
        If k = 0 Then ' first line of group listview
            Dim lvi As ListViewItem = EntryList.Items.Add(AppSettings.GuardianKind.ToString(), s3, 3)
            lvi.Tag = s1
            k = AppSettings.GuardianKind
        Else
            EntryList.Items(_lastIndex).Text = s3
            EntryList.Items(_lastIndex).Tag = s1
        End If

        ' The list entry is saved before the guardian record. Any early exit below leaves the list
        ' entry saved with no guardian record written.
        SyncStateToDatabase()

        ' CREATE NEW guardian

        Dim encRecord As String = "", ecdsaPrivateKey As String = "", z5 As String = ""

        Dim opts As New CipherHelper.BackupOptions

        ' add password for vault (_passwordState set to nonzero if new password has been set)
        Dim na As Boolean = (_guardianId = 0) ' true if first user (vault does not exist)

        If na Then
            If Me.InputTextBox.Text = "" Then
                MessageBox.Show(Localization.GetText(70, "")) ' creating first entry - needs a new password
                Exit Sub
            Else
                _guardianId = Database.GetNowStamp()
            End If
        ElseIf Me.InputTextBox.Text = "" Or _passwordState = 0 Then
            Exit Sub ' not creating a new vault - exit if no password entered
        End If

        Dim p2 As Byte() = Encoding.UTF8.GetBytes(Me.InputTextBox.Text)
        ' The encryption key and the stored hash in field 3 come from the same password with
        ' different second arguments, so the stored value differs from the key.
        Dim pwHash As Byte() = crypt.ComputeHash(p2, 6771, HashAlgorithm.Sha256) ' hash of password used for encryption
        ' t1 encrypts the record in b1. It is itself stored in u1, encrypted under _keyBytes, so
        ' b1 can only be read through _keyBytes.
        Dim t1 As Byte() = crypt.GenerateRandomBytes(32, 0) ' id salt

        opts.Fields(0) = _guardianId.ToString()
        opts.Fields(1) = AppConfig.DigitZeroText
        opts.Fields(2) = AppSettings.GuardianKind.ToString()
        opts.Fields(3) = crypt.HashToBase64(p2, 10437, HashAlgorithm.Sha256) ' hash of vault password
        ' Returning here also leaves the list entry saved without a guardian record.
        Dim hid As Byte() = CipherHelper.GetMasterKey() ' get hid - if hid is Nothing, user canceled
        If hid Is Nothing Then
            MessageBox.Show(Localization.GetText(148, "")) ' insert usb to complete update
            Exit Sub
        Else
            opts.Fields(4) = CipherHelper.WrapKey(hid, p2)
        End If

        opts.Fields(5) = AppConfig.DigitZeroText ' email
        opts.Fields(6) = AppConfig.DigitZeroText
        opts.Fields(7) = ""
        opts.Fields(8) = Cnv.ToBase64(t1) ' id salt
        opts.Fields(9) = "0000" ' bitmask

        encRecord = Cnv.ToBase64(crypt.EncryptWithPassword(CipherHelper.JoinFields(opts.Fields, opts.FieldIds), pwHash, 32, 7437))

        ' generate seed
        ecdsaPrivateKey = crypt.HashToBase64(Encoding.UTF8.GetBytes(_guardianId.ToString() & opts.Fields(3)), AppSettings.HashRounds, HashAlgorithm.Sha256) ' seed for public key for vault

        ' Nine fields joined by ChrW(31); the last three are empty.
        Dim f0 As String = opts.Fields(0) & ChrW(31) & opts.Fields(1) & ChrW(31) & AppSettings.GuardianKind.ToString() & ChrW(31) & p1 & ChrW(31) & _
                                                AppConfig.DigitZeroText & ChrW(31) & AppConfig.DigitZeroText & ChrW(31) & _
                                                ChrW(31) & ChrW(31) & AppConfig.DigitTwoText

        Dim b1 As String = crypt.EncryptSuffixIv(f0, t1, "base64")

        Dim u1 As String = crypt.EncryptSuffixIv(t1, _keyBytes, "base64")

        ' The random offset is stored as a letter, Chr(z2 + 97). OnDeleteEntry reads it back as
        ' Asc - 97 and adds 17 again. For example, z2 = 3 gives prefix "d" and hash argument 20.
        ' hashOffset and the 17 there must stay equal.
        Dim z2 As Integer = CryptoSysPKI.Rng.Number(0, 26)
        Dim hashOffset As Integer = 17

        ' Calculate hash for the meta data key
        Dim metaKey As Byte() = crypt.ComputeHash(Encoding.ASCII.GetBytes(_guardianId.ToString & _databaseId.ToString & _databaseCreated.ToString), z2 + hashOffset, HashAlgorithm.Sha256)

        ' Encrypt meta data of new guardian
        z5 = Chr(z2 + 97).ToString & crypt.EncryptSuffixIv(_guardianId.ToString & ChrW(31) & p1 & ChrW(31) & AppSettings.GuardianKind.ToString(), metaKey, "base64")

        ' The same stamp must go into both the record hash and the saved row.
        Dim cs As Int64 = Database.GetTimestamp(0) ' creates a preliminary time and date stamp
        Dim s5 As String = Database.ComputeRecordHash(_guardianId, cs, encRecord, ecdsaPrivateKey, b1, z5, u1, "")

        Dim sql As String = Database.BuildSaveSql("b='" & encRecord & "', f='" & ecdsaPrivateKey & "', s='" & b1 & "', o='" & u1 & "', u='" & z5 & "', t='" & s5 & "'", _guardianId, 2, 0, cs)
        Database.Execute(sql, False, "")

        ' Leaves the form on the guardian entry and clears the password so it is not reused.
        _currentKind = AppSettings.GuardianKind
        Me.InputTextBox.Text = ""

    End Sub
    Private Sub SyncStateToDatabase()
        ' update entries dictionary, listview and combobox in databases
        Dim crypt As New EncryptionHelper

        Dim p0 As String = BuildStateString() ' get serialized version of dictionary
        ' _groupListText holds the last list written, so an unchanged list causes no database write.
        If p0 <> _groupListText Then
            ' update tt entry of the state record
            Dim rc1 As Int64 = Database.GetTimestamp(0)
            Dim bIV As Byte() = Nothing
            Dim eid As String = crypt.EncryptWithMetadata(p0, _groupListId, -1, bIV)
            Dim eck As String = Database.GetRecordHash(_groupListId, rc1, "", "", eid, "", "") ' no monitoring password or ECDSA signature in null vault
            ' rc1 is used both in the record hash and as the stored time, so the two agree.
            Dim sql As String = "update tt set e=" & rc1 & ",s='" & eid & "',t='" & eck & "' where a=" & _groupListId & ";"
            Database.Execute(sql, False, AppSettings.DatabasePath)
            ' This is updated only after the write, so a later call with the same list is skipped.
            _groupListText = p0

            ' update combobox (tag=key, text=value)
            ' dictionary is serialized having the key and value fields as columns 1 and 2
            _entriesById.Clear() ' clear existing list


            ' The DataSource must be cleared first, because Items cannot be changed while a data
            ' source is bound.
            Me.ComboAlgorithm.DataSource = Nothing
            ' Second, clear combobox items
            Me.ComboAlgorithm.Items.Clear()
            ' reload combo box
            Dim s2 As String() = _groupListText.Split(New Char() {ChrW(17)})
            Dim s1 As String()


            ' Starts at 1 to skip the StateHeader element at index 0.
            For i As Integer = 1 To s2.Length - 1

                s1 = Split(s2(i), ChrW(31), -1, vbTextCompare)

                ' hide the guardian entry, but keep it in data store
                If s1(0) <> AppSettings.GuardianKind.ToString() Then
                    If s1(0) = AppSettings.TemplateLevel Then
                        s1(1) = "--- " & s1(1) & " ---" ' add this to the combobox item only (not the listview string)
                    End If

                    ' Create KeyValuePair for ComboBox, add each pair
                    _listEntry = New KeyValuePair(Of Integer, String)(s1(0), s1(1))
                    Me.ComboAlgorithm.Items.Add(_listEntry)

                    ' populate dictionary for comboxbox.text
                    _entriesById.Add(s1(0), s2(i))
                End If
            Next

            ' set display type
            Me.ComboAlgorithm.ValueMember = "Key"
            Me.ComboAlgorithm.DisplayMember = "Value"
            Me.ComboAlgorithm.Sorted = True
        End If

    End Sub

#Region "parse groups"
    Private Function BuildStateString() As String
        Dim s1 As String = ""
        ' In VB the bound is the upper index, so there are Count+1 slots: the header plus one per
        ' item. An empty list yields the header alone.
        Dim s2(Me.EntryList.Items.Count) As String
        s2(0) = AppSettings.c3440
        For i As Integer = 0 To Me.EntryList.Items.Count - 1
            s2(i + 1) = Me.EntryList.Items(i).Tag.ToString()
        Next
        ' Records are separated by ChrW(17), and fields within a record by ChrW(31).
        Return Join(s2, ChrW(17))
    End Function
    Private Function EncodeFlags() As String
        Dim n As Integer = 0
        Dim dict9 As New Dictionary(Of Integer, Integer)
        ' add all groups in dataStore to dict (may have value=0 if no rights).
        For Each group As KeyValuePair(Of Integer, Integer) In AppSettings.DefaultRights
            dict9.Add(group.Key, group.Value)
        Next

        ' add groups active in edit screen to dict (will make entry for new group).
        With Me.FlagGrid
            Dim i, j As Integer
            ' Add in the groups for checked items in datagridview
            For i = 0 To .RowCount - 1
                j = 0
                n = 0
                Do While (j < 4)
                    If .Rows(i).Cells(j + 2).Value = True Then
                        ' Columns 2 to 5 give bits 0 to 3. For example, columns 2 and 4 checked
                        ' gives 1 + 4 = 5.
                        n += Math.Pow(2, j)
                    End If
                    j += 1
                Loop
                ' Assigning through Item adds the key if missing, so a new group gets an entry.
                dict9.Item(.Rows(i).Cells(0).Tag) = n
            Next
        End With
        Return DateHelper.SerializeRights(dict9)
    End Function
#End Region

    Private Function NextKindId() As Integer
        ' returns the guardian number or max + 1

        If _addingNew Then Return AppSettings.GuardianKind ' return guardian number if creating new guardian
        ' The result is at least OwnerKind + 1. Every listed kind counts, including the guardian,
        ' so if the largest used kind is 9 the result is 10.
        Dim n As Integer = AppSettings.TemplateLevel
        For i As Integer = 0 To _usedKinds.Count - 1
            If _usedKinds(i) > n Then n = _usedKinds(i)
        Next
        Return n + 1

    End Function

    Private Sub OnDeleteEntry(sender As Object, e As EventArgs) Handles CancelButton2.Click
        ' removes entry from groups dict, listview and updates state in data store
        If _currentKind = 0 Or _currentKind = AppSettings.TemplateLevel Then Exit Sub

        Dim sc As String()
        For Each lvi As ListViewItem In Me.ExistingList.Items
            sc = lvi.Tag.ToString().Split(New Char() {ChrW(31)})
            ' Deletion is refused while any item in ExistingList carries this kind in its third
            ' tag field.
            If sc(2) = _currentKind.ToString() Then
                MessageBox.Show(Localization.GetText(4526, ""))
                Exit Sub
            End If
        Next
        If MessageBox.Show(Localization.GetText(6, ""), "", MessageBoxButtons.OKCancel) = DialogResult.OK Then

            ' remove from listview
            EntryList.Items.RemoveAt(_lastIndex)
            ' remove from list
            _usedKinds.Remove(_currentKind)
        Else
            Exit Sub
        End If
        ' Persists the shortened list before the guardian records are marked.
        SyncStateToDatabase()

        ' update tt to delete guardian entries

        If _currentKind = AppSettings.GuardianKind Then  ' if last line, delete guardian
            Dim s3 As String = AppConfig.GetQueryByKey("c4505") ' all entries of the guardian class
            Dim dt As DataTable = Database.QueryTable(s3, AppSettings.DatabasePath)
            Dim s5 As String = ""
            Dim rc3 As Int64 = Database.GetTimestamp(0)
            Dim nre As Integer = 0 ' row number of entry to check
            Dim lre As Int64 = 0 ' record id
            Dim s1 As String = "" ' meta data
            Dim salt As String = _databaseId.ToString & _databaseCreated.ToString()
            Dim p1 As Byte() ' encryption key

            Dim crypt As New EncryptionHelper

            For Each row As DataRow In dt.Rows
                lre = CLng(row("a"))

                ' decrypt the meta data and check to see if it is a guardian
                s1 = row("u").ToString()
                ' The first character stores the hash offset written by SaveSpecialEntry.
                nre = Asc(s1.Substring(0, 1)) - 97
                p1 = crypt.ComputeHash(Encoding.UTF8.GetBytes(lre.ToString & salt), nre + 17, HashAlgorithm.Sha256)

                Dim meta As String() = crypt.DecryptSuffixIv(s1.Substring(1), p1, "base64").Split(New Char() {ChrW(31)})
                ' Rows whose metadata does not split into three fields are left unmarked.
                If meta.Length = 3 Then
                    If meta(2) = AppSettings.GuardianKind.ToString() Then
                        ' clear guardian related to this record
                        s5 += "update tt set e=" & rc3 & ",d=1 where a=" & lre & ";"
                    End If
                End If
            Next
            ' commit to data store
            If s5.Length > 0 Then Database.Execute(s5, True, AppSettings.DatabasePath)
            _guardianId = 0
        End If

        ResetGrid()

        DetailsPanel.Visible = False ' deleted group, nothing is selected

        _hasSpecialEntry = _usedKinds.Contains(AppSettings.GuardianKind)
        DeleteButton2.Visible = Not _hasSpecialEntry

    End Sub

    Private Sub OnKindLabelClick(sender As Object, e As EventArgs) Handles LabelHelpLink.Click, LabelDocsLink.Click, LabelAboutLink.Click, HeirLabel.Click

        ' Sets the rights in all datagridview rows for the right chosen by the clicked label.
        If _currentKind = AppSettings.TemplateLevel Then Exit Sub

        ' the click may be raised twice, process only the first instance
        If _isDirty Then
            _isDirty = False

        Else
            ' exit immediately if editing is not enabled
            If Not FlagGrid.Enabled Then
                _isDirty = False
                Exit Sub
            End If

            ' flag to not reprocess current row
            _isDirty = True

            Dim n As String = CType(sender, Label).Name
            If n = "HiddenLabel2" Or sender.name = "LabelHelpLink" Then CheckAutoSave.Checked = False ' uncheck default value for current row when editing

            Dim newValue As Boolean = False
            Dim rightCol As Object = 1
            Select Case n ' object name
                Case "LabelAboutLink" ' entire database
                    rightCol = 1
                Case "HeirLabel" ' read
                    rightCol = 3
                Case "LabelDocsLink" ' edits content
                    rightCol = 4
                Case "LabelHelpLink" ' delete
                    rightCol = 5
                Case Else
                    ' default value is 1
            End Select

            ' toggle the right based on its value in row 0 of grid
            If rightCol = 1 Then
                newValue = True
            Else
                newValue = Not Me.FlagGrid.Rows(0).Cells(rightCol).Value
            End If

            ' clear all previous rights
            For i As Integer = 0 To FlagGrid.RowCount - 1
                For j As Integer = 1 To 5
                    FlagGrid.Rows(i).Cells(j).Value = False
                Next
            Next

            ' assign checks on all cells in column for new right value.
            For i As Integer = 0 To FlagGrid.RowCount - 1
                Me.FlagGrid.Rows(i).Cells(rightCol).Value = newValue
                If (newValue And rightCol > 1) Then FlagGrid.Rows(i).Cells(1).Value = False ' uncheck default
                FlagGrid.Rows(i).Cells(1).ReadOnly = (rightCol = 1) And newValue

                ' Rows tagged 7, 13, 40 or 41 only follow the default column. For any other right,
                ' every such row except row 0 is put back to default.
                Select Case CInt(FlagGrid.Rows(i).Cells(0).Tag)
                    Case 7, 13, 40, 41
                        If rightCol = 1 Then
                            FlagGrid.Rows(i).Cells(rightCol).Value = True
                        ElseIf i <> 0 Then
                            FlagGrid.Rows(i).Cells(rightCol).Value = False
                            FlagGrid.Rows(i).Cells(1).Value = True
                        End If
                    Case Else
                        Select Case rightCol ' newright = 1 to 5
                            Case 1
                                If newValue Then
                                    For j As Integer = 2 To 5
                                        FlagGrid.Rows(i).Cells(j).Value = False
                                    Next
                                End If
                            Case 2
                                If Not newValue Then
                                    FlagGrid.Rows(i).Cells(1).Value = True
                                    For j As Integer = 3 To 5 ' set all restricted rights to off
                                        FlagGrid.Rows(i).Cells(j).Value = False
                                    Next
                                End If
                            Case 3
                                If Not newValue Then
                                    For j As Integer = 4 To 5
                                        FlagGrid.Rows(i).Cells(j).Value = False
                                    Next
                                Else ' only read is allowed
                                    FlagGrid.Rows(i).Cells(2).Value = True
                                End If
                            Case 4
                                If Not newValue Then
                                    FlagGrid.Rows(i).Cells(5).Value = False
                                Else
                                    For j As Integer = 2 To 4
                                        FlagGrid.Rows(i).Cells(j).Value = True
                                    Next
                                End If
                            Case 5
                                If newValue Then
                                    FlagGrid.Rows(i).Cells(1).Value = False ' once any restricted right checked, no longer has default right
                                    For j As Integer = 2 To 4
                                        FlagGrid.Rows(i).Cells(j).Value = True
                                    Next
                                End If
                        End Select
                End Select
            Next
            FlagGrid.Refresh()

            _isDirty = False
        End If
    End Sub

#End Region


#Region "tab control"
    Private Sub OnTabSelecting(sender As Object, e As TabControlCancelEventArgs) Handles TabMain.Selecting
        ' Tab changes are blocked while _isLoaded is set.
        e.Cancel = _isLoaded
    End Sub
#End Region

#Region "radiobutton clicks"
    Private Sub OnDefaultRadioClicked(sender As Object, e As EventArgs) Handles NumericKeySize.ValueChanged
        Me.DefaultRadio.Checked = True
    End Sub
#End Region


#Region "password for heirs"
    Private Sub OnPasswordChange(sender As Object, e As EventArgs) Handles ApplyButton.Click
        _passwordState = 0
        Dim s1 As String = PromptPassword() ' empty string if password entry cancelled or is less than 8 bytes
        If s1 <> "" Then
            InputTextBox.Text = s1
            InputTextBox.Font = New Drawing.Font("Verdana", 9.0!)
            _passwordState = 2 ' new password is ready
            System.Windows.Forms.MessageBox.Show(Localization.GetText(4863, ""))
        End If
    End Sub

    Private Function PromptPassword() As String
        ' display password entry and ask to enter password twice
        Dim pa As Byte()
        pa = DateHelper.PromptPassword(Localization.GetText(4860, "Password for heirs"), Localization.GetText(4859, ""), "", True, True, False) ' New password must be at least 8 characters long
        ' The check counts UTF-8 bytes, so eight bytes may be fewer than eight characters in
        ' non-ASCII text.
        If pa.Length < 8 Then Return ""

        ' return password as unicode string (good for most languages, but may not give best entropy)
        Return Encoding.UTF8.GetString(pa)
    End Function

#End Region

#Region "Update hash of Guardian location (o)"
    Private Sub RotateRecordKey()
        If MessageBox.Show(Localization.GetText(6, ""), Application.ProductName, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Dim stamp As Int64 = Database.GetTimestamp(0)
            Dim crypt As New EncryptionHelper
            Dim o1 As Byte() = crypt.GenerateRandomBytes(16, 16)
            Dim encKey As String = crypt.EncryptSuffixIv(o1, _keyBytes, "base64")
            encKey = encKey.Substring(2, encKey.Length - 2)
            ' The record hash is computed over the trimmed key, the same value that is saved, with
            ' the same stamp.
            Dim recHash As String = Database.GetRecordHash(_groupListId, stamp, "", "", "", "", encKey)
            Dim sql As String = Database.BuildSaveSql("o='" & encKey & "', t='" & recHash & "'", _groupListId, 3, 0, stamp)
            Database.Execute(sql, True, AppSettings.DatabasePath)
        End If
    End Sub



#End Region


End Class
