' Runs a contact window: a category picker filters a contact list, and for the chosen contact it
' lists dated notes and planning events, and lets the user view, add, edit and soft-delete notes
' together with their service rows and attached files. Load builds the layout and starts
' LoadTimer, which binds the category list. A category change rebinds the contacts, a contact
' change loads dates and events, and a date selection calls LoadRecord, which decrypts the note
' and then LoadServices. SetEditMode switches all controls between view and edit, and
' OkButton_Click encrypts and saves the note, the service rows, the queued deletions and the
' files, then reloads the dates. The handlers share several pieces of state: _loading silences
' selection handlers during rebinding, NoteTextBox.Tag holds the note's access level,
' ServiceListView.Tag collects ids to delete, and each service row's Tag carries its save state.
Option Compare Text

Imports Dralano.Database

Public Class CustomerForm
    ''' <summary>
    ''' Set when a contact is chosen in ContactComboBox or created in cmdAddContact_Click. It is
    ''' used as the contact filter in every query here and is written into saved note and service
    ''' rows.
    ''' </summary>
    Public SelectedContactId As UInt64 = 0
    ''' <summary>
    ''' Id of the note shown on the right. Zero means a note that is not yet saved, and
    ''' OkButton_Click then assigns a new id from GetNowStamp. Callers may set it before the form
    ''' opens, and LoadTimer_Tick shows the splitters only when it is nonzero.
    ''' </summary>
    Public SelectedRecordId As UInt64 = 0
    ''' <summary>
    ''' Display name of the current contact, handed to EventEditForm when an event is added or
    ''' opened.
    ''' </summary>
    Dim _contactName As String = ""
    Dim _isChanged As Boolean = False

    Dim _filterText As String = ""
    'начальное значение лучше обявить числом не входящим в возможный перечень! 
    'При первом обращении функции списка данные нужно загрузить из БД!!!
    Dim _categoryId As Integer = 9999
    ''' <summary>
    ''' Fills the window title, the section labels and the button tooltips from GetText by numeric
    ''' key. Load calls it once, before any layout that depends on text.
    ''' </summary>
    Private Sub LocalizeControls()
        Me.Text = GetText(4500, Me.Text)
        ConsultationsLabel.Text = GetText(4501, "")
        HintToolTip.SetToolTip(ConsultationsLabel, GetText(4504, ""))
        HintToolTip.SetToolTip(ShowAllCheckBox, GetText(4511, ""))
        HintToolTip.SetToolTip(EditButton, GetText(5, ""))
        HintToolTip.SetToolTip(DeleteRecordButton, GetText(22, ""))
        HintToolTip.SetToolTip(EditRowButton, GetText(5, ""))
        HintToolTip.SetToolTip(DeleteRowButton, GetText(22, ""))
        HintToolTip.SetToolTip(AddServiceButton, GetText(3, ""))
        HintToolTip.SetToolTip(ShowAllCheckBox, GetText(4511, ""))
        ConsultationsLabel.Text = GetText(4501, "")
        PlanningLabel.Text = GetText(4505, "")
        ServicesLabel.Text = GetText(4506, "")
        HintToolTip.SetToolTip(OkButton, GetText(19, ""))
        HintToolTip.SetToolTip(CancelButton, GetText(20, ""))
    End Sub
    ''' <summary>
    ''' Load builds the page header (UTF-8 meta tag and basic styles). Only the show-all view uses
    ''' the header and footer, and it wraps all notes between them.
    ''' </summary>
    Dim _htmlHeader As String = ""
    Dim _htmlFooter As String = "</body></html>"
    ''' <summary>
    ''' Evaluated once, when the form is constructed. A later change to FeatureRights(30) does not
    ''' reach this form until it is created again.
    ''' </summary>
    Dim _canEdit As Boolean = FeatureRights(30) > 1
    Dim _currentEntry As ConsultationEntry = Nothing
    ''' <summary>
    ''' While True, the selection handlers of YearComboBox and ContactComboBox return at once, and
    ''' DateListView_SelectedIndexChanged skips SetEditMode. It starts True so that nothing reacts
    ''' before LoadTimer_Tick has bound the lists.
    ''' </summary>
    Dim _loading As Boolean = True
    ''' <summary>
    ''' Each folder path gets a trailing backslash, and the result is passed through
    ''' DateHelper.CollapseBackslashes. Of the three, only _documentsPath is used here: Load creates
    ''' that folder when it is missing.
    ''' </summary>
    Dim _documentsPath As String = DateHelper.CollapseBackslashes(DocumentsFolder & "\")
    Dim _tempPath As String = DateHelper.CollapseBackslashes(TempFolder & "\")
    Dim _exportPath As String = DateHelper.CollapseBackslashes(ExportPath & "\")
    Dim _lastPath As String = ""
    Dim _entries As New Dictionary(Of UInt64, ConsultationEntry)
    Dim _entryCount As Integer = 0
    Dim _pendingSave As Boolean = False
    Dim _pendingUpload As Boolean = False
    Dim _lastSyncStamp As Long = 0

    ''' <summary>
    ''' Lays out and configures the controls but loads no data. The data load is left to LoadTimer,
    ''' so the window can appear first.
    ''' </summary>
    Private Sub CustomerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = OkButton.Left + OkButton.Width + 30
        Me.Height = 540
        LocalizeControls()
        _htmlHeader &= "<html><head>"
        _htmlHeader &= "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />"
        _htmlHeader &= "<style>body{font-family:""Segoe UI"",verdana, arial, sans-serif;font-size:15px}ol,ul {margin-top:3px;margin-bottom:3px;margin-left:40px;}p {margin-top:0em;margin-bottom:0em;}</style>"
        _htmlHeader &= "</head><body>"

        ' WebBrowser loads a document asynchronously. Pumping messages until ReadyState is
        ' Complete makes sure the control is fully set up before the show-all view later assigns
        ' HTML to it.
        NoteBrowser.DocumentText = ""
        Do While NoteBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop

        ' A single date column without a header. For a list 120 wide, the list becomes 125 and the
        ' column 104, which leaves room for the vertical scrollbar.
        With DateListView
            Dim listWidth As Integer = .Width
            .Width = listWidth + 5
            .Columns.Add("Date", listWidth - 16, HorizontalAlignment.Center)
            .HeaderStyle = ColumnHeaderStyle.None
        End With

        ConsultHeaderPanel.Visible = True
        ' The add, edit and planning buttons need FeatureRights(30) above 1, the service button
        ' needs FeatureRights(37) above 1, and the services panel needs FeatureRights(32) above 0.
        ' LoadTimer_Tick and SetEditMode later refine these settings.
        AddConsultButton.Visible = FeatureRights(30) > 1
        EditButton.Visible = AddConsultButton.Visible
        AddPlanningButton.Visible = AddConsultButton.Visible
        AddServiceButton.Visible = FeatureRights(37) > 1

        ServicesHostPanel.Visible = FeatureRights(32) > 0

        ' Columns 3 and 4 are hidden twice, by zero width and by _hiddenColumns. The add, delete
        ' and document-type controls start hidden, and SetEditMode shows them only in the edit
        ' modes.
        With ServiceGrid
            With .FileList
                .Columns(1).Width = 45
                .Columns(3).Width = 0
                .Columns(4).Width = 0
            End With
            ._hiddenColumns(3) = True
            ._hiddenColumns(4) = True
            .DeleteButton.Visible = False
            .DocumentTypeCombo.Visible = False
            .AddButton.Visible = False

            .DocumentTypeCombo.Dock = DockStyle.Right
            .DocumentTypeCombo.BackColor = Color.AliceBlue
            ._rowHeight = 18
            .ToolbarPanel.BackColor = Color.Navy
            .DetailsViewButton.BackColor = Color.WhiteSmoke
            .LargeIconViewButton.BackColor = Color.WhiteSmoke
            .DetailsViewButton.BackgroundImageLayout = ImageLayout.Zoom
            .LargeIconViewButton.BackgroundImageLayout = ImageLayout.Zoom
            .FilesLabel.ForeColor = Color.White
            .FilesLabel.Dock = DockStyle.Left
            .FilesLabel.Visible = True

            ._dateFormat = "yyyy-MM-dd"
            .Dock = DockStyle.Fill
        End With

        If Not IO.Directory.Exists(_documentsPath) Then MkDir(_documentsPath)

        ServicesContainer.Visible = FeatureRights(37) > 0
        ' Column order is a contract: LoadServices, AddServiceButton_Click, EditServiceRow,
        ' UpdateTotal and SaveServices read SubItems(1) as the description, SubItems(2) as the
        ' amount and SubItems(3) as the X flag by index.
        With ServiceListView
            .Columns.Clear()

            .Columns.Add(GetText(18, ""), 70, HorizontalAlignment.Center)
            .Columns.Add(GetText(464, ""), 100, HorizontalAlignment.Left)
            .Columns.Add(GetText(475, ""), 60, HorizontalAlignment.Right)
            .Columns.Add("F", 30, HorizontalAlignment.Center)
            .Columns.Add("P", 30, HorizontalAlignment.Center)

            ' Column 1 takes the width that is left over. For a list 400 wide and a
            ' RowActionsPanel 60 wide, the sum starts at 80 and adds 70+100+60+30+30 to reach 370,
            ' so column 1 becomes 400-(370-100)=130.
            Dim totalWidth As Integer = RowActionsPanel.Width + 20
            For i As Integer = 0 To .Columns.Count - 1
                totalWidth = totalWidth + .Columns(i).Width
            Next

            .Columns(1).Width = .Width - (totalWidth - .Columns(1).Width)

            ' Places TotalLabel under the amount column: its left edge equals the widths of
            ' columns 0 and 1, and its width equals that of column 2.
            TotalLabel.Width = .Columns(2).Width
            TotalLabel.Left = .Columns(0).Width + .Columns(1).Width
            .HeaderStyle = ColumnHeaderStyle.Clickable
            .GridLines = True

            RowActionsPanel.Visible = False
            RowActionsPanel.Left = ServiceListView.Width - RowActionsPanel.Width - 12
            ' Overrides the visibility set a few lines above. From here on, only SetEditMode shows
            ' this button, and only in the edit modes.
            AddServiceButton.Visible = False
        End With

        ' Splits the height below the header at 75% and 60%. With a height of 540 and a header of
        ' 40, the splitters land at 375 and 300.
        LeftSplitter.SplitterDistance = (Me.Height - HeaderPanel.Height) * 0.75
        RightSplitter.SplitterDistance = (Me.Height - HeaderPanel.Height) * 0.6

        LoadTimer.Start()
    End Sub

    ''' <summary>
    ''' The timer is stopped first, so this runs once. YearComboBox is bound while _loading is True,
    ''' so that binding raises no reload. The saved category is then selected with _loading already
    ''' False, so a selection change made by SelectItemByKey reaches
    ''' YearComboBox_SelectedIndexChanged and loads the contacts.
    ''' </summary>
    Private Sub LoadTimer_Tick(sender As Object, e As EventArgs) Handles LoadTimer.Tick
        LoadTimer.Stop()
        Me.Cursor = Cursors.WaitCursor

        _loading = True

        ComboBoxBinder.BindLookupList(YearComboBox)

        _loading = False
        Dim savedCategory As String = SettingsStore.ReadValue("CatOfficeContacts", "9999", UserSection, False)
        If IsNumeric(savedCategory) Then
            _categoryId = CInt(savedCategory)
            ' A stored -1 is treated like the default 9999, so the placeholder value stays the
            ' only "nothing chosen" marker.
            If _categoryId = -1 Then _categoryId = 9999
            ComboBoxBinder.SelectItemByKey(YearComboBox, _categoryId)
        End If

        Me.Cursor = Cursors.Default
        ' The right-hand panels appear only when a caller set a note id before the form opened.
        ' Otherwise they stay hidden until a contact is chosen.
        LeftSplitter.Visible = SelectedRecordId <> 0
        RightSplitter.Visible = SelectedRecordId <> 0

        AddConsultButton.Enabled = _canEdit
        EditButton.Visible = _canEdit AndAlso SelectedRecordId <> 0
        AddPlanningButton.Enabled = _canEdit
    End Sub
    ''' <summary>
    ''' Runs on every resize and re-applies the ServiceGrid toolbar layout. It hides that grid's
    ''' DeleteButton even in edit mode, until SetEditMode runs again.
    ''' </summary>
    Private Sub CustomerForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ServiceGrid.DeleteButton.Visible = False
        ServiceGrid.FilesLabel.Dock = DockStyle.Left
        ServiceGrid.FilesLabel.TextAlign = ContentAlignment.MiddleLeft
        ServiceGrid.FilesLabel.Padding = New Padding(5, 2, 0, 1)
        ServiceGrid.DocumentTypeCombo.Padding = New Padding(0, 0, 50, 0)
    End Sub
    ''' <summary>
    ''' mode 0 is view, 1 is edit of the selected note, and 2 is a new note. Mode 1 falls back to 0
    ''' when no date is selected or the note's access tag fails CanWrite.
    ''' </summary>
    Private Sub SetEditMode(mode As Integer)
        Dim tbgColor As Color
        Dim tblColor As Color

        If mode = 1 Then
            If DateListView.SelectedItems.Count = 0 Then
                mode = 0
            Else
                ' The Tag is written by LoadRecord. If LoadRecord failed before writing it, the
                ' Tag still holds the previous note's level, and a Tag of Nothing converts to 0.
                Dim accessLevel As Integer = CInt(NoteTextBox.Tag)
                If Not CipherHelper.CanWrite(30, accessLevel, False) Then mode = 0
            End If
        End If

        ' In both edit modes the category, contact and date lists are locked, and so are
        ' MainForm's menus further down. The user therefore cannot move to another note with
        ' unsaved edits. Everything unlocks on the next SetEditMode(0).
        HeaderPanel.Enabled = mode = 0
        LeftSplitter.Enabled = mode = 0

        ' The left list depends only on a contact being chosen. The right pane appears when
        ' editing or when the contact has at least one dated note.
        LeftSplitter.Visible = ContactComboBox.SelectedIndex > 0
        RightSplitter.SplitterDistance = RightSplitter.Height * 0.65
        RightSplitter.Visible = mode > 0 Or DateListView.Items.Count > 0
        DetailPanel.Visible = True

        ' Light yellow marks view mode and aqua marks both edit modes, applied to the same five
        ' containers.
        tbgColor = Color.LightYellow
        tblColor = Color.Aqua
        If mode = 0 Then
            ServicesContainer.BackColor = tbgColor
            DetailPanel.BackColor = tbgColor
            DetailToolbarPanel.BackColor = tbgColor
            ServicesHostPanel.BackColor = tbgColor
            RightSplitter.BackColor = tbgColor
        Else
            ServicesContainer.BackColor = tblColor
            DetailPanel.BackColor = tblColor
            DetailToolbarPanel.BackColor = tblColor
            ServicesHostPanel.BackColor = tblColor
            RightSplitter.BackColor = tblColor
        End If

        ' Show-all is offered only when there are at least two dates to combine.
        ShowAllCheckBox.Visible = DateListView.Items.Count > 1
        DetailToolbarPanel.Visible = DateListView.SelectedIndices.Count > 0 Or mode = 2

        AddConsultButton.Enabled = _canEdit AndAlso mode = 0
        AddPlanningButton.Enabled = _canEdit AndAlso mode = 0
        AddConsultButton.Visible = _canEdit AndAlso mode = 0
        AddPlanningButton.Visible = _canEdit AndAlso mode = 0
        EditButton.Visible = _canEdit AndAlso mode = 0 And DateListView.SelectedIndices.Count > 0
        DeleteRecordButton.Visible = _canEdit AndAlso mode = 0 And DateListView.SelectedIndices.Count > 0


        ConsultDatePicker.Enabled = mode > 0
        ConsultDatePicker.Visible = mode > 0
        SelectedDateLabel.Visible = mode = 0
        ' After the fallback above, mode 1 always has a selected date. So the box is read-only
        ' only in view mode with a date selected, and it is editable in modes 1 and 2.
        NoteTextBox.ReadOnly = (mode = 0 And DateListView.SelectedIndices.Count > 0) Or (mode = 1 And DateListView.SelectedIndices.Count = 0)
        ButtonBarPanel.Visible = mode > 0

        ServicesContainer.Enabled = True
        ' Service rows can be changed only while editing and with _canEdit. The list stays white
        ' even when disabled.
        ServiceListView.Enabled = _canEdit AndAlso mode > 0
        ServiceListView.TabStop = False
        ServiceListView.BackColor = Color.White
        AddServiceButton.Enabled = _canEdit AndAlso mode > 0
        AddServiceButton.Visible = AddServiceButton.Enabled
        ' The file grid stays enabled for browsing in all modes. Adding, deleting, renaming and
        ' choosing the document type are offered only in modes 1 and 2.
        With ServiceGrid
            .FileList.Enabled = True
            .FileList.SelectedItems.Clear()
            .AddButton.Visible = mode > 0
            .DeleteButton.Visible = mode > 0
            .DocumentTypeCombo.Visible = mode > 0
            .FileList.LabelEdit = mode > 0
            .RenameMenuItem.Visible = mode > 0
            .DeleteMenuItem.Visible = mode > 0
            .SecondSeparator.Visible = mode > 0
        End With

        With MainForm
            .MainMenuStrip.Enabled = mode = 0
            .MainToolStrip.Enabled = mode = 0
            .MainToolStrip2.Enabled = mode = 0
        End With
    End Sub

    ''' <summary>
    ''' A category change resets everything below it. An index below 1 (the first entry or none)
    ''' leaves an empty view; otherwise the contacts of the chosen category are rebound.
    ''' </summary>
    Private Sub YearComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles YearComboBox.SelectedIndexChanged
        If _loading Then Exit Sub

        ContactComboBox.DataSource = Nothing
        DateListView.Items.Clear()
        ConsultationListView.Items.Clear()
        ServiceListView.Items.Clear()
        ' This runs with _loading False. If the assignment raises
        ' ContactComboBox_SelectedIndexChanged, its index-below-1 branch hides both splitters.
        ContactComboBox.SelectedIndex = -1
        If YearComboBox.SelectedIndex < 1 Then
            SetEditMode(0)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim selectedValue As String = YearComboBox.SelectedValue.ToString
        ' A value that is not numeric falls back to the 9999 placeholder. The setting is written
        ' only when the category actually changed.
        If Not IsNumeric(selectedValue) Then selectedValue = "9999"
        Dim categoryId As Integer = CInt(selectedValue)
        If _categoryId <> categoryId Then
            SettingsStore.WriteValue("CatOfficeContacts", selectedValue, AppSettings.UserSection, False)
        End If
        _categoryId = categoryId
        ' The text is drawn white while the list is rebound and black afterwards. _loading keeps
        ' the rebinding from triggering a contact load.
        ContactComboBox.ForeColor = Color.White
        _loading = True
        ComboBoxBinder.BindKeyedComboBox(ContactComboBox, _categoryId, 30)
        _loading = False
        ContactComboBox.ForeColor = Color.Black
        Me.Cursor = Cursors.Default

        SetEditMode(0)
    End Sub
    ''' <summary>
    ''' Clears the detail area first. Index 0 (the first entry) and a key of 0 both mean "no
    ''' contact". Any other key becomes the current contact, and its dates and events are loaded.
    ''' </summary>
    Private Sub ContactComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ContactComboBox.SelectedIndexChanged
        If _loading Then Exit Sub

        ClearDetails()

        If ContactComboBox.SelectedIndex < 1 Then
            RightSplitter.Visible = False
            LeftSplitter.Visible = False
        Else
            Dim i1 As UInt64 = ContactComboBox.SelectedItem.Key
            Dim s1 As String = ContactComboBox.SelectedItem.value

            If CDec(i1) = 0 Then
                RightSplitter.Visible = False
                DateListView.Items.Clear()
                ConsultationListView.Items.Clear()
            Else
                SelectedContactId = i1
                _contactName = s1
                LoadDates()
                LoadConsultations()
            End If

            ' ShowAllCheckBox_CheckedChanged does not check _loading. If the box was checked, this
            ' unchecking selects the last date, and through DateListView_SelectedIndexChanged that
            ' loads its note without calling SetEditMode. SetEditMode(0) then runs just below.
            _loading = True
            ShowAllCheckBox.Checked = False
            _loading = False

            SetEditMode(0)
            LeftSplitter.Enabled = Not ShowAllCheckBox.Checked
        End If
    End Sub
    ''' <summary>
    ''' Empties every detail view and hides DetailPanel. The next SetEditMode call makes the panel
    ''' visible again.
    ''' </summary>
    Private Sub ClearDetails()
        NoteBrowser.DocumentText = ""
        NoteTextBox.Text = ""
        DateListView.Items.Clear()
        ConsultationListView.Items.Clear()
        ServiceListView.Items.Clear()
        ServiceGrid.FileList.Items.Clear()
        DetailPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the contact's notes in ascending order of k, so the last item is the latest date.
    ''' Other handlers rely on that when they select the last item. Each item's text is the short
    ''' date, its SubItems(1) is a yyyyMMdd key for exact date matching, and its Tag is the record
    ''' id from column a.
    ''' </summary>
    Private Sub LoadDates()
        Dim sql As String = GetQueryByKey("c4544") & " and j = " & SelectedContactId.ToString & " order by k;"
        Dim table As DataTable = QueryTable(sql, DatabasePath)

        DateListView.Items.Clear()
        Dim i2 As ListViewItem
        For Each r1 As DataRow In table.Rows
            ' k is a time index counted from the same base date that OkButton_Click uses when it
            ' saves.
            Dim d1 As Date = FromTimeIndex(CInt(r1("k")), #3/20/1997#)
            i2 = DateListView.Items.Add(d1.ToShortDateString)
            With i2.SubItems(0)
                ' This 1 is the access level that ConsultationListView_Click passes to CanWrite.
                .Tag = 1
            End With
            ' AddConsultButton_Click and OkButton_Click compare this yyyyMMdd text to find an
            ' existing note for a given day.
            i2.SubItems.Add(d1.ToString("yyyyMMdd"))
            i2.Tag = CULng(r1("a"))
        Next
        DateListView.Refresh()
    End Sub
    ''' <summary>
    ''' Same pattern as LoadDates, but it filters on m and adds the time of day, because several
    ''' events can fall on one date.
    ''' </summary>
    Private Sub LoadConsultations()
        Dim sql As String = GetQueryByKey("c4545") & " and m=" & SelectedContactId.ToString & " order by k;"
        Dim table As DataTable = QueryTable(sql, DatabasePath)

        ConsultationListView.Items.Clear()
        Dim i2 As ListViewItem
        For Each r1 As DataRow In table.Rows
            Dim d1 As Date = FromTimeIndex(CInt(r1("k")), #3/20/1997#)
            i2 = ConsultationListView.Items.Add(d1.ToShortDateString & " " & d1.ToString("HH:mm"))
            With i2.SubItems(0)
                .Tag = 1
            End With
            i2.SubItems.Add(d1.ToString("yyyyMMdd"))
            i2.Tag = CULng(r1("a"))
        Next
        ConsultationListView.Refresh()
    End Sub
    ''' <summary>
    ''' Opens EventEditForm with RecordId 0 to create an event. On OK the row is appended at the
    ''' end, not sorted in, using the StartDate and RecordId that the dialog set.
    ''' </summary>
    Private Sub AddPlanningButton_Click(sender As Object, e As EventArgs) Handles AddPlanningButton.Click
        ' Adding a planning entry requires bit 4 of FeatureRights(30). Deleting a note requires bit
        ' 8.
        If (FeatureRights(30) And 4) = 0 Or IsReadOnly Then Exit Sub
        With EventEditForm
            .RecordId = 0
            .ContactName = _contactName
            .ContactId = SelectedContactId
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                Dim itmX As ListViewItem
                itmX = ConsultationListView.Items.Add(.StartDate.ToShortDateString & " " & .StartDate.ToString("HH:mm"))
                itmX.SubItems(0).Tag = 1
                itmX.Tag = .RecordId
            End If
            .Close()
        End With
    End Sub
    ''' <summary>
    ''' The SubItems(0) Tag, written as 1 by the loaders, is the level checked by CanWrite. After
    ''' the dialog, a RecordId of 0 means the event was deleted, and any other result refreshes the
    ''' row text. Cancel leaves the row as it was.
    ''' </summary>
    Private Sub ConsultationListView_Click(sender As Object, e As EventArgs) Handles ConsultationListView.Click
        If ConsultationListView.SelectedItems.Count = 0 Then Exit Sub
        Dim selectedItem As ListViewItem = ConsultationListView.SelectedItems(0)
        If Not CipherHelper.CanWrite(30, selectedItem.SubItems(0).Tag, False) Then Exit Sub

        With EventEditForm
            .RecordId = CULng(selectedItem.Tag)
            .ContactId = SelectedContactId
            .ContactName = _contactName
            .ShowDialog()
            ' Clearing the selection lets a second click on the same row open it again.
            ConsultationListView.SelectedItems.Clear()
            If .DialogResult = DialogResult.Cancel Then Exit Sub

            If CDec(.RecordId) = 0 Then
                ConsultationListView.Items.Remove(selectedItem)
            Else
                selectedItem.Text = .StartDate.ToShortDateString & " " & .StartDate.ToString("HH:mm")
            End If
            .Close()
        End With
    End Sub
    ''' <summary>
    ''' Deselection also raises this event with nothing selected, and that case returns early.
    ''' Otherwise the chosen note's record, its services (through LoadRecord) and its stored files
    ''' are loaded. The view-mode reset is skipped while _loading is set.
    ''' </summary>
    Private Sub DateListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DateListView.SelectedIndexChanged
        If DateListView.SelectedIndices.Count = 0 Then Exit Sub
        EditButton.Visible = _canEdit
        DeleteRecordButton.Visible = _canEdit
        SelectedRecordId = CULng(DateListView.Items(DateListView.SelectedIndices(0)).Tag)

        LoadRecord(SelectedRecordId)
        If Not _loading Then SetEditMode(0)

        ServiceGrid.LoadStoredFiles(SelectedRecordId, 30, SelectedContactId, 1000)
    End Sub
    ''' <summary>
    ''' Checked: builds one HTML page with every note of the contact whose d is 0
    ''' (DeleteRecordButton_Click sets d to 1), oldest first. Each note gets a highlighted date
    ''' line, and the page shows the services and files of the whole contact. Unchecked: selects the
    ''' latest date again.
    ''' </summary>
    Private Sub ShowAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowAllCheckBox.CheckedChanged
        If ShowAllCheckBox.Checked Then
            Dim html As New System.Text.StringBuilder
            Dim sql As String = "select a,b,k from tt where d=0 and p=30 and j=" & SelectedContactId.ToString & " order by k;"
            Dim dt As DataTable = QueryTable(sql, DatabasePath)

            ' Each row is decrypted into a fresh cc30. After the loop, cc30 holds the fields of
            ' the last note listed.
            cc30 = New CipherHelper.ContactMessage
            html.Clear()
            html.Append(_htmlHeader)

            For Each r1 As DataRow In dt.Rows
                CipherHelper.DecryptRecord(r1("b").ToString, 30, cc30.Fields, cc30.Nonce, CULng(r1("a")))
                html.Append("<p><span style=""background-color:#ffff77;"">" & FromTimeIndex(CInt(r1("k")), #3/20/1997#).ToShortDateString & "</span></p>")
                html.Append("<p style=""font-family:'Segoe UI',Verdana;margin:5px,30px,5px,10px;"">")
                ' The note is plain text, so it is HTML-encoded; line breaks then become <br /> so
                ' it keeps its lines in the browser view.
                html.Append(System.Net.WebUtility.HtmlEncode(cc30.Fields(2)).Replace(vbCrLf, "<br />"))
                html.Append("</p><hr />")
            Next
            html.Append(_htmlFooter)

            Try
                ' If the browser rejects the page, an empty page with only the header and footer
                ' is shown instead.
                NoteBrowser.DocumentText = html.ToString
            Catch ex As Exception
                NoteBrowser.DocumentText = _htmlHeader & _htmlFooter
            End Try

            ' This deselection makes DateListView_SelectedIndexChanged return early, so
            ' SelectedRecordId keeps its last value while the combined view is shown.
            DateListView.SelectedItems.Clear()
            NoteTextBox.Text = html.ToString
            LeftSplitter.Enabled = False

            ' LoadServices sees the box checked and filters by contact instead of by note. The
            ' file grid is loaded with record id 0 for the whole contact.
            LoadServices()
            ServiceGrid.LoadStoredFiles(0, 30, SelectedContactId, 1000)
        Else
            ' Selecting the last item raises DateListView_SelectedIndexChanged, which reloads that
            ' note, its services and its files.
            If DateListView.Items.Count > 0 Then DateListView.Items(DateListView.Items.Count - 1).Selected = True
        End If
        NoteTextBox.Visible = Not ShowAllCheckBox.Checked
        NoteBrowser.Visible = ShowAllCheckBox.Checked
        DetailToolbarPanel.Visible = Not ShowAllCheckBox.Checked
    End Sub
    ''' <summary>
    ''' The decrypted fields of the current note. Fields(0) is the access level, Fields(1) is passed
    ''' as a byte to StoreImportedFiles, and Fields(2) is the note text. OkButton_Click encrypts it
    ''' back with its Nonce.
    ''' </summary>
    Private cc30 As CipherHelper.ContactMessage
    ''' <summary>
    ''' Reused for each service row. The indexes follow SaveServices: 0 tag, 1 "0" or "1" from the X
    ''' flag, 2 description, 3 contact name, 4 date, 5 amount in thousandths, 6 twice the flag, 8
    ''' row note.
    ''' </summary>
    Private cc37 As CipherHelper.ServiceMessage
    ''' <summary>
    ''' If the query returns no row, Rows(0) throws. The catch then blanks only the note text, and
    ''' the date picker, date label and Tag keep their old values. LoadServices runs in every case
    ''' and filters on SelectedRecordId, not on the recordId argument.
    ''' </summary>
    Private Sub LoadRecord(recordId As UInt64)
        Dim sql As String = GetQueryByKey("c4546") & " and a=" & recordId.ToString & ";"

        cc30 = New CipherHelper.ContactMessage
        Try
            Dim r1 As DataRow = QueryTable(sql, DatabasePath).Rows(0)
            CipherHelper.DecryptRecord(r1("b").ToString, 30, cc30.Fields, cc30.Nonce, recordId)
            ConsultDatePicker.Value = FromTimeIndex(CInt(r1("k")), #3/20/1997#)
            SelectedDateLabel.Text = ConsultDatePicker.Value.ToShortDateString
            SelectedDateLabel.Tag = recordId
            NoteTextBox.Text = cc30.Fields(2)
            ' The note's access level is kept here. SetEditMode, EditRecord and the service row
            ' handlers check it with CanWrite.
            NoteTextBox.Tag = CInt(cc30.Fields(0))
        Catch ex As Exception
            NoteTextBox.Text = ""
        End Try
        LoadServices()
    End Sub

    ''' <summary>
    ''' Starts a note for today. If today already has a note, that note is opened in mode 1 instead,
    ''' so each day keeps at most one note from this path. Otherwise mode 2 starts a blank note with
    ''' SelectedRecordId 0, and OkButton_Click will insert it.
    ''' </summary>
    Private Sub AddConsultButton_Click(sender As Object, e As EventArgs) Handles AddConsultButton.Click
        If FeatureRights(30) = 0 Or IsReadOnly Then Exit Sub


        cc30 = New CipherHelper.ContactMessage

        SelectedRecordId = 0
        NoteTextBox.Text = ""
        DateListView.SelectedItems.Clear()
        ButtonBarPanel.Visible = True
        CancelButton.Enabled = True
        ConsultDatePicker.Value = Date.Now.Date
        Dim d1 As Date = ConsultDatePicker.Value
        Dim b1 As Boolean = False
        For i As Integer = 0 To DateListView.Items.Count - 1
            If DateListView.Items(i).SubItems(1).Text = d1.ToString("yyyyMMdd") Then
                ' Selecting the item raises DateListView_SelectedIndexChanged. That replaces cc30
                ' and the note text with the stored note and calls SetEditMode(0), which
                ' SetEditMode(1) just below then overrides.
                SelectedRecordId = DateListView.Items(i).Tag
                DateListView.Items(i).Selected = True
                SetEditMode(1)
                b1 = True
                Exit For
            End If
        Next
        If Not b1 Then SetEditMode(2)

        DetailToolbarPanel.Visible = True
        ' A blank new note starts without service rows or files.
        ServiceListView.Items.Clear()
        ServiceGrid.FileList.Items.Clear()
    End Sub
    ''' <summary>
    ''' Double-click and the Edit button both arrive here. Editing starts only if CanWrite accepts
    ''' the level that LoadRecord stored in NoteTextBox.Tag. The caret is then put at the end of the
    ''' text.
    ''' </summary>
    Private Sub EditRecord(sender As Object, e As EventArgs) Handles DateListView.DoubleClick, EditButton.Click
        If DateListView.SelectedIndices.Count = 0 Then Exit Sub
        Dim accessLevel As Integer = CInt(NoteTextBox.Tag)
        If CipherHelper.CanWrite(30, accessLevel, False) Then
            ConsultDatePicker.Visible = True
            SetEditMode(1)
            NoteTextBox.Focus()
            NoteTextBox.SelectionStart = NoteTextBox.Text.Length
        Else
            SetEditMode(0)
        End If
    End Sub

    ''' <summary>
    ''' Saves the current note. A new note gets its id and default tag first. The fields are
    ''' encrypted under the id, hashed with a fresh timestamp and written. Services are saved before
    ''' queued deletions run, and then files. Finally the dates are reloaded and the saved day is
    ''' reselected, and that selection's handler returns the form to view mode.
    ''' </summary>
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        IsModified = True
        With MainForm
            .AutoLockTimer.Enabled = True
            .AlignCenterButton.Enabled = True
            .AlignRightButton.Enabled = False
            .LogMenuItem2.Enabled = False
        End With

        Dim isNew As Boolean = (SelectedRecordId = 0)
        If isNew Then
            SelectedRecordId = GetNowStamp()
            ' A new note's cc30 was created empty by AddConsultButton_Click, so only the tag needs
            ' setting before encryption.
            cc30.Fields(0) = DefaultTag.ToString
        End If

        cc30.Fields(2) = NoteTextBox.Text
        Dim encrypted As String = CipherHelper.EncryptRecord(cc30.Fields, cc30.Nonce, SelectedRecordId, Nothing)
        ' The date is stored as a time index relative to 3/20/1997. FromTimeIndex uses the same
        ' base date to read it back.
        Dim dayNumber As Integer = ToTimeIndex(ConsultDatePicker.Value, #3/20/1997#)
        Dim timestamp As Int64 = GetTimestamp(0)
        Dim hash As String = ComputeRecordHash(SelectedRecordId, timestamp, encrypted, "", "", "", "", "")
        ' The columns written are b (the cipher text), t (the hash over id, timestamp and cipher
        ' text), j (the contact) and k (the time index).
        Dim saveSql As String = BuildSaveSql("b='" & encrypted & "',t='" & hash & "',j=" & SelectedContactId.ToString & ",k=" & dayNumber.ToString, SelectedRecordId, 30, 0, timestamp)

        Call Execute(saveSql, True, DatabasePath)
        ' Both conditions hold only while editing with edit rights, because SetEditMode shows
        ' AddServiceButton only then. In view mode the service rows are not touched.
        If ServicesContainer.Visible AndAlso AddServiceButton.Visible Then
            SaveServices()
            DeleteRemovedServices()
        End If

        ServiceGrid._activeForm = Me
        ' CByte requires Fields(1) to be a whole number from 0 to 255.
        ServiceGrid.StoreImportedFiles(SelectedRecordId, 30, SelectedContactId, 1000, CByte(cc30.Fields(1)))
        LoadDates()
        Dim dateKey As String = ConsultDatePicker.Value.ToString("yyyyMMdd")
        Dim foundIndex As Int32 = 0
        ' Scans from the end, so the last item with the saved day wins. If no item matches,
        ' foundIndex stays 0 and the first date is selected.
        For i As Integer = DateListView.Items.Count - 1 To 0 Step -1
            If DateListView.Items(i).SubItems(1).Text = dateKey Then foundIndex = i : Exit For
        Next
        DateListView.Items(foundIndex).Selected = True

        RowActionsPanel.Visible = False
        ServiceListView.SelectedItems.Clear()
    End Sub
    ''' <summary>
    ''' Dropping the queued deletion ids and reloading the stored note and its services throws away
    ''' every unsaved change. For an unsaved new note, SelectedRecordId is 0, so the reload finds
    ''' nothing and the note box is left empty.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        RowActionsPanel.Visible = False
        ServiceListView.SelectedItems.Clear()
        ' Deletions queued while editing are dropped with the rest of the edit.
        ServiceListView.Tag = ""

        LoadRecord(SelectedRecordId)
        SetEditMode(0)

        ServiceGrid.LoadStoredFiles(SelectedRecordId, 30, SelectedContactId, 1000)
    End Sub
    ''' <summary>
    ''' Needs bit 8 of FeatureRights(30) and a selected date. After a Yes, the note and the rows
    ''' linked to it (p=70, h=30, g=note id) are marked d=1 with a timestamp in e, not removed.
    ''' Afterwards the latest remaining date is selected, which reloads it.
    ''' </summary>
    Private Sub DeleteRecordButton_Click(sender As Object, e As EventArgs) Handles DeleteRecordButton.Click
        If (FeatureRights(30) And 8) = 0 Then Exit Sub
        If DateListView.SelectedIndices.Count = 0 Then Exit Sub
        Dim dateText As String = DateListView.SelectedItems(0).Text
        ' The date placeholder in the w4570 text is replaced with the selected date before the
        ' question is shown.
        Dim s1 As String = GetText("w4570", "").Replace("1970-04-01", dateText)
        Dim d1 As DialogResult = MessageBox.Show(Me, s1, Application.ProductName, MessageBoxButtons.YesNo)

        If d1 = Windows.Forms.DialogResult.No Then Exit Sub
        Dim recordId As UInt64 = CULng(DateListView.SelectedItems(0).Tag)
        Dim timestamp As Int64 = GetTimestamp(0)
        Dim deleteSql As String

        deleteSql = "update tt set d=1,e=" & timestamp.ToString & " where a=" & recordId.ToString & ";"
        deleteSql &= "update tt set d=1,e=" & timestamp.ToString & " where p=70 and h=30 and g=" & recordId.ToString & ";"
        Call Database.Execute(deleteSql, True, DatabasePath)
        DateListView.Items.Remove(DateListView.SelectedItems(0))

        If DateListView.Items.Count = 0 Then
            RightSplitter.Visible = False
            DateListView.Items.Clear()
            ServiceGrid.FileList.Items.Clear()
        Else
            DateListView.Items(DateListView.Items.Count - 1).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' A FeatureRights(37) value of exactly 1 shows no row actions. Otherwise RowActionsPanel moves
    ''' to the selected row's height: the list top plus the row's Y plus 2. If the event reports a
    ''' deselection while another row is still selected, the panel follows the first selected row.
    ''' </summary>
    Private Sub ServiceListView_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ServiceListView.ItemSelectionChanged
        If FeatureRights(37) = 1 Then Exit Sub
        If ServiceListView.SelectedIndices.Count = 0 Then
            RowActionsPanel.Visible = False
            Exit Sub
        End If

        If e.Item.Selected Then
            RowActionsPanel.Top = ServiceListView.Top + e.Item.Position.Y + 2
        ElseIf ServiceListView.SelectedItems.Count > 0 Then
            RowActionsPanel.Top = ServiceListView.Top + CType(ServiceListView.SelectedItems(0), ListViewItem).Position.Y + 2
        End If
        RowActionsPanel.Left = ServiceListView.Width - RowActionsPanel.Width - 12
        RowActionsPanel.Visible = True
    End Sub
    ''' <summary>
    ''' Filters by contact (l) in show-all mode and by note (m) otherwise, ordered by the day number
    ''' i. A row is shown only if DecryptRecord returns a value above 0 and
    ''' DateHelper.IsLevelAllowed accepts its Fields(1). Rows that fail either test are simply left
    ''' out.
    ''' </summary>
    Private Sub LoadServices()
        Dim sql As String = GetQueryByKey("c4547")
        If ShowAllCheckBox.Checked Then
            sql = sql & " and l=" & SelectedContactId.ToString & " order by i;"
        Else
            sql = sql & " and m=" & SelectedRecordId.ToString & " order by i;"
        End If
        Dim dt As DataTable = QueryTable(sql, DatabasePath)
        ServiceListView.Items.Clear()

        Dim dc1 As Date
        Dim recordId As UInt64 = 0
        Dim i1 As Integer = 0
        Dim i2 As ListViewItem
        Dim crypto As New EncryptionHelper

        For Each r1 As DataRow In dt.Rows
            recordId = CULng(r1("a"))
            cc37 = New CipherHelper.ServiceMessage
            i1 = CipherHelper.DecryptRecord(r1("b").ToString, 37, cc37.Fields, cc37.Nonce, recordId)
            If i1 > 0 Then
                If DateHelper.IsLevelAllowed(cc37.Fields(1)) Then
                    ' i is a day number counted from a base date that differs from the one used
                    ' for notes. SaveServices writes it with the same base date.
                    dc1 = FromDayNumber(CInt(r1("i")), #4/28/1989#)
                    i2 = ServiceListView.Items.Add(dc1.ToShortDateString)
                    With i2.SubItems(0)
                        .Tag = CByte(cc37.Fields(0))
                    End With
                    i2.SubItems.Add(cc37.Fields(2))
                    ' Fields(5) holds thousandths, so "12500" is shown as 12.50.
                    i2.SubItems.Add(Format(CDec(cc37.Fields(5) / 1000), "0.00"))
                    If cc37.Fields(1) = "0" Then
                        i2.SubItems.Add("X")
                    Else
                        i2.SubItems.Add("")
                    End If
                    ' The P column is marked when column y is nonzero or column g is above 0.
                    If CLng(r1("y")) <> 0 Or CInt(r1("g")) > 0 Then
                        i2.SubItems.Add("P")
                    Else
                        i2.SubItems.Add("")
                    End If
                    ' The row tag has the form "state id k note". Spaces in the note become
                    ' ChrW(30), so splitting on spaces yields exactly these four parts. State 0
                    ' means unchanged, and SaveServices skips it.
                    i2.Tag = "0 " & recordId.ToString & " " & r1("k").ToString & " " & cc37.Fields(8).Replace(" ", ChrW(30))
                End If
            End If
        Next

        UpdateTotal()

        RowActionsPanel.Left = ServiceListView.Width - RowActionsPanel.Width - 12
        RowActionsPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Adds up the amount column. The text is parsed with the current culture, as Format wrote it.
    ''' With rows of 12.50 and 7.25 the label shows 19.75. A total of zero or below leaves the label
    ''' blank.
    ''' </summary>
    Private Sub UpdateTotal()
        Dim total As Decimal
        total = 0
        For i As Integer = 0 To ServiceListView.Items.Count - 1
            total = total + CDec(ServiceListView.Items(i).SubItems(2).Text)
        Next
        If total > 0 Then
            TotalLabel.Text = Format(total, "0.00")
        Else
            TotalLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Opens ServiceAddForm with defaults: today, no item, price 0 and an invoice requested. On OK
    ''' the row is added with state 2 and id 0, so SaveServices gives it a new id and inserts it.
    ''' Nothing is stored until OkButton_Click runs.
    ''' </summary>
    Private Sub AddServiceButton_Click(sender As Object, e As EventArgs) Handles AddServiceButton.Click
        If FeatureRights(37) = 0 Then Exit Sub
        ServiceListView.SelectedItems.Clear()
        RowActionsPanel.Visible = False
        With ServiceAddForm
            ._serviceDate = Today
            ._selectedItemId = 0
            ._pendingId = 0
            ._selectionText = ""
            ._noteText = ""
            ._price = 0
            ._invoiceRequested = True
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                Dim itmX As New ListViewItem
                itmX = ServiceListView.Items.Add(._serviceDate.ToShortDateString)
                itmX.SubItems.Add(._selectionText)
                itmX.SubItems.Add(Format(._price, "0.00"))
                itmX.SubItems.Add(IIf(._invoiceRequested, "X", ""))
                itmX.SubItems.Add("")
                itmX.Tag = "2 0 " & ._selectedItemId.ToString & " " & ._noteText.Replace(" ", ChrW(30))

                UpdateTotal()
            End If
        End With
        ServiceListView.SelectedItems.Clear()
        RowActionsPanel.Visible = False
    End Sub
    Private Sub ServiceListView_DoubleClick(sender As Object, e As EventArgs) Handles ServiceListView.DoubleClick
        EditServiceRow(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Needs CanWrite on the note's access level for area 37. The tag is split into state, id, k
    ''' value and encoded note, and these fill ServiceAddForm with the row as it is shown.
    ''' </summary>
    Private Sub EditServiceRow(sender As Object, e As EventArgs) Handles EditRowButton.Click
        If ServiceListView.SelectedIndices.Count = 0 Then Exit Sub
        Dim accessLevel As Integer = CInt(NoteTextBox.Tag)
        If Not CipherHelper.CanWrite(37, accessLevel, False) Then Exit Sub

        Dim itmX As ListViewItem = ServiceListView.SelectedItems(0)
        Dim tagText As String = itmX.Tag.ToString
        Dim d1 As String() = tagText.Split

        With ServiceAddForm
            ._pendingId = CULng(d1(1))
            ._selectedItemId = CULng(d1(2))
            ._serviceDate = CDate(itmX.Text)
            ._selectionText = itmX.SubItems(1).Text
            ._invoiceRequested = itmX.SubItems(3).Text = "X"
            ._price = CDec(itmX.SubItems(2).Text)
            ' If the tag has fewer than four parts, the note is taken as empty.
            Try
                ._noteText = d1(3).Replace(ChrW(30), " ")
            Catch ex As Exception
                ._noteText = ""
            End Try

            ' A one-line snapshot of the row before the dialog. The row is rewritten only when the
            ' snapshot after the dialog differs.
            Dim before As String
            before = ._pendingId.ToString & " " & ._selectedItemId.ToString
            before &= " " & itmX.Text & " " & itmX.SubItems(1).Text
            before &= " " & itmX.SubItems(3).Text & " " & itmX.SubItems(2).Text & " " & d1(3)

            .ConfirmButton.Visible = True
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                Dim after As String
                after = ._pendingId.ToString & " " & ._selectedItemId.ToString
                after &= " " & ._serviceDate.ToShortDateString & " " & ._selectionText
                after &= " " & IIf(._invoiceRequested, "X", "") & " " & Format(._price, "0.00") & " " & ._noteText

                ' Under Option Compare Text this comparison ignores letter case.
                If before <> after Then
                    itmX.Text = ._serviceDate.ToShortDateString
                    itmX.SubItems(1).Text = ._selectionText
                    itmX.SubItems(2).Text = Format(._price, "0.00")
                    itmX.SubItems(3).Text = IIf(._invoiceRequested, "X", "")
                    ' An edited stored row gets state 1, so SaveServices updates it in place under
                    ' its own id. A new row (state 2) stays 2 so it is still inserted.
                    itmX.Tag = IIf(d1(0) = "2", "2 ", "1 ") & CStr(._pendingId) & " " & ._selectedItemId.ToString & " " & ._noteText.Replace(" ", ChrW(30))

                    UpdateTotal()
                End If
            End If
        End With

        ServiceListView.SelectedItems.Clear()
        RowActionsPanel.Visible = False
    End Sub
    ''' <summary>
    ''' The Delete and Backspace keys both remove the selected row, through the same confirmation as
    ''' the button.
    ''' </summary>
    Private Sub ServiceListView_KeyDown(sender As Object, e As KeyEventArgs) Handles ServiceListView.KeyDown
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then DeleteServiceRow(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then removes the row from the list only. Rows already stored (state 0
    ''' or 1) have their id appended to ServiceListView.Tag, so deleting ids 11 and 12 leaves " 11
    ''' 12". New rows (state 2) were never stored and simply disappear.
    ''' </summary>
    Private Sub DeleteServiceRow(sender As Object, e As EventArgs) Handles DeleteRowButton.Click
        If ServiceListView.SelectedIndices.Count = 0 Then Exit Sub
        Dim accessLevel As Integer = CInt(NoteTextBox.Tag)
        If Not CipherHelper.CanWrite(37, accessLevel, False) Then Exit Sub

        Dim itmX As ListViewItem = ServiceListView.SelectedItems(0)
        Dim s1 As String = GetText(4562, "")
        Dim d1 As DialogResult = MessageBox.Show(s1, Application.ProductName, MessageBoxButtons.YesNo)

        If d1 = DialogResult.No Then Exit Sub
        Dim d2 As String() = itmX.Tag.ToString.Split
        Dim i1 As Integer = CInt(d2(0))

        If i1 < 2 Then
            If ServiceListView.Tag Is Nothing Then ServiceListView.Tag = ""
            ServiceListView.Tag = ServiceListView.Tag.ToString & " " & d2(1)
        End If
        ServiceListView.Items.Remove(itmX)
        UpdateTotal()
    End Sub
    ''' <summary>
    ''' Turns the queued ids, for example " 11 12", into "11,12", and marks those rows d=1 with a
    ''' timestamp in e. The queue is cleared only after Execute returns. Any exception, including
    ''' one from a Tag of Nothing, is caught and ignored, and the queue keeps its ids.
    ''' </summary>
    Private Sub DeleteRemovedServices()
        Dim accessLevel As Integer = CInt(NoteTextBox.Tag)
        If Not CipherHelper.CanWrite(37, accessLevel, False) Then Exit Sub

        Try
            Dim removedIds As String = ServiceListView.Tag.ToString
            If removedIds.Length > 0 Then
                Try
                    removedIds = removedIds.Trim.Replace(" ", ",")
                    Dim deleteSql As String = "update tt set d=1, e=" & GetTimestamp(0).ToString
                    deleteSql &= " where a in (" & removedIds & ");"
                    Call Database.Execute(deleteSql, False, DatabasePath)
                    ServiceListView.Tag = ""
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds one SQL batch for all rows in state 1 or 2. An edited row (1) is updated under its
    ''' stored id. A new row (2) first gets a bare insert from c4557 under a new id. Every changed
    ''' row is then fully rewritten by one update.
    ''' </summary>
    Private Sub SaveServices()
        Dim parts() As String
        Dim timestamp As Int64 = GetTimestamp(0)
        Dim sql As New Text.StringBuilder
        Dim recordId As UInt64 = 0
        Dim encrypted As String = ""
        Dim encryptedAmount As String = ""
        Dim nextId As UInt64 = GetNowStamp()
        Dim crypto As New EncryptionHelper

        For Each itmY As ListViewItem In ServiceListView.Items
            parts = itmY.Tag.ToString.Split
            Select Case CInt(parts(0))
                Case 0, 3 'no change or to delete
                Case 1, 2 'update or insert
                    If CInt(parts(0)) = 1 Then
                        recordId = CULng(parts(1))
                    Else
                        ' nextId starts at GetNowStamp, and each new row increments it before use.
                        ' With a stamp of 5000, two new rows get ids 5001 and 5002.
                        If CDec(nextId) = 0 Then
                            nextId = GetNowStamp()
                        Else
                            nextId += 1UL
                        End If
                        recordId = nextId
                        sql.Append(GetQueryByKey("c4557"))
                        sql.Append("(" & recordId.ToString & "," & timestamp.ToString & ",37")
                        sql.Append("," & SelectedRecordId.ToString)
                        sql.Append("," & SelectedContactId.ToString)
                        sql.Append(");")

                    End If

                    cc37 = New CipherHelper.ServiceMessage
                    cc37.Fields(0) = DefaultTag.ToString
                    ' An X in the F column is stored as "0", anything else as "1". LoadServices
                    ' reverses this when it shows the X.
                    cc37.Fields(1) = IIf(itmY.SubItems(3).Text = "X", "0", "1")
                    cc37.Fields(2) = itmY.SubItems(1).Text
                    cc37.Fields(3) = ContactComboBox.Text
                    cc37.Fields(4) = Format(CDate(itmY.Text), "yyyy-MM-dd")
                    ' The amount is stored in thousandths, so 12.50 becomes 12500.
                    cc37.Fields(5) = CStr(CLng(CDec(itmY.SubItems(2).Text) * 1000))
                    cc37.Fields(6) = (CInt(cc37.Fields(1)) * 2).ToString
                    ' An empty note still leaves a fourth, empty part, so the note becomes an
                    ' empty string.
                    If parts.Length = 4 Then cc37.Fields(8) = parts(3).Trim.Replace(ChrW(30), " ")

                    Dim No2of3 As Integer = CInt(cc37.Fields(1)) * 2
                    ' The result is a random multiple of 4 plus No2of3 (0 or 2), so j modulo 4
                    ' keeps the flag. For flag "1", No2of3 is 2, and a random part of 400 gives j
                    ' = 402.
                    Dim No1of3 As Integer = CInt(Math.Ceiling(Rnd() * 2147483648.0F) / 4) * 4 + No2of3

                    encrypted = CipherHelper.EncryptRecord(cc37.Fields, cc37.Nonce, recordId, Nothing)
                    ' The amount is also encrypted separately as the 8 bytes of a Long and stored
                    ' in f. The hash covers both cipher texts.
                    Dim b3() As Byte = BitConverter.GetBytes(CLng(CDec(cc37.Fields(5))))
                    encryptedAmount = crypto.EncryptWithMetadata(b3, recordId, -1, Nothing)
                    Dim hash As String = ComputeRecordHash(recordId, timestamp, encrypted, encryptedAmount, "", "", "", "")
                    sql.Append("update tt set e=" & timestamp.ToString)
                    sql.Append(",b='" & encrypted & "',f='" & encryptedAmount & "'")
                    sql.Append(",i=" & ToDayNumber(CDate(itmY.Text), #4/28/1989#).ToString)
                    sql.Append(",j=" & No1of3.ToString)
                    ' k is written back unchanged from the row tag: the item id chosen in
                    ' ServiceAddForm.
                    sql.Append(",k=" & parts(2))
                    sql.Append(",t='" & hash & "'")
                    sql.Append(" where a=" & recordId.ToString & ";")
            End Select
        Next

        ' When no row was in state 1 or 2, no SQL is run.
        If sql.ToString.Length > 0 Then
            Database.Execute(sql.ToString, True, DatabasePath)
        End If
    End Sub

    ''' <summary>
    ''' Paints the header of each ServiceListView column: a pale turquoise fill and blue Arial 8
    ''' text, aligned as the column is. Left-aligned columns keep the default near alignment. The
    ''' font and format are created and disposed on each call.
    ''' </summary>
    Private Sub ServiceListView_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles ServiceListView.DrawColumnHeader
        Dim sf As New StringFormat

        If e.Header.TextAlign = HorizontalAlignment.Center Then
            sf.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            sf.Alignment = StringAlignment.Far
        End If

        Dim f1 As New Font("Arial", 8.0F, FontStyle.Regular)
        sf.LineAlignment = StringAlignment.Center

        e.Graphics.FillRectangle(Brushes.PaleTurquoise, e.Bounds)

        e.Graphics.DrawString(e.Header.Text, f1, Brushes.Blue, e.Bounds, sf)
        f1.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Opens ContactForm for a new contact, preset to the current category, or to 0 when the
    ''' placeholder 9999 is set. On OK the contact list is rebound with _loading set, and the new
    ''' contact is then selected by key. That selection runs ContactComboBox_SelectedIndexChanged
    ''' and loads its dates.
    ''' </summary>
    Private Sub cmdAddContact_Click(sender As Object, e As EventArgs) Handles cmdAddContact.Click
        Dim t1 As New ContactForm
        Me.Cursor = Cursors.WaitCursor


        With t1
            Me.Cursor = Cursors.WaitCursor
            If _categoryId = 9999 Then
                .NextKey = 0 'nothing is selected
            Else
                .NextKey = _categoryId
            End If
            .ContactId = 0

            If t1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim newContactId As Int64
                newContactId = .ContactId
                _loading = True
                ComboBoxBinder.BindKeyedComboBox(ContactComboBox, _categoryId, 30)
                _loading = False

                SelectedContactId = newContactId

                For i As Integer = 0 To ContactComboBox.Items.Count - 1
                    If ContactComboBox.Items(i).key = SelectedContactId Then
                        ContactComboBox.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
            .Dispose()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Plain property holder with no behavior of its own.
    ''' </summary>
    Private Class PaymentRecord
        Public Property RecordId As ULong
        Public Property Title As String
        Public Property Amount As Decimal
        Public Property IsFlagged As Boolean
        Public Property ParentId As ULong
    End Class

    ''' <summary>
    ''' Plain property holder. It is the type of _currentEntry and of the values in _entries.
    ''' </summary>
    Private Class ConsultationEntry
        Public Property EntryId As ULong
        Public Property Subject As String
        Public Property Body As String
        Public Property Summary As String
        Public Property Hash As String
        Public Property Salt As String
        Public Property Cipher As String
        Public Property Timestamp As Long
        Public Property Kind As Integer
        Public Property Reference As String
    End Class

End Class
