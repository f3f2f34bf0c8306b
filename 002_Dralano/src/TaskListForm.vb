' Shows the task records of the category selected on the main form in a checkable, sortable list,
' and lets the user add, edit, complete and delete them. ReloadTasks builds a query filter and
' passes each returned row to AddOrUpdateItem, which decrypts it, checks the level, and fills or
' removes one list row. The add, edit and delete paths come from buttons, Ctrl shortcuts,
' double-click or ExecuteCommand. After a change, each path writes to the database and then
' refreshes only the affected row or reloads the whole list. Ticking a row marks the task complete
' or not complete in the database at once. Option Compare Text makes the = string comparisons
' here, such as record-id matching, case-insensitive.
Option Compare Text
''' <summary>
''' TASKS.
''' </summary>
Public Class TaskListForm
    Public _reservedCounter As Long = 0
    Public _groupId As Integer = 0
    ''' <summary>
    ''' Object-type code passed to every query, decryption and write-permission check in this form.
    ''' </summary>
    Const TaskObjectType As Byte = 15 'tip objekta u db.
    ''' <summary>
    ''' The first column's width is this share of the form width. For example, an 880 px wide form
    ''' gives a first column of about 300 px.
    ''' </summary>
    Dim FirstColumnRatio As Single = 0.3409091
    Public _filterText As String = ""
    ''' <summary>
    ''' Stays True while AddOrUpdateItem sets a row's Checked state, so that TaskList_ItemCheck does
    ''' not write that change back to the database.
    ''' </summary>
    Dim _settingCheck As Boolean = False 'pri setovanju ne hvatam check
    ''' <summary>
    ''' Column whose header currently has the "&gt; " or "&lt; " sort marker; it stays Nothing until
    ''' the first header click.
    ''' </summary>
    Dim _sortColumn As ColumnHeader
    ''' <summary>
    ''' Tells DeleteButton_Click which delete mode to run; DeleteButton_Click resets it to Undefined
    ''' when it finishes.
    ''' </summary>
    Dim _pendingAction As Integer = 0
    ''' <summary>
    ''' Evaluated once, when the form is created: only a feature-rights value above 1 allows add,
    ''' edit and delete.
    ''' </summary>
    Dim _canEdit As Boolean = AppSettings.FeatureRights(TaskObjectType) > 1

    ''' <summary>
    ''' Entry point for commands coming from outside the form. The action is stored before the
    ''' handler is called, so the delete handler can tell single, list and group deletes apart. View
    ''' runs nothing.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal action As Integer)
        _pendingAction = action
        Select Case action
            Case gn.enAkcije.Add : AddButton_Click(Nothing, Nothing)
            Case gn.enAkcije.Edit : EditButton_Click(Nothing, Nothing)
            Case gn.enAkcije.View
            Case gn.enAkcije.Delete : DeleteButton_Click(Nothing, Nothing)
            Case gn.enAkcije.DeleteList : DeleteButton_Click(Nothing, Nothing)
            Case gn.enAkcije.DeleteGroup : DeleteButton_Click(Nothing, Nothing)
        End Select
    End Sub


    Sub LocalizeControls()
        ToolTips.SetToolTip(AddButton, Localization.GetText("w0004", ""))
        ToolTips.SetToolTip(EditButton, Localization.GetText("w0005", ""))
        ToolTips.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))

        ShowCompletedCheck.Text = Localization.GetText("w0367", ShowCompletedCheck.Text)
        CategoryHeader.Text = Localization.GetText("w0024", CategoryHeader.Text)
        DueDateHeader.Text = Localization.GetText("w0369", DueDateHeader.Text)
        ExecDateHeader.Text = Localization.GetText("w0370", ExecDateHeader.Text)
        NoteHeader.Text = Localization.GetText("w0201", NoteHeader.Text)
        PriorityHeader.Text = Localization.GetText("w0376", PriorityHeader.Text)
        PrivateHeader.Text = Localization.GetText("w0015", PrivateHeader.Text)
        TaskHeader.Text = Localization.GetText("w0368", TaskHeader.Text)
    End Sub
    Private Sub TaskListForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then
            EditButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then
            AddButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            DeleteButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub TaskListForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.SuspendLayout()
        LocalizeControls()

        ' Only the user's rights are applied at load time; UpdateButtons later also hides Edit and
        ' Delete when the list is empty or the app is read-only.
        AddButton.Visible = _canEdit
        DeleteButton.Visible = _canEdit
        EditButton.Visible = _canEdit

        Me.ResumeLayout()
    End Sub

    Private Sub TaskListForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Returning when the width is unchanged skips the column auto-sizing on resizes that would
        ' not change the first column.
        If TaskList.Columns(0).Width = Me.Width * FirstColumnRatio Then Exit Sub

        TaskList.Columns(0).Width = Me.Width * FirstColumnRatio
        DateHelper.AutoSizeColumns(TaskList)

    End Sub
    ''' <summary>
    ''' Rebuilds the whole list from the database using the main form's selected category and the
    ''' ShowCompleted checkbox, then updates the buttons.
    ''' </summary>
    Public Sub ReloadTasks()
        Dim sql As String
        Dim filter As String = ""

        TaskList.Items.Clear()
        TaskList.SmallImageList = IconList

        _groupId = My.Forms.MainForm.GetSelectedId(False)

        ' A specific category filters on it directly. For example, category 5 with completed tasks
        ' hidden gives " and g=5 and i=0".
        If _groupId <> 9999 Then filter = " and g=" & _groupId.ToString

        Dim groupIds As String = ""
        ' For the 9999 selection, the filter lists every other category id from the main form's
        ' combo. Stars are stripped from each id, and entries whose c1375 contains "*" are
        ' skipped. For example, ids "3" and "7*" give " and g In (3,7)". If nothing qualifies, no
        ' category filter is added.
        If _groupId = 9999 Then
            Dim categories As CategoryList = CType(My.Forms.MainForm.CategoryCombo.ComboBox.DataSource, CategoryList)

            For Each row As CategoryItem In categories
                If row.c3999 <> "9999" Then If (InStr(row.c1375, "*", CompareMethod.Text) = 0) Then groupIds &= "," & CLng(Val(row.c3999.Replace("*", "")))
            Next

            If groupIds.Length > 0 Then filter = " and g In (" & groupIds.Substring(1) & ")"
            _groupId = 0

        End If
        ' With ShowCompleted unchecked, only rows with i=0 (not complete) are loaded.
        If ShowCompletedCheck.Checked = False Then filter &= " and i=0"

        sql = AppConfig.GetQueryByKey("c4503") & TaskObjectType & filter & ";"
        Dim table As DataTable = Database.QueryTable(sql, "")
        For Each row As DataRow In table.Rows
            AddOrUpdateItem(row, Nothing)
        Next row
        table = Nothing

        UpdateButtons()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Fills item from one database row, creating a new row with empty subitems for every column
    ''' when item is Nothing. If decryption returns 0 or less, or the level check fails, the record
    ''' is not shown and any existing item for it is removed.
    ''' </summary>
    Private Sub AddOrUpdateItem(ByVal row As DataRow, ByVal item As ListViewItem, Optional isNew As Boolean = False)

        Dim recordId As ULong = row.Item("a")
        Dim packet As New CipherHelper.PacketData

        If CipherHelper.DecryptRecord(row.Item("b").ToString, TaskObjectType, packet.Fields, packet.KeyBytes, recordId) > 0 AndAlso DateHelper.IsLevelAllowed(packet.Fields(TaskRecord.enTaskItems.p)) Then 'samo tebi prikazujem

            If item Is Nothing Then
                item = TaskList.Items.Add("")
                For i = 1 To TaskList.Columns.Count - 1
                    item.SubItems.Add("")
                Next
            End If

            item.Text = packet.Fields(TaskRecord.enTaskItems.Name)
            ' The pr byte stored here is the tag later passed to CipherHelper.CanWrite when the
            ' row is edited or deleted.
            item.SubItems(0).Tag = CByte(packet.Fields(TaskRecord.enTaskItems.pr))
            ' The record id is kept as a string; the edit, delete, check and SelectTask paths
            ' convert it back or compare it as text.
            item.Tag = recordId.ToString
            Dim hasDueDate As Boolean = (row.Item("x").ToString = "1")   'has duedate
            Dim dueDay As Integer = 0
            If hasDueDate Then dueDay = row.Item("k")
            ' Due-date column shows a date only when flag x is "1"; the day number k is converted
            ' against a fixed base date.
            If hasDueDate Then item.SubItems(1).Text = Format(DateHelper.FromDayNumber(dueDay, #4/28/1989#), "short date") Else item.SubItems(1).Text = ""


            ' Priority q is shown as that many X characters; for example, q=3 shows "XXX".
            item.SubItems(2).Text = StrDup(CInt(row.Item("q")), "X")

            If packet.Fields(TaskRecord.enTaskItems.p) = "1" Then item.SubItems(3).Text = "P"
            If CInt(row.Item("y")) = 1 Then item.SubItems(4).Text = "N"
            ' Overwrites the form-level _groupId, so after a reload it holds the category of the
            ' last row that was shown.
            _groupId = row.Item("g") 'category
            Dim categories As CategoryList = CType(My.Forms.MainForm.CategoryCombo.ComboBox.DataSource, CategoryList)
            item.SubItems(5).Text = categories.GetDisplayName(_groupId.ToString)
            Dim isComplete As Boolean = (row.Item("i").ToString = "1") 'complete
            ' Guard set around the Checked assignment so TaskList_ItemCheck ignores it.
            _settingCheck = True 'prekidam obradu checkitema cim je setovan
            item.Checked = isComplete
            _settingCheck = False

            ' Completion-date column is filled from day number j, using its own fixed base date,
            ' only when i is "1".
            item.SubItems(6).Text = IIf(isComplete, Format(DateHelper.FromDayNumber(CInt(row.Item("j")), #3/20/1997#), "short date"), "").ToString 'datum ispunjena

            ' Zero-padded day numbers let the due and completion keys sort as text. Day 12345
            ' becomes "0012345", while a missing date becomes "1999999" and sorts after every real
            ' date.
            Dim dateDueS = IIf(hasDueDate, ("0" & Format(CInt(row.Item("k")), "000000")), "1999999").ToString
            Dim dateExecS = (IIf(isComplete, ("0" & Format(CInt(row.Item("j")), "000000")), "1999999")).ToString
            'taska- lowlevel koji sluzi za soritranje sa due date-om.
            item.SubItems(7).Text = row.Item("i").ToString & IIf(row.Item("x").ToString = "1" And DateHelper.ToDayNumber(Now.Date, #4/28/1989#) < CInt(row.Item("k")), "1", "0").ToString & dateDueS & CInt(row.Item("q"))

            item.SubItems(8).Text = dateDueS
            item.SubItems(9).Text = dateExecS

            ' The red alarm-clock icon marks only open tasks whose due day is before today.
            If Not isComplete And hasDueDate Then 'nije gotovo.
                If dueDay < DateHelper.ToDayNumber(Now.Date, #4/28/1989#) Then item.ImageKey = "alarmclock26_red"
            End If
        Else
            If item IsNot Nothing Then item.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Edit and Delete appear only when the list has rows, the app is not read-only and the user
    ''' has rights; Add depends only on rights.
    ''' </summary>
    Private Sub UpdateButtons()
        Dim hasItems As Boolean = TaskList.Items.Count > 0
        EditButton.Visible = hasItems And Not AppSettings.IsReadOnly And _canEdit
        DeleteButton.Visible = hasItems And Not AppSettings.IsReadOnly And _canEdit
        AddButton.Visible = _canEdit
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        OpenEditor(True)
    End Sub
    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        If TaskList.SelectedItems.Count = 0 Then
            MessageBox.Show(Localization.GetText("w2634", ""))
            Exit Sub
        End If

        OpenEditor(False)
    End Sub
    ''' <summary>
    ''' Opens the task editor, either empty for the selected category or for the selected row's
    ''' record, after the read-only and write-permission checks. On OK, it re-reads that one record
    ''' by id and refreshes only that row.
    ''' </summary>
    Private Sub OpenEditor(ByVal isNew As Boolean)
        If AppSettings.IsReadOnly Then Exit Sub
        If Not CipherHelper.CanWrite(TaskObjectType, AppSettings.DefaultTag, False) Then Exit Sub

        Dim recordId As ULong = 0
        Dim editor As New TaskEditForm
        Me.Cursor = Cursors.WaitCursor

        With editor
            If isNew Then
                .CategoryId = My.Forms.MainForm.GetSelectedId(True)
                .RecordId = recordId
            Else
                If TaskList.SelectedItems.Count = 0 Then Exit Sub

                Dim item As ListViewItem = TaskList.SelectedItems.Item(0)
                If Not CipherHelper.CanWrite(TaskObjectType, CByte(item.SubItems(0).Tag), False) Then Me.Cursor = Cursors.Default : Exit Sub

                .RecordId = CULng(item.Tag.ToString)
            End If

            If editor.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' If the editor saved the task under a category other than the one selected, the
                ' main form is switched to that category and no single row is refreshed.
                If My.Forms.MainForm.GetSelectedId(False) <> .CategoryId Then
                    My.Forms.MainForm.SelectItemById(.CategoryId)
                Else
                    recordId = .RecordId
                    Dim table As DataTable = Nothing : Dim sql As String

                    sql = AppConfig.GetQueryByKey("c4501") & recordId & " limit 1;"
                    table = Database.QueryTable(sql, "")
                    If table.Rows.Count > 0 Then
                        ' A new record is appended as a new row; an edited one replaces the
                        ' selected row, or removes it if it is no longer visible.
                        If isNew Then
                            AddOrUpdateItem(table.Rows.Item(0), Nothing)
                        Else
                            AddOrUpdateItem(table.Rows.Item(0), TaskList.SelectedItems.Item(0))
                        End If
                    End If
                    table = Nothing
                End If
            End If

            .Close()
        End With
        UpdateButtons()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Runs the delete mode set in _pendingAction. Undefined, which is what the button and shortcut
    ''' give, acts as a single delete.
    ''' </summary>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        With TaskList
            Select Case _pendingAction
                Case gn.enAkcije.Delete, gn.enAkcije.Undefined  'Delete
                    If .SelectedItems.Count > 0 Then
                        Try
                            Dim item As ListViewItem = .SelectedItems.Item(0)
                            If Not CipherHelper.CanWrite(TaskObjectType, CByte(item.SubItems(0).Tag), False) Then Exit Sub

                            Dim recordId As ULong = CULng(item.Tag)
                            ' The Yes/No prompt defaults to No. On Yes, the record's status is set
                            ' in the database before the row is removed from the list.
                            If MsgBox(Localization.GetText("w0006", ""), MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Database.SetStatus(recordId, 1, "", True)
                                .Items.Remove(item)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    Else
                        MessageBox.Show(Localization.GetText("w4094", ""))
                    End If
                Case gn.enAkcije.DeleteList, gn.enAkcije.DeleteGroup  'delete-list
                    Try

                        Dim groupValue As String = CStr(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedValue)
                        ' The 9999 value drops the category filter. DeleteList adds " and i=1", so
                        ' only completed tasks are deleted; DeleteGroup deletes every task of the
                        ' category.
                        Dim table As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4503") & TaskObjectType & CStr(IIf(groupValue = "9999", "", " and g=" & CLng(Val(groupValue)))) & CStr(IIf(_pendingAction = gn.enAkcije.DeleteList, " and i=1", "")) & ";", "")
                        Dim timestamp As Long = Database.GetTimestamp(0)
                        Dim sb As Text.StringBuilder = New Text.StringBuilder
                        Dim recordId As ULong = 0
                        ' Each matching record gets its own update statement setting d=1, a new
                        ' hash and the shared timestamp. All statements are sent in one Execute
                        ' call, which is skipped when no rows match.
                        For Each row As DataRow In table.Rows
                            recordId = row.Item("a")
                            Dim hash As String = Database.GetRecordHash(recordId, timestamp, "", "", "", "", "")
                            sb.Append(AppConfig.UpdateStatementPrefix & " d=1,t='" & hash & "',e=" & timestamp & " where a=" & recordId & ";")
                        Next row

                        If sb.Length > 0 Then Database.Execute(sb.ToString, True, "")
                        ' The whole list is reloaded because many rows may have changed.
                        ReloadTasks()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
            End Select

            _pendingAction = gn.enAkcije.Undefined


        End With

    End Sub

    Private Sub ShowCompletedCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShowCompletedCheck.CheckedChanged

        ' Checking the box needs a reload to fetch completed tasks. Unchecking only removes the
        ' checked rows already in the list.
        If ShowCompletedCheck.Checked Then
            Me.Cursor = Cursors.WaitCursor
            ReloadTasks()
            Me.Cursor = Cursors.Default
        Else


            ' Iterating from the end keeps the indexes of rows not yet visited valid while rows
            ' are removed.
            For i As Integer = TaskList.Items.Count - 1 To 0 Step -1
                If TaskList.Items(i).Checked Then TaskList.Items(i).Remove()
            Next i

        End If

    End Sub

    ''' <summary>
    ''' The "&gt; " or "&lt; " prefix on the header text records the current sort direction.
    ''' Clicking the same column again flips it, and clicking a new column sorts ascending.
    ''' </summary>
    Private Sub TaskList_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles TaskList.ColumnClick

        Dim clickedColumn As ColumnHeader = TaskList.Columns(e.Column)

        Dim order As SortOrder
        If _sortColumn Is Nothing Then
            order = SortOrder.Ascending
        Else
            If clickedColumn.Equals(_sortColumn) Then
                'we're hitting the currently sorted column, switch order
                If _sortColumn.Text.StartsWith("> ") Then
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                ' we're hitting a new column, change current order to ascending.
                order = SortOrder.Ascending
            End If
            ' Strips the two-character marker from the previous sort column before a marker is
            ' added to the clicked one.
            _sortColumn.Text = _sortColumn.Text.Substring(2)
        End If
        _sortColumn = clickedColumn
        'Update column text with sort icon+ (sorting column).
        If order = SortOrder.Ascending Then
            _sortColumn.Text = "> " & _sortColumn.Text
        Else
            _sortColumn.Text = "< " & _sortColumn.Text
        End If

        TaskList.ListViewItemSorter = New ColumnComparer(e.Column, order)
        TaskList.Sort()

    End Sub

    ''' <summary>
    ''' Double-clicking empty space adds a task; double-clicking a row edits it.
    ''' </summary>
    Private Sub TaskList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaskList.DoubleClick
        If TaskList.SelectedItems.Count = 0 Then
            OpenEditor(True)
        Else
            OpenEditor(False)
        End If
    End Sub

    Private Sub TaskList_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles TaskList.DrawColumnHeader
        Dim format As New StringFormat()

        If e.Header.TextAlign = HorizontalAlignment.Center Then
            format.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            format.Alignment = StringAlignment.Far
        Else
            format.Alignment = StringAlignment.Near
        End If

        e.DrawBackground()
        ' Each header is drawn on a white fill with bold blue text, keeping the column's own
        ' alignment.
        e.Graphics.FillRectangle(System.Drawing.Brushes.White, e.Bounds)

        Dim headerFont As Font = New Font("Arial", 9, FontStyle.Bold)
        e.Graphics.DrawString(e.Header.Text, headerFont, System.Drawing.Brushes.Blue, e.Bounds, format)
    End Sub

    Private Sub TaskList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles TaskList.DrawItem
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' ItemCheck fires before Checked changes, so e.NewValue gives the state being applied. Any
    ''' non-zero state counts as complete. The database is updated at once with a new timestamp and
    ''' hash.
    ''' </summary>
    Private Sub TaskList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles TaskList.ItemCheck
        If _settingCheck Then Exit Sub  'prekidam obradu jer radim checkitemesetovajic

        Dim selItem As ListViewItem = TaskList.Items(e.Index)
        Dim taskId As ULong = selItem.Tag
        Dim timestamp As Long = Database.GetTimestamp(0)

        If e.NewValue > 0 Then
            selItem.SubItems(6).Text = Format(Now.Date, "short date")  'datum ispunjena
            selItem.ImageKey = ""

            Dim hash = Database.GetRecordHash(taskId, timestamp, "", "", "", "", "")
            ' Marking complete stores i=1 and today's day number in j, shows today as the
            ' completion date and clears the overdue icon.
            Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & timestamp & ",t='" & hash & "',i=1, j=" & DateHelper.ToDayNumber(Now.Date, #3/20/1997#) & " where a=" & taskId & ";", True, "")


        Else
            selItem.SubItems(6).Text = "" 'datum ispunjena
            Dim hash = Database.GetRecordHash(taskId, timestamp, "", "", "", "", "")
            ' Un-completing clears i and j. The overdue icon is restored if the shown due date is
            ' before today, and a date that fails to parse is ignored.
            Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & timestamp & ",t='" & hash & "',i=0, j=0 where a=" & taskId & ";", True, "")
            Dim dueText As String = selItem.SubItems(1).Text
            If dueText <> "" Then
                Try
                    If CDate(selItem.SubItems(1).Text) < Now.Date Then selItem.ImageKey = "redclock"
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the main form's category combo to its first entry, then selects and scrolls to the
    ''' first row whose stored id matches taskId. Nothing is selected when no row matches.
    ''' </summary>
    Public Sub SelectTask(ByVal taskId As ULong)
        My.Forms.MainForm.CategoryCombo.SelectedIndex = 0

        With TaskList
            If .Items.Count > 0 Then
                For i As Integer = 0 To .Items.Count - 1
                    If (.Items(i).Tag.ToString = taskId.ToString) Then
                        .Items(i).Selected = True
                        .Items(i).EnsureVisible()
                        Exit For
                    End If
                Next

            End If
        End With


    End Sub


End Class
