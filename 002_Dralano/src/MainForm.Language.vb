Option Compare Text

Imports System.Globalization

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Language"


    ''' <summary>
    ''' Applies a language picked in the toolbar: saves it, reloads translations, and relabels the
    ''' main window, the active tool window, the title bar and the status label.
    ''' </summary>
    Private Sub OnLanguageChanged(sender As Object, e As EventArgs) _
       Handles LanguageComboBox.SelectedIndexChanged

        Dim languageBox As ComboBox = LanguageComboBox.Control
        ' Reselecting the current language does nothing; under Option Compare Text the match
        ' ignores case.
        If languageBox.SelectedValue = AppSettings.Language Then Return

        Dim languageCode As String = CStr(languageBox.SelectedValue)
        Dim culture As CultureInfo
        ' An unrecognised culture name falls back to en-US, and that fallback is what gets saved.
        Try
            culture = New CultureInfo(languageCode)
        Catch ex As Exception
            languageCode = "en-US"
            culture = New CultureInfo(languageCode)
        End Try
        SettingsStore.SaveValue("UserLanguage", languageCode, "", True)

        Localization.InitializeLanguage()
        Localization.LoadResourceManager()

        LocalizeControls()

        AppSettings.Messages.Clear()
        For Each kvp As KeyValuePair(Of Integer, Integer) In AppSettings.MessageIds
            AppSettings.Messages.Add(AppSettings.MessageIds(kvp.Key), Localization.GetText(AppSettings.MessageIds(kvp.Key), ""))
        Next
        ExportMenuItem.HideDropDown()
        Dim title As String = ""
        ' Only the tool window named by ActiveFormCode is relabelled. Any other code leaves title
        ' empty, so the status label shows only spaces.
        Select Case ActiveFormCode
            Case 12
                My.Forms.CalendarForm.ApplyLocalizedText()
                title = UCase(Localization.GetText("w0030", My.Forms.CalendarForm.Text))
            Case 11
                My.Forms.ContactsForm.ApplyLocalizedText()
                title = UCase(Localization.GetText("w0031", My.Forms.ContactsForm.Text))
            Case 15
                My.Forms.TaskListForm.LocalizeControls()
                title = UCase(Localization.GetText("w0032", My.Forms.TaskListForm.Text))
            Case 14
                My.Forms.NotesForm.ApplyLocalizedText()
                title = UCase(Localization.GetText("w0033", My.Forms.NotesForm.Text))
            Case 13
                My.Forms.DiaryForm.ApplyLocalizedText()
                title = UCase(Localization.GetText("w0034", My.Forms.DiaryForm.Text))
            Case 16
                My.Forms.AuthForm.ApplyLocalizedText()
                title = UCase(Localization.GetText("w0035", My.Forms.AuthForm.Text))
            Case 17
                My.Forms.BudgetForm.ApplyLocalizedTexts()
                title = UCase(Localization.GetText("w0037", My.Forms.BudgetForm.Text))
            Case 70
                My.Forms.FileBrowserForm.LocalizeControls()
                title = UCase(Localization.GetText("w4036", My.Forms.FileBrowserForm.Text))
        End Select
        Text = Application.ProductName + " - v. " + My.Application.Info.Version.ToString +
            "  -  " + title

        FontLabel.Text = title + "   "

    End Sub


    ''' <summary>
    ''' Relabels the main window: module captions of the view bar and the View menu take the text
    ''' ids OpenChildForm uses for the same views, the status bar its "no database" text; the rest
    ''' keeps the designer texts.
    ''' </summary>
    Public Sub LocalizeControls()
        Dim textIds As New Dictionary(Of String, Integer) From {{"12", 30}, {"11", 31}, {"15", 32}, {"14", 33}, {"13", 34}, {"16", 35}, {"17", 37}, {"30", 4500}, {"70", 4036}}
        For Each item As ToolStripItem In MainToolStrip2.Items.Cast(Of ToolStripItem).Concat(RecentFilesMenuItem.DropDownItems.Cast(Of ToolStripItem))
            If item.Tag IsNot Nothing AndAlso textIds.ContainsKey(CStr(item.Tag)) Then
                item.Text = Localization.GetText(textIds(CStr(item.Tag)), item.Text)
                item.ToolTipText = item.Text
            End If
        Next
        If AppSettings.DatabasePath = "" Then StatusLabel2.Text = Localization.GetText("w2152", StatusLabel2.Text)
    End Sub

    ''' <summary>
    ''' Fills Tools>Language from My.Settings.available_languages ("code,name;...") and selects the
    ''' current language without running OnLanguageChanged.
    ''' </summary>
    Private Sub FillLanguageList()
        Dim languages As New Dictionary(Of String, String)
        For Each entry As String In My.Settings.available_languages.Split(";"c)
            languages.Add(entry.Split(","c)(0), entry.Split(","c)(1))
        Next
        RemoveHandler LanguageComboBox.SelectedIndexChanged, AddressOf OnLanguageChanged
        With LanguageComboBox.ComboBox
            ' A combo hosted in a menu has no binding context of its own under Mono, and binds no items without one.
            .BindingContext = BindingContext
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .DataSource = New BindingSource(languages, Nothing)
            .SelectedValue = AppSettings.Language
        End With
        AddHandler LanguageComboBox.SelectedIndexChanged, AddressOf OnLanguageChanged
    End Sub

#End Region

    ''' <summary>
    ''' The start: language (asked on the first run), data folders, title, start screen, language
    ''' list and texts, then the database choice that CreateDatabase2 makes while none is open.
    ''' </summary>
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Localization.InitializeLanguage()
        Localization.LoadResourceManager()
        EnsureDataFolders()
        BaseTitle = Application.ProductName & " - v. " & My.Application.Info.Version.ToString
        ShowOverview(Nothing, Nothing)
        FillLanguageList()
        LocalizeControls()
        UpdateMenuState()
        CreateDatabase2()
    End Sub

End Class
