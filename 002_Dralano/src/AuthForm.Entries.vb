' Lists entries for the category picked on the main form's toolbar and the group picked in
' CategoryComboBox2. It shows one selected entry's decrypted fields in a grid of ten key/value
' text boxes and switches that grid between viewing and editing. Choosing a group reloads the
' field definitions and the list, and choosing a list item loads the stored row, fills the grid
' and loads its attached files. Editing starts by taking a text snapshot of the grid. Saving
' compares a fresh snapshot with it and writes an encrypted row only when they differ, with
' _isBusy, the snapshot and the _entryId/_editedEntryId pair as the shared state across these
' steps.
Option Compare Text
Imports System.Xml
Imports System.Text
Partial Public Class AuthForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the single row for pageId, sets both category combos from its q and g columns, then
    ''' selects and scrolls to the list item whose Tag equals the id. When no row is found the
    ''' combos stay as they are, but the list search still runs.
    ''' </summary>
    Public Sub SelectPageById(ByVal pageId As UInt64)
        Dim table As System.Data.DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4540") + pageId.ToString + " limit 1;", "")
        Dim row As System.Data.DataRow
        If table.Rows.Count > 0 Then
            row = table.Rows(0)
            Me.CategoryId = CInt(row("q"))
            Dim groupId As Integer = CInt(row("g"))
            Try
                ' Changing CategoryComboBox2 here raises OnCategoryChanged, which rebuilds
                ' EntryList, so the search below runs against the reloaded items. If either
                ' assignment throws, both combos fall back to their first item.
                MainForm.CategoryCombo.ComboBox.SelectedValue = Me.CategoryId.ToString
                CategoryComboBox2.SelectedValue = CStr(row("g"))

            Catch ex As Exception
                MainForm.CategoryCombo.SelectedIndex = 0
                Me.CategoryComboBox2.SelectedIndex = 0
            End Try
            row = Nothing
        End If
        With Me.EntryList
            For Each entry As ListViewItem In .Items
                ' Tags are the ids stored as strings by ReloadPageList, so they are compared as
                ' text. The first match ends the search.
                If entry.Tag.ToString = pageId.ToString Then
                    entry.Selected = True
                    entry.EnsureVisible()
                    Exit For
                End If
            Next entry
        End With
    End Sub

    ''' <summary>
    ''' Ignored while OnPageSelected holds _isBusy, and ignored when the combo has no selection.
    ''' Otherwise it records the group, treats 9998 as the archive view, stores the choice per
    ''' toolbar category, then reloads the field definitions before the list, so new entries use the
    ''' template of the chosen group.
    ''' </summary>
    Private Sub OnCategoryChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryComboBox2.SelectedIndexChanged
        If Me._isBusy Then Return
        If CategoryComboBox2.SelectedIndex = -1 Then Exit Sub
        If Me._isLocked = False Then Me.AnchorPanel.Visible = False
        Me._groupId = CInt(CType(Me.CategoryComboBox2.SelectedItem, CategoryItem).c3999)

        Me._isArchiveView = Me._groupId = 9998

        Dim toolbarCategory As String = MainForm.CategoryCombo.ComboBox.SelectedValue
        ' For example, toolbar value "3" with group 7 stores "7" under the key "CatClass3".
        SettingsStore.SetValue("CatClass" & toolbarCategory, Me._groupId.ToString, AppSettings.UserSection, False)

        Me.LoadFieldDefinitions(Me.CategoryComboBox2)
        Me.ReloadPageList()
    End Sub
    ''' <summary>
    ''' ReloadPageList recomputes _isArchiveView from the group combo, so a value set here lasts
    ''' only until the next reload.
    ''' </summary>
    Public Sub SetFetchMode(ByVal fetchMode As Boolean)
        Me._isArchiveView = fetchMode
    End Sub
    ''' <summary>
    ''' Builds the list query from the configured prefix, the archive flag ("0" normally, "2" in the
    ''' archive view), p=16, the toolbar category, and the group unless it is 9999 or 9998. For
    ''' example, toolbar 3 and group 5 give "...0 and p=16 and q=3 and g=5;", while group 9998 gives
    ''' "...2 and p=16 and q=3;".
    ''' </summary>
    Private Sub ReloadPageList()
        Dim sql As String
        Dim table As System.Data.DataTable = Nothing
        Dim pageId As UInt64 = 0
        Dim title As String
        Dim toolbarCategory As Integer = CInt(CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999)
        Dim groupId As Integer = CInt(CType(CategoryComboBox2.SelectedItem, CategoryItem).c3999)
        Dim archiveFlag As String = "0"
        Me._isArchiveView = (groupId = 9998)
        ' ActionButton.Tag mirrors the archive flag used in the query, and the button image and
        ' tooltip follow the same switch.
        If Me._isArchiveView = False Then
            Me.ActionButton.BackgroundImage = My.Resources.archive20
            HelpToolTip.SetToolTip(ActionButton, Localization.GetText("w0736", ""))
            ActionButton.Tag = "0"
        Else
            ActionButton.BackgroundImage = My.Resources.Fetch20
            HelpToolTip.SetToolTip(ActionButton, Localization.GetText("w0739", ""))
            ActionButton.Tag = "2"
            archiveFlag = "2"
        End If


        sql = AppConfig.GetQueryByKey("c4530") + archiveFlag + " and p=" + CByte(16).ToString
        sql += " and q=" + toolbarCategory.ToString
        If ((groupId <> 9999) And (groupId <> 9998)) Then sql += " and g=" + groupId.ToString

        sql += ";"

        With Me.EntryList
            .Items.Clear()

            Dim entry As ListViewItem
            Dim permission As Byte = 0

            table = Database.QueryTable(sql, "")
            For Each r As DataRow In table.Rows
                pageId = CULng(r("a"))
                ' The first character of the decrypted title is read as the permission byte, and
                ' the rest is the displayed text. Rows whose title decrypts to an empty string are
                ' skipped.
                title = CipherHelper.DecryptTitle(pageId, 16, CStr(r("f")), 1, -1L, False, True)
                If (Len(title) > 0) Then
                    ' For example, a title whose first character has code 3 gives permission 3.
                    ' The item then shows the text after that character, and BeginEdit later reads
                    ' the permission back from SubItems(0).Tag.
                    permission = Asc(title.Substring(0, 1))
                    If (CipherHelper.CanView(16, permission) Or (AppSettings.ShowAllEntries)) Then
                        entry = .Items.Add(title.Substring(1))
                        entry.SubItems(0).Tag = permission
                        entry.Tag = pageId.ToString
                    End If
                End If
            Next r

            table = Nothing
            .Refresh()
        End With
        ' The list has just been rebuilt with nothing selected, hence False. StopButton is
        ' disabled while the archive view is showing.
        Me.UpdateButtonStates(False)
        MainForm.StopButton.Enabled = Not Me._isArchiveView
        Me.AddButton.Focus()
    End Sub

    Private Sub OnEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryList.DoubleClick
        Me.BeginEdit(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when the selection is cleared, so an empty selection returns
    ''' early. The id comes from the item's Tag, and view styles are applied last, after the page
    ''' has loaded.
    ''' </summary>
    Private Sub OnPageSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryList.SelectedIndexChanged

        If Me.EntryList.SelectedItems.Count = 0 Then Return

        Me._entryId = CULng(Me.EntryList.SelectedItems.Item(0).Tag)
        ' While _isBusy is True, OnCategoryChanged returns at once, so no combo change made during
        ' the load triggers a list reload.
        Me._isBusy = True
        Dim keyBox, valueBox As TextBox
        For i As Integer = 0 To 9
            keyBox = CType(Me.CellGrid.Controls.Item(Me._keyControlNames(i)), TextBox)
            valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(i)), TextBox)
            keyBox.BorderStyle = BorderStyle.None
            valueBox.BorderStyle = BorderStyle.None
            Me.CommentTextBox.BorderStyle = BorderStyle.None

        Next i
        Me.LoadSelectedPage()
        Me.UpdateButtonStates(True)
        Me._isBusy = False
        Me.ApplyFieldStyles(False)


    End Sub
    ''' <summary>
    ''' Clears the grid and file list, reads the row for _entryId and decrypts column b into
    ''' _pageData.Fields and KeyData. The grid is filled only when decryption returns a positive
    ''' count and the level in Fields(1) is allowed. Fields 2–6 and 9–13 are the grid rows, 7 is the
    ''' comment, and 8 is a modification date text.
    ''' </summary>
    Private Sub LoadSelectedPage()
        Dim table As System.Data.DataTable
        Dim slot As Integer = 0
        Dim fileCount As Integer = 0
        Me.ClearFields()

        Me.ActiveSection.FileList.Items.Clear()

        table = Database.QueryTable(AppConfig.GetQueryByKey("c4534") + Me._entryId.ToString + " limit 1;", "")
        If table.Rows.Count > 0 Then
            Dim row As System.Data.DataRow = table.Rows(0)

            Me._pageData = New CipherHelper.SessionOptions
            If CipherHelper.DecryptRecord(row("b").ToString, 16, Me._pageData.Fields, Me._pageData.KeyData, Me._entryId) > 0 AndAlso DateHelper.IsLevelAllowed(_pageData.Fields(1)) = True Then

                Dim createdStamp As Int64 = CLng(row("c"))

                ' A stored category of "0" falls back to the category currently selected on the
                ' toolbar.
                If row("q").ToString = "0" Then
                    Me.CategoryComboBox.SelectedValue = CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999
                Else
                    Me.CategoryComboBox.SelectedValue = row("q").ToString
                End If


                Me.LookupComboBox.SelectedValue = row("g").ToString
                ' Column d equal to 2 is the archived state, the same value OnSaveClick writes
                ' when OptionCheckBox is checked.
                Me.OptionCheckBox.Checked = (CInt(row("d")) = 2)

                For i As Integer = 0 To 9
                    ' Choose maps row i to a record slot, skipping 7 and 8: i=0→2, i=4→6, i=5→9,
                    ' i=9→13. It uses the same order as the slots array in CollectFields.
                    slot = Choose(i + 1, 2, 3, 4, 5, 6, 9, 10, 11, 12, 13)
                    FillField(i, _pageData.Fields(slot))
                Next i

                Me.CommentTextBox.Text = _pageData.Fields(7)
                ' Fields(8) is blanked when it is numeric or not a date, so the hint shows either
                ' a date text or nothing; for example, "12345" becomes "".
                If IsNumeric(_pageData.Fields(8)) Then _pageData.Fields(8) = ""
                If IsDate(_pageData.Fields(8)) = False Then _pageData.Fields(8) = ""
                Dim level As Integer = CInt(_pageData.Fields(1))
                Me.ProfileSetting.SelectOption(level)
                ' The level indexes a four-item array in UpdateStatusLabel, so only 0 to 3 are
                ' accepted.
                Me.UpdateStatusLabel(level)

                Me.HintLabel.Text = Localization.GetText("w0387", "") + ": " + Database.ToDateTime(createdStamp).ToShortDateString & ";  " + Localization.GetText("w0388", "") + ": " + _pageData.Fields(8).ToString

                ' ClearFields removed this tab, so it reappears only for a record that decrypted
                ' and passed the level check. The section is given this form and the folder id
                ' before its stored files are loaded.
                Me.MainTabControl.TabPages.Add(Me.SecurityTabPage)
                Me.ActiveSection._activeForm = Me
                Me.ActiveSection._currentFolderId = _entryId
                fileCount = Me.ActiveSection.LoadStoredFiles(Me._entryId, 16, Me._entryId, 0)
            End If
            ' This runs even when decryption fails, in which case fileCount is still 0 and the
            ' plain caption is shown.
            FileTabCaption(fileCount)

            Me.ApplyFieldFonts(Nothing, Nothing)
            Me.UpdateButtonStates(True)

        End If

        ' The panel is shown whenever a row exists, even if its decryption failed.
        Me.AnchorPanel.Visible = (table.Rows.Count > 0)
        table = Nothing


        ' Viewing leaves the category combos disabled and import/export hidden; SetEditMode(True)
        ' turns them back on.
        CategoryComboBox.Enabled = False
        LookupComboBox.Enabled = False
        ImportButton.Visible = False
        ExportButton.Visible = False
        ButtonLayout.Visible = (EntryList.SelectedItems.Count > 0)

    End Sub
    ''' <summary>
    ''' A count of 0 shows the base caption alone, and a count of 3 appends " (n=3)".
    ''' </summary>
    Public Sub FileTabCaption(ByVal c3550 As Integer)
        If c3550 = 0 Then
            Me.SecurityTabPage.Text = Me._baseCaption
        Else
            Me.SecurityTabPage.Text = Me._baseCaption + " (n=" + c3550.ToString + ")"
        End If
    End Sub

    ''' <summary>
    ''' Decodes one stored row value. Without ChrW(31) the whole string is the value and the Tag
    ''' keeps the "0" set by ClearFields. With it, the part before the separator is an optional
    ''' one-digit type followed by the key name, and the part after is the value. For example,
    ''' "4Notes" &amp; ChrW(31) &amp; "abc" gives type 4, key "Notes" and value "abc". Without a
    ''' leading digit, the type comes from the current template's _entryCounts.
    ''' </summary>
    Private Sub FillField(ByVal index As Integer, ByVal value As String)
        Dim keyBox, valueBox As TextBox
        keyBox = CType(Me.CellGrid.Controls.Item(Me._keyControlNames(index)), TextBox)
        valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(index)), TextBox)
        If InStr(value, ChrW(31)) = 0 Then
            valueBox.Text = value
        Else
            Dim parts As String() = Split(value, ChrW(31))
            If IsNumeric(parts(0).Substring(0, 1)) Then
                valueBox.Tag = parts(0).Substring(0, 1)
                keyBox.Text = parts(0).Substring(1)
            Else
                valueBox.Tag = Me._entryCounts(index).ToString
                keyBox.Text = parts(0)
            End If
            valueBox.Text = parts(1)
        End If
        ' Type 4 is the multi-line kind: its box becomes multiline and its grid row gets the
        ' taller height.
        valueBox.Multiline = (valueBox.Tag.ToString = "4")
        ApplyRowHeight(index, CInt(valueBox.Tag))
        Debug.Print(index.ToString + "    " + valueBox.Tag.ToString + "  " + keyBox.Text)
    End Sub
    ''' <summary>
    ''' Field rows start at grid row 3, so field 0 sizes row 3 and field 9 sizes row 12.
    ''' </summary>
    Private Sub ApplyRowHeight(ByVal index As Integer, ByVal fieldType As Integer)
        With Me.CellGrid
            Select Case CInt(fieldType)
                Case 4
                    .RowStyles.Item(index + 3).Height = Me._multilineRowHeight
                Case Else
                    .RowStyles.Item(index + 3).Height = Me._rowHeight
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Resets every value box's type Tag to "0", which FillField keeps for values stored without a
    ''' separator. It also removes the security tab, which LoadSelectedPage adds back only for a
    ''' record that decrypted.
    ''' </summary>
    Private Sub ClearFields()
        For i As Integer = 0 To 9
            Me.CellGrid.Controls.Item(Me._keyControlNames(i)).Text = ""
            Me.CellGrid.Controls.Item(Me._firstGroupNames(i)).Text = ""
            Me.CellGrid.Controls.Item(Me._firstGroupNames(i)).Tag = "0"
        Next i
        Me._activeEditor = Nothing
        Me.OptionCheckBox.Checked = False
        Me.CommentTextBox.Text = ""
        Me.ProfileSetting.g_iDefault = 1
        Me.ProfileSetting.SelectOption(1)
        Me.MainTabControl.TabPages.Remove(Me.SecurityTabPage)
    End Sub
    ''' <summary>
    ''' Styles each row from its text and the mode. Key borders are 3D only while editing, and value
    ''' borders are 3D when the value has text or while editing. Clear buttons show only in view
    ''' mode next to a non-empty value. Empty rows take the grid colour and are tab stops only while
    ''' editing. Filled rows are white while editing, and in view mode have a light yellow value and
    ''' a blue key.
    ''' </summary>
    Private Sub ApplyFieldStyles(ByVal editing As Boolean)
        Dim keyBox, valueBox As TextBox
        Dim clearButton As Button
        Dim downButton As Button
        Dim upButton As Button
        Dim gridColor As System.Drawing.Color = Me.CellGrid.BackColor
        With Me.CellGrid
            For i As Integer = 0 To 9
                keyBox = CType(.Controls.Item(Me._keyControlNames(i)), TextBox)
                valueBox = CType(.Controls.Item(Me._firstGroupNames(i)), TextBox)
                clearButton = CType(.Controls.Item(Me._clearButtonNames(i)), Button)
                Debug.Print(i.ToString + " " + valueBox.Text)
                keyBox.BorderStyle = CType(IIf(editing, BorderStyle.Fixed3D, BorderStyle.None), BorderStyle)

                If (valueBox.Text <> "") Or editing Then
                    valueBox.BorderStyle = BorderStyle.Fixed3D
                Else
                    valueBox.BorderStyle = BorderStyle.None
                End If
                If (valueBox.Text = "") Or editing Then
                    clearButton.Visible = False
                Else
                    clearButton.Visible = True
                End If

                Me.CommentTextBox.BorderStyle = If(editing, BorderStyle.Fixed3D, BorderStyle.None)

                If (keyBox.Text & valueBox.Text = "") Then
                    keyBox.BackColor = gridColor
                    keyBox.TabStop = editing
                    valueBox.BackColor = gridColor
                    valueBox.TabStop = editing

                Else
                    If editing Then
                        keyBox.BackColor = Color.White
                        valueBox.BackColor = Color.White
                        keyBox.ForeColor = Color.Black
                        keyBox.TabStop = False
                        keyBox.Enabled = True
                        valueBox.Enabled = True
                    Else
                        keyBox.BackColor = gridColor
                        valueBox.BackColor = Color.LightYellow
                        keyBox.ForeColor = Color.Blue
                        keyBox.TabStop = True
                        keyBox.Enabled = True
                        valueBox.Enabled = True
                    End If
                End If
            Next i
            ' Up buttons exist for rows 1–9 and down buttons for rows 0–8, so the first row cannot
            ' move up and the last cannot move down. Their arrows and Enabled state follow the
            ' mode.
            For i As Integer = 1 To 9
                upButton = CType(.Controls.Item(Me._moveUpButtonNames(i)), Button)
                downButton = CType(.Controls.Item(Me._moveDownButtonNames(i - 1)), Button)
                upButton.Enabled = editing
                downButton.Enabled = editing
                If editing Then
                    upButton.Text = "▲"
                    downButton.Text = "▼"
                Else
                    upButton.Text = ""
                    downButton.Text = ""
                End If
            Next i

            If editing Then
                Me.CommentTextBox.BackColor = Color.White
            Else
                Me.CommentTextBox.BackColor = Color.LightYellow
            End If

        End With
    End Sub
    ''' <summary>
    ''' Editing needs the restriction check to pass, a selected item, and write permission for the
    ''' permission byte ReloadPageList stored on that item. _editedEntryId marks an existing entry
    ''' for OnSaveClick, and the snapshot is taken before edit mode so save and cancel can detect
    ''' changes.
    ''' </summary>
    Private Sub BeginEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        If CipherHelper.IsRestricted(16, 2) = False Then
            If Me.EntryList.SelectedItems.Count = 0 Then Exit Sub
            If CipherHelper.CanWrite(16, CByte(Me.EntryList.SelectedItems.Item(0).SubItems(0).Tag), False) = False Then Exit Sub

            Me._editedEntryId = Me._entryId
            Me._originalSnapshot = Me.BuildSnapshot
            Me.SetEditMode(True)
        End If
    End Sub
    ''' <summary>
    ''' Resets all ten template slots to type 0 and an empty name, then reads each /fields/f node in
    ''' order. Its first child is the type number and its second the name, decoded with
    ''' XmlConvert.DecodeName. A parse error, or more than ten nodes, ends the read silently and
    ''' keeps whatever slots were already filled.
    ''' </summary>
    Private Sub LoadFieldDefinitions(ByVal source As ComboBox)
        Dim nodes As Xml.XmlNodeList
        Dim document As XmlDocument

        Dim definitions As String = CType(source.SelectedItem, CategoryItem).FieldsXml
        Dim index As Integer = 0

        index = 0
        Do
            Me._entryCounts(index) = 0
            Me._entryNames(index) = ""
            index += 1
        Loop While index <= 9

        Try
            document = New XmlDocument
            document.LoadXml(definitions)

            nodes = document.SelectNodes("/fields/f")

            index = 0
            For Each node As XmlNode In nodes
                Me._entryCounts(index) = CInt(node.ChildNodes.Item(0).InnerText)
                Me._entryNames(index) = XmlConvert.DecodeName(node.ChildNodes.Item(1).InnerText)
                index += 1
            Next node

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills an empty grid from the current template for a new entry. Key boxes get the template
    ''' names and value Tags get the types, which also sets each row's height and multiline state.
    ''' </summary>
    Private Sub PopulateFields()
        Dim keyBox, valueBox As TextBox
        For index As Integer = 0 To 9
            keyBox = CType(Me.CellGrid.Controls.Item(Me._keyControlNames(index)), TextBox)
            valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(index)), TextBox)
            keyBox.Text = Me._entryNames(index)
            valueBox.Tag = Me._entryCounts(index)
            ApplyRowHeight(index, Me._entryCounts(index))
            valueBox.Multiline = (valueBox.Tag.ToString = "4")

        Next index
    End Sub

    ''' <summary>
    ''' Zeroing both ids makes OnSaveClick treat the result as a new entry. The group defaults to
    ''' the one chosen in CategoryComboBox2, with 9999 and 9998 mapped to 0. The snapshot is taken
    ''' after the template is filled, so an untouched template counts as unchanged and is not
    ''' written.
    ''' </summary>
    Private Sub ResetAndLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim groupId As Integer

        If Me._canEdit = False Then Exit Sub
        Me._editedEntryId = 0
        Me._entryId = 0
        If DateHelper.HasPermission(16) = False Then
            DateHelper.ShowPermissionDenied()
        Else
            Me.EntryList.SelectedItems.Clear()
            Me.ClearFields()
            Me._pageData = New CipherHelper.SessionOptions
            Me.PopulateFields()
            groupId = CInt(CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999)
            groupId = Me._groupId
            If (groupId = 9999 Or groupId = 9998) Then
                groupId = 0
            End If
            If Me.LookupComboBox.SelectedValue <> groupId.ToString Then
                Me.LookupComboBox.SelectedValue = groupId.ToString
            End If
            Me._originalSnapshot = Me.BuildSnapshot
            Me.SetEditMode(True)
            If Me.KeyFileTextBox.Text <> "" Then Me.FilterBox.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Locks the list side, the main form's menu and toolbars while editing and unlocks them
    ''' afterwards. It sets masking, read-only state and visibility for the editor controls, then
    ''' restyles the grid.
    ''' </summary>
    Private Sub SetEditMode(ByVal editing As Boolean)

        If Me.CategoryComboBox2.SelectedIndex = -1 Then Me.CategoryComboBox2.SelectedIndex = 0
        Me.AnchorPanel.Visible = editing Or (Me._entryId > 0)
        Me.ContentPanel.Enabled = (editing = False)
        Me.MainLayout.Visible = (editing = False)
        Me.EnableCheckBox.Visible = (editing = False)
        Me.HintLabel.Visible = (editing = False)

        With MainForm
            .MainMenuStrip.Enabled = editing = False
            .MainToolStrip.Enabled = editing = False
            .MainToolStrip2.Enabled = editing = False
        End With

        Dim keyBox, valueBox As TextBox
        Dim fieldType As Integer
        Me._activeEditor = Nothing
        ' Only rows 1–9 are visited here. A type-3 value is masked in view mode unless
        ' EnableCheckBox is checked; otherwise it is unmasked and gets the monospaced font.
        For i As Integer = 1 To 9
            valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(i)), TextBox)
            fieldType = CInt(valueBox.Tag)

            valueBox.PasswordChar = ControlChars.NullChar
            If (fieldType = 3) AndAlso (Me.EnableCheckBox.Checked = False) AndAlso (Not editing) Then
                valueBox.PasswordChar = "•"c
            Else
                valueBox.PasswordChar = ControlChars.NullChar
                valueBox.Font = Me._monoValueFont
            End If

        Next i
        Me.OptionCheckBox.Enabled = editing
        Me.ExportButton.Visible = editing
        Me.ImportButton.Visible = editing
        Me.HelpButton.Visible = editing
        Me.AlgorithmComboBox.Visible = False
        Me.CategoryComboBox.Enabled = editing
        Me.LookupComboBox.Enabled = editing
        Me.StatusLabel.Visible = (editing = False)
        Me.ProfileSetting.Visible = editing
        Me.ProfileSetting.Enabled = editing
        For i As Integer = 0 To 9
            keyBox = CType(Me.CellGrid.Controls.Item(Me._keyControlNames(i)), TextBox)
            valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(i)), TextBox)
            valueBox.ReadOnly = (editing = False)
            keyBox.ReadOnly = (editing = False)
            valueBox.ShortcutsEnabled = True
            keyBox.ShortcutsEnabled = True
        Next i
        Me.CommentTextBox.ReadOnly = (editing = False)


        Me.ApplyFieldStyles(editing)
        Me.UpdateButtonStates((Me.EntryList.SelectedItems.Count > 0))

    End Sub

    ''' <summary>
    ''' Concatenates every key, value and type Tag, then the comment, profile index, archive
    ''' checkbox and lookup group id. The result is used only to compare state before and after
    ''' editing.
    ''' </summary>
    Private Function BuildSnapshot() As String
        Dim builder As New StringBuilder

        With Me.CellGrid
            For i1 As Integer = 0 To 9
                builder.Append(CType(.Controls.Item(Me._keyControlNames.Item(i1)), TextBox).Text)
                builder.Append(CType(.Controls.Item(Me._firstGroupNames(i1)), TextBox).Text)
                builder.Append(CType(.Controls.Item(Me._firstGroupNames(i1)), TextBox).Tag.ToString)
            Next i1
            builder.Append(Me.CommentTextBox.Text)
            builder.Append(Me.ProfileSetting.GetSelectedIndex.ToString)
        End With
        builder.Append(Me.OptionCheckBox.Checked.ToString)
        If Me.LookupComboBox.SelectedItem IsNot Nothing Then builder.Append(CType(Me.LookupComboBox.SelectedItem, CategoryItem).c3999)
        BuildSnapshot = builder.ToString
    End Function

    ''' <summary>
    ''' Font for type-3 values when they are shown unmasked.
    ''' </summary>
    Private ReadOnly _monoValueFont As New System.Drawing.Font("Courier New", 11)

    ''' <summary>
    ''' For rows 1–9, a type-3 value is shown plainly in the monospaced font when EnableCheckBox is
    ''' checked, and masked with MaskedFont otherwise. Every other type gets PlainFont. The loop
    ''' stops at the first row whose control is missing.
    ''' </summary>
    Private Sub ApplyFieldFonts(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableCheckBox.CheckedChanged
        Dim fieldType As Integer = 0
        Dim valueBox As TextBox
        Dim showPlain As Boolean = Me.EnableCheckBox.Checked
        For index As Integer = 1 To 9
            valueBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(index)), TextBox)
            If valueBox Is Nothing Then Exit For

            fieldType = CInt(valueBox.Tag)
            valueBox.PasswordChar = ControlChars.NullChar
            If (fieldType = 3) Then
                If showPlain = True Then
                    valueBox.PasswordChar = ControlChars.NullChar
                    valueBox.Font = Me._monoValueFont
                Else
                    valueBox.PasswordChar = "l"c
                    valueBox.Font = DateHelper.MaskedFont

                End If
            Else
                valueBox.Font = DateHelper.PlainFont
            End If
        Next index
    End Sub

    ''' <summary>
    ''' Needs edit rights and a group selection; if reading the group value throws, the dialog is
    ''' not opened. The dialog receives the toolbar category text and id and, when it can be read,
    ''' the current group id.
    ''' </summary>
    Private Sub OpenFieldDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        If Me._canEdit = False Then Exit Sub

        Dim toolbarCategory As String

        toolbarCategory = MainForm.CategoryCombo.ComboBox.SelectedValue.ToString
        Dim selectedGroup As String = "0"

        Try
            selectedGroup = Me.CategoryComboBox2.SelectedValue.ToString

        Catch ex As Exception
            Exit Sub
        End Try

        With CategoriesForm
            .PrimaryCategoryText = MainForm.CategoryCombo.Text
            .TargetCategoryId = CInt(toolbarCategory)
            Try
                .SelectedCategoryId = CInt(CType(Me.CategoryComboBox2.SelectedItem, CategoryItem).c3999)
            Catch ex As Exception
            End Try

            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' The level picks one of four text ids, so a level outside 0–3 throws.
    ''' </summary>
    Private Sub UpdateStatusLabel(ByVal level As Integer)
        Dim textIds() As Integer = {4845, 4864, 4847, 4848}
        Me.StatusLabel.Text = Localization.GetText(4865, "") & ": " & Localization.GetText(textIds(level), "")
    End Sub

    ''' <summary>
    ''' A title in FilterBox is required. The record is written only if the snapshot differs from
    ''' the one taken when editing began. A new entry (_editedEntryId = 0) gets a fresh id and the
    ''' default tag in Fields(0). The title and fields are encrypted, a hash over the id, timestamp
    ''' and both ciphertexts goes into column t, and the list is then brought in line with where the
    ''' saved entry belongs.
    ''' </summary>
    Private Sub OnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        Dim keyText As String
        Dim encryptedTitle As String
        Dim encryptedFields As String
        Dim categoryValue As Integer
        Dim groupValue As Integer
        Dim archiveState As Integer = 0
        Dim timestamp As Int64


        If Me.FilterBox.Text = "" Then
            MsgBox(Localization.GetText("w2413", ""))

            Return
        End If

        AppSettings.IsModified = True

        With MainForm
            .AutoLockTimer.Enabled = True
            .AlignCenterButton.Enabled = True
            .AlignRightButton.Enabled = False
            .LogMenuItem2.Enabled = False
        End With

        If Me._originalSnapshot <> Me.BuildSnapshot Then

            If (Me._editedEntryId = 0) Then
                Me._entryId = Database.GetNowStamp
                Me._pageData.Fields(0) = AppSettings.DefaultTag.ToString
            End If

            Me.CollectFields()

            ' For example, Fields(0)="5", Fields(1)="2" and title "Mail" give Chr(5) & Chr(2) &
            ' "Mail" as the text to encrypt.
            keyText =
                Chr(CInt(Me._pageData.Fields(0))) +
                Chr(CInt(Me._pageData.Fields(1))) +
                Me.FilterBox.Text

            encryptedTitle = CipherHelper.EncryptField(keyText, Me._entryId, CInt(Me._pageData.Fields(0)), Nothing)

            encryptedFields = CipherHelper.EncryptRecord(Me._pageData.Fields, Me._pageData.KeyData, Me._entryId, Nothing)


            categoryValue = 0
            groupValue = 0

            categoryValue = CInt(Me.CategoryComboBox.SelectedValue)
            groupValue = CInt(Me.LookupComboBox.SelectedValue)

            If Me.OptionCheckBox.Checked Then archiveState = 2

            timestamp = Database.GetTimestamp(0L)

            Dim statement As String

            ' The hash is computed first and then embedded as column t in the same update.
            statement = Database.ComputeRecordHash(Me._entryId, timestamp, encryptedFields, encryptedTitle, "", "", "", "")

            statement = Database.BuildSaveSql("b='" + encryptedFields + "',f='" + encryptedTitle + "',t='" + statement + "', d=" + archiveState.ToString + ", e=" + timestamp.ToString + ", g=" + groupValue.ToString + ", q=" + categoryValue.ToString, Me._entryId, 16, 0, timestamp)

            Database.Execute(statement, True, "")

            Debug.Print("cbotoolbarcategories-selectedvalue: " + MainForm.CategoryCombo.ComboBox.SelectedValue.ToString)
            ' When the saved category differs from the toolbar's, the toolbar is moved to the same
            ' index as CategoryComboBox, which works only if both combos list the categories in
            ' the same order.
            If categoryValue <> CInt(MainForm.CategoryCombo.ComboBox.SelectedValue) Then
                MainForm.CategoryCombo.ComboBox.SelectedIndex = Me.CategoryComboBox.SelectedIndex
                Debug.Print("cbotoolbarcategories-selectedvalue2: " & MainForm.CategoryCombo.ComboBox.SelectedValue)
            End If

            ' Changing the group combo fires OnCategoryChanged, which reloads the list. The saved
            ' entry is then reselected by its id. An entry kept archived in the archive view stays
            ' there.
            If groupValue <> CInt(CType(Me.CategoryComboBox2.SelectedItem, CategoryItem).c3999) And Not (archiveState = 2 And Me._isArchiveView) Then
                Me.CategoryComboBox2.SelectedValue = groupValue.ToString
                Me.SelectItemByTag(Me._entryId.ToString)

            ElseIf (archiveState = 2) And (Me._isArchiveView = False) Then
                ' An entry saved as archived is dropped from the list, and a new one is not added,
                ' unless the archive view (9998) is showing.
                If Me._editedEntryId <> 0 Then Me.EntryList.Items.Remove(Me.EntryList.SelectedItems.Item(0))
                Me.SetEditMode(False)
                Me.AnchorPanel.Visible = False
                Me.UpdateButtonStates(False)
                Exit Sub

            ElseIf Me._editedEntryId = 0 Then
                Dim newItem As ListViewItem
                newItem = Me.EntryList.Items.Add(Me.FilterBox.Text)
                newItem.Tag = Me._entryId.ToString
                Me.EntryList.Sort()
                newItem.Selected = True

            Else
                Me.SelectItemByTag(Me._entryId.ToString)

                If Me.EntryList.SelectedItems(0).Text <> Me.FilterBox.Text Then
                    Me.EntryList.SelectedItems(0).Text = Me.FilterBox.Text
                End If

            End If
        End If

        ' Also reached when nothing changed, so saving an unchanged entry just leaves edit mode.
        Me.SetEditMode(False)


        If Me.EntryList.SelectedItems.Count = 0 Then Exit Sub
        Me.AnchorPanel.Visible = True
        Me.UpdateButtonStates((Me.EntryList.SelectedItems.Count > 0))
    End Sub
    ''' <summary>
    ''' Selects the first item whose Tag text matches; if none matches, the selection is left as it
    ''' is.
    ''' </summary>
    Private Sub SelectItemByTag(ByVal tagText As String)
        With Me.EntryList
            For index As Integer = 0 To .Items.Count - 1
                If .Items(index).Tag.ToString = tagText Then
                    .Items(index).Selected = True
                    Exit For
                End If
            Next index
        End With
    End Sub

    ''' <summary>
    ''' Row i always lands in slots(i), because slot advances in both branches, so empty rows are
    ''' stored as "" in their own slot rather than moved up. Fields(8) gets the current time text,
    ''' and Fields(1) ends as the selected profile index.
    ''' </summary>
    Private Sub CollectFields()
        Me._pageData.Fields(8) = Now.ToString("yyyy-MM-dd HH:mm:c0817")
        Me._pageData.Fields(1) = "1"
        Dim slots() As Integer = {2, 3, 4, 5, 6, 9, 10, 11, 12, 13}
        Dim slot As Integer = 0
        Dim valueText As String = ""
        Dim keyText As String = ""

        With Me.CellGrid
            For i As Integer = 0 To 9
                valueText = .Controls.Item(Me._firstGroupNames(i)).Text
                keyText = .Controls.Item(Me._keyControlNames(i)).Text
                If (keyText + valueText).Length > 0 Then
                    ' For example, row 2 with type 4, key "Notes" and value "x" stores "4Notes" &
                    ' ChrW(31) & "x" in slot 4, which FillField reads back as type 4.
                    Me._pageData.Fields(slots(slot)) = Me.GetFieldPrefix(i) + keyText + ChrW(31) + valueText
                    slot += 1
                Else
                    Me._pageData.Fields(slots(slot)) = ""
                    slot += 1
                End If
            Next i
            Me._pageData.Fields(7) = Me.CommentTextBox.Text
            slot = Me.ProfileSetting.GetSelectedIndex
            Me._pageData.Fields(1) = slot.ToString
            Me.UpdateStatusLabel(slot)
        End With

    End Sub
    ''' <summary>
    ''' Returns the value box's type Tag as text, or "0" when it is empty. FillField reads back only
    ''' one leading character, so types must stay single digits for the round trip.
    ''' </summary>
    Private Function GetFieldPrefix(ByVal index As Integer) As String
        Dim prefix As String = "0"
        Dim valueBox As TextBox = CType(Me.CellGrid.Controls.Item(Me._firstGroupNames(index)), TextBox)

        If Len(valueBox.Tag) > 0 Then prefix = valueBox.Tag.ToString

        Return prefix
    End Function
    ''' <summary>
    ''' Asks for confirmation only when the snapshot has changed, and answering No stays in edit
    ''' mode. A new entry (id 0) is cleared, while an existing one is reloaded from the database,
    ''' discarding the edits.
    ''' </summary>
    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click
        If Me._originalSnapshot <> Me.BuildSnapshot Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        If MainForm.ActiveFormCode = 0 Then Exit Sub
        If Me._entryId = 0 Then
            Me.ClearFields()
        Else
            Me.LoadSelectedPage()
        End If
        Me.SetEditMode(False)
    End Sub
    ''' <summary>
    ''' When focus leaves any of these boxes for something other than HelpButton, the button is
    ''' hidden and _activeEditor is cleared.
    ''' </summary>
    Private Sub OnExpandLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterBox.LostFocus, CountTextBox.LostFocus, WidthTextBox.LostFocus, HeightTextBox.LostFocus, OffsetTextBox.LostFocus, PrefixTextBox.LostFocus, SuffixTextBox.LostFocus, NoteTextBox.LostFocus, LabelTextBox.LostFocus, TagTextBox.LostFocus
        If Me.HelpButton.ContainsFocus = False Then
            Me.HelpButton.Visible = False
            Me._activeEditor = Nothing
        End If
    End Sub
End Class
