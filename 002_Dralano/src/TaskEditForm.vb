' Edits one task record in a borderless dialog: loading fills the controls from a stored,
' encrypted row, or from blank defaults when RecordId is 0, and saving re-encrypts the texts and
' writes them back in one SQL statement together with the flag, date, priority and category
' columns. Callers set RecordId, and optionally CategoryId, before showing the form, and read
' DialogResult and CategoryChanged after it closes. A snapshot of the form state taken at the end
' of loading lets Save skip unchanged records and lets Cancel ask before discarding edits. Option
' Compare Text makes that snapshot comparison case-insensitive.
Option Compare Text

Public Class TaskEditForm
    Private Sub TaskEditForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Drags the form with the left button: the form moves by the cursor's change since the
        ' previous event, so a move from (100,100) to (105,98) shifts it by (5,-2). The stored
        ' position is refreshed on every move, even with no button held, so a drag does not jump
        ' by a stale offset.
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Location += Control.MousePosition - lastMousePosition
        lastMousePosition = Control.MousePosition
    End Sub

    Private Const TaskRecordType As Byte = 15
    ''' <summary>
    ''' Zero means a new task; a nonzero value is the key of the row to load and, after saving, the
    ''' key of the row written.
    ''' </summary>
    Public RecordId As UInt64 = 0
    Public CategoryId As Integer = 0
    Private initialCategoryId As Integer = 0
    ''' <summary>
    ''' Set only by Save, when the chosen category differs from the one at load time, for the caller
    ''' to read after the dialog closes.
    ''' </summary>
    Public CategoryChanged As Boolean = False
    ''' <summary>
    ''' Kept in step by the radio handlers as 0 low, 1 normal or 2 high, the same values stored in
    ''' column q.
    ''' </summary>
    Private priority As Integer = 0
    ''' <summary>
    ''' Snapshot of the form state plus the category id, taken at the end of loading; Save and
    ''' Cancel compare against it.
    ''' </summary>
    Private initialState As String = ""
    ''' <summary>
    ''' Set while the combo box is bound so that its SelectedIndexChanged handler does not overwrite
    ''' CategoryId.
    ''' </summary>
    Private isLoading As Boolean = False
    ''' <summary>
    ''' Holds the decrypted fields between load and save: field 0 is the tag, field 1 the progress
    ''' index, field 2 the task text and field 3 the note.
    ''' </summary>
    Private packet As CipherHelper.PacketData
    Private lastMousePosition As Point

    Private Sub TaskEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'setting form size
        MyClass.Width = NoteTextBox.Left + NoteTextBox.Width + 30
        MyClass.Height = SaveButton.Top + SaveButton.Height + 45

        'lang
        ApplyLanguage()

        DateHelper.RoundCorners(Me, 20)

        'reading data
        LoadRecord()

        'loading categories
        With CategoryComboBox
            isLoading = True
            .DataSource = New CategoryList(10, 15, -1, False, True, True, False, False)
            Try
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
                ' Selection is by the id's string form; any failure while binding is swallowed,
                ' and the fallback below then picks an item.
                .SelectedValue = CategoryId.ToString
            Catch ex As Exception

            End Try
            ' When the id is not in the list, the first category is shown; isLoading is still set
            ' here, so CategoryId is not updated from this selection.
            If .SelectedIndex = -1 And .Items.Count > 0 Then .SelectedIndex = 0
            isLoading = False
        End With

        'saving init values
        initialCategoryId = CategoryId
        ' Taken last so that the snapshot reflects the loaded record rather than the designer
        ' defaults.
        initialState = DateHelper.GetFormState(Me) & CategoryId.ToString

    End Sub
    Private Sub ApplyLanguage()
        MyClass.Text = Localization.GetText(MyClass.Text & "_Text", MyClass.Text)
        TaskLabel.Text = Localization.GetText("w0368", TaskLabel.Text)
        HintProvider.SetToolTip(CancelButton, Localization.GetText("w0020", "Cancel"))
        HintProvider.SetToolTip(SaveButton, Localization.GetText("OK", "OK"))

        PriorityGroupBox.Text = Localization.GetText("w0376", PriorityGroupBox.Text)
        CategoryLabel.Text = Localization.GetText("w0024", CategoryLabel.Text)
        CompletedLabel.Text = Localization.GetText("w0377", CompletedLabel.Text)
        DueDateLabel.Text = Localization.GetText("w0378", DueDateLabel.Text)
        NoteLabel.Text = Localization.GetText("w0201", NoteLabel.Text)

        LowRadioButton.Text = Localization.GetText("w0379", LowRadioButton.Text)
        NormalRadioButton.Text = Localization.GetText("w0380", NormalRadioButton.Text)
        HighRadioButton.Text = Localization.GetText("w0381", HighRadioButton.Text)

    End Sub
    Private Sub LoadRecord()


        ' A new task starts empty, with normal priority and neither date set.
        If RecordId = 0 Then
            TaskTextBox.Text = ""
            NoteTextBox.Text = ""
            DueDateCheckBox.Checked = False
            CompletedCheckBox.Checked = False
            NormalRadioButton.Checked = True
        Else
            Dim row As DataRow = CipherHelper.c3579(RecordId)
            If row IsNot Nothing Then

                packet = New CipherHelper.PacketData
                ' Decrypts column b as record type 15 into the packet; a zero count leaves every
                ' control at its designer value.
                Dim decodedCount As Integer = CipherHelper.DecryptRecord(row("b"), 15, packet.c0815, packet.c1502, RecordId)
                If decodedCount > 0 Then

                    CategoryId = CType(row("g"), Integer)
                    CategoryComboBox.SelectedValue = CStr(CategoryId)

                    TaskTextBox.Text = packet.c0815(2)
                    NoteTextBox.Text = packet.c0815(3)

                    ' Each radio button is checked only for its own value, and the priority field
                    ' then follows through the CheckedChanged handler.
                    Dim rowPriority As Integer = row("q")
                    LowRadioButton.Checked = rowPriority = 0
                    NormalRadioButton.Checked = rowPriority = 1
                    HighRadioButton.Checked = rowPriority = 2

                    ProgressMeter.SelectOption(CType(packet.c0815(1), Integer))

                    DueDateCheckBox.Checked = CType(row("x"), Integer) = 1
                    CompletedCheckBox.Checked = CType(row("i"), Integer) = 1

                    If DueDateCheckBox.Checked Then
                        ' Converts day numbers with the same base dates that Save passes to
                        ' ToDayNumber, so stored dates round-trip.
                        DueDatePicker.Value = DateHelper.FromDayNumber(CType(row("k"), Integer), #4/28/1989#)
                    End If
                    If CompletedCheckBox.Checked Then
                        CompletedDatePicker.Value = DateHelper.FromDayNumber(CType(row("j"), Integer), #3/20/1997#)
                    End If
                End If
            End If
            row = Nothing
        End If


    End Sub

    Private Sub TaskEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyClass.KeyDown
        ' Escape goes through the cancel path, including its unsaved-changes prompt; Ctrl+Enter
        ' saves.
        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(CancelButton, Nothing)
        Else
            If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
                SaveButton_Click(SaveButton, Nothing)
            End If
        End If
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Read before validation; this timestamp feeds both the record hash and the save
        ' statement.
        Dim timestamp As Long = Database.GetTimestamp(0)
        If IsInputValid() = False Then Exit Sub

        If initialCategoryId.ToString <> CategoryComboBox.SelectedValue.ToString Then CategoryChanged = True

        ' Nothing changed, so the form closes as Cancel without writing.
        If initialState = DateHelper.GetFormState(Me) & CategoryComboBox.SelectedValue.ToString Then
            DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If

        ' A new task gets a fresh packet, a key taken from the current stamp, and the default tag
        ' in field 0.
        If RecordId = 0 Then
            packet = New CipherHelper.PacketData
            RecordId = Database.GetNowStamp
            packet.c0815(0) = AppSettings.DefaultTag.ToString
        End If

        packet.c0815(1) = ProgressMeter.GetSelectedIndex().ToString

        packet.c0815(2) = TaskTextBox.Text
        packet.c0815(3) = NoteTextBox.Text

        Dim encodedData, encodedTitle As String
        Dim extraBytes() As Byte = Nothing
        encodedData = CipherHelper.EncryptRecord(packet.c0815, packet.c1502, RecordId, extraBytes)

        ' The title plaintext is fields 0 and 1, each turned into a single character by its
        ' numeric value, followed by the task text; it is encrypted using field 0.
        encodedTitle = Chr(packet.c0815(0)) & Chr(packet.c0815(1)) & packet.c0815(2)
        encodedTitle = CipherHelper.EncryptField(encodedTitle, RecordId, packet.c0815(0), Nothing)

        Dim hasDueDate As Byte = IIf(DueDateCheckBox.Checked, 1, 0)
        ' Zero is stored when the box is unchecked; LoadRecord reads a date only when its flag is
        ' 1.
        Dim dueDateValue As Integer = IIf(hasDueDate = 1, DateHelper.ToDayNumber(DueDatePicker.Value, #4/28/1989#), 0)

        Dim isCompleted As Byte = IIf(CompletedCheckBox.Checked, 1, 0)
        Dim completedDateValue As Integer = IIf(isCompleted = 1, DateHelper.ToDayNumber(CompletedDatePicker.Value, #3/20/1997#), 0)

        Dim hasNote As Byte = IIf(NoteTextBox.Text <> "", 1, 0)

        Dim priorityValue As Integer = priority
        Dim categoryValue As Integer = CategoryId

        Dim recordHash As String = Database.ComputeRecordHash(RecordId, timestamp, encodedData, encodedTitle, "", "", "", "")
        ' Single quotes are doubled in each text value so that it stays inside its quoted SQL
        ' literal; the column names match those LoadRecord reads.
        Dim sql As String = Database.BuildSaveSql("b='" & Replace(encodedData, "'", "''") & "', f='" & Replace(encodedTitle, "'", "''") & "', t='" & Replace(recordHash, "'", "''") & "', " &
            "x=" & hasDueDate & ", y=" & hasNote & ", i=" & isCompleted & ", j=" & completedDateValue & ", k=" & dueDateValue &
            ", q=" & priorityValue & ", g=" & categoryValue, RecordId, 15, 0, timestamp)
        Database.Execute(sql, True, "")
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Function IsInputValid() As Boolean
        Dim lt As String = ""
        ' Gathers every problem into one message box and returns True only when there are none.
        If TaskTextBox.Text = "" Then lt &= Localization.GetText("w2382", "") & vbNewLine

        If CategoryComboBox.SelectedIndex = -1 Then lt &= Localization.GetText("w2406", "") & vbNewLine
        If lt <> "" Then MsgBox(lt)

        Return Len(lt) = 0
    End Function

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' Compares using CategoryId, while Save compares using the combo box's selected value.
        If initialState <> DateHelper.GetFormState(Me) & CategoryId.ToString Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CategoryComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        If isLoading Then Exit Sub
        Try
            ' If the selected item cannot be cast, CategoryId keeps its previous value.
            CategoryId = CType(CategoryComboBox.SelectedItem, CategoryItem).c3999
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DueDateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DueDateCheckBox.CheckedChanged
        ' Each date picker is visible only while its flag is checked.
        DueDatePicker.Visible = DueDateCheckBox.Checked
    End Sub

    Private Sub CompletedCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles CompletedCheckBox.CheckedChanged
        CompletedDatePicker.Visible = CompletedCheckBox.Checked
    End Sub

    Private Sub PriorityRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles NormalRadioButton.CheckedChanged, HighRadioButton.CheckedChanged, LowRadioButton.CheckedChanged
        ' Maps whichever of the three buttons raised the event to its priority value.
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb Is LowRadioButton Then
            priority = 0
        ElseIf rb Is NormalRadioButton Then
            priority = 1
        ElseIf rb Is HighRadioButton Then
            priority = 2
        End If
    End Sub
End Class
