Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Security.Permissions
Imports mshtml
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' ContactsForm_Load assigns this form to DetailsBrowser.ObjectForScripting, and WebBrowser accepts
''' only a COM-visible object there, which this attribute provides.
''' </summary>
<ComVisible(True)>
<PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")>
Public Class ContactsForm
    ''' <summary>
    ''' Holds 11, the same record type that the queries, decrypt calls, permission checks and save
    ''' calls below pass as a literal.
    ''' </summary>
    Const ContactRecordType As Byte = 11
    Public SearchText As String = ""
    '** Public value to update from other forms
    Public SelectedContactId As ULong = 0
    '* Selected label filter
    '0 - contacts without label
    '9998 - archived contacts
    '9999 - all contacts
    'Other values represent a user label id
    Public GroupFilter As Integer = 0
    '* Labels of the selected contact
    Private _contactLabels As String = ""
    '* Category of the selected contact
    Private _contactCategory As Integer = 0

    ''' <summary>
    ''' _caption1 to _caption10 are filled with localized texts each time ApplyLocalizedText runs.
    ''' </summary>
    Private _caption1 As String
    Private _caption2 As String
    Private _caption3 As String
    Private _caption11 As String
    Private _caption12 As String
    Private _caption4 As String
    Private _caption5 As String
    Private _caption6 As String
    Private _caption7 As String
    Private _caption8 As String
    Private _caption9 As String
    Private _caption10 As String
    ''' <summary>
    ''' True while the list shows the archive (GroupFilter 9998). LoadContacts sets it, and it
    ''' decides the archive button's image and tooltip, the status that is queried, which action
    ''' ArchiveButton_Click passes and whether MainForm.StopButton is enabled.
    ''' </summary>
    Private _archiveView As Boolean = False

    ''' <summary>
    ''' These upper-cased texts are computed once, when the form instance is created, so a later
    ''' language change does not update them.
    ''' </summary>
    Private _upperCaption1 As String = Localization.GetText("w0348", "").ToUpper
    Private _upperCaption2 As String = Localization.GetText("w0347", "").ToUpper
    Private _upperCaption3 As String = Localization.GetText("w0563", "").ToUpper
    Private _upperCaption4 As String = Localization.GetText("w0201", "").ToUpper
    ''' <summary>
    ''' Lets DetailsBrowser_Navigating pass the first navigation through and hand every later one to
    ''' the system.
    ''' </summary>
    Private _navigationReady As Boolean = False
    Private _currentLetter As String = "A"


    '* Fields list for export
    Private _exportFields() As String = Nothing
    '**** Current user has permission 'export and share data'
    Private _canExport As Boolean = DateHelper.HasPermission(11)
    ''' <summary>
    ''' The Files tab caption without a count; FileTabCaption always rebuilds the tab text from it,
    ''' so counts never pile up in the caption.
    ''' </summary>
    Private _filesTabCaption As String = "" 'Files tab caption

    Public Sub New()
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
    End Sub
    '*** Локализация полей формы
    Private Sub LocalizeExportFields()

        ' Builds the 17 localized export field names, replacing the whole array on each call so
        ' that a second localization pass leaves no stale entries.
        _exportFields = {Localization.GetText("w2173", ""), Localization.GetText("w2174", ""), Localization.GetText("w2175", ""), Localization.GetText("w2178", ""), Localization.GetText("w2179", ""), Localization.GetText("w2180", ""), Localization.GetText("w2181", ""), Localization.GetText("w2182", ""), Localization.GetText("w2183", ""), Localization.GetText("w2184", ""), Localization.GetText("w2185", ""), Localization.GetText("w2186", ""), Localization.GetText("w2187", ""), Localization.GetText("w2188", ""), Localization.GetText("w2189", ""), Localization.GetText("w2176", ""), Localization.GetText("w2611", "")}
    End Sub

    ''' <summary>
    ''' Re-applies every localized text: tooltips, captions and tab titles. It can run again after a
    ''' language change, and ContactsForm_Load calls it before it sets the toolbar visibility from
    ''' the export permission.
    ''' </summary>
    Public Sub ApplyLocalizedText()

        ' Hides the toolbar in read-only mode; on form load this value is replaced right after by
        ' the export permission, so the later assignment wins.
        ToolbarPanel.Visible = Not AppSettings.IsReadOnly

        LocalizeExportFields()
        '* Обновляем тултипы кнопок
        HintProvider.SetToolTip(AddButton, Localization.GetText("w0004", ""))
        HintProvider.SetToolTip(EditButton, Localization.GetText("w0005", ""))
        HintProvider.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))
        HintProvider.SetToolTip(ArchiveButton, Localization.GetText("w0736", ""))
        '*** Инициализация полей формы
        '****************************** контакты

        _caption1 = Localization.GetText("w2191", "")
        _caption2 = Localization.GetText("w2192", "")
        _caption3 = Localization.GetText("w2193", "")
        _caption4 = Localization.GetText("w2194", "")
        _caption5 = Localization.GetText("w2195", "")
        _caption6 = Localization.GetText("w0592", "")
        _caption7 = Localization.GetText("w2198", "")
        _caption8 = Localization.GetText("w2199", "")
        _caption9 = Localization.GetText("w2200", "")
        _caption10 = Localization.GetText("w0201", "")

        DetailsTab.Text = Localization.GetText(4857, DetailsTab.Text)
        ' The caption is kept in _filesTabCaption before it is shown, because FileTabCaption
        ' rebuilds the tab text from it whenever the file count changes.
        _filesTabCaption = Localization.GetText(4036, FilesTab.Text)
        FilesTab.Text = _filesTabCaption

        ' The single column is made 30 pixels narrower than the list itself, so a 400-pixel list
        ' gets a 370-pixel column.
        ContactList.Columns(0).Width = ContactList.Width - 30
    End Sub

    ''' <summary>
    ''' Rebuilds the letter strip from the items currently in ContactList, so it must run after the
    ''' list is filled; only letters that begin at least one listed name appear.
    ''' </summary>
    Private Sub BuildAlphabetIndex()
        Dim letter As String = ""
        Dim letters As New Dictionary(Of String, String)
        '*** A-Z column
        Dim indexText As String = ""
        For Each listItem As ListViewItem In ContactList.Items
            ' An empty display text would make Substring fail, so it adds no letter.
            If listItem.Text.Length > 0 Then
                ' Upper-casing merges names such as 'anna' and 'Anna' under the single letter 'A'.
                letter = listItem.Text.Substring(0, 1).ToUpper
                If Not letters.ContainsKey(letter) Then
                    letters.Add(letter, letter)
                End If
            End If
        Next

        ' Sorts the distinct letters so the strip reads in alphabetical order.
        Dim orderedDictionary = letters.OrderBy(Function(entry) entry.Value).ToDictionary(Function(pair) pair.Key, Function(pair) pair.Value)

        For Each row In orderedDictionary
            ' Each letter is preceded by a line break, so the text starts with an empty line and
            ' then holds one letter per line; AlphabetLabel_MouseUp removes these breaks before it
            ' maps a click to a letter.
            indexText += vbCrLf & row.Value
        Next
        AlphabetLabel.Text = indexText
        ' Forces an immediate repaint so the new strip shows before any further work on the UI
        ' thread.
        Me.Refresh()
    End Sub


    Private Sub ContactsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then
            EditButton_Click(EditButton, Nothing)
        ElseIf e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then
            AddButton_Click(AddButton, Nothing)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then

            DeleteButton_Click(DeleteButton, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Prepares the detail browser before any contact is shown: it loads an empty document, waits
    ''' for it, then opens a fresh document and writes the style template whose empty body
    ''' ShowContactDetails later fills.
    ''' </summary>
    Private Sub ContactsForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Layout is suspended while texts and visibility change, so the form lays itself out once,
        ' at ResumeLayout.
        Me.SuspendLayout()
        ApplyLocalizedText()
        ' The toolbar follows the export permission, overriding the read-only choice that
        ' ApplyLocalizedText has just made.
        ToolbarPanel.Visible = _canExport
        DetailsBrowser.ObjectForScripting = Me
        DetailsBrowser.DocumentText = ""
        ' WebBrowser loads asynchronously. This loop pumps messages with DoEvents and sleeps 10 ms
        ' per pass until ReadyState is Complete, because Document cannot be written before then;
        ' other queued events, user input included, can run during the wait.
        While DetailsBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' OpenNew(False) replaces the current document without adding a history entry, and the
        ' template is then written into it.
        DetailsBrowser.Document.OpenNew(False)
        DetailsBrowser.Document.Write(BuildHtmlTemplate().ToString)
        ' Waits again so that the template is fully parsed before any caller sets Body.InnerHtml.
        While DetailsBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Dim handle As IntPtr = New IntPtr(1)
        Me.ResumeLayout()
    End Sub

    '* Load Contacts list by selected category
    Public Sub LoadContacts(Optional ByVal firstLetterCode As Integer = -1)
        Dim query As String = ""
        Dim recordText As String = ""
        Dim table As DataTable = Nothing
        Dim recordId As UInt64 = 0
        Dim labelFilter As String = ""
        Dim newItem As ListViewItem = Nothing
        Dim counter As Integer = 0

        ' The filter is read from MainForm's selection on every load, so the list always matches
        ' the label chosen there; 0, 9998 and 9999 keep the meanings listed at GroupFilter.
        GroupFilter = MainForm.GetSelectedId(False)
        ContactList.Items.Clear()
        ' Archive mode is decided before 9999 is rewritten below. The archive button gets one
        ' image and tooltip in the normal views and another in the archive view, where the same
        ' button calls RemoveContact with 0 instead of 2.
        _archiveView = (GroupFilter = 9998)
        If Not _archiveView Then
            ArchiveButton.BackgroundImage = My.Resources.archive20
            HintProvider.SetToolTip(ArchiveButton, Localization.GetText("w0738", ""))
        Else
            ArchiveButton.BackgroundImage = My.Resources.Fetch20
            HintProvider.SetToolTip(ArchiveButton, Localization.GetText("w0739", ""))
        End If

        ' Clears the detail pane because the selection is about to be lost; the check avoids
        ' touching Body before the browser has a document.
        If DetailsBrowser.Document IsNot Nothing Then
            DetailsBrowser.Document.Body.InnerHtml = ""
        End If

        Select Case GroupFilter
            '* Для контактов без категории
            Case 0
                ' Label 0 matches records whose label column s is empty, NULL or '0'.
                labelFilter = " and (s='' or s is null or s='0')"
            Case 9998, 9999
                labelFilter = ""
            Case Else
                ' Matches the label id as a whole space-separated token. With s = '3 12' the
                ' padded text ' 3 12 ' contains ' 12 ', so filter 12 matches, while filter 1 looks
                ' for ' 1 ' and does not. GroupFilter is an Integer, so only a number reaches the
                ' SQL text.
                labelFilter = " and instr(' '||s||' ',' " & GroupFilter.ToString & " ')"
        End Select

        ' From here on 9999 (all contacts) is stored as 0, so later comparisons of GroupFilter see
        ' 0 for both the 'no label' view and the 'all' view.
        If GroupFilter = 9999 Then
            GroupFilter = 0
        End If

        '* Filter by first letter
        Dim letterFilter As String = ""
        ' Values of 30 or less, including the default -1, mean no letter filter. Otherwise only
        ' records whose stored first-letter code i is at least this code are listed, so a click on
        ' 'M' (code 109 for 'm') lists names from m onward.
        If firstLetterCode > 30 Then
            letterFilter = " and i>=" & firstLetterCode
        End If


        Dim fields() As String = Nothing
        Dim status As String = "0"
        Dim recordKind As Byte = 0
        ' The normal views query status 0 and the archive view status 2, the same numbers
        ' ArchiveButton_Click passes to RemoveContact.
        If _archiveView Then
            status = "2"
        End If
        ' The SQL is the configured text for key c4529, followed directly by the status, the
        ' record type 11 and the two filters.
        query = AppConfig.GetQueryByKey("c4529") & status & " and p=11" & letterFilter & labelFilter & ";"
        table = Database.QueryTable(query, "")
        For Each row As DataRow In table.Rows

            recordId = CULng(row.Item("a"))

            ' The decrypted title starts with one character whose code is the record kind,
            ' followed by fields separated by Chr(17). A record whose title decrypts to an empty
            ' string is not listed.
            recordText = CipherHelper.DecryptTitle(recordId, 11, CStr(row.Item("f")), 1, -1, False, True)
            If Len(recordText) > 0 Then
                ' The kind must fit in a Byte; EditButton_Click and RemoveContact read it back
                ' from SubItems(0).Tag and pass it to CipherHelper.CanWrite.
                recordKind = CByte(Asc(recordText.Substring(0, 1)))

                recordText = recordText.Substring(1)
                fields = Split(recordText, Chr(17))


                ' The item key is the record id as text, which lets AddButton_Click find a contact
                ' with Items.Item(key); only the first Chr(17) field is shown.
                newItem = ContactList.Items.Add(recordId.ToString, fields(0), 0)
                '** Save icon type
                newItem.SubItems(0).Tag = recordKind
                '** Save record id in list
                newItem.Tag = recordId.ToString
            End If

        Next
        table = Nothing
        ' Sorts the whole list by display text in ascending order once it is filled.
        ContactList.Sorting = SortOrder.Ascending
        ContactList.Sort()
        ' The selection is cleared and the Files tab removed so that no earlier contact's files
        ' stay visible; ContactList_SelectedIndexChanged adds the tab back when a contact is
        ' chosen.
        ContactList.SelectedItems.Clear()
        MainTabs.TabPages.Remove(FilesTab)
        UpdateButtons()
        ContactList.Refresh()

        ' The strip is rebuilt from the filtered list, so after a letter click it shows only the
        ' letters of names at or after that letter.
        BuildAlphabetIndex()
    End Sub

    Private Sub ContactList_DoubleClick(sender As Object, e As EventArgs) Handles ContactList.DoubleClick
        ' Double-clicking a row opens the edit dialog for the selected contact.
        EditButton_Click(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Runs on every selection change. With a selection it records SelectedContactId, draws the
    ''' details, restores the Files tab if it was removed, points FilesView at this contact and
    ''' loads its files. The count starts at 0, so without a selection, or after an error, the Files
    ''' caption shows no count.
    ''' </summary>
    Private Sub ContactList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ContactList.SelectedIndexChanged
        Dim fileCount As Integer = 0
        If ContactList.SelectedItems.Count > 0 Then
            Try
                ' The item Tag holds the record id as text, set by LoadContacts.
                SelectedContactId = CULng(ContactList.SelectedItems(0).Tag)
                ShowContactDetails(CStr(SelectedContactId))
                ' Once Files is removed only the details tab is left, so a count of 1 means the
                ' Files tab must be added back.
                If MainTabs.TabPages.Count = 1 Then
                    MainTabs.TabPages.Add(FilesTab)
                End If
                ' FilesView is told which form and folder id it works for before its files are
                ' loaded; the contact id serves both as the folder id and as the owner id in the
                ' call.
                FilesView._activeForm = Me
                FilesView._currentFolderId = SelectedContactId
                fileCount = FilesView.LoadStoredFiles(SelectedContactId, 11, SelectedContactId, 0)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
        FileTabCaption(fileCount)
    End Sub

    ''' <summary>
    ''' With 3 files the tab shows the base caption followed by ' (n=3)'; with 0 files it shows the
    ''' base caption alone.
    ''' </summary>
    Public Sub FileTabCaption(ByVal fileCount As Integer)
        If fileCount = 0 Then
            FilesTab.Text = _filesTabCaption
        Else
            FilesTab.Text = _filesTabCaption & " (n=" & fileCount.ToString & ")"
        End If

    End Sub

    ''' <summary>
    ''' Returns the fixed page skeleton, with a UTF-8 charset, IE 10 document mode and the styles
    ''' the detail HTML uses. Its body is empty so that ShowContactDetails can fill it through
    ''' Body.InnerHtml.
    ''' </summary>
    Private Function BuildHtmlTemplate() As StringBuilder

        Dim page As StringBuilder = New StringBuilder
        page.Append("<html><head>")
        page.Append("<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />")
        page.Append("<meta http-equiv=""X-UA-Compatible"" content=""IE=10"" >")
        page.Append("<style>")
        page.Append("body{font-family:Verdana,Arial,Helvetica;font-size:10pt;line-height: 100%;}")
        page.Append("ol,ul {margin-top:3px;margin-bottom:3px;margin-left:40px;}")
        page.Append("p {margin-top:0px;margin-bottom:0px;}")
        page.Append("table{margin-top:0px;margin-bottom:0px;font-size:10pt;}")
        page.Append("tr{padding-top:0px;padding-bottom:0px;}")
        page.Append("td{font-size:0.8em;padding-left:5px;padding-right:5px;vertical-align:top;}")
        page.Append("img.icn12{border:none;margin-left:10px;margin-bottom:0px;width:12px;height:12px;}")
        page.Append("input.icn12{border:none;margin-left:10px;margin-bottom:0px;width:12px;height:12px;}")
        page.Append("</style>")
        page.Append("</head>")
        page.Append("<body></body></html>")

        Return page
    End Function

    ''' <summary>
    ''' Reads the record whose id is in SelectedContactId and renders it as HTML in DetailsBrowser.
    ''' A section appears only for a non-empty field. Multi-value fields are split into items by
    ''' Chr(17) and each item into parts by Chr(31), normally a label and then a value. Values are
    ''' encoded with HtmlText, and the notes field is escaped by its own replacements.
    ''' </summary>
    Private Sub ShowContactDetails(ByVal contactKey As String)
        Dim csql As String = ""
        Dim table As DataTable = Nothing

        csql = AppConfig.GetQueryByKey("c4535") & (SelectedContactId).ToString & ";"
        table = Database.QueryTable(csql, "")
        ' If no row has this id, the pane is left as it was.
        If table.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim row As DataRow = table.Rows(0)
        '* Current record data (old)
        Dim contact As New CipherHelper.ContactRecord

        ' The details are drawn only when the record decrypts and its category field passes IsLevelAllowed.
        ' Otherwise the browser is reset to the blank template.
        If CipherHelper.DecryptRecord(row.Item("b").ToString, 11, contact.c3767, contact.c2018, SelectedContactId) > 0 AndAlso DateHelper.IsLevelAllowed(contact.c3767(1)) Then
            ' _contactLabels feeds the label line below, and EditButton_Click compares
            ' _contactCategory with the dialog's result after the dialog closes.
            _contactLabels = row.Item("s").ToString
            _contactCategory = CInt(contact.c3767(1))

            Dim titleText As String = ""
            Dim subtitleText As String = ""
            '* Display Contact data in Grid by Category
            Dim html As StringBuilder = New StringBuilder
            Dim idx As Integer = 0

            Dim items() As String = Nothing
            Dim pair() As String = Nothing

            Dim link As String = ""

            Dim imageFolder As String = Application.ExecutablePath.Substring(0, InStrRev(Application.ExecutablePath, "\", , CompareMethod.Text)) & "img\"
            ' A prefix or suffix joined to its space is exactly one character long when the field
            ' is empty, and it is then dropped.
            Dim prefix As String = contact.c3767(11) & " "
            Dim suffix As String = " " & contact.c3767(12)
            If Len(prefix) = 1 Then
                prefix = ""
            End If
            If Len(suffix) = 1 Then
                suffix = ""
            End If

            ' If the browser has no document, a blank page is loaded and the template written
            ' again so that Body exists for the assignments below.
            If DetailsBrowser.Document Is Nothing Then
                DetailsBrowser.Navigate("about:blank")
                While DetailsBrowser.ReadyState <> WebBrowserReadyState.Complete
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                End While
                DetailsBrowser.Document.Write(BuildHtmlTemplate().ToString())
            End If
            ' Nothing is drawn when the list has no selection, for example after the list has been
            ' reloaded.
            If ContactList.SelectedIndices.Count = 0 Then
                DetailsBrowser.Document.Body.InnerHtml = ""
            Else
                ' The heading appears when the given name (4), the family name (6) or the company
                ' (32) is present. It reads prefix (11), 'Family, ', given name, additional name
                ' (5) and suffix (12), the fields the import fills from those Google columns.
                If contact.c3767(4).Length + contact.c3767(6).Length + contact.c3767(32).Length > 0 Then
                    html.Append("<h3 style=""line-height: 120%"">")
                    If contact.c3767(11).Length > 0 Then
                        html.Append(HtmlText(contact.c3767(11)) & " ")
                    End If
                    If contact.c3767(6).Length > 0 Then
                        html.Append(HtmlText(contact.c3767(6)) & ", ")
                    End If
                    If contact.c3767(4).Length > 0 Then
                        html.Append(HtmlText(contact.c3767(4)) & " ")
                    End If
                    If contact.c3767(5).Length > 0 Then
                        html.Append(HtmlText(contact.c3767(5)) & " ")
                    End If
                    If contact.c3767(12).Length > 0 Then
                        html.Append(HtmlText(contact.c3767(12)) & " ")
                    End If
                    ' The opening h3 tag is exactly 30 characters long, so a length of 30 means no
                    ' name part was added; the company in field 32 is then shown between dashes
                    ' instead.
                    If html.Length = 30 Then
                        If contact.c3767(32).Length > 0 Then
                            html.Append(" - " + HtmlText(contact.c3767(32)) & " -")
                        End If
                    End If
                    ' Removes the trailing ', ' left when the family name is the last part
                    ' written, so 'Lee, ' becomes 'Lee'. A heading that ends with the space after
                    ' any other part is kept.
                    If html.Chars(html.Length - 2) = "," Then
                        html.Remove(html.Length - 2, 2)
                    End If
                    html.Append("</h3>")
                End If

                ' The label names come from the CategoryList bound to MainForm's category combo.
                Dim categories As CategoryList = CType(MainForm.CategoryCombo.ComboBox.DataSource, CategoryList)
                ' _contactLabels holds label ids separated by spaces; an id that GetDisplayName
                ' rejects is skipped by the empty Catch.
                Dim labelIds() As String = Split(Trim(_contactLabels), " ")
                Dim labelNames As String = ""
                For _i = 0 To labelIds.Length - 1
                    Try
                        labelNames += ", " & HtmlText(categories.GetDisplayName(labelIds(_i)))
                    Catch exComboRemoveFavorite As Exception
                    End Try
                Next
                ' Each name was added after ', ', so Substring(2) drops only the first separator:
                ' ', Work, Family' becomes 'Work, Family'. If no name was found, the localized
                ' placeholder is shown between angle brackets.
                If labelNames.Length > 1 Then
                    labelNames = labelNames.Substring(2)
                Else
                    labelNames = "< " & Localization.GetText("w0008", "") & " >"
                End If
                html.Append("<p style=""font-size:0.8em;font-decoration:italic;padding-left:50px;"">" & labelNames & "<br /><br /></p>" & vbCrLf)

                ' Occupation (19) and company (32) form a small block; either one alone is enough
                ' to show it.
                If contact.c3767(19).Length + contact.c3767(32).Length > 0 Then
                    html.Append("<table width=""90%"">" + vbCrLf)
                    If contact.c3767(19).Length > 0 Then
                        html.Append("<tr><td>" & HtmlText(contact.c3767(19)) & "</td></tr>" + vbCrLf)
                    End If
                    If contact.c3767(32).Length > 0 Then
                        html.Append("<tr><td><strong>" & HtmlText(contact.c3767(32)) & "</strong></td></tr>" + vbCrLf)
                    End If
                    html.Append("</table>" + vbCrLf)
                End If

                ' The block of dates and identifiers: the field exported in the ID column (31),
                ' the birthday (17) and the event list (29).
                If contact.c3767(17).Length + contact.c3767(29).Length + contact.c3767(31).Length > 0 Then
                    html.Append("<table width=""90%"">" + vbCrLf)
                    If contact.c3767(31).Length > 0 Then
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">ID</span></td><td class=""td2"">" & HtmlText(contact.c3767(31)) & "</td></tr>" + vbCrLf)
                    End If
                    If contact.c3767(17).Length > 0 Then
                        ' Fields 17 and 29 hold dates, and DateText parses them with the current
                        ' culture. A value it cannot parse raises an exception that reaches the
                        ' caller's handler.
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & Localization.GetText("w2194", "") & "</span></td><td class=""td2"">" & DateText(contact.c3767(17)) & "</td></tr>" + vbCrLf)
                    End If
                    If contact.c3767(29).Length > 0 Then

                        ' Each event item holds a label and a date separated by Chr(31); the date
                        ' is shown through DateText.
                        items = Split(contact.c3767(29), Chr(17))
                        For d = 0 To items.Length - 1
                            pair = Split(items(d), Chr(31))
                            html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2"">" & DateText(pair(1)) & "</td></tr>" + vbCrLf)
                        Next
                    End If
                    html.Append("</table>" + vbCrLf)
                End If

                ' Relations (field 26) are shown as label and value pairs under their own title.
                If contact.c3767(26).Length > 0 Then
                    html.Append("<br /><span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w0673", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(26), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2"">" & HtmlText(pair(1)) & "</td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Phones (field 23), one row per item with its label and number.
                If contact.c3767(23).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w0612", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(23), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td>")
                        html.Append("<td class=""td2"">" & HtmlText(pair(1)))
                        html.Append("</td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Internet phones (field 30). A 'skype' label adds a call link, and any label
                ' containing 'msn' adds an icon link.
                If contact.c3767(30).Length > 0 Then
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">VOIP - Internet " & Localization.GetText("w0612", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)
                    items = Split(contact.c3767(30), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td>")
                        html.Append("<td class=""td2"">")
                        html.Append(HtmlText(pair(1)))

                        If pair(0).ToLower = "skype" Then
                            html.Append(" <a href='skype:" & HtmlText(pair(1)) & "?call'>" & HtmlText(pair(1)) & "</a>")
                        ElseIf InStr(pair(0).ToLower, "msn") > 0 Then
                            html.Append(" <a href=""msnim:voice?contact=" & HtmlText(pair(1)) & """ target=""_blank""><img src=""file:///" & imageFolder & "im-msn.png"" width=""12"" height=""12"" border=""0"" /></a>")
                        End If
                        html.Append("</td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' E-mail addresses (field 21), each shown as a mailto link.
                If contact.c3767(21).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w0142", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(21), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2""><a href=""mailto: " & HtmlText(pair(1)) & """>" & HtmlText(pair(1)) & "</a></td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Websites (field 27), each linked in a new window.
                If contact.c3767(27).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w2185", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(27), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        link = pair(1)
                        If pair(1).Length > 3 Then
                            If pair(1).Substring(0, 4).ToLower <> "http" Then
                                link = "http://" & pair(1)
                            End If
                        End If
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2""><a href=""" & HtmlText(link) & """ target=""_blank"">" & HtmlText(pair(1)) & "</a></td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Instant messengers (field 22) have three parts per item: type, service and
                ' address. The service picks the link scheme and icon, and an unknown service
                ' shows the address without a link.
                If contact.c3767(22).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">IM - Instant Messenger</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(22), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        Try
                            html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(1)) & "</span></td>")
                            html.Append("<td class=""td2"">" & HtmlText(pair(2)))
                            If pair(1).ToLower = "skype" Then
                                html.Append(" <a href=""skype:" & HtmlText(pair(2)) & "?chat"" target=""_blank""><img src=""file:///" & imageFolder & "skypeblu16.png"" width=""12"" height=""12"" border=""0"" /></a>")
                            ElseIf pair(1).ToLower = "yahoo" Then
                                html.Append(" <a href=""ymsgr:sendim?" & HtmlText(pair(2)) & """ target=""_blank""><img src=""file:///" & imageFolder & "yahoo16.png"" width=""12"" height=""12"" border=""0"" /></a>")
                            ElseIf InStr(pair(1).ToLower, "msn") > 0 Then
                                html.Append(" <a href=""msnim:chat?contact=" & HtmlText(pair(2)) & """ target=""_blank""><img src=""file:///" & imageFolder & "im-msn.png"" width=""12"" height=""12"" border=""0"" /></a>")
                            ElseIf InStr(pair(1).ToLower, "aim") > 0 Then
                                html.Append(" <a href=""aim:goIM?screenname=" & HtmlText(pair(2)) & """ target=""_blank""><img src=""file:///" & imageFolder & "aim16.png"" width=""12"" height=""12"" border=""0"" /></a>")
                            ElseIf InStr(pair(1).ToLower, "google talk") > 0 Then
                                html.Append(" <a href=""gtalk:chat?jid=" & HtmlText(pair(2)) & """ target=""_blank""><img src=""file:///" & imageFolder & "gtalk16.png"" width=""12"" height=""12"" border=""0"" /></a>")
                            End If
                            html.Append("</td></tr>" + vbCrLf)
                        Catch exIm As Exception
                            ' An item with fewer than three parts ends up here, and a row is built
                            ' from its first two parts.
                            html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td>" & HtmlText(pair(1)) & "</td></tr>" + vbCrLf)
                        End Try
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Addresses (field 24) show the label and the second part, with line breaks turned
                ' into <br />. An item without a second part shows only its label.
                If contact.c3767(24).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w0347", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)

                    items = Split(contact.c3767(24), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2"">")
                        If pair.Length > 1 Then
                            html.Append(HtmlText(pair(1)).Replace(vbCrLf, "<br />"))
                        End If
                        html.Append("</td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Custom fields (field 28) are label and value pairs under their own localized
                ' title.
                If contact.c3767(28).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w4066", "") & "</span>")
                    html.Append("<table width=""90%"">" + vbCrLf)
                    items = Split(contact.c3767(28), Chr(17))
                    For idx = 0 To items.Length - 1
                        pair = Split(items(idx), Chr(31))
                        html.Append("<tr><td width=""30%""><span style=""font-style: italic;font-weight:bold;font-size: 0.8em;color:#888888;"">" & HtmlText(pair(0)) & "</span></td><td class=""td2"">" & HtmlText(pair(1)) & "</td></tr>" + vbCrLf)
                    Next
                    html.Append("</table>" + vbCrLf)
                End If

                ' Notes (field 20) are escaped here by replacing < and > and turning CrLf, CR and
                ' LF into <br />. CrLf is replaced first so that it gives one break, not two.
                If contact.c3767(20).Length > 0 Then
                    html.Append("<hr />")
                    html.Append("<span style=""line-height: 110%;font-weight:bold;font-size: 1.0em;"">" & Localization.GetText("w0201", "").Replace(" 1", "") & "</span>")
                    html.Append("<table width=""90%"" style=""line-height: 100%;font-family:Verdana;font-size: 0.9em;"">" + vbCrLf)

                    html.Append("<tr><td>" & contact.c3767(20).Replace("<", "&lt;").Replace(">", "&gt;").Replace(vbCrLf, "<br />").Replace(vbCr, "<br />").Replace(vbLf, "<br />") & "</td></tr>" + vbCrLf)
                    html.Append("</table>" + vbCrLf)
                End If
                ' If MSHTML rejects the markup, the pane is cleared instead of keeping the
                ' previous contact's details.
                Try
                    DetailsBrowser.Document.Body.InnerHtml = html.ToString()
                Catch ex As Exception
                    DetailsBrowser.Document.Body.InnerHtml = ""
                End Try
            End If
        Else
            ' Uses the same wait as form load; the template can be written only after about:blank
            ' has finished loading.
            DetailsBrowser.Navigate("about:blank")
            While DetailsBrowser.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
            DetailsBrowser.Document.Write(BuildHtmlTemplate().ToString())
        End If

    End Sub

    ''' <summary>
    ''' Pads the title with dashes so that the title and its dashes take 20 characters after the
    ''' prefix: 'Phone' gets 15 dashes. A 20-character title gets none, and a longer title gives
    ''' StrDup a negative count, which raises an ArgumentException.
    ''' </summary>
    Private Function FormatSectionTitle(ByVal title As String) As String
        Return "---- " & title & " " & StrDup(20 - Len(title), "-")
    End Function

    ''' <summary>
    ''' A date of the card. A date without a year, --MM-DD as Google writes a birthday, shows as
    ''' day and month.
    ''' </summary>
    Private Shared Function DateText(ByVal value As String) As String
        ' The leading '--' is cut to '-' and '2000' is put in front, so '--04-15' parses as
        ' 2000-04-15 and the 'M' format shows month and day in the current culture. 2000 is a leap
        ' year, so '--02-29' parses as well.
        If value.StartsWith("--") Then Return Format(CDate("2000" & value.Substring(1)), "M")
        ' Any other value is parsed by CDate, and the String return type turns the Date back into
        ' text in the current culture's format.
        Return CDate(value)
    End Function

    ''' <summary>
    ''' Encodes &lt;, &gt;, &amp; and quotes, so 'A &amp; B' becomes 'A &amp;amp; B' and stored text
    ''' cannot add markup to the detail page.
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As String) As String
        Return Global.System.Net.WebUtility.HtmlEncode(value)
    End Function

    ''' <summary>
    ''' Add needs only the export permission; Edit, Delete and Archive also need at least one listed
    ''' contact. An empty list also blanks the detail browser.
    ''' </summary>
    Private Sub UpdateButtons()

        Dim hasItems As Boolean = (ContactList.Items.Count > 0)

        AddButton.Visible = _canExport
        EditButton.Visible = hasItems And _canExport
        DeleteButton.Visible = hasItems And _canExport

        ArchiveButton.Visible = hasItems And _canExport

        '* Clear HTML
        If hasItems = False Then
            DetailsBrowser.Navigate("about:blank")
        End If
    End Sub

    ''' <summary>
    ''' Lets other forms trigger the toolbar: 1 adds, 2 edits, 3 runs the archive button and 4
    ''' deletes; any other number does nothing. Each handler gets Nothing as its sender and
    ''' arguments, which none of them reads.
    ''' </summary>
    Public Sub RunToolbarAction(ByVal action As Integer)

        Select Case action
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

    ''' <summary>
    ''' Creates a contact through ContactForm. The permission is checked here as well because the
    ''' shortcut keys and RunToolbarAction reach this method even when the button is hidden.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If Not DateHelper.HasPermission(11) Then
            DateHelper.ShowPermissionDenied()
            Exit Sub
        End If
        ' Clears the files list and the detail pane first, so the modal dialog does not open over
        ' the previous contact's data.
        FilesView.FileList.Items.Clear()
        MainTabs.TabPages.Remove(FilesTab)
        DetailsBrowser.Navigate("about:blank")
        While DetailsBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        DetailsBrowser.Document.Write(BuildHtmlTemplate().ToString())

        Dim contactDialog As New ContactForm
        Me.Cursor = Cursors.WaitCursor

        With contactDialog
            Me.Cursor = Cursors.WaitCursor
            ' The dialog gets the current label as NextKey, with 9999 ('all') turned into 0.
            If GroupFilter = 9999 Then
                .NextKey = 0
            Else
                .NextKey = GroupFilter
            End If

            ' ContactId 0 asks the dialog for a new record, and after OK the code reads the saved
            ' contact's id back from ContactId.
            .ContactId = 0
            If contactDialog.ShowDialog() = DialogResult.OK Then
                SelectedContactId = .ContactId
                ' Reloading rebuilds the list, and the new contact is then selected through its
                ' key, which fires ContactList_SelectedIndexChanged and shows its details. The
                ' contact is not selected when the current filter hides it.
                LoadContacts()

                If ContactList.Items.Count > 0 Then
                    If SelectedContactId <> 0 AndAlso ContactList.Items.Item(SelectedContactId.ToString) IsNot Nothing Then
                        ContactList.Items.Item(SelectedContactId.ToString).Selected = True
                    End If
                End If
            End If
            .Dispose()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens ContactForm for the selected contact. Nothing happens when CanWrite refuses the
    ''' record's kind or the application is read-only.
    ''' </summary>
    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click

        If ContactList.SelectedItems.Count = 0 Then
            MessageBox.Show(Localization.GetText("w2634", ""))
            Exit Sub
        End If
        Dim selectedItem As ListViewItem = ContactList.SelectedItems(0)
        ' Or evaluates both sides, and either one being true ends the edit without a message.
        If Not CipherHelper.CanWrite(11, CByte(selectedItem.SubItems(0).Tag), False) Or AppSettings.IsReadOnly = True Then
            Exit Sub
        End If
        Dim contactDialog As New ContactForm

        Try
            With contactDialog
                ' Read before the dialog opens, and compared with 9999 in the reload decision
                ' below.
                Dim previousFilter As Integer = MainForm.GetSelectedId(False)
                Me.Cursor = Cursors.WaitCursor
                If GroupFilter = 9999 Then
                    .NextKey = 0
                Else
                    .NextKey = GroupFilter
                End If
                .ContactId = CULng(ContactList.SelectedItems(0).Tag)
                .DisplayName = ContactList.SelectedItems(0).Text

                .tabPage1.AutoScroll = True
                If contactDialog.ShowDialog() = DialogResult.OK Then
                    Dim refreshDetails As Boolean = True
                    ' The list is reloaded when the display name changed, when the contact no
                    ' longer belongs in the current view, or when the dialog's HeirStatus differs
                    ' from _contactCategory. A contact leaves the 'no label' view (GroupFilter 0,
                    ' unless the filter read before the dialog was 9999) once it has labels, and a
                    ' label view once that id is no longer a space-separated token of
                    ' SelectedCategories, as with view 12 and categories '3 7'. Otherwise only the
                    ' details are redrawn.
                    If .DisplayName <> selectedItem.Text Or ((previousFilter <> 9999 And .SelectedCategories <> "" And GroupFilter = 0) Or (GroupFilter <> 0 And InStr(" " & .SelectedCategories & " ", " " & GroupFilter.ToString & " ") = 0)) Or .HeirStatus <> _contactCategory Then
                        LoadContacts()
                        BuildAlphabetIndex()
                        refreshDetails = False
                    End If
                    If refreshDetails = True Then
                        ' Calling the selection handler directly redraws the details and the file
                        ' count of the contact that is still selected.
                        ContactList_SelectedIndexChanged(Nothing, Nothing)
                    End If

                End If
                .Dispose()
            End With
        Catch exEdit As Exception
            ' Any failure during the dialog round trip restores the cursor and shows the exception
            ' message.
            Me.Cursor = Cursors.Default
            MessageBox.Show(exEdit.Message)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Changes the status of the selected contact through Database.SetStatus and removes it from
    ''' the list without a reload. DeleteButton passes 1, and the archive button passes 2 in the
    ''' normal views and 0 in the archive view; only 1 asks for confirmation.
    ''' </summary>
    Public Sub RemoveContact(ByVal action As Integer)

        If ContactList.SelectedItems.Count = 0 Then
            MessageBox.Show(Localization.GetText("w2634", ""))
            Exit Sub
        End If
        Dim selectedItem As ListViewItem = ContactList.SelectedItems(0)
        If Not CipherHelper.CanWrite(11, CByte(selectedItem.SubItems(0).Tag), False) Then
            Exit Sub
        End If
        With ContactList
            Try
                SelectedContactId = CULng(selectedItem.Tag)
                ' The index is taken before the removal so that a neighbour can be selected
                ' afterwards.
                Dim index As Integer = .Items.IndexOf(selectedItem)

                If action = 1 Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter cancels the
                    ' delete.
                    If MsgBox(selectedItem.Text & " - " & Localization.GetText("w0006", ""), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                Database.SetStatus(SelectedContactId, action, "", True)
                .Items.Remove(selectedItem)
                ' Selects a neighbour. In a list of 5, removing the last item (index 4) selects
                ' the new last item, removing index 0 selects the new first item and removing
                ' index 2 selects index 1, the item above. The selection fires
                ' ContactList_SelectedIndexChanged, which draws that contact.
                If .Items.Count > 0 Then
                    If index >= .Items.Count Then
                        .Items.Item(.Items.Count - 1).Selected = True
                    ElseIf index = 0 Then
                        .Items.Item(0).Selected = True
                    Else
                        .Items.Item(index - 1).Selected = True
                    End If
                End If
                UpdateButtons()
                ' An empty list is reloaded from the database, which also rebuilds the letter
                ' strip and clears the detail pane.
                If .Items.Count = 0 Then
                    LoadContacts()
                End If
                MainForm.StopButton.Enabled = Not _archiveView
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End With
    End Sub


    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        RemoveContact(1)
    End Sub
    ''' <summary>
    ''' Passes 0 in the archive view and 2 elsewhere, the same numbers LoadContacts queries as
    ''' status for the normal view and for the archive view.
    ''' </summary>
    Private Sub ArchiveButton_Click(sender As Object, e As EventArgs) Handles ArchiveButton.Click
        If _archiveView Then
            RemoveContact(0)
        Else
            RemoveContact(2)
        End If

    End Sub

    '*** Select item by record id 
    Public Sub SelectContactById(ByVal recordId As UInt64)

        ' Moves MainForm's category combo to its first entry before searching; the search itself
        ' looks only at the items already in the list.
        MainForm.CategoryCombo.SelectedIndex = 0
        With ContactList
            If .Items.Count > 0 Then
                For j = 0 To .Items.Count - 1
                    ' Compares the Tag text with the id text and selects the first match,
                    ' scrolling it into view; an id that is not listed selects nothing.
                    If .Items(j).Tag.ToString = recordId.ToString Then
                        .Items(j).Selected = True
                        .Items(j).EnsureVisible()
                        Exit For
                    End If
                Next
            End If
        End With
    End Sub

    '* Export  label contacts
    Public Sub ExportCsv(Optional ByVal sSep As String = ",")
        '-------
        Dim csql As String = ""
        Dim recordText As String = ""
        Dim summaryText As String = ""
        Dim decodedText As String = ""
        Dim table As DataTable = Nothing
        Dim recordId As UInt64 = 0
        Dim labelFilter As String = ""
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim groupFilterValue As Integer = 9999

        '** Type of export file (the places for inline translation)
        Dim exTypeFile = "csv"

        Dim lst As String = ""
        Dim headerFields() As String = Nothing
        Dim headerValues() As String = Nothing


        Dim lastIndex As Integer = -1

        ' Builds the whole CSV in memory, with a header of 96 Google column names and one row for
        ' each record that decrypts and passes IsLevelAllowed. The text is written only after the
        ' user picks a file.
        Dim csvText As New StringBuilder
        '*** write title
        lst = Localization.GetText("w2856", "")

        ' The view selected in MainForm decides the label filter, using the same SQL fragments as
        ' LoadContacts, and which localized message asks for confirmation; 'all' (9999) has its
        ' own message.
        groupFilterValue = MainForm.GetSelectedId(False)
        Select Case groupFilterValue
            Case 0
                '* Только для контактов без категории
                labelFilter = " and (s='' or s is null or s='0')"
            Case 9999
                labelFilter = ""
                lst = Localization.GetText("w0857", "")
            Case Else
                '* Выбранная категория контактов
                labelFilter = " and instr(' '||s||' ',' " & groupFilterValue.ToString & " ')"
        End Select

        ' Cancel ends the export before any query runs.
        If MsgBox(lst, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        exTypeFile = "csv"

        '** Для всех контактов
        csql = AppConfig.GetQueryByKey("c4526") & (11).ToString & labelFilter & ";"
        table = Database.QueryTable(csql, "")

        '*** Fix field list 
        Dim maxCounts(9) As Integer
        Dim itemCount As Integer = 0
        Dim contact As CipherHelper.ContactRecord


        ' First pass: maxCounts(k) gets the largest number of Chr(17)-separated items found in
        ' field 21 + k over all allowed records, so a contact with three e-mails makes
        ' maxCounts(0) at least 3. The second pass decrypts each record again.
        For Each row As DataRow In table.Rows
            contact = New CipherHelper.ContactRecord
            If CipherHelper.DecryptRecord(row.Item("b").ToString, 11, contact.c3767, contact.c2018, CULng(row.Item("a"))) > 0 AndAlso DateHelper.IsLevelAllowed(contact.c3767(1)) Then
                For i = 21 To 30
                    If contact.c3767(i) <> "" Then
                        itemCount = Split(contact.c3767(i), Chr(17)).Length
                        If maxCounts(i - 21) < itemCount Then
                            maxCounts(i - 21) = itemCount
                        End If
                    End If
                Next
            End If
        Next

        ' The header holds the Google column names the import reads back, one for each value below.
        headerFields = Split("Name,Given Name,Additional Name,Family Name,Yomi Name,Given Name Yomi,Additional Name Yomi,Family Name Yomi,Name Prefix,Name Suffix,Initials,Nickname," &
            "Short Name,Maiden Name,Birthday,Gender,Occupation,Notes,E-mail 1 - Type,E-mail 1 - Value,E-mail 2 - Type,E-mail 2 - Value,E-mail 3 - Type,E-mail 3 - Value," &
            "Phone 1 - Type,Phone 1 - Value,Phone 2 - Type,Phone 2 - Value,Phone 3 - Type,Phone 3 - Value,Phone 4 - Type,Phone 4 - Value,Phone 5 - Type,Phone 5 - Value,Phone 6 - Type,Phone 6 - Value," &
            "Address 1 - Type,Address 1 - Formatted,Address 1 - Street,Address 1 - City,Address 1 - PO Box,Address 1 - Region,Address 1 - Postal Code,Address 1 - Country,Address 1 - Extended Address,Address 2 - Type,Address 2 - Formatted,Address 2 - Street," &
            "Address 2 - City,Address 2 - PO Box,Address 2 - Region,Address 2 - Postal Code,Address 2 - Country,Address 2 - Extended Address,Address 3 - Type,Address 3 - Formatted,Address 3 - Street,Address 3 - City,Address 3 - PO Box,Address 3 - Region," &
            "Address 3 - Postal Code,Address 3 - Country,Address 3 - Extended Address,Address 4 - Type,Address 4 - Formatted,Address 4 - Street,Address 4 - City,Address 4 - PO Box,Address 4 - Region,Address 4 - Postal Code,Address 4 - Country,Address 4 - Extended Address," &
            "Organization 1 - Type,Organization 1 - Name,Organization 1 - Yomi Name,Organization 1 - Title,Organization 1 - Department,Organization 1 - Symbol,Organization 1 - Location,Organization 1 - Job Description,Website 1 - Type,Website 1 - Value,Custom Field 1 - Type,Custom Field 1 - Value," &
            "Custom Field 2 - Type,Custom Field 2 - Value,Custom Field 3 - Type,Custom Field 3 - Value,Custom Field 4 - Type,Custom Field 4 - Value,Event 1 - Type,Event 1 - Value,Internet Phone 1 - Type,Internet Phone 1 - Value,ID,Company", ",")
        ' The header row uses the chosen separator, while the name list itself is split on commas;
        ' none of the names contains a comma.
        csvText.Append(Join(headerFields, sSep) & vbCrLf)
        Dim values() As String
        ' values has one slot per header column (96), indexed the same way: 0 Name, 14 Birthday,
        ' 17 Notes, 18 first e-mail type, 24 first phone type, 36 first address type, 80 website
        ' type, 82 first custom field type, 92 internet phone type, 94 ID and 95 Company.
        ReDim values(headerFields.Length - 1)

        For Each row As DataRow In table.Rows
            contact = New CipherHelper.ContactRecord
            If CipherHelper.DecryptRecord(row.Item("b").ToString, 11, contact.c3767, contact.c2018, CULng(row.Item("a"))) > 0 AndAlso DateHelper.IsLevelAllowed(contact.c3767(1)) Then
                ' Every slot is cleared for each record because the array is reused across rows.
                For i = 0 To values.Length - 1
                    values(i) = ""
                Next
                ' Single fields go straight to their columns: field 3 to Name, 4 to Given Name, 6
                ' to Family Name, 17 to Birthday, 18 to Gender, 20 to Notes, 31 to ID and 32 to
                ' Company.
                values(0) = contact.c3767(3)

                values(1) = contact.c3767(4)
                values(3) = contact.c3767(6)


                values(14) = contact.c3767(17)
                values(15) = contact.c3767(18)

                values(17) = contact.c3767(20)

                values(25) = contact.c3767(23)

                values(81) = contact.c3767(27)
                values(82) = contact.c3767(28)
                values(94) = contact.c3767(31)
                values(95) = contact.c3767(32)


                '*** Mails

                Dim source As Integer = 0
                Dim target As Integer = 0
                Dim limit As Integer = 0
                Dim items() As String
                Dim pair() As String
                ' Each multi-value field is copied item by item into pairs of columns. Item i goes
                ' to target + 2i (its type) and target + 2i + 1 (its value), and items past the
                ' limit are dropped. For e-mails (field 21, target 18, limit 3), the second
                ' address lands in columns 20 and 21, 'E-mail 2 - Type' and 'E-mail 2 - Value'.
                source = 21
                target = 18
                limit = 3

                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        values(target + i * 2) = pair(0)
                        values(target + i * 2 + 1) = pair(1)
                    Next
                End If

                '*** Phone
                source = 23
                ' Phones: up to six items from field 23, into columns 24 to 35.
                target = 24
                limit = 6
                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        values(target + i * 2) = pair(0)
                        values(target + i * 2 + 1) = pair(1)
                    Next
                End If

                '*** Website
                source = 27
                ' Website: only the first item, into columns 80 and 81.
                target = 80
                limit = 1
                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        values(target + i * 2) = pair(0)
                        values(target + i * 2 + 1) = pair(1)
                    Next
                End If

                '*** Custom Field
                source = 28
                ' Custom fields: up to four items, into columns 82 to 89.
                target = 82
                limit = 4
                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        values(target + i * 2) = pair(0)
                        values(target + i * 2 + 1) = pair(1)
                    Next
                End If

                ' *** Internet Phone
                source = 30
                ' Internet phone: only the first item, into columns 92 and 93.
                target = 92
                limit = 1
                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        values(target + i * 2) = pair(0)
                        values(target + i * 2 + 1) = pair(1)
                    Next
                End If


                '*** Address
                ' For 1 label 9 fields
                source = 24
                ' Addresses take 9 columns each: part j of address i goes to 36 + 9i + j, so the
                ' street (part 2) of the second address lands in column 47, 'Address 2 - Street'.
                ' Four addresses fill columns 36 to 71.
                target = 36
                limit = 4

                If contact.c3767(source).Length > 0 Then
                    items = Split(contact.c3767(source), Chr(17))
                    For i = 0 To items.Length - 1
                        If i >= limit Then
                            Exit For
                        End If
                        pair = Split(items(i), Chr(31))
                        ' An error while copying one address is ignored, so the row keeps the
                        ' parts already copied and the export goes on.
                        Try
                            For j = 0 To pair.Length - 1
                                values(target + i * 9 + j) = pair(j)
                            Next
                        Catch exx As Exception
                        End Try
                    Next
                End If

                ' Only non-empty values are quoted, and inner quotes are doubled: He said "hi"
                ' becomes "He said ""hi""". Empty values stay bare, so an empty column appears as
                ' two separators with nothing between them.
                For i = 0 To values.Length - 1
                    If values(i) <> "" Then
                        values(i) = """" & values(i).Replace("""", """""") & """"
                    End If
                Next

                ' Each row uses the same separator as the header and ends with CrLf; a line break
                ' inside a quoted value stays part of that value.
                csvText.Append(Join(values, sSep) & vbCrLf)
            End If

        Next

        '*** Dialog

        Dim sSaveFile As String = ""
        Dim _exfd1 As SaveFileDialog = New SaveFileDialog
        ' The filter shows only files with the export extension, as in 'CSV-files (*.csv)|*.csv'.
        _exfd1.Filter = exTypeFile.ToUpper & "-files (*." & exTypeFile & ")|*." & exTypeFile

        If _exfd1.ShowDialog() = DialogResult.OK Then
            sSaveFile = _exfd1.FileName
            Try
                ' WriteAllText replaces an existing file and writes UTF-8 without a byte order
                ' mark. An I/O error is shown in a message box and nothing else happens.
                IO.File.WriteAllText(_exfd1.FileName, csvText.ToString)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    '* Импорт gmail
    '* Setup columns from https://support.google.com/contacts/?p=header_names&rd=1
    Public Sub ImportCsv()
        '* google column name
        Dim googleColumns As New List(Of String) From {
            "Name", "Given Name", "Additional Name", "Family Name", "Yomi Name", "Given Name Yomi", "Additional Name Yomi",
            "Family Name Yomi", "Name Prefix", "Name Suffix", "Initials", "Nickname", "Short Name",
            "Maiden Name", "Birthday", "Gender", "Location", "Billing Information",
            "Directory Server", "Mileage", "Occupation", "Hobby", "Sensitivity", "Priority", "Subject", "Notes",
            "Group Membership"}
        '* коды полей
        Dim fieldCodes As New List(Of Integer) From {
            3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15,
            16, 17, 18, -1, -1, -1, -1, 19, -1, -1, -1, -1, 20, 99}

        ' googleColumns and fieldCodes pair by position: Name maps to field 3, Birthday to 17,
        ' Occupation to 19, Notes to 20, Group Membership to the marker 99, and columns coded -1
        ' are skipped. multiCodes pairs the same way with multiColumns and holds the numbers the
        ' header loop writes: E-mail 21, IM 22, Phone 23, Address 24, Organization 25, Relation
        ' 26, Website 27, Custom Field 28, Event 29 and Internet Phone 30.
        Dim multiColumns As New List(Of String) From {"E-mail", "IM", "Phone", "Address",
                "Organization", "Relation", "Website", "Custom Field", "Event", "Internet Phone"}
        Dim multiCodes As New List(Of Integer) From {21, 22, 23, 24, 25, 26, 27, 28, 29, 30}

        '*********
        Dim n As Integer = 0 'счетчик записей

        Dim columnCodes() As Integer = Nothing
        ' columnMap holds one code per CSV column, built from the header row: a plain field number
        ' such as '3', '-1' for an ignored column, '99' for group membership, or
        ' 'field.number.part' such as '24.1.3' for the city of the first address.
        Dim columnMap() As String = Nothing
        Dim lineText As String = ""

        Dim recordBody As String = ""
        Dim recordSummary As String = ""

        ' Record ids start at the current stamp and grow by one for each data row, so every
        ' imported contact gets its own consecutive id.
        Dim id As UInt64 = Database.GetNowStamp()

        '** Dialog
        Dim _oFileDialog1 As OpenFileDialog = New OpenFileDialog
        Dim Filepath As String
        _oFileDialog1.Title = "Select csv-file"
        _oFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        _oFileDialog1.Filter = "CSV-" & Localization.GetText("w4036", "") & " (*.csv)|*.csv"
        ' Cancel leaves before anything is read or written.
        If _oFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        Filepath = _oFileDialog1.FileName
        _oFileDialog1.Dispose()


        '*** Select groups
        Dim nsql As New StringBuilder
        Dim groupNames As New List(Of String)
        Dim groupIds As New List(Of Integer)
        ' The stored labels come first, so a group of that name keeps its id.
        For Each label As CategoryItem In New CategoryList(10, 11, -1, False, False, True, False, False)
            groupNames.Add(label.c1375)
            groupIds.Add(CInt(label.c3999))
        Next
        Dim contact As CipherHelper.ContactRecord
        '* Headers 
        Using _csv As New Microsoft.VisualBasic.FileIO.TextFieldParser(Filepath)
            _csv.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            ' PeekChars reads the first 25 characters without consuming them, so the header is
            ' still read as the first row; 'Given Name' must appear within those characters.
            Dim _FirstRow As String = _csv.PeekChars(25)
            Dim pos As Integer = InStr(_FirstRow, "Given Name", CompareMethod.Text)
            If pos = 0 Then '* wrong first file column
                MsgBox(Replace(Localization.GetText("w2869", ""), "[1]", "Google"))
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' InStr returns a 1-based position and Chars takes a 0-based index, so pos + 10 - 1
            ' points at the character just after "Given Name". For a header starting "Name,Given
            ' Name", pos is 6 and index 15 is the ",", which becomes the delimiter. In a quoted
            ' header that character is the closing quote, and the delimiter follows it.
            Dim _CD As Char = _FirstRow.Chars(pos + "Given Name".Length - 1)
            If _CD = """" Then
                _CD = _FirstRow.Chars(pos + "Given Name".Length)
            End If
            _csv.SetDelimiters(CStr(_CD))
            '*
            Dim parts() As String = Nothing

            Dim groupsInRow() As String = Nothing
            Dim columnIndex As Integer = 0
            Dim subIndex As Integer = 0
            Dim emptyTail As String = ""
            Dim primaryContact As String = ""
            Dim labelIds As String = ""
            Dim groupIndex As Integer = -1
            Dim fieldName As String = ""
            Dim fieldNumber As String = ""
            Dim fieldPart As String = ""
            Dim column As Integer = -1

            '*** Column map
            Dim sb As New StringBuilder
            Dim lastField As String = ""
            Dim lastNumber As String = ""
            ' The map text starts with a space and every code is followed by one; Trim removes the
            ' spaces at both ends before the text is split into columnMap.
            sb.Append(" ")
            Dim cell As String = ""

            ' Each pass reads one CSV row. Row 1 (n = 1) only builds the column map; every later
            ' row fills a new contact, saves it if it has a name and flushes the SQL every 100
            ' rows.
            While Not _csv.EndOfData

                contact = New CipherHelper.ContactRecord

                Try
                    Dim currentRow() As String = _csv.ReadFields()

                    lastNumber = ""
                    ' The status shows the count before this row, so the header row displays
                    ' 'Record 0'.
                    MainForm.StatusLabel2.Text = "Record " & n.ToString

                    ' Refreshing MainForm on each row lets the status text repaint during the long
                    ' loop.
                    MainForm.Refresh()

                    n += 1
                    column = 0
                    primaryContact = ""

                    If n > 1 Then
                        '** clean оbject for insert into database
                        For fieldIdx = 0 To contact.c3767.Length - 1
                            contact.c3767(fieldIdx) = ""
                        Next
                        ' Each record starts with the default tag in field 0 and category '0' in
                        ' field 1; the summary built further down turns both into characters.
                        contact.c3767(0) = AppSettings.DefaultTag.ToString
                        contact.c3767(1) = "0"
                    End If

                    For Each cell In currentRow
                        If n = 1 Then
                            '*** Header
                            parts = Split(cell, " - ")
                            ' A header name containing ' - ' belongs to a repeated group such as
                            ' 'Phone 2 - Value'. The last space in the first part separates the
                            ' group name 'Phone' from its number '2', and the text after ' - '
                            ' picks the sub part.
                            If parts.Length > 1 Then
                                ' For 'Address 1 - City', InStrRev returns 8, so fieldName is
                                ' 'Address', fieldNumber '1' and fieldPart 'City', and the code
                                ' written is '24.1.3'.
                                pos = InStrRev(parts(0), " ")
                                If pos > 0 Then
                                    fieldName = Mid(parts(0), 1, pos - 1)
                                    fieldNumber = Mid(parts(0), pos + 1)
                                    fieldPart = parts(1)
                                    columnIndex = googleColumns.IndexOf(fieldName)

                                    Select Case fieldName
                                        Case "Address"
                                            sb.Append("24." & fieldNumber)
                                            Select Case fieldPart
                                                Case "Type"
                                                    subIndex = 0
                                                Case "Formatted"
                                                    subIndex = 1
                                                Case "Street"
                                                    subIndex = 2
                                                Case "City"
                                                    subIndex = 3
                                                Case "PO Box"
                                                    subIndex = 4
                                                Case "Region"
                                                    subIndex = 5
                                                Case "Postal Code"
                                                    subIndex = 6
                                                Case "Country"
                                                    subIndex = 7
                                                Case "Extended Address"
                                                    subIndex = 8
                                            End Select
                                            sb.Append("." & subIndex.ToString)
                                        Case "Organization"
                                            sb.Append("25." & fieldNumber)
                                            Select Case fieldPart
                                                Case "Type"
                                                    subIndex = 0
                                                Case "Name"
                                                    subIndex = 1
                                                Case "Yomi Name"
                                                    subIndex = 2
                                                Case "Title"
                                                    subIndex = 3
                                                Case "Department"
                                                    subIndex = 4
                                                Case "Symbol"
                                                    subIndex = 5
                                                Case "Location"
                                                    subIndex = 6
                                                Case "Job Description"
                                                    subIndex = 7
                                            End Select
                                            sb.Append("." & subIndex.ToString)
                                            If subIndex = 1 Then
                                                sb.Append(".32")

                                            End If
                                            If subIndex = 3 Then
                                                sb.Append(".19")
                                            End If

                                        Case "IM"
                                            sb.Append("22." & fieldNumber)
                                            '*** Type
                                            Select Case fieldPart
                                                Case "Type"
                                                    subIndex = 0
                                                Case "Service"
                                                    subIndex = 1
                                                Case "Value"
                                                    subIndex = 2
                                            End Select
                                            sb.Append("." & subIndex.ToString)

                                        ' E-mail, phone, relation, website, event, custom field
                                        ' and internet phone each have a Type part and a Value
                                        ' part, written as sub parts 0 and 1.
                                        Case Else
                                            Select Case fieldName
                                                Case "E-mail"
                                                    sb.Append("21." & fieldNumber)
                                                Case "Phone"
                                                    sb.Append("23." & fieldNumber)
                                                Case "Relation"
                                                    sb.Append("26." & fieldNumber)
                                                Case "Website"
                                                    sb.Append("27." & fieldNumber)
                                                Case "Event"
                                                    sb.Append("29." & fieldNumber)
                                                Case "Custom Field"
                                                    sb.Append("28." & fieldNumber)
                                                Case "Internet Phone"
                                                    sb.Append("30." & fieldNumber)
                                            End Select
                                            '*** Type
                                            Select Case fieldPart
                                                Case "Type"
                                                    subIndex = 0
                                                Case "Value"
                                                    subIndex = 1
                                            End Select
                                            sb.Append("." & subIndex.ToString)

                                    End Select
                                    sb.Append(" ")
                                End If
                            Else
                                ' A single-name column is looked up in googleColumns, and a name
                                ' not in the list writes -1 so that the codes stay aligned with
                                ' the columns.
                                columnIndex = googleColumns.IndexOf(parts(0))
                                If columnIndex > -1 Then
                                    sb.Append(fieldCodes(columnIndex) & " ")
                                Else
                                    sb.Append("-1 ")
                                End If
                            End If
                        Else
                            '*** Record
                            If columnMap(column) <> "" Then
                                ' column counts the cells of this row, and columnMap(column) is
                                ' that cell's code from the header; a cell whose code is empty is
                                ' not used.
                                parts = Split(columnMap(column), ".")
                                If parts.Length = 1 Then
                                    If parts(0) = "99" Then
                                        '*** Group membership
                                        labelIds = ""
                                        ' Group names in one cell are separated by ' ::: ', and
                                        ' the built-in '* My Contacts' group is skipped, so it
                                        ' never becomes a label.
                                        groupsInRow = Split(cell, " ::: ")
                                        For groupNo = 0 To groupsInRow.Length - 1
                                            '*** список групп
                                            If groupsInRow(groupNo) <> "* My Contacts" Then
                                                ' Names are matched without regard to case, so
                                                ' 'Friends' and 'friends' share one id.
                                                groupIndex = groupNames.FindIndex(Function(name) String.Compare(name, groupsInRow(groupNo), True) = 0)
                                                If groupIndex = -1 Then
                                                    '** добавляем новую группу к контакту
                                                    groupNames.Add(groupsInRow(groupNo))
                                                    ' Each new group name gets the id after the highest
                                                    ' one so far, at least 1001, so the first of a new
                                                    ' list gets 1001 and the second 1002. A repeated or
                                                    ' stored name reuses its id. These ids must match the
                                                    ' ones BuildGroupLabelsSql writes into the label list.
                                                    groupIds.Add(Math.Max(1000, groupIds.DefaultIfEmpty(0).Max()) + 1)
                                                    labelIds &= " " & groupIds.Last().ToString
                                                Else
                                                    labelIds &= " " & groupIds(groupIndex).ToString
                                                End If

                                            End If
                                        Next
                                    ElseIf parts(0) = "-1" Then
                                        '__ignore field
                                    Else
                                        If cell <> "" Then
                                            ' A plain field is written only when its cell has
                                            ' text, so an empty cell leaves the field as
                                            ' initialized.
                                            contact.c3767(CInt(parts(0))) = cell
                                        End If
                                    End If

                                ElseIf parts.Length > 1 Then

                                    ' Multi-part codes build the field column by column. A new
                                    ' field number starts the field with this cell, a new item
                                    ' number in the same field appends Chr(17) and the cell, and
                                    ' the same item appends Chr(31) and the cell. 'E-mail 1 -
                                    ' Type' = Work followed by 'E-mail 1 - Value' gives Work,
                                    ' Chr(31), address; a following 'E-mail 2 - Type' puts Chr(17)
                                    ' before the next item.
                                    If parts(0) <> lastField Then
                                        contact.c3767(CInt(parts(0))) = cell
                                    Else
                                        If parts(1) <> lastNumber Then
                                            contact.c3767(CInt(parts(0))) &= Chr(17) & cell
                                        Else
                                            contact.c3767(CInt(parts(0))) &= Chr(31) & cell
                                            ' The value of the first e-mail, and a non-empty value
                                            ' of the first phone, are kept in primaryContact; when
                                            ' both are present, the one in the later column wins.
                                            If parts(0) = "21" AndAlso parts(1) = "1" AndAlso parts(2) = "1" Then
                                                '* e-mail with type=1 - work email 
                                                primaryContact = cell
                                            End If
                                            If parts(0) = "23" AndAlso parts(1) = "1" AndAlso parts(2) = "1" AndAlso cell <> "" Then
                                                '* phone with type=1 - work tel
                                                primaryContact = cell
                                            End If

                                            If parts(0) = "25" AndAlso parts(1) = "1" AndAlso parts(2) = "1" Then
                                                '* org. name
                                                contact.c3767(32) = cell
                                            End If
                                            If parts(0) = "25" AndAlso parts(1) = "1" AndAlso parts(2) = "3" Then
                                                '* org. position
                                                contact.c3767(19) = cell
                                            End If
                                        End If
                                    End If
                                    ' lastField and lastNumber remember the previous multi-part
                                    ' column, which lets the next column tell whether it continues
                                    ' the same item.
                                    lastField = parts(0)
                                    lastNumber = parts(1)
                                End If
                            End If
                            column += 1
                        End If

                    Next

                    '** Сохраняем запись контакта

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' A row the parser cannot read stops the import with the parser's message.
                    ' Batches already executed stay saved, while the pending SQL and the group
                    ' labels are not written.
                    MsgBox(Replace(Localization.GetText("w2870", ""), "[1]", ex.Message))
                    Exit Sub
                End Try
                ' The header's codes become columnMap, which every later row reads.
                If n = 1 Then
                    '** Save header
                    columnMap = Split(Trim(sb.ToString), " ")
                Else
                    id += 1
                    ' A missing display name comes first from the company, then from 'Family,
                    ' Given', the family name alone or the given name alone: given 'Ann' and
                    ' family 'Lee' give 'Lee, Ann'.
                    If contact.c3767(3) = "" And contact.c3767(32) <> "" Then
                        contact.c3767(3) = contact.c3767(32)
                    End If

                    If contact.c3767(3) = "" Then
                        '* name
                        If contact.c3767(6) <> "" And contact.c3767(4) <> "" Then
                            contact.c3767(3) = contact.c3767(6) & ", " & contact.c3767(4)
                        ElseIf contact.c3767(6) <> "" Then
                            contact.c3767(3) = contact.c3767(6)
                        ElseIf contact.c3767(4) <> "" Then
                            contact.c3767(3) = contact.c3767(4)
                        ElseIf contact.c3767(32) <> "" Then
                            contact.c3767(3) = contact.c3767(32)
                        End If
                    End If

                    '*** End read

                    If contact.c3767(3) <> "" Then
                        '* Only if exist not empty name (c3767(03))


                        Dim separatorCount As Integer = 0
                        For i = 21 To 30
                            If contact.c3767(i) Is Nothing Then
                                'ignore
                            Else
                                ' separatorCount is the number of parts per item minus one. IM
                                ' items have 3 parts, addresses 9, organizations 8 and the other
                                ' groups 2, so an empty trailing item is Chr(17) followed by that
                                ' many Chr(31).
                                Select Case i
                                    Case 22
                                        separatorCount = 2

                                    Case 24
                                        separatorCount = 8
                                    Case 25
                                        separatorCount = 7
                                    Case Else
                                        separatorCount = 1
                                End Select
                                emptyTail = Chr(17) & StrDup(separatorCount, Chr(31))
                                Dim tailStart As Integer = 0
                                ' This strips empty items off the end of a multi-value field. The
                                ' tail is Chr(17) followed by separatorCount copies of Chr(31). It
                                ' is cut only while InStrRev finds it at the very end. For a
                                ' 10-character field and a 2-character tail, tailStart is 8, and a
                                ' match at 1-based position 9 passes 9 >= 9, so the field is cut
                                ' to its first 8 characters. An empty first item has no leading
                                ' Chr(17); when it is the only one left the field is emptied below.
                                If contact.c3767(i).Length - emptyTail.Length > 0 Then
                                    Do While True
                                        tailStart = contact.c3767(i).Length - emptyTail.Length
                                        pos = InStrRev(contact.c3767(i), emptyTail)
                                        If pos = 0 Or pos < tailStart + 1 Then
                                            Exit Do
                                        End If
                                        contact.c3767(i) = Mid(contact.c3767(i), 1, pos - 1)
                                    Loop
                                End If
                                ' A field that holds only Chr(31) separators, such as a single
                                ' empty first item with no leading Chr(17), is emptied.
                                If Replace(contact.c3767(i), Chr(31), "") = "" Then contact.c3767(i) = ""
                            End If

                        Next

                        ' The list summary holds the default tag and the category as characters,
                        ' then the name and, after Chr(17), the e-mail field.
                        Dim listText As String = Chr(AppSettings.DefaultTag) & Chr(CInt(contact.c3767(1))) & contact.c3767(3) & Chr(17) & contact.c3767(21)

                        ' Both the summary and the full field array are encrypted with the record
                        ' id, so the id must already be fixed at this point.
                        recordSummary = CipherHelper.EncryptField(listText, id, -1, Nothing)
                        recordBody = CipherHelper.EncryptRecord(contact.c3767, contact.c2018, id, Nothing)
                        ' The code of the lower-cased first letter of the name goes into column i,
                        ' the same code AlphabetLabel_MouseUp computes; for 'Lee' it is 108, the
                        ' UTF-16 code of 'l'.
                        Dim firstLetter As Short = BitConverter.ToInt16(System.Text.Encoding.Unicode.GetBytes(contact.c3767(3).Substring(0, 1).ToLower), 0)
                        Dim stamp As Long = Database.GetTimestamp(0)

                        ' The hash covers the id, stamp, body, summary and trimmed label ids, the
                        ' same values written into the save SQL below.
                        Dim recordHash As String = Database.ComputeRecordHash(id, stamp, recordBody, recordSummary, Trim(labelIds), "", "", "")

                        nsql.Append(Database.BuildSaveSql("b='" & recordBody & "',f='" & recordSummary & "', s='" & Trim(labelIds) & "',t='" & recordHash & "',i=" & CInt(firstLetter), id, 11, 0, stamp))
                        ' On every 100th row, counted by n, which includes the header, the pending
                        ' SQL runs in one transaction and the buffer is cleared.
                        If n Mod 100 = 0 Then
                            '*** every 100 records do insert
                            MainForm.StatusLabel2.Text = Localization.GetText("w4087", "") & "..."
                            MainForm.Refresh()

                            If nsql.ToString.Length > 0 Then
                                Database.Execute(AppConfig.BeginTransactionSql & nsql.ToString & AppConfig.CommitSql, True, "")
                            End If
                            nsql.Clear()
                        End If

                        primaryContact = ""

                    End If

                End If

            End While

        End Using

        '* Add imported groups as labels
        nsql.Append(BuildGroupLabelsSql(groupNames, groupIds))
        ' The last partial batch and the label list go out together in one final transaction.
        If nsql.ToString.Length > 0 Then
            Database.Execute(AppConfig.BeginTransactionSql & nsql.ToString & AppConfig.CommitSql, True, "")
        End If

        Me.Cursor = Cursors.Default
        ' n - 1 counts every data row that was read, including rows skipped for lacking a name.
        MessageBox.Show(Localization.GetText("w2674", "").Replace("[1]", (n - 1).ToString), "Imported " & (n - 1).ToString & " records")
        ' The labels of the imported groups are offered at once, as after the label editor.
        MainForm.LoadCategoryItems()
        LoadContacts()

        MainForm.StatusLabel2.Text = Localization.GetText("w0155", "") & ": " & AppSettings.DatabasePath

    End Sub

    ''' <summary>
    ''' Builds the SQL that saves the label list record (type 10) with the group names. It decrypts
    ''' the rows returned by query c4512; a row whose first Chr(17) field is not the current user id
    ''' sets id to 0, so the last row decides whether its list is extended or a new list is started
    ''' with the current user id. Each new entry is appended as id, '0' and name, each after a
    ''' Chr(17).
    ''' </summary>
    Private Function BuildGroupLabelsSql(ByVal labelNames As List(Of String), ByVal labelIds As List(Of Integer)) As String
        Dim i As Integer
        Dim id As ULong = 0
        Dim labelsText As String = ""

        Dim qs1 As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4512"), "")
        Dim cipher As New EncryptionHelper
        For Each _r As DataRow In qs1.Rows

            id = CULng(_r.Item("a"))
            labelsText = cipher.DecryptWithMetadata(_r.Item("b").ToString, 11, id)
            If labelsText <> "" Then
                If Split(labelsText, Chr(17))(0) <> AppSettings.CurrentUserId.ToString Then
                    id = 0
                End If
            End If
        Next
        qs1 = Nothing
        If id = 0 Then
            labelsText = AppSettings.CurrentUserId.ToString
        End If
        For i = 0 To labelNames.Count - 1
            ' A name already present as a whole Chr(17)-delimited entry is not added again, and
            ' the comparison ignores case, so 'friends' is found in a list ending in Chr(17)
            ' 'Friends'. A new group 'Work' with id 1002 appends Chr(17) '1002' Chr(17) '0'
            ' Chr(17) 'Work'.
            If InStr(labelsText & Chr(17), Chr(17) & labelNames(i) & Chr(17), CompareMethod.Text) = 0 Then
                labelsText &= Chr(17) & labelIds(i).ToString & Chr(17) & "0" & Chr(17) & labelNames(i)
            End If
        Next

        If id = 0 Then
            ' A new list gets a fresh id from the current stamp.
            id = Database.GetNowStamp()
        End If

        Dim stamp As Long = Database.GetTimestamp(0)
        Dim encrypted As String = cipher.EncryptWithMetadata(labelsText, id, -1, Nothing)
        Dim recordHash As String = Database.ComputeRecordHash(id, stamp, encrypted, "", "", "", "", "")
        ' The saved row carries q=11 and an empty summary, and its hash covers the id, the stamp
        ' and the encrypted text.
        Return Database.BuildSaveSql("q=11,b='" & encrypted & "', f='',t='" & recordHash & "'", id, 10, 0, stamp)
    End Function

    ''' <summary>
    ''' The first navigation is let through and sets _navigationReady. Every later one, such as a
    ''' click on a link in the details, is handed to Process.Start, which opens its URL with the
    ''' system's default handler, and is cancelled inside the browser.
    ''' </summary>
    Private Sub DetailsBrowser_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs)
        If Not _navigationReady Then
            _navigationReady = True
            Exit Sub
        End If

        System.Diagnostics.Process.Start(e.Url.ToString)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Maps the click height to a letter: with a 300-pixel label and 10 letters, a click at Y = 95
    ''' gives Fix(95 / 300 * 10) = 3, the fourth letter. The lower-case UTF-16 code of that letter
    ''' is passed to LoadContacts as the first-letter filter.
    ''' </summary>
    Private Sub AlphabetLabel_MouseUp(sender As Object, e As MouseEventArgs) Handles AlphabetLabel.MouseUp
        Dim tmp As String = Replace(AlphabetLabel.Text, vbCrLf, "")
        Dim labelHeight As Integer = AlphabetLabel.Height
        Dim i As Integer = CInt(Fix(e.Y / labelHeight * tmp.Length))

        ' A click that maps to no letter (an index below 0 or past the end) does nothing.
        If i >= 0 AndAlso i < tmp.Length Then
            Dim ch As String = tmp.Substring(i, 1)
            Dim t As Short = BitConverter.ToInt16(System.Text.Encoding.Unicode.GetBytes(ch.ToLower), 0)
            LoadContacts(t)
        End If
    End Sub


    ''' <summary>
    ''' Reaches the MSHTML IHTMLDocument2 behind the managed document to set its ondblclick property
    ''' once the page has loaded.
    ''' </summary>
    Private Sub DetailsBrowser_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        Dim htmlDocument As IHTMLDocument2 = TryCast((DetailsBrowser.Document.DomDocument), IHTMLDocument2)
        htmlDocument.ondblclick = True
    End Sub

    ''' <summary>
    ''' The tab control raises DrawItem only in owner-draw mode; each tab is painted by
    ''' DateHelper.DrawTab on a white background.
    ''' </summary>
    Private Sub MainTabs_DrawItem(sender As Object, e As DrawItemEventArgs) Handles MainTabs.DrawItem
        DateHelper.DrawTab(MainTabs, e, Color.White)
    End Sub
End Class
