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
        If languageBox.SelectedValue = AppSettings.LanguageCode Then Return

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
                My.Forms.ToolForm12.LocalizeControls()
                title = UCase(Localization.GetText("w0030", My.Forms.ToolForm12.Text))
            Case 11
                My.Forms.ToolForm11.LocalizeControls()
                title = UCase(Localization.GetText("w0031", My.Forms.ToolForm11.Text))
            Case 15
                My.Forms.ToolForm15.LocalizeControls()
                title = UCase(Localization.GetText("w0032", My.Forms.ToolForm15.Text))
            Case 14
                My.Forms.ToolForm14.LocalizeControls()
                title = UCase(Localization.GetText("w0033", My.Forms.ToolForm14.Text))
            Case 13
                My.Forms.ToolForm13.LocalizeControls()
                title = UCase(Localization.GetText("w0034", My.Forms.ToolForm13.Text))
            Case 16
                My.Forms.ToolForm16.LocalizeControls()
                title = UCase(Localization.GetText("w0035", My.Forms.ToolForm16.Text))
            Case 17
                My.Forms.ToolForm17.LocalizeControls()
                title = UCase(Localization.GetText("w0037", My.Forms.ToolForm17.Text))
            Case 70
                My.Forms.ToolForm70.LocalizeControls()
                title = UCase(Localization.GetText("w4036", My.Forms.ToolForm70.Text))
        End Select
        Text = Application.ProductName + " - v. " + My.Application.Info.Version.ToString +
            "  -  " + title

        FontLabel.Text = title + "   "

    End Sub


#End Region

End Class
