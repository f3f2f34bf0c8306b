' Lets the user pick the interface language from a setting string of "code,name" pairs separated
' by semicolons. On load it fills the combo box and preselects the stored language or the current
' culture. It falls back to en-US and then to the first entry, while isLoading keeps these
' preselections out of the change handler. After loading, each change saves the choice and
' relocalizes the main form and this dialog at once. Confirm hides the dialog with OK and leaves
' SelectedLanguage for the caller, while Escape and the close button close it.
Option Compare Text

Public Class LanguageSelectionForm
    Public SelectedLanguage As String
    Dim isLoading As Boolean = False
    Private lastMousePosition As Point
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = MouseButtons.Left Then
            ' Moves the form by the cursor's travel since the last move event; because the
            ' position is recorded on every move, even with no button held, the first drag step
            ' does not jump.
            Me.Location = Me.Location + (MousePosition - lastMousePosition)
        End If
        lastMousePosition = MousePosition
    End Sub
    Private Sub ApplyLanguage()
        Me.HelpTips.SetToolTip(Me.CloseButton, Localization.GetText("w0020", ""))
        Me.HelpTips.SetToolTip(Me.ConfirmButton, Localization.GetText("w0019", ""))
        Me.PromptLabel.Text = Localization.GetText("w2646", Me.PromptLabel.Text)
        ' Set after the localized texts, so the button shows a check-mark glyph rather than words.
        Me.ConfirmButton.Text = Convert.ToChar(&H2713)

    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            CloseButton_Click(Me.CloseButton, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ConfirmButton_Click(Me.ConfirmButton, Nothing)
        End If
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Ends the form just below the button panel, plus twice the bottom margin.
        Me.Height = Me.ButtonPanel.Top + Me.ButtonPanel.Height + (Me.Margin.Bottom * 2)
        Dim availableLanguages As String = My.Settings.available_languages
        DateHelper.RoundCorners(Me, 10)
        Me.ApplyLanguage()
        Me.isLoading = True
        Dim languageEntries() As String = availableLanguages.Split(";")
        Dim LanguageList As String() = Nothing
        Me.LanguageComboBox.DisplayMember = "Value"
        Me.LanguageComboBox.ValueMember = "Key"
        Dim languages As New Dictionary(Of String, String)
        For index As Integer = 0 To languageEntries.Length - 1
            ' "en-US,English;de-DE,Deutsch" yields keys en-US and de-DE, shown as English and
            ' Deutsch; an entry without a comma, such as the empty one after a trailing ";",
            ' throws here, and so does a repeated code.
            LanguageList = languageEntries(index).Split(",")
            languages.Add(LanguageList(0), LanguageList(1))
        Next
        Me.LanguageComboBox.DataSource = New BindingSource(languages, Nothing)

        Dim currentLanguage As String = ""
        If AppSettings.Language <> "" Then
            currentLanguage = AppSettings.Language
        Else
            ' Gives names such as "de-DE", which select an entry only if the keys use the same
            ' form.
            currentLanguage = Threading.Thread.CurrentThread.CurrentCulture.ToString
        End If
        Try
            Me.LanguageComboBox.SelectedValue = currentLanguage
            ' A culture the list lacks selects nothing (it does not throw): English then, and the
            ' first entry when the list lacks English too.
            If Me.LanguageComboBox.SelectedIndex = -1 Then Me.LanguageComboBox.SelectedValue = "en-US"
            If Me.LanguageComboBox.SelectedIndex = -1 Then Me.LanguageComboBox.SelectedIndex = 0
        Catch ex As Exception
            ' If the assignment throws, it tries English and then the first entry.
            Try
                Me.LanguageComboBox.SelectedValue = "en-US"
            Catch aex As Exception
                Me.LanguageComboBox.SelectedIndex = 0
            End Try
        End Try


        Me.isLoading = False
    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        Me.SelectedLanguage = Me.LanguageComboBox.SelectedValue.ToString
        ' Hides rather than closes, leaving SelectedLanguage set for the caller; the result ends
        ' the modal loop (Mono leaves the main window disabled after a bare Hide).
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        ' A modal dialog closed this way returns Cancel; SelectedLanguage keeps any value set by a
        ' combo change.
        Me.Close()
    End Sub

    Private Sub LanguageComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LanguageComboBox.SelectedIndexChanged
        If Me.isLoading Then Return
        ' Saves the choice, reloads localization and relabels both forms, so the change shows
        ' before confirming.
        Me.SelectedLanguage = Me.LanguageComboBox.SelectedValue.ToString
        SettingsStore.SetValue("UserLanguage", Me.SelectedLanguage, "", True)
        Localization.InitializeLanguage()
        Localization.LoadResourceManager()
        My.Forms.MainForm.LocalizeControls()
        Me.ApplyLanguage()
    End Sub
End Class
