Option Compare Text

''' <summary>
''' Function to find a string within the contents of the content table
''' </summary>
Public Class FindDialog

    Inherits System.Windows.Forms.Form

    Private sectionCode As String = "0110111"
    Private searchText As String = ""
    Private cancelSearch As Boolean = False
    Private searchRunning As Boolean = False
    Private lastColumnSorted As ColumnHeader ' the column clicked on for sorting
    Private sectionIndexes As New List(Of Integer) 'convert list box index to section 

    Private lastMousePosition As Point
    ''' <summary>
    ''' The form has no border or control box. Dragging with the left button moves it by the cursor
    ''' distance since the previous move event. The last position is stored on every move, pressed
    ''' or not, so the first drag step does not jump.
    ''' </summary>
    Private Sub FindDialog_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        'move form
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location += (Control.MousePosition - lastMousePosition)
        End If
        lastMousePosition = Control.MousePosition
    End Sub

    Private Sub FindDialog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SearchTextBox.Focus()
    End Sub

    Private Sub FindDialog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' Handlers called from keys get Nothing for e, so they must not read it.
            FindButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.G AndAlso e.Modifiers = Keys.Control Then
            GotoButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ResetButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.C AndAlso e.Modifiers = Keys.Control Then
            Me.Close()
        End If
    End Sub

    Private Sub ApplyLanguage()

        Me.Text = Localization.GetText("w0540", Me.Text)

        ResultsList.Columns("kSection").Text = Localization.GetText("w0547", ResultsList.Columns("kSection").Text)
        ResultsList.Columns("kItem").Text = Localization.GetText("w0548", ResultsList.Columns("kItem").Text)
        ResultsList.Columns("kSpec").Text = Localization.GetText("w0549", ResultsList.Columns("kSpec").Text)

        FindLabel.Text = Localization.GetText("w0541", FindLabel.Text)
        SearchInLabel.Text = Localization.GetText("w0542", SearchInLabel.Text)
        BulkSelectLabel.Text = Localization.GetText("w0543", BulkSelectLabel.Text)
        NoneLink.Text = Localization.GetText("w0544", NoneLink.Text).ToLower
        AllLink.Text = Localization.GetText("w0007", AllLink.Text).ToLower
        DefaultLink.Text = Localization.GetText("w0546", DefaultLink.Text).ToLower
        CaseSensitiveCheckBox.Text = Localization.GetText("w0550", CaseSensitiveCheckBox.Text)

        Call BuildSectionList() 'build the checklistbox

        Tooltips.SetToolTip(FindButton, Localization.GetText("w0081", ""))
        Tooltips.SetToolTip(GotoButton, Localization.GetText("w0552", ""))
        Tooltips.SetToolTip(ResetButton, Localization.GetText("w0553", ""))
        Tooltips.SetToolTip(ClearButton, Localization.GetText("w0553", ""))
        Tooltips.SetToolTip(ExitButton, Localization.GetText("w0020", ""))

    End Sub

    Private Sub FindDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'initialise the form
        Dim index As Integer
        Dim code As String

        ClearButton.Visible = False

        ' FindButton stays the form's AcceptButton, so Enter still runs a search; this call only
        ' changes whether it is drawn as the default button.
        FindButton.NotifyDefault(False)
        'initialise the list view
        With ResultsList
            .Items.Clear()
            .Columns.Clear()
            .View = View.Details 'mode
            .Columns.Add("kSection", "Section", 80, HorizontalAlignment.Left, -1)
            .Columns.Add("kItem", "Item", 240, HorizontalAlignment.Left, -1)
            .Columns.Add("kSpec", "Spec", 180, HorizontalAlignment.Left, -1)
            ' a "secret" column for the section id
            .Columns.Add("kSecID", "", 0, HorizontalAlignment.Left, -1)
        End With

        SearchTextBox.Text = ""

        ' ApplyLanguage looks the columns up by key, so it must run after they are added above; it
        ' also builds the section list.
        Call ApplyLanguage() 'show words in the selected language

        Call DateHelper.RoundCorners(Me, 20)

        ''get the current section in encoded form
        sectionCode = AppSettings.Values(34).ToString
        ' A stored value shorter than 24 characters is rebuilt as "H" followed, for each positive
        ' entry of c1935, by two lowercase hex digits and a "0". For example, entries 12 and 11
        ' give "H0c00b0".
        If sectionCode.Length < 24 Then
            code = "H"
            For index = 0 To (AppSettings.c1935.Count) - 1
                If AppSettings.c1935(index) > 0 Then
                    code = code & (AppSettings.c1935(index).ToString("x2") & "0")
                End If
            Next
            sectionCode = code
        End If

        Call BuildSectionList() 'build the checklistbox

        SearchInList.CheckOnClick = True

        'reset the focus here
        SearchTextBox.Focus()

    End Sub

    Private Sub BuildSectionList()

        Dim index As Integer
        Dim permissionText As String
        Dim permissions As Dictionary(Of Integer, Integer)

        With SearchInList 'build the checked list of allowed areas

            .Items.Clear()
            sectionIndexes.Clear()

            ' Drops the first character of the stored setting; an empty setting makes Substring
            ' throw. The parsed permissions must hold every section listed below, or the lookup
            ' throws KeyNotFoundException.
            permissionText = AppSettings.Values(34).Substring(1)

            'convert the permission string to a list of database index sections and their reading permission
            permissions = AppSettings.c0096(permissionText) 'section no, read permission

            ' Starts at 1, so the first entry of c1935 is never offered, and only sections with
            ' c2468 above 0 are listed. sectionIndexes is appended in step with Items, so a list
            ' position maps to a section id.
            For index = 1 To (AppSettings.c1935.Count - 1)
                If AppSettings.FeatureRights(AppSettings.c1935(index)) > 0 Then

                    sectionIndexes.Add(AppSettings.c1935(index))
                    If permissions(AppSettings.c1935(index)) = 1 Then
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(index)), ""), CheckState.Checked)
                    Else
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(index)), ""), CheckState.Unchecked)
                    End If
                End If
            Next

        End With

    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        'user is exiting from the search
        'set cancel variable

        If searchRunning Then
            'stop current search
            cancelSearch = True
            ' Only sets the flag; SearchRecords picks it up after the row it is processing, and
            ' FindButton_Click then restores the controls. Because ExitButton is the form's
            ' CancelButton, Esc during a search stops it rather than closing the window.
            searchRunning = False

        Else
            'else close this window
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Also called from Ctrl+F with Nothing as e. Text under two characters returns with the
    ''' previous results and status left in place.
    ''' </summary>
    Private Sub FindButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click
        'get search string
        searchText = SearchTextBox.Text

        'do we need to bother with a search string less than two characters
        If searchText.Length < 2 Then Exit Sub

        'flag controls to do search
        FindButton.Enabled = False
        'clear the display and controls
        ResultsList.Items.Clear()
        StatusLabel.Text = ""
        cancelSearch = False
        ' Find and the results list stay disabled while the search yields through DoEvents, so
        ' Find cannot start a second search and no result is opened by double-click mid-search.
        ResultsList.Enabled = False
        searchRunning = True

        Me.Cursor = Cursors.WaitCursor

        'begin search
        SearchRecords(searchText)

        Me.Cursor = Cursors.Default

        'set message
        StatusLabel.Text = ResultsList.Items.Count & " records found"

        ResultsList.Enabled = True
        GotoButton.Enabled = (ResultsList.Items.Count > 0)

        searchRunning = False

        FindButton.Enabled = True

    End Sub

    Private Sub SearchRecords(ByVal findText As String)
        'searches supplied text
        '1 - open content table
        'find string in text of each record
        'extract bits of text around matched text, replacing end cell marker with new line
        'add to list view

        Dim recordText As String
        Dim itemDetails As String
        Dim sql As String

        Dim table As System.Data.DataTable = Nothing

        Dim crypto As New EncryptionHelper
        Dim sectionId As Integer
        Dim recordId As ULong
        Dim excluded As Boolean = False
        Dim listItem As ListViewItem = Nothing
        Dim parts() As String = Nothing
        Dim decoded() As Byte = Nothing
        Dim dueDays As Integer = 0

        'flag cancel is off
        cancelSearch = False

        Dim index As Integer = 0

        'get sections to search
        With SearchInList
            For index = 0 To (.Items.Count - 1)

                If .GetItemChecked(index) Then
                    'get current section
                    sectionId = sectionIndexes(index)

                    ' Sections for which c1393 with 1 returns True are not searched at all.
                    If Not CipherHelper.IsRestricted(sectionId, 1) Then
                        If AppSettings.IsReadOnly Then
                            ' When c3749 is set, sections 13 and 16 are left out as well.
                            If sectionId = 13 Or sectionId = 16 Then Continue For ' dont continue with invalid sections
                        End If

                        ' The section id is an Integer, so only digits are appended to the query
                        ' text.
                        sql = AppConfig.GetQueryByKey("c4503") & sectionId & ";"

                        'get each row of the current section
                        table = Database.QueryTable(sql, "")

                        For Each row As DataRow In table.Rows
                            'read and decode the data record
                            recordId = CULng(row("a"))

                            decoded = crypto.DecryptWithMetadataToBytes(row("b").ToString, sectionId, recordId)

                            ' decoded(3) below reads the fourth byte, so a decrypted record needs
                            ' at least four bytes. A record that cannot be decrypted is skipped
                            ' without error.
                            If Not (decoded Is Nothing) Then

                                'check if this record matches the owner's category permissions
                                If CipherHelper.CanView(sectionId, decoded(3)) Then
                                    'need to exclude categories of data as well
                                    excluded = True

                                    ' excluded was set True just above, so a record whose text
                                    ' does not contain the search text is never listed; only a
                                    ' match clears it. InStr with CompareMethod.Binary matches
                                    ' case exactly, while CompareMethod.Text ignores case.
                                    recordText = System.Text.Encoding.UTF8.GetString(decoded)

                                    If sectionId = 14 Or sectionId = 15 Then
                                        ' Line breaks become two spaces before tags are stripped,
                                        ' so words on either side of a break do not run together
                                        ' into false matches.
                                        recordText = StripHtml(Replace(Replace(Replace(recordText, "&nbsp;", " "), "<br />", "  "), "<BR>", "  "))
                                    End If

                                    'check if find string in decoded data record
                                    If InStr(1, recordText, findText, CInt(IIf(CaseSensitiveCheckBox.Checked, CompareMethod.Binary, CompareMethod.Text))) > 0 Then
                                        'check if record read only

                                        excluded = False

                                        'need to exclude categories of data as well
                                        If Not AppSettings.IsLoggedIn Or AppSettings.IsReadOnly Then
                                            'evaluate if record readonly category)
                                            If CipherHelper.c3948(recordText, sectionId) Then excluded = True
                                        End If

                                        If Not excluded Then
                                            ' The third character of the decoded text is compared
                                            ' as a category tag. The record is listed when it
                                            ' equals AppSettings.DefaultTag or is 0. Asc raises an
                                            ' error if the text is shorter than three characters.
                                            excluded = Not (Asc(Mid(recordText, 3, 1)) = AppSettings.DefaultTag) 'category
                                            If excluded AndAlso Asc(Mid(recordText, 3, 1)) = 0 Then excluded = False
                                        End If

                                    End If

                                    'unlocked & searched for
                                    If Not excluded Then
                                        'add the record details to the list view
                                        listItem = ResultsList.Items.Add(.Items(index).ToString)
                                        ' The record id is kept as text in Tag and parsed with
                                        ' CULng when the item is opened.
                                        listItem.Tag = recordId.ToString
                                        'add sub items
                                        listItem.SubItems.Add("") 'item
                                        listItem.SubItems.Add("") 'spec
                                        listItem.SubItems.Add("")
                                        ' This fills the zero-width fourth column with the
                                        ' position in SearchInList, not the section id;
                                        ' GotoButton_Click converts it back.
                                        listItem.SubItems(3).Text = index.ToString 'index in combo box

                                        listItem.SubItems(0).Tag = row("g").ToString

                                        'fill in the extra data if any
                                        Select Case sectionId

                                            Case 12
                                                listItem.SubItems(1).Text = CipherHelper.c3747(decoded, 8, recordId)
                                                listItem.SubItems(2).Text = DateHelper.FromTimeIndex(CInt(row("k")), #3/20/1997#).ToString

                                            Case 11
                                                itemDetails = CipherHelper.DecryptTitle(recordId, 11, row("f").ToString, 1, -1L, False, False)
                                                If Len(itemDetails) > 0 Then
                                                    ' parts(1) requires at least one Chr(17) separator
                                                    ' in the details; any Chr(31) inside the spec part
                                                    ' is shown as ": ".
                                                    parts = Split(itemDetails, Chr(17))
                                                    listItem.SubItems(1).Text = parts(0) 'item
                                                    listItem.SubItems(2).Text = parts(1).Replace(Chr(31), ": ") 'spec
                                                    listItem.Tag = recordId.ToString 'item id
                                                    listItem.SubItems(0).Tag = row("s").ToString 'section id 
                                                End If
                                            Case 13
                                                listItem.SubItems(1).Text = FormatDateTime(DateHelper.FromDayNumber(CInt(row("k")), #3/20/1997#), DateFormat.ShortDate)

                                            Case 14
                                                listItem.SubItems(1).Text = CipherHelper.DecryptTitle(recordId, 14, CStr(row("f")), 1, -1L, False, False)

                                            Case 15

                                                listItem.SubItems(1).Text = CipherHelper.DecryptTitle(recordId, 15, CStr(row("f")), 1, -1L, False, False)

                                                dueDays = CInt(row("k"))

                                                If dueDays > 0 Then
                                                    ' IIf evaluates all its arguments, so the due-date
                                                    ' conversion runs even for completed tasks. Column
                                                    ' "i" = 1 shows Completed before column "x" is
                                                    ' looked at. A due-day count of 0 or less leaves the
                                                    ' spec column empty.
                                                    listItem.SubItems(2).Text = IIf(CInt(row("i")) = 1, _
                                                                                    "Completed", _
                                                                                    IIf(CInt(row("x")) = 1, _
                                                                                        "Due: " & DateHelper.FromDayNumber(dueDays, #4/28/1989#).ToString, _
                                                                                        "")).ToString
                                                End If

                                            Case 16

                                                listItem.SubItems(1).Text = CipherHelper.DecryptTitle(recordId, 16, CStr(row("f")), 1, -1L, False, False)

                                            Case 17

                                                listItem.SubItems(1).Text = CipherHelper.c3747(decoded, 2, recordId)
                                                listItem.SubItems(2).Text = FormatDateTime(DateHelper.FromDayNumber(CInt(row("i")), #4/28/1989#), DateFormat.ShortDate)

                                        End Select

                                    End If

                                End If

                            End If

                            ' Runs once per row, whether it decrypted or not. It keeps the window
                            ' responsive and is the only point where a cancel from ExitButton is
                            ' noticed, so a search is stopped only between rows.
                            System.Windows.Forms.Application.DoEvents()

                            If cancelSearch Then
                                'stop searching
                                cancelSearch = False
                                ' Rows already added stay in the list; FindButton_Click still
                                ' re-enables the controls and reports their count.
                                Exit Sub
                            End If

                        Next

                        table = Nothing

                    End If
                End If
            Next
        End With

    End Sub

    'function to strip HTML tags
    Function StripHtml(ByVal HTML As String) As String

        StripHtml = System.Text.RegularExpressions.Regex.Replace(HTML, "<[^>]*>", "")

    End Function

    ''' <summary>
    ''' Typing re-enables Find, and the clear button shows only while there is text to clear.
    ''' </summary>
    Private Sub SearchTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTextBox.TextChanged
        'reset flags

        FindButton.Enabled = True
        ClearButton.Visible = (SearchTextBox.Text.Length > 0)

    End Sub

    Private Sub GotoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GotoButton.Click
        '1. find current selected item in list box
        '2. extract from the item id the category letter
        '3. extract the content table field name from category letter
        '4. get the record id for the item
        '5. select a form to display and pass into it the record id to find

        Dim indexText As String
        Dim firstText As String
        Dim secondText As String
        Dim listIndex As Byte
        Dim itemId As ULong

        'are there any items in the list view
        If ResultsList.Items.Count = 0 Then Exit Sub
        If ResultsList.SelectedItems.Count = 0 Then Exit Sub

        '1. find current selected item in list box
        Dim selectedItem As ListViewItem = ResultsList.SelectedItems(0)

        GotoButton.Enabled = False

        itemId = CULng(selectedItem.Tag)

        firstText = selectedItem.SubItems(1).Text 'item 1
        secondText = selectedItem.SubItems(2).Text 'item 2
        indexText = selectedItem.SubItems(3).Text 'index to selected station

        ' The number kept in the hidden fourth column is the row's position in SearchInList;
        ' sectionIndexes turns it into its section, and the section's place in c1935 picks from
        ' the Choose lists below, which follow that order (12, 11, 15, 14, 13, 16, 17, 70, 30).
        ' A list that leaves out a section the user has no right to shifts no row.
        listIndex = CByte(AppSettings.c1935.IndexOf(sectionIndexes(CInt(indexText))) - 1)

        ' Closing does not end this method; the rest still runs and reads this form's controls
        ' after Close.
        Me.Close()

        'get the section index
        Dim sectionIndex As Byte = CByte(Choose(listIndex + 1, CByte(12), CByte(11), CByte(15), CByte(14), CByte(13), CByte(16), CByte(17), CByte(70), CByte(30)))

        If My.Forms.MainForm.ActiveFormCode <> sectionIndex Then
            'change current section

            My.Forms.MainForm.SwitchView(sectionIndex)

        End If

        ''get the cat id
        Dim categoryName As String = Choose(listIndex + 1, "Calendar", "Contacts", "Tasks", "Notes", "Diary", "Class", "Budget", "Files", "Customers").ToString

        'get current Item Cat
        Dim savedCategory As String = SettingsStore.c3027("Cat" & categoryName, "", AppSettings.UserSection, False)


        ' The category setting read above is written back after this block, so the opened section
        ' does not keep a category chosen by the jump. Sections 13, 16 and 17 return early when
        ' the main form did not switch, which skips that restore and leaves GotoButton disabled.
        Select Case sectionIndex
            Case 12
                ' The spec column text is opened only when it parses as a date.
                If IsDate(secondText) Then CalendarForm.GoToDate(CDate(secondText))

            Case 11
                'get the id for the item, separated from the other data by a tab
                'the email field includes the Personal data
                My.Forms.ContactsForm.SelectContactById(CULng(selectedItem.Tag))

            Case 14

                ' Notes also receive the last searched text and the case setting.
                My.Forms.NotesForm.SelectNoteById(CULng(selectedItem.Tag), searchText, CaseSensitiveCheckBox.Checked)

            Case 15


                TaskListForm.SelectTask(CULng(selectedItem.Tag))

            Case 13
                If My.Forms.MainForm.ActiveFormCode <> sectionIndex Then Exit Sub
                ' The diary item column holds a short-date string, which is parsed back to a date
                ' here.
                DiaryForm.NavigateToDate(CDate(FormatDateTime(CDate(firstText), DateFormat.ShortDate)))

            Case 16
                If My.Forms.MainForm.ActiveFormCode <> sectionIndex Then Exit Sub
                My.Forms.AuthForm.SelectPageById(CULng(selectedItem.Tag))

            Case 17
                If My.Forms.MainForm.ActiveFormCode <> sectionIndex Then Exit Sub
                My.Forms.BudgetForm.SelectEntryById(CULng(selectedItem.Tag))
        End Select

        'restore item cat
        SettingsStore.c2453("Cat" & categoryName, savedCategory, "", False)

        GotoButton.Enabled = True

    End Sub


    ''' <summary>
    ''' Shared by ResetButton and ClearButton; the status text and GotoButton state are left as they
    ''' were.
    ''' </summary>
    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click, ClearButton.Click
        'clear the search string
        SearchTextBox.Text = ""
        'clear the list
        ResultsList.Items.Clear()

    End Sub

    Private Sub ResultsList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsList.DoubleClick
        GotoButton_Click(Me, Nothing)

    End Sub

    Private Sub SelectLinks_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DefaultLink.LinkClicked, AllLink.LinkClicked, NoneLink.LinkClicked
        'select all none or the default categories
        Dim index As Integer = 0
        With SearchInList

            ' sender is late-bound here, and under Option Compare Text the names match regardless
            ' of case.
            Select Case sender.name
                Case "NoneLink"
                    'clear all
                    For index = 0 To (.Items.Count - 1)
                        .SetItemChecked(index, False)
                    Next

                Case "AllLink"
                    'check all
                    For index = 0 To (.Items.Count - 1)
                        .SetItemChecked(index, True)
                    Next

                Case "DefaultLink"
                    ' Rebuilds the list from the stored permissions, restoring each section's
                    ' checked state from its read permission.
                    Call BuildSectionList()

            End Select
        End With

    End Sub

    ''' <summary>
    ''' The sort direction is kept only in the header text, "&gt; " for ascending and "&lt; " for
    ''' descending. A second click on an ascending column sorts descending; any other click sorts
    ''' ascending. Substring(2) removes the prefix from the previous column, so every sorted header
    ''' must carry exactly that two-character prefix.
    ''' </summary>
    Private Sub ResultsList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ResultsList.ColumnClick
        '1 - attach a list view item sorter for the selected column

        Dim currentColumn As ColumnHeader = Me.ResultsList.Columns(e.Column)

        'next we work out what sort order to use to sort the column
        Dim currentSortOrder As SortOrder

        'check to see if this is the first time we have sorted the column
        If lastColumnSorted Is Nothing Then
            currentSortOrder = SortOrder.Ascending

        Else
            'we have already sorted this column before
            If currentColumn.Equals(lastColumnSorted) Then
                'we are re-sorting the same as before
                'so flick the sort order
                If lastColumnSorted.Text.StartsWith("> ") Then
                    currentSortOrder = SortOrder.Descending
                Else
                    currentSortOrder = SortOrder.Ascending
                End If
            Else
                'we havent sorted this column before
                currentSortOrder = SortOrder.Ascending
            End If
            'remember to change the text of the previously sorted column back to normal
            lastColumnSorted.Text = lastColumnSorted.Text.Substring(2)

        End If

        'update lastColumnSorted for the next time around
        lastColumnSorted = currentColumn

        'update lastColumnSorted's display text to indicate the sort field and order
        If currentSortOrder = SortOrder.Ascending Then
            lastColumnSorted.Text = "> " + lastColumnSorted.Text
        Else
            lastColumnSorted.Text = "< " + lastColumnSorted.Text
        End If

        'attach the column sorter to the listviewItemsorter property to do the sort
        ResultsList.ListViewItemSorter = New ColumnComparer(e.Column, currentSortOrder)
        ResultsList.Sort()

    End Sub

End Class
