' Edits one contact in a form. Load localizes the controls, binds the category list and starts
' LoadTimer; its first tick runs LoadContact. LoadContact reads the field templates, decrypts the
' stored record into the numbered slots of Record.c3767, fills the fixed boxes and the repeating
' row panels, checks the saved categories, and stores a snapshot string in InitialState. OK and
' Cancel both call CollectFields to copy the controls back into the same slots and rebuild that
' snapshot. OK writes the birthday event, the date events and the re-encrypted record only when
' the snapshot differs, so LoadContact must run before either button is used.
Option Compare Text

Imports System.Text

Public Partial Class ContactForm
    Dim PendingItems As New List(Of String)
    Dim LastValue As String = ""
    Dim PreviousValue As String = ""
    ''' <summary>
    ''' Set to True only while the category list's DataSource and members are being assigned in
    ''' Load.
    ''' </summary>
    Dim IsLoading As Boolean = False
    ''' <summary>
    ''' Snapshot built at the end of LoadContact: all slots joined by spaces, then the category keys
    ''' (or "0"), the archived state and "2"/"0" for the calendar box. OK and Cancel rebuild the
    ''' same shape and compare it with this.
    ''' </summary>
    Dim InitialState As String = ""

    ''' <summary>
    ''' Zero means a new contact: LoadContact then leaves the fields blank, and OK gives the contact
    ''' a new id from Database.GetNowStamp before saving.
    ''' </summary>
    Public ContactId As ULong
    ''' <summary>
    ''' Used only for a new contact, as the category key that LoadContact pre-checks.
    ''' </summary>
    Public NextKey As Integer = 0
    ''' <summary>
    ''' Space-separated values of the checked categories, set by OK and written to column s.
    ''' </summary>
    Public SelectedCategories As String = ""
    Public DisplayName As String = ""
    ''' <summary>
    ''' Refreshed from HeirList by CollectFields and stored in slot 1; the default of 1 matches the
    ''' option ClearFields selects.
    ''' </summary>
    Public HeirStatus As Integer = 1

    Private CurrentFilter As String = ""
    ''' <summary>
    ''' Pieces of the decrypted template text split on ChrW(17). LoadContact uses fixed indexes per
    ''' panel (1 phone, 2 VoIP, 4 email, 5 websites, 6 custom, 7 relations, 8 address, 9 dates),
    ''' while AddButton_Click uses the index stored in the panel's Tag.
    ''' </summary>
    Private FieldTemplates() As String = Nothing
    Public SearchText As String = ""

    ''' <summary>
    ''' Holds the slot array c3767 that LoadContact fills by decryption and CollectFields overwrites
    ''' from the controls. c2018 travels with it into DecryptRecord and EncryptRecord.
    ''' </summary>
    Private Record As New CipherHelper.ContactRecord

    ''' <summary>
    ''' Typed with the nested ContactForm.ContactRecord, not CipherHelper.ContactRecord, which is
    ''' the type of Record.
    ''' </summary>
    Private CurrentRecord As ContactForm.ContactRecord = Nothing
    ''' <summary>
    ''' Appending "\" and then collapsing "\\" leaves exactly one trailing backslash: "C:\Data" and
    ''' "C:\Data\" both become "C:\Data\", and a share path keeps its leading "\\".
    ''' </summary>
    Private DataFolder As String = DateHelper.CollapseBackslashes(AppSettings.EncryptedFolder & "\")
    Private SecondFolder As String = DateHelper.CollapseBackslashes(AppSettings.TempFolder & "\")
    Private ThirdFolder As String = DateHelper.CollapseBackslashes(AppSettings.DocumentsFolder & "\")
    Private StatusText As String = ""

    Private RecordCache As Dictionary(Of ULong, ContactForm.ContactRecord) = New Dictionary(Of ULong, ContactForm.ContactRecord)
    Private RecordCount As Integer = 0
    Private IsDirty As Boolean = False

    Private IsBusy As Boolean = False

    Private LastTimestamp As Long = 0
    ''' <summary>
    ''' Each lookup passes the control's current text as the second argument to GetText, so the
    ''' designer text goes along with every key.
    ''' </summary>
    Private Sub LocalizeControls()
        Me.Text = Localization.GetText("w0331", Me.Text)
        FirstLabel.Text = Localization.GetText("w0337", FirstLabel.Text)
        LastLabel.Text = Localization.GetText("w0338", LastLabel.Text)
        TitleLabel.Text = Localization.GetText("w0339", TitleLabel.Text)
        SuffixLabel.Text = Localization.GetText("w0340", SuffixLabel.Text)
        JobTitleLabel.Text = Localization.GetText("w0341", JobTitleLabel.Text)
        CompanyLabel.Text = Localization.GetText("w0342", CompanyLabel.Text)
        BirthdayLabel.Text = Localization.GetText("w2194", BirthdayLabel.Text)
        GenderLabel.Text = Localization.GetText("w0344", GenderLabel.Text)
        IdNumberLabel.Text = Localization.GetText("w0345", IdNumberLabel.Text)
        HeirList.SensitivityLabel.Text = Localization.GetText(4851, HeirList.SensitivityLabel.Text)

        FileAsLabel.Text = Localization.GetText("w0346", FileAsLabel.Text)
        AddressGroup.Text = Localization.GetText("w0347", AddressGroup.Text)
        CategoriesGroup.Text = Localization.GetText("w2075", CategoriesGroup.Text)
        DatesGroup.Text = Localization.GetText("w0687", DatesGroup.Text)
        RelationsGroup.Text = Localization.GetText("w0673", RelationsGroup.Text)
        NameGroup.Text = Localization.GetText("w0583", NameGroup.Text)
        NoteGroup.Text = Localization.GetText("w0201", NoteGroup.Text)
        CustomGroup.Text = Localization.GetText("w0349", CustomGroup.Text)
        CalendarLabel.Text = Localization.GetText("w0350", CalendarLabel.Text)
        ' Only the first character of each localized word is kept, so the gender radios show a
        ' single letter.
        MaleRadio.Text = Localization.GetText("w0355", "").Substring(0, 1)
        FemaleRadio.Text = Localization.GetText("w0356", "").Substring(0, 1)
        EmailGroup.Text = Localization.GetText("w0142", EmailGroup.Text)
        PhoneGroup.Text = Localization.GetText("w0359", PhoneGroup.Text)
        ' The VoIP group caption is two localized texts concatenated.
        VoipGroup.Text = Localization.GetText("w0361", "") & Localization.GetText("w0360", VoipGroup.Text)
        WebsitesGroup.Text = Localization.GetText("w0362", WebsitesGroup.Text)
        NoteGroup.Text = Localization.GetText("w0201", NoteGroup.Text)

        ViewMenuItem.Text = Localization.GetText("w0115", "")
        DeleteMenuItem.Text = Localization.GetText("w0022", "")
        EditMenuItem.Text = Localization.GetText("w0078", "")
        RenameMenuItem.Text = Localization.GetText("w0434", "")
        SaveMenuItem.Text = Localization.GetText("w4082", "")

        ' In read-only mode Delete, Edit and Rename are disabled, while View and Save stay
        ' enabled.
        DeleteMenuItem.Enabled = Not (AppSettings.IsReadOnly)
        EditMenuItem.Enabled = Not (AppSettings.IsReadOnly)
        RenameMenuItem.Enabled = Not (AppSettings.IsReadOnly)
    End Sub
    ''' <summary>
    ''' Serves every Add button. It swaps the four-character "A03_" prefix of the button's name for
    ''' "A01_" to find the matching row panel under the same parent. For example, a button named
    ''' "A03_Phone" adds to panel "A01_Phone". The panel's Tag gives the FieldTemplates index, and
    ''' the new row starts with an empty value.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddressAddButton.Click, EmailAddButton.Click, MessengerAddButton.Click, CustomAddButton.Click, WebsitesAddButton.Click, VoipAddButton.Click, PhoneAddButton.Click, RelationsAddButton.Click, DatesAddButton.Click
        Dim addButton As Button = DirectCast(sender, Button)
        Dim buttonPrefix As String = "A03_"
        Dim panelName As String = "A01_" & addButton.Name.Substring(buttonPrefix.Length)
        Dim rowPanel As FlowLayoutPanel = CType(addButton.Parent.Controls(panelName), FlowLayoutPanel)
        With rowPanel
            .Margin = New Padding(1)
            Dim builder As RowLayout.RowBuilder = New RowLayout.RowBuilder
            builder.AddRow(rowPanel, FieldTemplates(CInt(rowPanel.Tag)), "", IconList)
        End With
    End Sub

    Private Sub ContactForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the same change check and confirmation as the Cancel button.
            CancelButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' FillDisplayNames resets the display-name box to its first suggestion before OK reads
            ' it, so Ctrl+Enter replaces a hand-typed display name whenever at least one name
            ' field is filled.
            FillDisplayNames()
            OkButton_Click(Me, Nothing)
        End If
    End Sub
    Private Sub ContactForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Turns on double buffering and rounds the form's corners with a radius of 20.
        Me.DoubleBuffered = True
        DateHelper.RoundCorners(Me, 20)
        LocalizeControls()

        With Me.CategoryList
            IsLoading = True
            .DataSource = New CategoryList(10, 11, -1, False, False, True, False, False)
            ' DisplayMember and ValueMember are set only when the list has items.
            If CType(.DataSource, CategoryList).Count > 0 Then
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
            End If
            IsLoading = False
        End With

        ' Creates the data folder from DataFolder if it is missing.
        If Not IO.Directory.Exists(DataFolder) Then MkDir(DataFolder)

        ' LoadContact runs on the first timer tick after Load returns, not inside Load.
        LoadTimer.Start()
    End Sub

    ''' <summary>
    ''' Builds the address slot text from the rows in AddressPanel. Each row's Tag holds
    ''' ChrW(31)-separated fields. The type shown in the row's "A13_" combo box replaces field 0,
    ''' and rows are joined with ChrW(17). Each row is appended with a leading ChrW(17), and the
    ''' first one is dropped at the end, so two rows give "A…&lt;17&gt;B…". No rows gives "". A row
    ''' that throws, for example one with no combo box or no Tag, is skipped.
    ''' </summary>
    Private Function SerializeAddresses() As String
        Dim rowKey As String = ""
        Dim addressType As String = ""
        Dim rowFields() As String

        Dim result As New StringBuilder

        For Each rowPanel As Panel In AddressPanel.Controls
            ' The row key is the panel name after its four-character prefix, so it matches the
            ' name of the row's type combo box.
            rowKey = rowPanel.Name.Substring(4)
            Try
                addressType = CType(rowPanel.Controls("A13_" & rowKey), ComboBox).Text
                rowFields = Split(rowPanel.Tag.ToString, ChrW(31))
                rowFields(0) = addressType
                result.Append(ChrW(17) & Join(rowFields, ChrW(31)))
            Catch ex As Exception

            End Try
        Next

        If result.Length > 0 Then
            Return result.ToString.Substring(1)
        Else
            Return ""
        End If

    End Function
    Private Sub LoadTimer_Tick(sender As Object, e As EventArgs) Handles LoadTimer.Tick
        ' Stopping first makes the tick load the contact only once.
        LoadTimer.Stop()
        LoadContact()
    End Sub
    ''' <summary>
    ''' Fills the form from the database. It loads the field templates first, because every row
    ''' built below needs them. For an existing contact it then decrypts the record into
    ''' Record.c3767 and copies each slot to its control or row panel. Last, it checks the
    ''' categories and records InitialState.
    ''' </summary>
    Private Sub LoadContact()
        Dim templateText As String = ""
        Dim categoryText As String = ""
        Dim archivedState As Integer

        ClearFields()

        ' Looks up the template record and falls back to AppSettings.ResetListConfig(0) when the
        ' lookup returns 0.
        Dim templateId As ULong = Database.FindId("d=0 and p=9 and q=11", "")
        If templateId = 0 Then
            templateId = AppSettings.ResetListConfig(0)
        End If
        Dim retries As Integer = 0

        Do
            If templateId <> 0 Then
                Dim templateQuery As String = AppConfig.GetQueryByKey("c4532") & templateId.ToString
                Dim templateTable As DataTable = Database.QueryTable(templateQuery, "")
                Dim decryptor As New EncryptionHelper
                If templateTable.Rows.Count > 0 Then
                    With templateTable.Rows(0)
                        ' The template record's column b is decrypted under its own id.
                        templateText = decryptor.DecryptWithMetadata(.Item("b").ToString, -1, templateId)
                    End With
                End If
            End If
            Try
                ' Templates are separated by ChrW(17), the same separator used between rows within
                ' a slot.
                FieldTemplates = Split(templateText, ChrW(17))
            Catch ex As Exception
                AppSettings.ResetListConfig(0)
                retries += 1
                If retries < 0 Then Continue Do
            End Try
            Exit Do
        Loop

        If Me.ContactId = 0 Then
            ' A new contact gets no record to decrypt, only the pre-selected category key.
            categoryText = CStr(Me.NextKey)
        Else
            archivedState = 0
            Try
                Dim contactTable As DataTable = Nothing
                Dim contactQuery As String = AppConfig.GetQueryByKey("c4536") & CStr(Me.ContactId) & ";"
                contactTable = Database.QueryTable(contactQuery, "")
                For Each contactRow As DataRow In contactTable.Rows
                    ' Only the first returned row is used (Exit For). Its categories (column s)
                    ' and archived state (column d) are taken only when DecryptRecord returns a
                    ' positive count and DateHelper.IsLevelAllowed accepts the level in slot 1.
                    If CipherHelper.DecryptRecord(contactRow.Item("b").ToString, 11, Record.c3767, Record.c2018, ContactId) > 0 Then
                        If DateHelper.IsLevelAllowed(Record.c3767(1)) Then
                            categoryText = contactRow.Item("s").ToString
                            archivedState = CInt(contactRow.Item("d"))
                        End If
                    End If
                    Exit For
                Next

                contactTable = Nothing

            Catch ex As Exception
                ' A failed query or decrypt shows the message and ends LoadContact before the
                ' fields are filled.
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            HeirList.SelectOption(CInt(Record.c3767(1)))

            ' A d value of 2 means archived, the same value OK writes when ArchivedCheck is
            ' checked.
            ArchivedCheck.Checked = (archivedState = 2)

            FirstNameBox.Text = Record.c3767(4)
            LastNameBox.Text = Record.c3767(6)
            TitleBox.Text = Record.c3767(11)
            SuffixBox.Text = Record.c3767(12)

            BirthdayCheck.Checked = (Record.c3767(17).Length > 0)
            CalendarLabel.Visible = BirthdayCheck.Checked
            CalendarCheck.Visible = BirthdayCheck.Checked
            If BirthdayCheck.Checked Then
                ' Slot 17 holds yyyy-MM-dd as written by CollectFields, or --MM-dd for a birthday
                ' without a year (as Google writes it): the picker then shows day and month only,
                ' and CollectFields keeps the form.
                If Record.c3767(17).StartsWith("--") Then
                    Me.BirthdayPicker.Format = DateTimePickerFormat.Custom
                    Me.BirthdayPicker.CustomFormat = "dd MMMM"
                    ' For "--03-05", Substring(1) gives "-03-05" and the parsed text is
                    ' "2000-03-05". Year 2000 is a leap year, so a stored "--02-29" also parses.
                    Me.BirthdayPicker.Value = CDate("2000" & Record.c3767(17).Substring(1))
                Else
                    Me.BirthdayPicker.Value = CDate(Record.c3767(17))
                End If

                ' Looks for a live (d=0) calendar event linked to this contact. CalendarCheck.Tag
                ' keeps that event's id, or 0 when there is none.
                Dim eventTable As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4508") & CStr(Me.ContactId) & " and d=0 limit 1;", "")

                If eventTable.Rows.Count = 0 Then
                    CalendarCheck.Checked = False
                    CalendarCheck.Tag = 0
                Else
                    With eventTable.Rows(0)
                        CalendarCheck.Checked = True
                        CalendarCheck.Tag = CStr(.Item("a"))
                    End With

                End If
            End If

            ' Slot 18 holds "0" for male and "1" for female; any other value leaves both radios
            ' unchecked.
            If Record.c3767(18) = "0" Then
                Me.MaleRadio.Checked = True
            ElseIf Record.c3767(18) = "1" Then
                Me.FemaleRadio.Checked = True
            End If

            Me.JobTitleBox.Text = Record.c3767(19)
            Me.NoteBox.Text = Record.c3767(20)

            Me.IdNumberBox.Text = Record.c3767(31)
            Me.CompanyBox.Text = Record.c3767(32)

            Dim builder As New RowLayout.RowBuilder

            Dim rowIndex As Integer = 0

            Dim rowValues() As String = Nothing

            ' Each Store box keeps the raw slot text. For every repeating slot, the text is split
            ' on ChrW(17) and each piece becomes one row built from that panel's template.
            EmailStore.Text = Record.c3767(21)
            If Record.c3767(21).Length > 0 Then
                rowValues = Split(Record.c3767(21), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(EmailPanel, FieldTemplates(4), rowValues(index), Nothing)
                Next
            End If

            Me.VoipStore.Text = Record.c3767(22)
            If Record.c3767(22).Length > 0 Then
                rowValues = Split(Record.c3767(22), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(VoipPanel, FieldTemplates(2), rowValues(index), Nothing)
                Next
            End If

            Me.PhoneStore.Text = Record.c3767(23)
            If Record.c3767(23).Length > 0 Then
                rowValues = Split(Record.c3767(23), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(PhonePanel, FieldTemplates(1), rowValues(index), Nothing)
                Next
            End If
            AddressStore.Text = Record.c3767(24)

            If Record.c3767(24).Length > 0 Then
                rowValues = Split(Record.c3767(24), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    rowIndex = builder.AddRow(AddressPanel, FieldTemplates(8), rowValues(index), IconList)
                Next
            End If
            ' Slot 25 is only shown in MessengerStore here; CollectFields always rebuilds it from
            ' the company and job title.
            MessengerStore.Text = Record.c3767(25)
            RelationsStore.Text = Record.c3767(26)

            If Record.c3767(26).Length > 0 Then
                rowValues = Split(Record.c3767(26), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(RelationsPanel, FieldTemplates(7), rowValues(index), Nothing)
                Next
            End If

            WebsitesStore.Text = Record.c3767(27)

            If Record.c3767(27).Length > 0 Then
                rowValues = Split(Record.c3767(27), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(WebsitesPanel, FieldTemplates(5), rowValues(index), Nothing)
                Next
            End If

            CustomStore.Text = Record.c3767(28)

            If Record.c3767(28).Length > 0 Then
                rowValues = Split(Record.c3767(28), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(CustomPanel, FieldTemplates(6), rowValues(index), Nothing)
                Next
            End If
            DatesStore.Text = Record.c3767(29)
            If Record.c3767(29).Length > 0 Then
                rowValues = Split(Record.c3767(29), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    builder.AddRow(DatesPanel, FieldTemplates(9), rowValues(index), Nothing)
                Next
            End If
            ' Slot 30 rows also go into VoipPanel, with empty pieces skipped. CollectFields writes
            ' the whole VoipPanel back to slot 30 only.
            ExtraStore.Text = Record.c3767(30)
            If Record.c3767(30).Length > 0 Then
                rowValues = Split(Record.c3767(30), ChrW(17))
                For index As Integer = 0 To rowValues.Length - 1
                    If rowValues(index) <> "" Then builder.AddRow(VoipPanel, FieldTemplates(2), rowValues(index), Nothing)
                Next
            End If
            ' Suggestions are rebuilt from the loaded names first, then a saved display name in
            ' slot 3 replaces the box text when it is not empty.
            FillDisplayNames()
            If Record.c3767(3) <> "" Then Me.DisplayNameBox.Text = Record.c3767(3)
        End If

        Dim categorySource As CategoryList = Me.CategoryList.DataSource

        ' Keys are space-separated. For example, "3 7" checks the items that c0328 maps from "3"
        ' and "7". A key that maps to -1 is ignored, and any exception is swallowed per key.
        Dim categoryKeys() As String = Split(Trim(categoryText), " ")
        For i = 0 To categoryKeys.Length - 1
            Try
                Dim itemIndex As Integer = categorySource.c0328(categoryKeys(i))
                If itemIndex > -1 Then Me.CategoryList.SetItemChecked(itemIndex, True)
            Catch ex As Exception

            End Try
        Next

        ' For a new contact the blank controls are copied into Record first, so the snapshot uses
        ' the same values OK and Cancel will collect if nothing is edited.
        If Me.ContactId = 0 Then CollectFields()

        ' For an archived contact in categories "3 7" with no calendar event, the tail of the
        ' snapshot is "3 7" & "2" & "0".
        InitialState = Join(Record.c3767, " ") & IIf(categoryText = "", "0", categoryText) & archivedState & IIf(CalendarCheck.Checked, "2", "0")
    End Sub
    ''' <summary>
    ''' Resets the fixed boxes, the Store texts and the display-name list, and selects HeirList
    ''' option 1.
    ''' </summary>
    Private Sub ClearFields()
        HeirList.SelectOption(1)
        Me.FirstNameBox.Text = ""
        Me.LastNameBox.Text = ""
        Me.TitleBox.Text = ""
        Me.SuffixBox.Text = ""
        Me.JobTitleBox.Text = ""
        Me.NoteBox.Text = ""
        Me.CompanyBox.Text = ""
        Me.IdNumberBox.Text = ""
        EmailStore.Text = ""
        VoipStore.Text = ""
        PhoneStore.Text = ""
        AddressStore.Text = ""
        MessengerStore.Text = ""
        RelationsStore.Text = ""
        WebsitesStore.Text = ""
        CustomStore.Text = ""
        DatesStore.Text = ""
        Me.DisplayNameBox.Items.Clear()
    End Sub
    Private Sub NameField_LostFocus(sender As Object, e As EventArgs) Handles FirstNameBox.LostFocus, LastNameBox.LostFocus, CompanyBox.LostFocus
        FillDisplayNames()
    End Sub

    ''' <summary>
    ''' Offers display-name choices in seven slots, each listed with its slot index as the value.
    ''' Slots 2 and 6 are never filled. With first "Ann", last "Lee" and company "Co" the choices
    ''' are 0 "Lee, Ann", 1 "Ann Lee", 3 "Co", 4 "Lee Ann, Co" and 5 "Co, Lee Ann". With only a last
    ''' name and a company, slot 4 is "Lee,Co" with no space. With only a first name and a company,
    ''' just 0 and 3 are offered.
    ''' </summary>
    Private Sub FillDisplayNames()
        Dim suggestions(6) As String
        For i = 0 To UBound(suggestions)
            suggestions(i) = ""
        Next
        Dim firstName As String
        Dim lastName As String
        Dim company As String
        firstName = FirstNameBox.Text.ToString
        lastName = LastNameBox.Text.ToString
        company = CompanyBox.Text.ToString

        If (firstName <> "" And lastName <> "") Then
            suggestions(0) = lastName & ", " & firstName
            suggestions(1) = firstName & " " & lastName
        ElseIf firstName <> "" Then
            suggestions(0) = firstName
        ElseIf lastName <> "" Then
            suggestions(0) = lastName
        End If

        If company <> "" Then
            suggestions(3) = company

            If suggestions(1) <> "" Then
                suggestions(4) = lastName & " " & firstName & ", " & company
                suggestions(5) = company & ", " & lastName & " " & firstName
            ElseIf lastName <> "" Then
                suggestions(4) = lastName & "," & company
                suggestions(5) = company & ", " & lastName
            End If
        End If

        Dim options As New CategoryList
        For i = 0 To UBound(suggestions)
            If suggestions(i) <> "" Then
                options.Add(suggestions(i), i.ToString, "")
            End If
        Next
        With Me.DisplayNameBox
            .DataSource = options
            If options.Count > 0 Then
                Try
                    .DisplayMember = "c1375"
                    .ValueMember = "c3999"
                    ' Selecting index 0 puts the first filled suggestion into the box text.
                    .SelectedIndex = 0
                Catch ex As Exception
                    Stop
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the controls into their slots: 1 level, 3 display name, 4 first name, 6 last name, 11
    ''' title, 12 suffix, 17 birthday, 18 gender, 19 job title, 20 note, 21 emails, 23 phones, 24
    ''' addresses, 25 company/job block, 26 relations, 27 websites, 28 custom, 29 dates, 30 VoIP
    ''' rows, 31 id number, 32 company. Slot 22 is not written.
    ''' </summary>
    Private Sub CollectFields()
        ' A tag of "0" is replaced with AppSettings.DefaultTag.
        If Record.c3767(0) = "0" Then Record.c3767(0) = AppSettings.DefaultTag.ToString
        Me.HeirStatus = HeirList.GetSelectedIndex()

        Record.c3767(1) = HeirStatus.ToString
        Me.DisplayName = DisplayNameBox.Text

        Record.c3767(3) = DisplayName
        Record.c3767(4) = FirstNameBox.Text
        Record.c3767(6) = LastNameBox.Text
        Record.c3767(11) = TitleBox.Text
        Record.c3767(12) = SuffixBox.Text

        ' With neither radio checked, slot 18 keeps its previous value.
        If Me.MaleRadio.Checked Then
            Record.c3767(18) = "0"
        ElseIf Me.FemaleRadio.Checked Then
            Record.c3767(18) = "1"
        End If

        Record.c3767(19) = JobTitleBox.Text
        Record.c3767(20) = NoteBox.Text

        Record.c3767(31) = IdNumberBox.Text
        Record.c3767(32) = CompanyBox.Text

        If Me.BirthdayCheck.Checked Then
            ' The format gives e.g. "1990-03-05" (or "--03-05" without a year), the form LoadContact
            ' parses back.
            Record.c3767(17) = Format(BirthdayPicker.Value, If(BirthdayPicker.Format = DateTimePickerFormat.Custom, "--MM-dd", "yyyy-MM-dd"))
        Else
            Record.c3767(17) = ""
        End If

        Dim builder As New RowLayout.RowBuilder
        Record.c3767(21) = builder.SerializeRows(EmailPanel)
        Record.c3767(23) = builder.SerializeRows(PhonePanel)
        Record.c3767(24) = SerializeAddresses()
        ' Slot 25 becomes eight ChrW(31)-separated fields: empty, company, empty, job title, then
        ' four empty fields.
        Record.c3767(25) = ChrW(31) & CompanyBox.Text & ChrW(31) & ChrW(31) & JobTitleBox.Text & StrDup(4, ChrW(31))
        Record.c3767(26) = builder.SerializeRows(RelationsPanel)
        Record.c3767(27) = builder.SerializeRows(WebsitesPanel)
        Record.c3767(28) = builder.SerializeRows(CustomPanel)
        Record.c3767(30) = builder.SerializeRows(VoipPanel)
        Record.c3767(29) = builder.SerializeRows(DatesPanel)
    End Sub
    ''' <summary>
    ''' Returns the values of the checked items joined by single spaces, for example "3 7", or ""
    ''' when none are checked. An item whose value is not found contributes "-1".
    ''' </summary>
    Private Function GetCheckedCategories() As String
        Dim categories As String = ""
        Dim categorySource As CategoryList = Me.CategoryList.DataSource

        With CategoryList
            For i As Integer = 0 To .Items.Count - 1
                If .GetItemChecked(i) Then
                    categories += " " & categorySource.GetValueAt(i, "-1")
                End If
            Next
        End With

        Return Trim(categories)
    End Function
    ''' <summary>
    ''' Saves only when the snapshot differs from InitialState; in either case the dialog closes
    ''' with OK. Writes happen in this order: the birthday event, each date entry's event, then the
    ''' contact record. The date loop writes event ids back into slot 29 before the record is
    ''' encrypted.
    ''' </summary>
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        Dim timestamp As Long = Database.GetTimestamp(0)
        Dim recordHash As String = ""

        ' An empty display name shows a message and keeps the dialog open; the first character of
        ' this text is used below.
        If DisplayNameBox.Text = "" Then
            MsgBox(Localization.GetText("w2672", ""))
            Exit Sub
        End If

        CollectFields()

        SelectedCategories = GetCheckedCategories()
        Dim firstCategory As UInt16 = 0

        If Len(SelectedCategories) > 0 Then
            Dim categoryParts() As String = Split(SelectedCategories, " ")
            firstCategory = CType(categoryParts(0), UInt16)
        End If

        ' An equal snapshot means nothing changed, so nothing is written.
        If InitialState = Join(Record.c3767, " ") & IIf(Me.SelectedCategories = "", "0", Me.SelectedCategories) & IIf(Me.ArchivedCheck.Checked, "2", "0") & IIf(Me.CalendarCheck.Checked, "2", "0") Then
        Else

            If Me.ContactId = 0 Then
                Me.ContactId = Database.GetNowStamp()
                Record.c3767(0) = AppSettings.DefaultTag.ToString
            End If

            ' Takes the lowercased first character of the display name as its UTF-16 code. On a
            ' little-endian machine "Ann" gives "a", bytes 0x61 0x00, so 97. The value is saved in
            ' column i.
            Dim initialCode As Int16 = CType(BitConverter.ToInt16(Encoding.Unicode.GetBytes(DisplayNameBox.Text.Substring(0, 1).ToLower), 0), Int16)
            Dim sql As StringBuilder = New StringBuilder

            ' Finds the existing birthday event for this contact, or returns 0 when there is none.
            Dim eventId As ULong = Database.FindId("p=19 and q=0 and i=" & Me.ContactId, "")

            Dim timestampText As String = CStr(timestamp)

            If BirthdayCheck.Checked Then
                Record.c3767(17) = Format(BirthdayPicker.Value, If(BirthdayPicker.Format = DateTimePickerFormat.Custom, "--MM-dd", "yyyy-MM-dd"))

                If eventId = 0 Then
                    eventId = Database.GetNowStamp()
                End If
                ' The start and period columns are computed from the birthday by DateHelper
                ' against fixed reference dates. The same computation is used for each date entry
                ' below.
                Dim startValue As String = CStr(DateHelper.ToTimeIndex(BirthdayPicker.Value, #3/20/1997#))
                Dim periodValue As String = CStr(DateHelper.ToDayNumber(BirthdayPicker.Value, #7/15/1986#))

                ' The event text is the characters for slot 0 and slot 1, then the display name,
                ' ": " and the localized birthday word. It is encrypted under the event's own id.
                Dim eventText As String = Chr(CInt(Record.c3767(0))) & Chr(CInt(Record.c3767(1))) & DisplayNameBox.Text & ": " & Localization.GetText("w2194", "Birthday")
                Dim eventCipher As String = CipherHelper.EncryptField(eventText, eventId, CInt(Record.c3767(0)), Nothing)

                ' The end value is built only from constants, so every event gets the same end.
                Dim endValue As String = CStr(DateHelper.ToDayNumber(#12/7/2452#, #4/28/1989#))
                Dim eventColor As String = "#FFFF8000"
                ' "61" plus day and month, each two digits: a birthday on 5 March gives "610503".
                Dim repeatCode As String = "61" & Format(BirthdayPicker.Value.Day, "00") & Format(BirthdayPicker.Value.Month, "00")
                recordHash = Database.ComputeRecordHash(eventId, timestamp, eventCipher, eventColor, repeatCode, "", "", "")

                If Me.CalendarCheck.Checked Then

                    With sql
                        .Append(AppConfig.GetQueryByKey("c4558"))
                        ' Birthday events are written with 0 where date-entry events (mode 1)
                        ' write 1.
                        .Append(eventId & "," & timestampText & "," & timestampText & ",0,19,0,")
                        .Append(Me.ContactId & ",")
                        .Append(startValue & ",")
                        .Append(periodValue & ",")
                        .Append(endValue & ",")
                        .Append("'" & eventCipher & "',")
                        .Append("'" & eventColor & "',")
                        .Append("'" & repeatCode & "',")
                        .Append("'" & recordHash & "'")
                        .Append(");")
                    End With

                    Database.Execute(sql.ToString, False, "")
                    sql.Clear()
                Else
                    ' With the calendar box unchecked, the existing event is given status 1
                    ' instead of being inserted.
                    Database.SetStatus(eventId, 1, "", False)
                End If

            Else
                Record.c3767(17) = ""
                Database.SetStatus(eventId, 1, "", False)
            End If

            ' Each date entry has ChrW(31)-separated fields: 0 label, 1 date, 2 mode, 3 event id.
            ' Only entries with more than two fields are processed.
            Dim dateEntries() As String = Split(Record.c3767(29), ChrW(17))

            For Each dateEntry As String In dateEntries
                Dim entryFields() As String = Split(dateEntry, ChrW(31))
                If entryFields.Length > 2 Then
                    Dim entryMode As Integer = CInt(entryFields(2))
                    Dim entryId As ULong = 0

                    If IsNumeric(entryFields(3)) Then entryId = CULng(entryFields(3))
                    Dim entryDate As Date = CDate(entryFields(1))

                    Dim startValue As String = CStr(DateHelper.ToTimeIndex(entryDate, #3/20/1997#))
                    Dim periodValue As String = CStr(DateHelper.ToDayNumber(entryDate, #7/15/1986#))

                    Dim entryText As String = Chr(CInt(Record.c3767(0))) & Chr(CInt(Record.c3767(1))) & DisplayNameBox.Text & ": " & entryFields(0)

                    ' The stored id is checked with Database.FindId; a zero result gets a fresh id
                    ' from GetNowStamp.
                    entryId = Database.FindId(entryId, "")
                    If entryId = 0 Then entryId = Database.GetNowStamp()
                    entryFields(3) = CStr(entryId)
                    Dim entryCipher As String = CipherHelper.EncryptField(entryText, entryId, CInt(Record.c3767(0)), Nothing)

                    ' Mode 0 updates the existing event row, setting d=1 and refreshing its hash,
                    ' start, period, contact link and edit time. Mode 1 inserts a new yearly event
                    ' in a lighter color, built the same way as the birthday event. Other modes
                    ' write nothing.
                    If entryMode = 0 Then
                        recordHash = Database.GetRecordHash(entryId, timestamp, "", "", "", "", "")
                        sql.Append(AppConfig.UpdateStatementPrefix & " d=1, " & _
                        "t='" & recordHash & "', " & _
                        "k=" & startValue & "," & _
                        "l=" & periodValue & "," & _
                        "i=" & Me.ContactId & ", " & _
                        "e=" & timestampText & " where " & _
                        "a=" & entryId & ";")
                        Database.Execute(sql.ToString, False, "")
                        sql.Clear()
                    ElseIf entryMode = 1 Then
                        Dim eventColor As String = "#FFFFFF80"
                        Dim repeatCode As String = "61" & Format(entryDate.Day, "00") & Format(entryDate.Month, "00")
                        Dim endValue As String = CStr(DateHelper.ToDayNumber(#12/7/2452#, #4/28/1989#))
                        recordHash = Database.ComputeRecordHash(entryId, timestamp, entryCipher, eventColor, repeatCode, "", "", "")
                        With sql
                            .Append(AppConfig.GetQueryByKey("c4558"))
                            .Append(entryId & "," & timestampText & "," & timestampText & ",0,19,1,")
                            .Append(Me.ContactId & ",")
                            .Append(startValue & ",")
                            .Append(periodValue & ",")
                            .Append(endValue & ",")
                            .Append("'" & entryCipher & "',")
                            .Append("'" & eventColor & "',")
                            .Append("'" & repeatCode & "',")
                            .Append("'" & recordHash & "'")
                            .Append(");")
                        End With

                        Database.Execute(sql.ToString, False, "")
                        sql.Clear()
                    End If

                    ' The entry, now carrying its event id in field 3, is put back in place and
                    ' slot 29 is rejoined, so the encrypted record stores that id.
                    dateEntries(Array.IndexOf(dateEntries, dateEntry)) = Join(entryFields, ChrW(31))
                    Record.c3767(29) = Join(dateEntries, ChrW(17))
                End If
            Next

            ' The summary is the slot 0 and slot 1 characters, the display name, ChrW(17) and the
            ' email slot, encrypted under the contact id into column f. The full record goes into
            ' column b.
            Dim summaryText As String = Chr(CInt(Record.c3767(0))) & Chr(CInt(Record.c3767(1))) & Record.c3767(3) & ChrW(17) & Record.c3767(21)
            Dim summaryCipher As String = CipherHelper.EncryptField(summaryText, Me.ContactId, CInt(Record.c3767(0)), Nothing)
            Dim recordCipher As String = CipherHelper.EncryptRecord(Record.c3767, Record.c2018, Me.ContactId, Nothing)

            recordHash = Database.ComputeRecordHash(Me.ContactId, timestamp, recordCipher, summaryCipher, SelectedCategories, "", "", "")

            ' The record is saved with type 11, the same type LoadContact passes to DecryptRecord.
            ' d is 2 when archived and 0 otherwise.
            sql.Append(Database.BuildSaveSql("b='" & recordCipher & "',f='" & summaryCipher & "', s='" & SelectedCategories & "',t='" & recordHash & _
            "',d=" & IIf(Me.ArchivedCheck.Checked, "2", "0") & _
            ",i=" & CStr(initialCode), Me.ContactId, 11, 0, timestamp))

            ' This final Execute passes True; every earlier Execute in this method passes False.
            Database.Execute(sql.ToString, True, "")
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Collects the controls into Record only to compare them with InitialState. If they differ, a
    ''' Yes/No prompt appears, and No keeps the form open with the edits still in place.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Dim categories As String

        CollectFields()

        categories = GetCheckedCategories()

        If InitialState = Join(Record.c3767, " ") & IIf(categories = "", "0", categories) & IIf(Me.ArchivedCheck.Checked, "2", "0") & IIf(Me.CalendarCheck.Checked, "2", "0") Then
        Else
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BirthdayCheck_CheckedChanged(sender As Object, e As EventArgs) Handles BirthdayCheck.CheckedChanged
        ' The calendar box is only offered while a birthday is set.
        BirthdayPicker.Visible = BirthdayCheck.Checked

        CalendarCheck.Visible = BirthdayCheck.Checked
    End Sub

    Private Sub MainTabs_DrawItem(sender As Object, e As DrawItemEventArgs) Handles MainTabs.DrawItem
        ' The tabs are drawn by DateHelper.DrawTab.
        DateHelper.DrawTab(MainTabs, e, Nothing)
    End Sub

    ''' <summary>
    ''' A plain property holder used as the type of CurrentRecord and of the RecordCache values.
    ''' </summary>
    Private Class ContactRecord
        Public Property Id As ULong
        Public Property Name As String
        Public Property Address As String
        Public Property Phone As String
        Public Property Email As String
        Public Property Category As String
        Public Property Note As String
        Public Property Timestamp As Long
        Public Property Flags As Integer
        Public Property Source As String

    End Class

End Class
