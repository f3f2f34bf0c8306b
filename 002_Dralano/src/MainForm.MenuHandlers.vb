' Menu, toolbar, timer and window handlers of the main window, all sharing state through
' AppSettings and the form fields ActiveFormCode, _isDirty and _retryCount. Log-in goes through
' LogIn_Click, then a PIN check or VerifyKey, then SetLoggedIn, which arms the auto-lock timer,
' hooks OnIdleUpdate and reloads whichever view ActiveFormCode names. SwitchView is the one path
' into a module view: it checks the open database, the module list and, for views 13, 16 and 70, a
' log-in, then loads the category combo and opens the child form. Context menu and toolbar clicks
' are routed by control Name through lookup tables to command codes on the child forms. Under
' Option Compare Text every = and <> on strings in this file, including Select Case labels,
' ignores case.
Option Compare Text

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Two-stage log-in: a stored PIN can open the session alone, and every other case, including a
    ''' wrong PIN or PinRequired being off, falls through to the password prompt in VerifyKey.
    ''' </summary>
    Private Sub LogIn_Click(sender As Object, e As EventArgs) Handles LogMenuItem2.Click, PreviousToolButton.Click
        ' Log in
        Dim iRowsLogged As Integer = 0
        Dim iRowsFailed As Integer = 0
        Dim strPIP As String = ""

        ' With no open table or with NoSensitiveData set nothing changes, so IsLoggedIn keeps its
        ' value and SwitchView's second check turns the view down.
        If AppSettings.PrimaryTable Is Nothing OrElse AppSettings.NoSensitiveData Then Exit Sub

        ' Non-numeric slots are reset so the ToString comparisons below always see a known value;
        ' both defaults are the values that let the PIN path run.
        If Not IsNumeric(AppSettings.Values(1)) Then AppSettings.Values(1) = AppConfig.DigitOneText
        If Not IsNumeric(AppSettings.Values(2)) Then AppSettings.Values(2) = AppConfig.DigitZeroText

        Dim strCurrentPip As String = AppSettings.GetPin()

        ' Example: Values(1) = DigitOneText, stored PIN "1234", Values(2) = DigitZeroText passes;
        ' an empty PIN, "0000", or Values(2) left at DigitOneText by an earlier wrong PIN goes
        ' straight to the password.
        If AppSettings.Values(1).ToString = AppConfig.DigitOneText And strCurrentPip <> "0000" And strCurrentPip <> "" And AppSettings.Values(2).ToString = AppConfig.DigitZeroText Then
            If AppSettings.PinRequired Then
                ' Prompt for PIP
                Dim frmPIP As PinEntryForm = My.Forms.PinEntryForm
                ' ShowDialog blocks until the PIN form closes, and EnteredPin is read before
                ' Dispose.
                frmPIP.ShowDialog()
                strPIP = frmPIP.EnteredPin
                frmPIP.Dispose()
                ' Disposing the My.Forms default instance makes the next My.Forms.PinEntryForm
                ' access build a fresh form with an empty entry.
                frmPIP = Nothing
                Dim objPutBack As New EncryptionHelper
                If strPIP <> "" AndAlso strPIP <> "0000" AndAlso strPIP = strCurrentPip Then
                    SetLoggedIn(True, False)
                    Exit Sub
                Else
                    MessageBox.Show(Localization.GetText("w2150", ""))
                    ' A wrong PIN flips slot 2, so later log-ins skip the PIN prompt until a
                    ' successful password below puts DigitZeroText back.
                    AppSettings.Values(2) = AppConfig.DigitOneText
                End If
            End If
        End If

        ' A correct password both opens the session and re-enables the PIN path for the next
        ' log-in.
        If VerifyKey() Then
            SetLoggedIn(True, False)
            AppSettings.Values(2) = AppConfig.DigitZeroText
        Else
            ' On failure the overview is shown and the view toolbar, which SwitchView disables
            ' before calling here, is enabled again.
            ShowOverview(Nothing, Nothing)
            MainToolStrip2.Enabled = True
        End If

    End Sub

    ''' <summary>Hide private records: the Hide button, and the auto-lock when its minutes pass without a mouse move.</summary>
    Private Sub LogOut_Click(sender As Object, e As EventArgs) Handles NextToolButton.Click, AutoLockTimer.Tick
        ' bStart is False here, so the log-in button becomes visible again after the auto-lock or
        ' the Hide button.
        SetLoggedIn(False, False)
    End Sub


    ''' <summary>
    ''' Single place that changes the session state: buttons and the auto-lock timer follow
    ''' loggedIn, then the active view reloads so private records appear or go away.
    ''' </summary>
    Private Sub SetLoggedIn(loggedIn As Boolean, Optional bStart As Boolean = False)
        ' loggedIn is whether or not we want to log in or out
        ' bStart whether just starting app, or from idle loop

        AppSettings.IsLoggedIn = loggedIn
        AutoLockTimer.Enabled = loggedIn
        LogMenuItem2.Enabled = Not loggedIn
        NextToolButton.Visible = loggedIn
        ' At start-up (bStart True) the log-in button stays hidden even while logged out.
        PreviousToolButton.Visible = Not loggedIn And Not bStart

        Try
            ' Removing before adding keeps repeated log-ins from stacking several idle
            ' subscriptions; removing a handler that is not hooked does nothing.
            RemoveHandler Application.Idle, AddressOf OnIdleUpdate
        Catch ex As Exception

        End Try
        If loggedIn Then AddHandler Application.Idle, AddressOf OnIdleUpdate

        ' ActiveFormCode holds the view number SwitchView stored. Diary (13), classes (16) and
        ' files (70) only open after a log-in, so logging out there leaves for the overview
        ' instead of reloading.
        Select Case ActiveFormCode
            Case 11
                ContactsForm.LoadContacts(-1)
            Case 12
                CalendarForm.RefreshView(-1)
            Case 15
                TaskListForm.ReloadTasks()
            Case 14
                NotesForm.LoadNoteList()
            Case 13
                If Not loggedIn Then
                    ShowOverview(Nothing, Nothing)
                Else
                    DiaryForm.LoadEntriesForDate()
                End If
            Case 16
                If Not loggedIn Then
                    ' All three strips are enabled before the overview replaces the class view.
                    MainMenuStrip.Enabled = True
                    MainToolStrip.Enabled = True
                    MainToolStrip2.Enabled = True
                    ShowOverview(Nothing, Nothing)
                End If
            Case 17
                BudgetForm.ApplyTabView()
            Case 70
                If Not loggedIn Then
                    ShowOverview(Nothing, Nothing)
                Else
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Application.Idle while a session is open: a mouse move since the last idle restarts the
    ''' auto-lock countdown.
    ''' </summary>
    Private Sub OnIdleUpdate(sender As Object, e As EventArgs)
        ' Application.Idle fires often; only an actual change of mouse position counts as
        ' activity, so an unchanged position returns at once.
        If Control.MousePosition = _lastMouseLocation Then Return
        _lastMouseLocation = Control.MousePosition
        If AutoLockTimer.Enabled Then
            ' Stop then Start restarts the full interval; the Enabled check keeps a mouse move
            ' from starting a timer that logging out turned off.
            AutoLockTimer.Stop()
            AutoLockTimer.Start()
        End If
    End Sub

    Private Sub MainForm_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate

    End Sub

    ''' <summary>
    ''' Prompts for the password, hashes its bytes with SHA-256 into Base64 through EncryptionHelper
    ''' and compares the result with CurrentKeyHash.
    ''' </summary>
    Public Function VerifyKey() As Boolean
        Dim bToProceed As Boolean = False
        Dim strActualHash As String = ""
        Dim b() As Byte = DateHelper.PromptPassword("", "", "", False, False, False)
        ' Fewer than 8 bytes fails with no message and no delay.
        If b.Length < 8 Then
            Return bToProceed
        End If

        Dim objPutBack As New EncryptionHelper
        strActualHash = objPutBack.HashToBase64(b, 10437, CryptoSysPKI.HashAlgorithm.Sha256)
        If strActualHash <> CurrentKeyHash Then
            MessageBox.Show(Localization.GetText("w2149", ""))
            ' After a mismatch the message shows, then the UI thread pauses 400 ms before
            ' returning False.
            Threading.Thread.Sleep(400)
        End If
        bToProceed = (strActualHash = CurrentKeyHash)

        Return bToProceed
    End Function

    ''' <summary>
    ''' The sender's Name picks the view code passed to CalendarForm.RefreshView, e.g. ModeButtonB
    ''' gives 5 and CloseButton 42; a button renamed without updating the table throws
    ''' KeyNotFoundException.
    ''' </summary>
    Private Sub CalendarModeButton_Click(sender As Object, e As EventArgs) Handles ModeButtonA.Click, ModeButtonB.Click, ModeButtonC.Click, CloseButton.Click, OptionalButton.Click
        Dim objButton As ToolStripButton = CType(sender, ToolStripButton)
        Dim dctToolbarButton As New Generic.Dictionary(Of String, Integer) From {{"ModeButtonA", 1}, {"ModeButtonB", 5}, {"ModeButtonC", 7}, {"CloseButton", 42}, {"OptionalButton", 0}}
        CalendarForm.RefreshView(dctToolbarButton(objButton.Name), 0, #1/1/1800#)
    End Sub

    Private Sub CalendarViewMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileMenuItem.Click, SaveFileMenuItem.Click, SaveAsMenuItem.Click, RecentFilesMenuItem2.Click, ExitMenuItem3.Click
        ' Views
        Dim objMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Same codes as the toolbar table, keyed by menu item name: SaveAsMenuItem gives 5,
        ' OpenFileMenuItem 0.
        Dim dctCalendarMenu As New Generic.Dictionary(Of String, Integer) From {{"SaveFileMenuItem", 1}, {"SaveAsMenuItem", 5}, {"RecentFilesMenuItem2", 7}, {"ExitMenuItem3", 42}, {"OpenFileMenuItem", 0}}
        CalendarForm.RefreshView(dctCalendarMenu(objMenuItem.Name), 0, #1/1/1800#)
    End Sub

    Private Sub GoToToday_Click(sender As Object, e As EventArgs) Handles DuplicateMenuItem.Click
        ' Date drops the time part, so the calendar gets midnight of the current local day.
        CalendarForm.GoToDate(System.DateTime.Now.Date)
    End Sub

    ''' <summary>
    ''' The third argument is True only for ModeButtonF and RedoMenuItem, so each pair of controls
    ''' yields the two kinds of new item.
    ''' </summary>
    Private Sub RefreshCalendarView(sender As Object, e As EventArgs) Handles ModeButtonE.Click, ModeButtonF.Click, UndoMenuItem3.Click, RedoMenuItem.Click
        ' New timed / all-day event
        CalendarForm.HandleNewItemClick(Nothing, Nothing, sender Is ModeButtonF Or sender Is RedoMenuItem)
    End Sub

    Private Sub StartMonitoring_Click(sender As Object, e As EventArgs) Handles LockButton.Click, ContactsMenuItem.Click
        ' Runs only when AppConfig is not busy and a database path is set. It sets c4319, which
        ' MonitorTimer_Tick needs before it reruns Refresher, and sets option slots 30 to 32 to
        ' DigitOneText.
        If Not AppConfig.IsBusy And AppSettings.DatabasePath <> "" Then
            AppSettings.c4319 = True
            AppSettings.Values(31) = AppConfig.DigitOneText
            AppSettings.Values(32) = AppConfig.DigitOneText
            AppSettings.Values(30) = AppConfig.DigitOneText
            Refresher.Run(True)
            ' Calling the combo handler directly reapplies the current category to the active view
            ' after the refresh.
            CategoryCombo_SelectedIndexChanged(Nothing, Nothing)
        End If

    End Sub

    Private Sub ChangePassword_Click(sender As Object, e As EventArgs) Handles ClearMenuItem.Click
        Dim objImport As New LicenseClient
        objImport.ChangePassword()

    End Sub

    Private Sub ExportImport_Click(sender As Object, e As EventArgs) Handles BackupMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim strGrids As String = ""
        Dim objDiary As New LicenseClient
        ' The wait cursor is shown for the length of the ExportImportDatabase call.
        Dim strResult As String = objDiary.ExportImportDatabase(0L, True, True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Tears the open database down the same way CloseDatabase_Click does, so UpdateMenuState
    ''' disables the database menus before the download starts; a non-empty result string is shown.
    ''' </summary>
    Private Sub DownloadDatabase_Click(sender As Object, e As EventArgs) Handles RestoreMenuItem.Click, OptionsMenuItem2.Click
        ' Stopping RefreshTimer halts the periodic BackupManager.Poll before the database is
        ' closed.
        RefreshTimer.Stop()
        If Len(AppSettings.DatabasePath) > 0 Then AppSettings.CloseDatabase(0UL, True)
        AppSettings.PrimaryTable = Nothing
        AppSettings.DatabasePath = ""
        AppSettings.DatabaseId = 0UL
        UpdateMenuState()
        Dim objDiary As New LicenseClient
        Dim strResult As String = objDiary.DownloadDatabase()
        If strResult.Length > 0 Then MessageBox.Show(strResult)
        objDiary = Nothing
    End Sub

    Private Sub ContactButton_Click(sender As Object, e As EventArgs) Handles ContactButton.Click, HelpMenuItem2.Click
        ' The find dialog is only offered while a primary table is loaded.
        If AppSettings.PrimaryTable Is Nothing Then Exit Sub
        FindDialog.ShowDialog()

    End Sub

    Private Sub SpareMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PrintPreview_Click(sender As Object, e As EventArgs) Handles PrintPreviewMenuItem.Click
        ' The dialog runs modally on the default instance, then Close is called on it.
        BackupSettingsForm.ShowDialog()
        BackupSettingsForm.Close()

    End Sub

    Private Sub OpenHelp_Click(sender As Object, e As EventArgs) Handles ValidateMenuItem.Click
        Dim strTestKit As String = AppConfig.GetConstantText(330)
        ' Constant text 330 is handed to FileHelper.StartShell as the program or document to
        ' start.
        FileHelper.StartShell(New ProcessStartInfo(strTestKit))
    End Sub

    Private Sub About_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        ' About
        AboutBox.ShowDialog()
    End Sub

    Private Sub Contents_Click(sender As Object, e As EventArgs) Handles ContentsMenuItem.Click
        ShowOverview(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Closes the database, clears path, table and id, then resets the status labels, returns to
    ''' the overview and disables the database menus; RestoreLocal_Click calls this before
    ''' overwriting the file.
    ''' </summary>
    Private Sub CloseDatabase_Click(sender As Object, e As EventArgs) Handles IndexMenuItem.Click
        RefreshTimer.Stop()
        If Len(AppSettings.DatabasePath) > 0 Then AppSettings.CloseDatabase(0UL, True)
        AppSettings.PrimaryTable = Nothing
        AppSettings.DatabasePath = ""
        AppSettings.DatabaseId = 0UL

        BackupMenuItem2.Enabled = False
        StatusLabel2.Text = Localization.GetText("w2152", "")
        StatusLabel.Text = Localization.GetText(4523, "")
        ShowOverview(Nothing, Nothing)
        UpdateMenuState()

    End Sub
    ''' <summary>
    ''' Every database-dependent menu item and button follows one rule, enabled only while
    ''' DatabasePath is non-empty; the handlers here set the path to "" rather than Nothing, which
    ''' Length needs.
    ''' </summary>
    Private Sub UpdateMenuState()

        Dim bEnable As Boolean = (AppSettings.DatabasePath.Length > 0)
        RecentFilesMenuItem.Enabled = bEnable
        ViewMenu.Enabled = bEnable
        ContentsMenuItem.Enabled = bEnable
        IndexMenuItem.Enabled = bEnable
        ContactsMenuItem.Enabled = bEnable
        BackupMenuItem.Enabled = bEnable
        FindMenuItem2.Enabled = bEnable
        SettingsMenuItem.Enabled = bEnable
        OptionsMenuItem.Enabled = bEnable
        ToolsMenuItem.Enabled = bEnable
        PrintPreviewMenuItem.Enabled = bEnable

        ' Toolstrip
        NextToolButton.Enabled = bEnable
        ' Log-in and Hide are also disabled without a database, on top of the visibility
        ' SetLoggedIn gives them.
        PreviousToolButton.Enabled = bEnable

        LockButton.Enabled = bEnable
        ContactButton.Enabled = bEnable

    End Sub

    Private Sub CategoryCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoryCombo.SelectedIndexChanged
        ' Change user grouping
        If IsLoadingCategories Then Exit Sub ' Being called by program

        ' SelectedIndex -1 and a null SelectedValue occur while SwitchView clears and rebinds the
        ' list.
        If CategoryCombo.SelectedIndex = -1 Then Exit Sub
        With CategoryCombo.ComboBox
            If .SelectedValue Is Nothing Then Exit Sub
            Dim iSelected As Integer = CInt(.SelectedValue)
            ' The value 9998 is stored and applied as 9999, and StopButton is disabled for that
            ' pass only. Example: choosing the item valued 9998 saves "9999" under the view's Cat
            ' key and disables StopButton; any other value enables it.
            _isDirty = iSelected = 9998

            If iSelected = 9998 Then iSelected = 9999

            ' Each view keeps its own Values slot and its own key in the user section of
            ' SettingsStore, then reloads; slots don't follow view codes (diary 13 uses slot 3,
            ' budget 17 slot 21), and view 70 saves nothing.
            Select Case ActiveFormCode
                Case 11
                    AppSettings.Values(15) = CStr(iSelected)
                    SettingsStore.SaveValue("CatContacts", iSelected.ToString, AppSettings.UserSection, False)
                    ContactsForm.LoadContacts(-1)
                Case 12
                    AppSettings.Values(16) = CStr(iSelected)
                    SettingsStore.SaveValue("CatCalendar", iSelected.ToString, AppSettings.UserSection, False)
                    Progress = iSelected
                    ' The calendar reloads in the mode stored as option 10, "7" when that option
                    ' is unset.
                    CalendarForm.RefreshView(CInt(AppSettings.GetOption(10, "7")), 0, #1/1/1800#)
                Case 15
                    AppSettings.Values(18) = CStr(iSelected)
                    SettingsStore.SaveValue("CatTasks", iSelected.ToString, AppSettings.UserSection, False)
                    TaskListForm.ReloadTasks()
                Case 14
                    AppSettings.Values(17) = CStr(iSelected)
                    SettingsStore.SaveValue("CatMemo", iSelected.ToString, AppSettings.UserSection, False)
                    NotesForm.LoadNoteList()
                Case 13
                    AppSettings.Values(3) = CStr(iSelected)
                    SettingsStore.SaveValue("CatDiary", iSelected.ToString, AppSettings.UserSection, False)
                    DiaryForm.RefreshDateMarks()
                Case 16
                    AppSettings.Values(19) = CStr(iSelected)
                    SettingsStore.SaveValue("CatClass", iSelected.ToString, AppSettings.UserSection, False)
                    AuthForm.BindCategoryList()
                    AuthForm.LoadSubcategories()
                    AuthForm.ReloadSubcategories()
                Case 17
                    AppSettings.Values(21) = CStr(iSelected)
                    SettingsStore.SaveValue("CatBudget", iSelected.ToString, AppSettings.UserSection, False)
                    BudgetForm.RefreshCategoryBudget()
                    BudgetForm.ApplyTabView()
                Case 70
            End Select
            StopButton.Enabled = Not _isDirty

            ' _isDirty is True only during this pass and is always False once the handler leaves
            ' here.
            If _isDirty Then _isDirty = False
        End With

    End Sub

    Private Sub Sync_Click(sender As Object, e As EventArgs) Handles FindMenuItem2.Click
        MessageBox.Show(Localization.GetText("w2536", ""))

        ' Sync needs a fresh password check even when the session is already open.
        If Not VerifyKey() Then
            MsgBox(Localization.GetText("w2149", ""))
            Exit Sub
        End If
        Dim objImport As New LicenseClient

        Dim iImportedQty As Integer = objImport.StartSync(True)
        objImport = Nothing

    End Sub

    Private Sub ExportCsv_Click(sender As Object, e As EventArgs) Handles CutMenuItem.Click
        ' The same export writes comma-separated here and tab-separated in ExportTab_Click.
        ContactsForm.ExportCsv(",")
    End Sub

    Private Sub ExportTab_Click(sender As Object, e As EventArgs) Handles PasteEntryMenuItem.Click
        ContactsForm.ExportCsv(vbTab)
    End Sub

    Private Sub Import_Click(sender As Object, e As EventArgs) Handles UndoMenuItem2.Click, RedoMenuItem2.Click
        ContactsForm.ImportCsv()
    End Sub

    ''' <summary>
    ''' Only the budget view relays out when a drag-resize ends.
    ''' </summary>
    Private Sub MainForm_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Select Case ActiveFormCode
            Case 17
                ResizeBudget()
            Case 14

        End Select
    End Sub

    Private Sub MainForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' _retryCount holds the last WindowState as an Integer, so only state changes pass. Normal
        ' is 0, Minimized 1 and Maximized 2: maximizing from Normal (0 to 2) relays the budget,
        ' minimizing (1) does not, and a drag-resize keeps 2 and is left to ResizeEnd.
        If CInt(Me.WindowState) = _retryCount Then Exit Sub
        _retryCount = CInt(Me.WindowState)
        Select Case ActiveFormCode
            Case 17
                If _retryCount = 2 Or _retryCount = 0 Then
                    ResizeBudget()
                End If
        End Select

    End Sub

    Private Sub ResizeBudget()

        BudgetForm.ResizeLayout()

    End Sub

    Private Sub NavigateNext_Click(sender As Object, e As EventArgs)
        ' Removes through ContactsForm.RemoveContact with argument 2; NavigatePrevious_Click
        ' passes 1.
        ContactsForm.RemoveContact(2)

    End Sub

    Private Sub NavigatePrevious_Click(sender As Object, e As EventArgs)
        ContactsForm.RemoveContact(1)

    End Sub

    Private Sub SortMenuItem_Click(sender As Object, e As EventArgs) Handles ApplyMenuItem.Click, ConfirmMenuItem.Click, SendMenuItem.Click, ForwardMenuItem.Click, NewContactMenuItem.Click, EditContactMenuItem.Click, DeleteContactMenuItem.Click, RenameContactMenuItem.Click, CopyContactMenuItem.Click, PasteContactMenuItem.Click, SendMailMenuItem.Click, PrintContactsMenuItem.Click, FindContactMenuItem.Click, SortContactsMenuItem.Click, GroupContactsMenuItem.Click, RefreshContactsMenuItem.Click, CloseContactsMenuItem.Click, SelectAllMenuItem.Click, ViewMenuItem.Click, ZoomMenuItem.Click, FullScreenMenuItem.Click
        ' Sort by context menu
        Dim strName As String = sender.name
        ' Values are command codes passed to the view's command method. The Select below decides
        ' which view gets them, and a name missing from this table throws.
        Dim dctSortOrder As New Generic.Dictionary(Of String, Integer) From {{"ApplyMenuItem", 1}, {"DeleteContactMenuItem", 1}, {"CloseContactsMenuItem", 1}, {"SendMailMenuItem", 1}, {"NewContactMenuItem", 1}, {"ConfirmMenuItem", 2}, {"RenameContactMenuItem", 2}, {"GroupContactsMenuItem", 2}, {"PrintContactsMenuItem", 2}, {"EditContactMenuItem", 2}, {"SendMenuItem", 3}, {"CopyContactMenuItem", 3}, {"SelectAllMenuItem", 0}, {"FindContactMenuItem", 3}, {"ViewMenuItem", 5}, {"ZoomMenuItem", 6}, {"ForwardMenuItem", 4}, {"PasteContactMenuItem", 4}, {"RefreshContactsMenuItem", 4}, {"SortContactsMenuItem", 4}, {"FullScreenMenuItem", 7}}
        ' sender.name is late-bound on an Object. Each Case group sends its code to one child
        ' form, e.g. SendMenuItem calls ContactsForm.RunToolbarAction(3) and SelectAllMenuItem
        ' calls BudgetForm.ExecuteCommand(0).
        Select Case strName
            Case "ApplyMenuItem", "ConfirmMenuItem", "SendMenuItem", "ForwardMenuItem"
                ContactsForm.RunToolbarAction(dctSortOrder(strName))
                Exit Sub
            Case "DeleteContactMenuItem", "RenameContactMenuItem", "CopyContactMenuItem", "PasteContactMenuItem"
                NotesForm.InvokeCommand(dctSortOrder(strName))
                Exit Sub
            Case "CloseContactsMenuItem", "GroupContactsMenuItem", "SelectAllMenuItem", "RefreshContactsMenuItem"
                BudgetForm.ExecuteCommand(dctSortOrder(strName))
                Exit Sub
            Case "SendMailMenuItem", "PrintContactsMenuItem", "FindContactMenuItem", "SortContactsMenuItem"
                AuthForm.InvokeButtonAction(dctSortOrder(strName))
                Exit Sub
            Case "NewContactMenuItem", "EditContactMenuItem", "ViewMenuItem", "ZoomMenuItem", "FullScreenMenuItem"
                TaskListForm.ExecuteCommand(dctSortOrder(strName))
                Exit Sub
        End Select

    End Sub

    Private Sub RebuildIndex_Click(sender As Object, e As EventArgs) Handles OptionsMenuItem.Click
        If AppSettings.DatabasePath = "" Then Exit Sub
        ' Without an open database path the backup is skipped.
        DateHelper.BackupFile(AppSettings.DatabasePath, True, False)
    End Sub

    ''' <summary>
    ''' File > Restore Database > from Local Drive and Tools > Database Utilities > Restore database
    ''' from local drive: a copy that Backup database to local drive made (name.mydb.yyMMddHHmmss in
    ''' the backup folder) replaces the open database, which then opens with the log-in.
    ''' </summary>
    Private Sub RestoreLocal_Click(sender As Object, e As EventArgs) Handles ContentsMenuItem2.Click, HelpMenuItem.Click
        ' The path is captured before CloseDatabase_Click clears AppSettings.DatabasePath, so the
        ' copy and the reopen still have it.
        Dim fileName As String = AppSettings.DatabasePath
        If fileName = "" Then Exit Sub
        Using ofd As New OpenFileDialog
            ofd.InitialDirectory = DateHelper.BackupFolder(fileName)
            ' The filter lists files named after the database with any further extension, e.g.
            ' data.mydb gives data.mydb.*.
            ofd.Filter = IO.Path.GetFileName(fileName) & ".*|" & IO.Path.GetFileName(fileName) & ".*"
            If ofd.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
            If MsgBox("Replace the database " & fileName & " with the backup " & ofd.FileName & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, AppConfig.AppTitle) = MsgBoxResult.No Then Exit Sub
            ' The database is closed before File.Copy overwrites its file in place; an exception
            ' from the copy skips OpenDatabase and leaves the database closed.
            CloseDatabase_Click(Nothing, Nothing)
            IO.File.Copy(ofd.FileName, fileName, True)
        End Using
        OpenDatabase(fileName)
    End Sub

    Private Sub ShowDatePicker_Click(sender As Object, e As EventArgs)
        DateHelper.ShowDatePicker()

    End Sub

    Private Sub CheckIntegrity_Click(sender As Object, e As EventArgs) Handles ToolsMenuItem.Click
        If AppSettings.DatabasePath.Length = 0 Then Exit Sub

        Dim iCount As Integer = 0
        ' Loads the rows returned by the query stored under key c4527.
        Dim objAttach As Data.DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4527"), "")
        For Each drwA As DataRow In objAttach.Rows
            ' The hash is recomputed as the writers compute it, from columns a, e, b, f and s and
            ' the row's u and o, and compared with column t. Mismatching rows whose p is 6 are not
            ' counted.
            If CStr(drwA.Item("t")) <> Database.GetRecordHash(CULng(drwA.Item("a")), CLng(drwA.Item("e")), CStr(drwA.Item("b")), CStr(drwA.Item("f")), CStr(drwA.Item("s"))) Then
                If CLng(drwA.Item("p")) <> 6 Then
                    iCount += 1
                    ' The a value of each counted row goes only to the debugger output.
                    Debug.Print(CStr(drwA.Item("a")))
                End If
            End If
        Next
        ' Example: 3 mismatches in 200 rows shows 1.5%; with no rows VB's floating division gives
        ' 0/0, which is NaN, not an exception.
        MessageBox.Show(Localization.GetText("w2879", "") & ": " & objAttach.Rows.Count.ToString & vbCrLf & Localization.GetText("w2878", "") & ": " & iCount & "  (" & Format(iCount / objAttach.Rows.Count * 100, "0.0") & "%)")
        objAttach = Nothing
    End Sub

    Private Sub OpenOnlineHelp_Click(sender As Object, e As EventArgs) Handles OpenMenuItem.Click
        ' Constant texts 330 and 331 are joined into one target; unlike OpenHelp_Click, an error
        ' starting it is swallowed.
        Dim strTestKit As String = AppConfig.GetConstantText(330) & AppConfig.GetConstantText(331)
        Try
            FileHelper.StartShell(New ProcessStartInfo(strTestKit))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RefreshTimer2_Tick(sender As Object, e As EventArgs) Handles RefreshTimer2.Tick
        AppSettings.CleanupRequested = True
        ' Stopping during AppCleanup.Run and restarting after makes the next interval count from
        ' the end of the run.
        RefreshTimer2.Stop()
        AppCleanup.Run()
        RefreshTimer2.Start()
    End Sub

    Private Sub OpenBackup_Click(sender As Object, e As EventArgs) Handles BackupMenuItem2.Click
        ' OrElse asks ConfirmAccess only when a database path is set.
        If (AppSettings.DatabasePath = "") OrElse Not DateHelper.ConfirmAccess(True) Then Exit Sub
        Dim objForm As Form = My.Forms.LicenseForm
        OpenChildForm(objForm)

    End Sub

    Private Sub Vacuum_Click(sender As Object, e As EventArgs) Handles SettingsMenuItem.Click
        If AppSettings.DatabasePath = "" Then Exit Sub
        ' Vacuums the file at the open database path; does nothing when no path is set.
        Database.Vacuum(AppSettings.DatabasePath)

    End Sub

    Private Sub mnuTest_Click(sender As Object, e As EventArgs) Handles mnuTest.Click
        ' Test button
        Dim objForm As Form = My.Forms.LicenseForm
        OpenChildForm(objForm)


    End Sub

    Private Sub SyncWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoader.DoWork
        ' Runs on the BackgroundWorker thread and touches no controls; e.Argument is an Object
        ' compared late-bound, and only 1 does any work.
        If e.Argument = 1 Then
            Dim o As New LicenseClient
            ' RandomizeRowFields runs on the database file only when PostZzGet returns
            ' DigitOneText.
            If o.PostZzGet(AppSettings.DatabasePath) = AppConfig.DigitOneText Then
                Database.RandomizeRowFields(AppSettings.DatabasePath)
            End If
        End If

    End Sub


    Private Sub Minimize_Click(sender As Object, e As EventArgs) Handles LogMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
        ' The chrome must follow each state change these three items make.
        UpdateWindowChrome()
    End Sub

    Private Sub Maximize_Click(sender As Object, e As EventArgs) Handles ThemeMenuItem.Click
        ' Maximise
        Me.WindowState = FormWindowState.Maximized
        UpdateWindowChrome()

    End Sub

    Private Sub Restore_Click(sender As Object, e As EventArgs) Handles ShortcutsMenuItem.Click
        ' Revert to normal (un-maximize)
        Me.SuspendLayout()
        Me.WindowState = FormWindowState.Normal
        UpdateWindowChrome()

        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Normal gets the sizable border and no padding; any other state drops the border, pads 5
    ''' pixels and shows the custom minimize, restore and close items, while the maximize item is
    ''' always hidden.
    ''' </summary>
    Private Sub UpdateWindowChrome()
        If Me.WindowState = FormWindowState.Normal Then
            Me.Padding = New Padding(0)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Else
            Me.Padding = New Padding(5)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
        ThemeMenuItem.Visible = False
        LogMenuItem.Visible = (Me.WindowState <> FormWindowState.Normal)
        ShortcutsMenuItem.Visible = (Me.WindowState <> FormWindowState.Normal)
        LanguageMenuItem.Visible = (Me.WindowState <> FormWindowState.Normal)

    End Sub

    Private Sub CloseWindow_Click(sender As Object, e As EventArgs) Handles LanguageMenuItem.Click
        ' Close
        Me.Close()
    End Sub

    Private Sub MainForm_ResizeEndChrome(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' A second ResizeEnd handler; it runs next to MainForm_ResizeEnd, which handles the budget
        ' layout.
        UpdateWindowChrome()
    End Sub


    Private Sub MainForm_SizeChangedChrome(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Padding 5 marks the maximized and minimized chrome, so a return to Normal through the
        ' taskbar or a double-click is caught here too, not only through Restore_Click.
        If Me.WindowState <> FormWindowState.Normal OrElse Me.Padding.All = 5 Then UpdateWindowChrome()
    End Sub

    Private Sub MainToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MainToolStrip2.ItemClicked
        ' Change view
        If AppSettings.Modules.Count = 0 Then Exit Sub
        ' Bookkeeping opens through its own Click (ShowBudgetCategory).
        If e.ClickedItem Is AlignLeftButton Then Exit Sub
        ' Each toolbar item's Tag must hold a view number; CInt throws on an item whose Tag is not
        ' numeric.
        Dim iToolbarView As Integer = CInt(e.ClickedItem.Tag)
        SwitchView(iToolbarView)
    End Sub

    Private Sub ViewModeMenuItem_Click(sender As Object, e As EventArgs) Handles FeatureMenuItem30.Click, ExportMenuItem2.Click, FeatureMenuItem11.Click, FeatureMenuItem15.Click, FeatureMenuItem14.Click, FeatureMenuItem13.Click, FeatureMenuItem16.Click, FeatureMenuItem17.Click, FeatureMenuItem70.Click
        ' Change view
        Dim iToolbarView As Integer = sender.tag
        SwitchView(iToolbarView)


    End Sub
    ''' <summary>
    ''' Opens view iView as the main child form. MainToolStrip2 is disabled after the database check
    ''' and enabled again on each later return, so clicks during the switch are ignored.
    ''' </summary>
    Public Sub SwitchView(iView As Integer)

        ' The diary view (13) needs ExtendedMode.
        If iView = 13 And Not AppSettings.ExtendedMode Then Exit Sub

        ' A 0 in Modules for the view turns it down; the Count check comes first, so an empty list
        ' returns before indexing.
        If AppSettings.Modules.Count = 0 OrElse AppSettings.Modules(iView) = 0 Then Exit Sub

        Dim objForm As Form

        If Not ValidateDatabaseSelected() Then Exit Sub
        MainToolStrip2.Enabled = False

        Select Case iView
            Case 13, 16, 70
                ' LogIn_Click can return without opening a session (no table, wrong PIN and
                ' password), so IsLoggedIn is checked again after it.
                If Not AppSettings.IsLoggedIn Then
                    LogIn_Click(Nothing, Nothing)
                    If Not AppSettings.IsLoggedIn Then
                        MainToolStrip2.Enabled = True
                        ' Log in failed
                        Exit Sub
                    End If
                End If
        End Select

        Me.SuspendLayout()


        If iView = 15 Then
            ' View 15 seeds sample records before its form opens.
            SeedSampleRecords()
        End If

        HideFeatureButtons()
        ' SetLoggedIn, the combo handler and the resize handlers all read ActiveFormCode, so it is
        ' set before the combo is loaded below; CByte throws for codes outside 0 to 255.
        ActiveFormCode = CByte(iView)           ' Store current active form

        AppSettings.c0624 = iView            ' Set current form

        UpdateMenuVisibility(ActiveFormCode)

        Select Case iView
            Case 12
                objForm = CalendarForm
            Case 11
                objForm = ContactsForm
            Case 14
                objForm = NotesForm
            Case 15
                objForm = TaskListForm
            Case 13
                objForm = DiaryForm
            Case 16
                objForm = AuthForm
            Case 70
                objForm = FileBrowserForm
            Case 17
                objForm = BudgetForm
            Case 30
                objForm = CustomerForm
            Case Else

                ' Any code not listed opens the overview.
                objForm = OverviewForm
        End Select

        ' The child form's layout stays suspended until the matching ResumeLayout at the end of
        ' this method.
        objForm.SuspendLayout()

        ' The Tag comparison is late-bound; the first button whose Tag equals the view is checked.
        For Each ts As ToolStripButton In MainToolStrip2.Items
            If ts.Tag = iView Then ts.Checked = True : Exit For

        Next
        ' The file view has no categories, so the combo, its label and EditButton are hidden.
        If iView = 70 Then
            CategoryCombo.Visible = False
            StatusLabel3.Visible = False
            EditButton.Visible = False
        ElseIf iView = 16 Then
            ' Classes have their own category setting
            LoadCategories()
            Dim objCat As String = SettingsStore.LoadValue("CatClass", AppConfig.DigitOneText, AppSettings.UserSection, False)
            ' An empty saved value is treated like a missing one, as category DigitOneText.
            If objCat = "" Then objCat = AppConfig.DigitOneText

            StatusLabel3.Visible = True
            StatusLabel3.Text = Localization.GetText("w0025", "") & ":    "
            Try

                ' Not muted by IsLoadingCategories: setting SelectedValue raises the combo
                ' handler, which saves CatClass and reloads the class lists; binding errors are
                ' swallowed.
                CategoryCombo.ComboBox.SelectedIndex = -1
                CategoryCombo.ComboBox.SelectedValue = objCat

            Catch ex As Exception

            End Try
        Else
            ' Only the clear to -1 below is muted, so setting the value runs the combo handler
            ' once and loads the view with its saved category.
            Dim iCat As Integer = LoadCategoryItems()
            Try
                IsLoadingCategories = True            ' Don't want to run this as the calendar form reacts to changes
                CategoryCombo.ComboBox.SelectedIndex = -1
                IsLoadingCategories = False
                CategoryCombo.ComboBox.SelectedValue = iCat.ToString
            Catch ex As Exception

            End Try
        End If
        OpenChildForm(objForm)

        If iView = 12 Then
            OptionalButton.Visible = True
            ModeButtonA.Visible = True
            ModeButtonB.Visible = True
            ModeButtonC.Visible = True
            CloseButton.Visible = True
            ' The new-item buttons show only when CipherHelper.CanWrite allows view 12 with the
            ' default tag; ModeButtonF always matches ModeButtonE.
            ModeButtonE.Visible = CipherHelper.CanWrite(12, CByte(AppSettings.DefaultTag), False)
            ModeButtonF.Visible = ModeButtonE.Visible
        End If

        Me.ResumeLayout()
        objForm.ResumeLayout()
        ' Re-enabling the view toolbar ends the span that began after ValidateDatabaseSelected.
        MainToolStrip2.Enabled = True
    End Sub

    Private Sub Expenses_Click(sender As Object, e As EventArgs)
        ' BudgetForm shows when expenses are enabled or module 7 is set; Or evaluates both sides.
        If AppSettings.ExpensesEnabled Or AppSettings.Modules(7) Then BudgetForm.Show()
    End Sub

    Private Sub RefreshTimer_Tick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick

        ' Stopped around Poll so the next interval counts from the end of the poll.
        RefreshTimer.Stop()
        BackupManager.Poll()
        RefreshTimer.Start()
    End Sub

    Private Sub MonitorTimer_Tick(sender As Object, e As EventArgs) Handles StatusTimer.Tick
        ' GetDataFolder's result is joined with no separator, so it must end with one. A file
        ' n_<DeviceId>.txt there triggers Refresher.Run(False) once, then is deleted, but only
        ' after StartMonitoring_Click set c4319; otherwise the file stays.
        Dim strFile As String = BackupManager.GetDataFolder() & "n_" & AppSettings.DeviceId & ".txt"
        If IO.File.Exists(strFile) Then
            If AppSettings.c4319 Then
                Refresher.Run(False)
                IO.File.Delete(strFile)
            End If
        End If
    End Sub

    Private Sub tmrDelay_Disposed(sender As Object, e As EventArgs) Handles DelayTimer.Disposed

    End Sub

End Class
