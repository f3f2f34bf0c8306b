' Shows the notes of module 14 as a list of decrypted titles, displays the selected note's HTML
' body in a browser control with its attached files, and lets the user add, edit, archive, recall,
' delete and search notes. LoadNoteList fills the list from a query filtered by the group selected
' in MainForm. Selecting an item makes NoteList_SelectedIndexChanged decrypt the full record into
' the shared _note. EditButton_Click and EditNote then reuse that _note and TitleTextBox, so an
' edit depends on a prior selection. Option Compare Text makes every = and <> between strings in
' this file case-insensitive.
Option Compare Text

Public Class NotesForm
    Public SelectedNoteId As ULong = 0UL
    ''' <summary>
    ''' Passed to every rights, encryption and file call here, and written as the p= filter in the
    ''' list query.
    ''' </summary>
    Private Const ModuleId As Byte = 14
    Public SearchTerm As String = ""

    Private _busy As Boolean = False
    ''' <summary>
    ''' True when MainForm's selected id is 9998. It decides which status the list shows and whether
    ''' the archive button archives or recalls.
    ''' </summary>
    Private _archiveView As Boolean = False
    ''' <summary>
    ''' Evaluated once, when the form instance is built. A feature right above 1 lets the detail
    ''' panel show.
    ''' </summary>
    Private _detailEnabled As Boolean = AppSettings.FeatureRights(ModuleId) > 1
    Private _filesCaption As String = ""

    ''' <summary>
    ''' Holds the record decrypted for the current selection, or a fresh record during an add.
    ''' EditNote reads its fields as the old values and fills them with the saved ones.
    ''' </summary>
    Private _note As CipherHelper.NoteRecord

    ''' <summary>
    ''' Numeric entry point: 1 add, 2 edit, 3 archive or recall, 4 delete. Any other value does
    ''' nothing. The handlers ignore sender and e, so Nothing is passed.
    ''' </summary>
    Public Sub InvokeCommand(command As Integer)
        Select Case command
            Case 1
                AddButton_Click(Nothing, Nothing)
            Case 2
                EditButton_Click(Nothing, Nothing)
            Case 3
                ArchiveButton_Click(Nothing, Nothing)
            Case 4
                DeleteButton_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub BrowserDoubleClick(sender As Object, e As EventArgs)
        ' Re-raises the double-click on the page body, since the browser control consumes mouse
        ' events inside its document.
        NoteBrowser.Document.Body.RaiseEvent("ondblclick")
    End Sub

    Public Sub ApplyLocalizedText()
        ' NotesForm_Load sets DetailPanel.Visible again right after this runs, so at load the
        ' feature right decides, not the read-only flag.
        DetailPanel.Visible = Not (AppSettings.IsReadOnly)

        Tips.SetToolTip(AddButton, Localization.GetText("w0004", "")) '  Add new
        Tips.SetToolTip(EditButton, Localization.GetText("w0005", "")) ' Edit note
        Tips.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))  ' Delete
        Tips.SetToolTip(cmdPrint, Localization.GetText("w2093", ""))
        Tips.SetToolTip(FindButton, Localization.GetText("w0081", "")) ' Find:
        CreatedLabel.Text = Localization.GetText("w0387", CreatedLabel.Text) '  Date created:
        UpdatedLabel.Text = Localization.GetText("w0388", UpdatedLabel.Text)  ' Last updated
        FindLabel.Text = Localization.GetText("w0081", FindLabel.Text)  '  Find:
        NoteTab.Text = Localization.GetText(4857, NoteTab.Text)
        ' The plain caption is kept apart so FileTabCaption can append a file count without
        ' stacking earlier counts.
        _filesCaption = Localization.GetText(4036, FilesTab.Text)
        FilesTab.Text = _filesCaption
    End Sub

    Private Sub NotesForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Modifiers must equal Control exactly, so for example Ctrl+Shift+U does not trigger the
        ' edit.
        If e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then ' Edit
            EditButton_Click(EditButton, Nothing)
        ElseIf e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then ' Add
            AddButton_Click(AddButton, Nothing)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then ' Delete
            Call DeleteButton_Click(DeleteButton, Nothing)
        End If
    End Sub

    Private Sub NotesForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ApplyLocalizedText()
        DetailPanel.Visible = _detailEnabled
        With CategoryCombo
            .DataSource = New CategoryList(10, ModuleId, -1, False, True, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
        End With
        ' Loading an empty document and pumping messages until Complete makes sure NoteBrowser has
        ' a Document before search or selection code touches it. DoEvents can run other handlers
        ' during this wait.
        NoteBrowser.DocumentText = ""
        While NoteBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            System.Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Sub LoadNoteList()
        Dim str_status, sSQL As String
        Dim dt_tds As DataTable = Nothing
        Dim myId As ULong = 0
        Dim iGroupId As Integer
        Dim sGroupIdClause As String = ""

        ' The header stays disabled until a selection loads a note, which enables it again.
        HeaderToolTable.Enabled = False
        TitleTextBox.Text = ""
        NoteBrowser.DocumentText = ""
        ' The Files tab is shown only for a loaded note. NoteList_SelectedIndexChanged adds it
        ' back.
        MainTabs.TabPages.Remove(FilesTab)

        iGroupId = MainForm.GetSelectedId(False)
        _archiveView = (iGroupId = 9998)
        If Not _archiveView Then
            ArchiveButton.BackgroundImage = My.Resources.archive20
            Tips.SetToolTip(ArchiveButton, Localization.GetText("w0738", "")) ' Archive
        Else
            ArchiveButton.BackgroundImage = My.Resources.Fetch20
            Tips.SetToolTip(ArchiveButton, Localization.GetText("w0739", "")) ' Recall
        End If

        iGroupId = MainForm.GetSelectedId(False)
        ' Ids 9999 and 9998 add no group filter. For any other id, for example 5, the filter
        ' becomes " and g=5".
        If (iGroupId <> 9999) And (iGroupId <> 9998) Then
            sGroupIdClause = " and g=" + iGroupId.ToString
        End If

        ' Status "0" lists active notes and "2" archived ones. These match the values ChangeStatus
        ' writes: 2 archive, 0 recall, 1 delete.
        str_status = "0"
        If _archiveView Then str_status = "2"

        ' The configured query text must end where a status value belongs. For group 5 outside the
        ' archive, the query is that text followed by "0 and p=14 and g=5;".
        sSQL = AppConfig.GetQueryByKey("c4529") + str_status + " and p=" + CStr(ModuleId) + sGroupIdClause + ";"

        With NoteList
            .Items.Clear()
            If Not _archiveView Then
                ' The list's Tag records which status was loaded. EditNote reads it to preset the
                ' editor's archived flag.
                .Tag = "0"
            Else
                .Tag = "2"
            End If

            Dim item As ListViewItem
            Dim thistype As Byte = 0
            Dim Title As String

            dt_tds = Database.QueryTable(sSQL, "")
            For Each dr As DataRow In dt_tds.Rows
                myId = dr("a")
                ' The first character of the decrypted title is a type code. The rest is the
                ' displayed text, so titles shorter than two characters are skipped.
                Title = CipherHelper.DecryptTitle(myId, ModuleId, dr("f"), 1, -1, False, True)
                If Title.Length > 1 Then
                    thistype = Asc(Title.Substring(0, 1))
                    ' Notes whose type code the current user may not view are left out of the list
                    ' entirely.
                    If CipherHelper.CanView(ModuleId, thistype) Then
                        item = .Items.Add(Title.Substring(1))
                        ' The type code is kept on the first subitem for later CanWrite checks.
                        ' The id is kept as a string in the item Tag, and every lookup compares
                        ' against noteId.ToString().
                        item.SubItems(0).Tag = thistype
                        item.Tag = myId.ToString()
                    End If
                End If
            Next

            dt_tds = Nothing
            .Refresh()
        End With

        UpdateButtons()
        Refresh()
    End Sub

    Private Sub UpdateButtons()
        Dim hasItems As Boolean = NoteList.Items.Count > 0
        ' Write rights are checked against the default tag, not any item's type. Add can therefore
        ' show on an empty list, while edit, delete and archive also need items.
        Dim canWrite As Boolean = CipherHelper.CanWrite(ModuleId, AppSettings.DefaultTag, False)

        HeaderToolTable.Visible = hasItems
        NoteBrowser.Visible = hasItems
        TitleTextBox.Visible = hasItems

        EditButton.Visible = hasItems And canWrite
        DeleteButton.Visible = hasItems And canWrite
        ArchiveButton.Visible = hasItems And canWrite
        AddButton.Visible = canWrite
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ' Add new

        If Not CipherHelper.CanWrite(ModuleId, AppSettings.DefaultTag, False) Then Exit Sub

        ' The file list and Files tab are cleared before the permission check, so they are cleared
        ' even when the add is then refused.
        FilesView.FileList.Items.Clear()
        MainTabs.TabPages.Remove(FilesTab)

        If Not DateHelper.HasPermission(ModuleId) Then
            Call DateHelper.ShowPermissionDenied()
            Exit Sub
        End If

        ' Cancelling the input box returns an empty title, and the sub then returns without
        ' opening the editor.
        Dim newTitle As String = InputBox(Localization.GetText("w0301", ""), Localization.GetText("w0391", ""))
        If newTitle = "" Then Exit Sub
        ' A fresh record and id 0 tell EditNote this is a new note.
        _note = New CipherHelper.NoteRecord()
        EditNote(0, newTitle)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        ' Edit
        Dim selected As New ListViewItem
        Dim title As String
        Dim noteId As ULong

        If NoteList.SelectedItems.Count = 0 Then
            MsgBox(Localization.GetText("w2390", ""))
            Exit Sub
        End If

        selected = NoteList.SelectedItems(0)

        ' The write check uses the type code stored on the item when the list was loaded.
        If Not CipherHelper.CanWrite(ModuleId, CInt(selected.SubItems(0).Tag), False) Then Exit Sub

        ' The title comes from TitleTextBox, filled when the item was selected. If decryption had
        ' failed there, the box is empty and EditNote returns at once.
        title = TitleTextBox.Text
        noteId = CULng(selected.Tag)
        EditNote(noteId, title)
    End Sub

    Private Sub EditNote(noteId As ULong, title As String)
        ' Id 0 marks a new note. A real id is assigned only after the editor returns OK.
        Dim bNew As Boolean = (noteId = 0)
        If title = "" Then Exit Sub

        Dim sOldTitle As String = ""

        Cursor = Cursors.WaitCursor

        With HtmlEditorForm
            .SavedCategoryId = MainForm.GetSelectedId(False)
            ' 9998 is passed through unchanged, so only 9999 maps to category 0.
            If .SavedCategoryId = 9999 Then .SavedCategoryId = 0
            .HasCategories = True
            .IsDirty = True
            .Mode = ModuleId
            .SubjectText = title

            If bNew Then
                .BodyHtml = ""
                .ItemId = 0
            Else
                sOldTitle = _note.Fields(4)
                .BodyHtml = _note.Fields(5)
                .SavedSelectorValue = _note.Fields(1)
                .SavedArchived = (NoteList.Tag.ToString() = "2")
                .ItemId = noteId
            End If

            ' Field layout used throughout: 0 person tag, 1 security, 2 created, 3 last updated, 4
            ' subject, 5 body HTML.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                _note.Fields(1) = .SavedSelectorValue.ToString() ' Security
                _note.Fields(3) = Now.ToString() ' Last updated
                _note.Fields(4) = .SubjectBox.Text ' Subject, as Title
                _note.Fields(5) = FontTagConverter.ConvertFontTags(.BodyHtml)
                If bNew Then
                    noteId = Database.GetNowStamp()
                    _note.Fields(0) = AppSettings.DefaultTag.ToString() ' Person
                    ' Created equals updated for a new note, so the selection handler hides the
                    ' Updated label until a later save changes it.
                    _note.Fields(2) = _note.Fields(3) ' Date created
                End If

                Dim statusText As String = "0"
                If .ArchivedCheckBox.Checked = True Then statusText = "2"

                ' Person and security are numeric strings converted to character codes. For
                ' example, a person value "65" becomes "A". These two characters are prefixed to
                ' the subject, and the list loader reads the first one back as the item's type
                ' code.
                Dim plainTitle As String = Chr(_note.Fields(0)) + Chr(_note.Fields(1)) + .SubjectBox.Text
                Dim encryptedTitle As String = CipherHelper.EncryptField(plainTitle, noteId, _note.Fields(0), Nothing)
                Dim sDigest As String = CipherHelper.EncryptRecord(_note.Fields, _note.KeyBytes, noteId, Nothing)

                Dim timestamp As Long = Database.GetTimestamp(0)
                ' The hash covers the id, the save timestamp, the encrypted record and the
                ' encrypted title. It is stored in column t with them.
                Dim recordHash As String = Database.ComputeRecordHash(noteId, timestamp, sDigest, encryptedTitle, "", "", "", "")
                Dim sSQL As String = ""

                ' Both branches write the same columns: record b, title f, hash t, status d and
                ' group g. They differ only in column order.
                If .HasChanges Or bNew Then
                    sSQL = Database.BuildSaveSql("b='" & sDigest & "',f='" & encryptedTitle & "',s='',t='" & recordHash & "', d=" & statusText & ", g=" & .SavedCategoryId.ToString(), noteId, ModuleId, 0, timestamp)
                ElseIf .CategoryChanged Then
                    sSQL = Database.BuildSaveSql("b='" & sDigest & "',f='" & encryptedTitle & "',s='',d=" & statusText & ",g=" & .SavedCategoryId.ToString() + ",t='" + recordHash + "'", noteId, ModuleId, 0, timestamp)
                End If

                Database.Execute(sSQL, True, "")

                ' The new category is selected in both combos. If the value cannot be set, both
                ' fall back to their first or zero entry.
                If .CategoryChanged Then
                    Try
                        MainForm.CategoryCombo.ComboBox.SelectedValue = .SavedCategoryId.ToString()
                        CategoryCombo.SelectedValue = .SavedCategoryId.ToString()
                    Catch ex As Exception
                        MainForm.CategoryCombo.ComboBox.SelectedIndex = 0
                        CategoryCombo.SelectedValue = AppConfig.DigitZeroText
                    End Try
                End If

                ' A note whose security value is not 0 is kept in the list only for a logged-in
                ' user.
                Dim isVisible As Boolean = AppSettings.IsLoggedIn Or .SavedSelectorValue = 0
                If bNew Then
                    If isVisible Then
                        Dim item As ListViewItem
                        item = NoteList.Items.Add(_note.Fields(4).ToString())
                        ' The stored type is the raw default tag, the same number encoded by the
                        ' title's first character, so CanWrite sees the same value after a reload.
                        item.SubItems(0).Tag = AppSettings.DefaultTag
                        item.Tag = noteId.ToString()
                        NoteList.Sort()
                        item.Selected = True
                        ' Called directly so the new note's body, labels and files are loaded at
                        ' once.
                        NoteList_SelectedIndexChanged(Nothing, Nothing)
                    End If
                Else
                    If Not .CategoryChanged Then
                        ' Option Compare Text makes this comparison case-insensitive, so a change
                        ' such as "notes" to "Notes" does not update the list text.
                        If NoteList.SelectedItems(0).Text <> _note.Fields(4).ToString() Then
                            NoteList.SelectedItems(0).Text = _note.Fields(4).ToString()
                            NoteList.Sort()
                        End If
                    Else
                        Dim i As Integer = 0
                        ' After a category change the item is found again by its id string and
                        ' reselected.
                        For i = 0 To NoteList.Items.Count - 1
                            If (NoteList.Items.Item(i).Tag.ToString() = noteId.ToString()) Then
                                NoteList.Items.Item(i).Selected = True
                                Exit For
                            End If
                        Next
                    End If

                    If isVisible Then
                        NoteList_SelectedIndexChanged(Nothing, Nothing)
                    Else
                        ' The note just saved is no longer visible to this user, so it is removed
                        ' and the first remaining note is selected. If none remains, only the
                        ' buttons are refreshed.
                        NoteList.Items.Remove(NoteList.SelectedItems(0))
                        If NoteList.Items.Count > 0 Then
                            NoteList.Items(0).Selected = True
                        Else
                            UpdateButtons()
                        End If
                    End If
                End If
            End If

            .Close()
        End With

        HtmlEditorForm = Nothing
        UpdateButtons()
        Cursor = Cursors.Default
    End Sub

    Private Sub NotesForm_DoubleClick(sender As Object, e As EventArgs)
        EditButton_Click(Me, New EventArgs())
    End Sub

    Private Sub ChangeStatus(status As Integer)
        Dim bList As ListView = NoteList

        If bList.SelectedItems.Count = 0 Then Exit Sub

        Dim selected As ListViewItem = bList.SelectedItems(0)

        ' Rights are checked against the item's own type code before any confirmation is shown.
        If Not CipherHelper.CanWrite(ModuleId, selected.SubItems(0).Tag, False) Then Exit Sub

        ' The position is taken before removal so a neighbouring item can be selected afterwards.
        Dim index As Integer = bList.Items.IndexOf(selected)

        If status = 1 Then
            ' Only deletion asks for confirmation, with No as the default button.
            If MsgBox(selected.Text + " - " + Localization.GetText("w0006", ""), CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle)) = MsgBoxResult.No Then  'Are you sure?
                Exit Sub
            End If
        End If

        Database.SetStatus(selected.Tag, status, "", True)
        bList.Items.Remove(selected)
        TitleTextBox.Text = ""

        If bList.Items.Count > 0 Then
            ' Choosing the item to select after removal, with 5 items: removing index 3 leaves 4
            ' and selects index 2; removing index 4 selects the new last item, index 3; removing
            ' index 0 selects the new index 0.
            If index >= bList.Items.Count Then
                bList.Items(bList.Items.Count - 1).Selected = True
            Else
                If index = 0 Then
                    bList.Items(0).Selected = True
                Else
                    bList.Items(index - 1).Selected = True
                End If
            End If
        End If

        UpdateButtons()
        ' An emptied list is rebuilt from the database, which also resets the view for the current
        ' group.
        If bList.Items.Count = 0 Then LoadNoteList()

        ' MainForm's new button stays disabled while the archive is shown.
        MainForm.NewButton.Enabled = Not _archiveView
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        ' Delete
        ChangeStatus(1)
    End Sub

    Private Sub ArchiveButton_Click(sender As Object, e As EventArgs) Handles ArchiveButton.Click
        ' Archive or extract from archive
        If _archiveView Then ChangeStatus(0) Else ChangeStatus(2)
    End Sub

    Public Sub SelectNoteById(noteId As ULong, Optional searchText As String = "", Optional bCaseSensitive As Boolean = False)
        ' MainForm's category choice is reset to its first entry before the id is searched for.
        MainForm.CategoryCombo.SelectedIndex = 0

        Dim iCount As Integer
        Dim bList As ListView = NoteList

        With bList
            If .Items.Count > 0 Then
                For iCount = 0 To .Items.Count - 1
                    If .Items.Item(iCount).Tag.ToString() = noteId.ToString() Then
                        .Items.Item(iCount).Selected = True
                        .Items.Item(iCount).EnsureVisible()
                        Exit For
                    End If
                Next

                ' A completed For loop leaves iCount equal to Count, so a smaller value means Exit
                ' For ran on a match. Only then is the search text applied.
                If iCount < .Items.Count Then
                    FindTextBox.Text = searchText
                    FindButton_Click(Nothing, Nothing)
                End If

            End If
        End With
    End Sub

    Private Sub FindButton_Click(sender As Object, e As EventArgs) Handles FindButton.Click
        ' Search text for
        Dim searchText As String

        FindButton.Enabled = False
        searchText = FindTextBox.Text
        ' At least two characters are needed. A shorter entry just re-enables the button.
        If searchText.Length > 1 Then
            With NoteBrowser
                If Not ((.Document) Is Nothing) Then
                    Try
                        ' Erase all highlights if any
                        .Document.Body.InnerHtml = System.Text.RegularExpressions.Regex.Replace(.Document.Body.InnerHtml, "<span style=""background-color: #44AA44"">([^<]*)</span>", "$1", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                        ' Highlight search string
                        .Document.Body.InnerHtml = HighlightText(.Document.Body.InnerHtml, searchText)
                    Catch ex As Exception
                    End Try
                End If
            End With
        End If

        FindButton.Enabled = True
    End Sub

    Private Shared Function HighlightText(html As String, searchText As String) As String
        ' The capturing group keeps tags and entities as their own elements in the split. Only
        ' text between them is searched, so markup and entities such as &amp; are never altered.
        Dim parts() As String = System.Text.RegularExpressions.Regex.Split(html, "(<[^>]*>|&[#\w]+;)")
        ' The search string is escaped, so characters like "." or "*" match literally. Matching
        ' ignores case: searching "cat" in "<b>Cat</b> cat" wraps both "Cat" and " cat"'s "cat".
        Dim pattern As String = System.Text.RegularExpressions.Regex.Escape(searchText)
        For i As Integer = 0 To parts.Length - 1
            If Not (parts(i).StartsWith("<") OrElse parts(i).StartsWith("&")) Then
                parts(i) = System.Text.RegularExpressions.Regex.Replace(parts(i), pattern, "<span style=""background-color: #44AA44"">$0</span>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            End If
        Next
        Return String.Join("", parts)
    End Function

    Private Sub NoteList_DoubleClick(sender As Object, e As EventArgs) Handles NoteList.DoubleClick
        EditButton_Click(Me, New EventArgs())
    End Sub

    Private Sub NoteList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NoteList.SelectedIndexChanged
        Dim noteId As ULong
        Dim iFileCount As Integer = 0

        ' The Files tab is removed on every selection change and added back only when a note
        ' loads.
        MainTabs.TabPages.Remove(FilesTab)

        If NoteList.SelectedItems.Count > 0 Then
            Try
                Dim dt_tsa As DataTable = Nothing
                noteId = CULng(NoteList.SelectedItems(0).Tag)
                Dim sSQL As String = AppConfig.GetQueryByKey("c4533") + noteId.ToString() + ";"
                dt_tsa = Database.QueryTable(sSQL, "")

                ' Only the first returned row is used, because the loop always ends with Exit For.
                ' A fresh record is created for it in the shared _note.
                For Each dr As DataRow In dt_tsa.Rows
                    _note = New CipherHelper.NoteRecord()
                    ' The body is shown only if decryption yields a positive result and the note's
                    ' security level is allowed. Otherwise the title and body are blanked, but the
                    ' header and Files tab are still enabled.
                    If CipherHelper.DecryptRecord(dr("b").ToString(), ModuleId, _note.Fields, _note.KeyBytes, noteId) > 0 AndAlso DateHelper.IsLevelAllowed(_note.Fields(1)) Then

                        Dim groupValue As String = CStr(dr("g"))

                        ' Any security value other than the zero text shows the red double lock.
                        If _note.Fields(1) <> AppConfig.DigitZeroText Then
                            picDP.BackgroundImage = My.Resources.lock64double_red
                            Tips.SetToolTip(picDP, Localization.GetText("w4084", "")) ' Confidential double

                        Else
                            picDP.BackgroundImage = My.Resources.lock64_lgrey
                            Tips.SetToolTip(picDP, Localization.GetText("w4085", "")) ' Personal note
                        End If

                        TitleTextBox.Text = _note.Fields(4)


                        NoteBrowser.Visible = True
                        ' Navigating to about:blank and waiting creates a Document before
                        ' DocumentText is set.
                        If (NoteBrowser.Document Is Nothing) Then
                            NoteBrowser.Navigate("about:blank")
                            While NoteBrowser.ReadyState <> WebBrowserReadyState.Complete
                                Application.DoEvents()
                                System.Threading.Thread.Sleep(10)
                            End While
                        End If

                        Dim sCssPreambule As String = "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />"
                        sCssPreambule += "<style>body{font-family:arial, sans-serif;font-size:12px}ol,ul {margin-top:3px;margin-bottom:3px;margin-left:40px;}p {margin-top:0em;margin-bottom:0em;}</style>"
                        sCssPreambule += "</head><body>"

                        Dim sCssPostambule As String = "</body></html>"

                        Try
                            ' The stored body is a fragment. It is wrapped in a UTF-8 page with
                            ' the list and paragraph styles the editor's output expects.
                            NoteBrowser.DocumentText = sCssPreambule + _note.Fields(5) + sCssPostambule
                        Catch ex As Exception
                            NoteBrowser.DocumentText = sCssPreambule + sCssPostambule
                        End Try

                        ' The created date must parse with CDate and shows as a short date. The
                        ' updated value is shown as stored, and only when it differs from the
                        ' created one.
                        CreatedLabel.Text = Localization.GetText("w0387", "") + ": " + CDate(_note.Fields(2)).ToShortDateString()
                        UpdatedLabel.Text = Localization.GetText("w0388", "") + ": " + _note.Fields(3)
                        UpdatedLabel.Visible = (_note.Fields(2) <> _note.Fields(3))

                        Try
                            CategoryCombo.SelectedValue = groupValue
                        Catch ex As Exception
                            CategoryCombo.SelectedIndex = 0
                        End Try
                    Else
                        TitleTextBox.Text = ""
                        NoteBrowser.DocumentText = ""
                    End If
                    HeaderToolTable.Enabled = True

                    ' With one tab left, the Files tab is known to be absent. Checking first
                    ' avoids adding it twice.
                    If MainTabs.TabPages.Count = 1 Then
                        MainTabs.TabPages.Add(FilesTab)
                    End If

                    With FilesView
                        ._activeForm = Me
                        ._currentFolderId = noteId
                        ' The file view is pointed at this form and note before loading. The note
                        ' id serves as both owner and folder id, and the count feeds the tab
                        ' caption.
                        iFileCount = .LoadStoredFiles(noteId, ModuleId, noteId, 0)
                    End With

                    Exit For
                Next

                dt_tsa = Nothing

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        ' Runs even after an error, with a count of 0, so the caption falls back to the plain
        ' text.
        FileTabCaption(iFileCount)
    End Sub

    Sub FileTabCaption(fileCount As Integer)
        If fileCount = 0 Then
            FilesTab.Text = _filesCaption
        Else
            ' For example, 3 files give the stored caption followed by " (n=3)".
            FilesTab.Text = _filesCaption + " (n=" + fileCount.ToString() + ")"
        End If
    End Sub

    Private Sub MainTabs_DrawItem(sender As Object, e As DrawItemEventArgs) Handles MainTabs.DrawItem
        ' The tabs are owner-drawn, so every tab's drawing is handed to the shared helper with a
        ' white background.
        DateHelper.DrawTab(MainTabs, e, Color.White)
    End Sub
End Class
