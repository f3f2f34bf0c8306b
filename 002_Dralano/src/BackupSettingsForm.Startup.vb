' Sets up the backup settings window and lets it be dragged by its client area. The load handler
' fills the currency list, the half-hour time lists and two minute-step combo boxes. It then calls
' LoadLocalizedText, which applies translated captions and rebuilds the module check lists and
' three coded combo boxes, and calls LoadSettings when AppSettings.PrimaryTable exists. Only after
' all of that does BuildSnapshot record _initialSnapshot, so the baseline reflects every loaded
' value. The key handler maps Escape to Close and Ctrl+Enter to OnSaveClick.
Partial Public Class BackupSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the window be moved by dragging its client area.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Windows sends this hit-test message to ask which part of the window lies under the
        ' cursor.
        Const WM_NCHITTEST As Integer = &H84

        Select Case m.Msg
            Case WM_NCHITTEST
                ' The base handler runs first so the default answer is known. Only a client-area
                ' answer (1) is replaced by the caption answer (2), which makes a drag there move
                ' the window. Other answers, such as borders, keep their default.
                MyBase.WndProc(m)
                If m.Result = CType(1, IntPtr) Then 'HTCLIENT
                    m.Result = CType(2, IntPtr)      'HTCAPTION
                End If
            Case Else
                ' Every other message passes through unchanged.
                MyBase.WndProc(m)
        End Select
    End Sub

    Private Sub CreateDataStore()
        ' Each call assigns a new CipherHelper.BackupOptions instance to _options, replacing any
        ' previous one.
        _options = New CipherHelper.BackupOptions
    End Sub


#Region "- FUNCTION LoadLocalizedText set texts to the current language"
    ''' <summary>
    ''' Most captions pass their current text as the fallback, so a key without a translation keeps
    ''' the designer text. Besides captions, this rebuilds both module check lists and the three
    ''' coded combo boxes, and it keeps each combo's selection by index rather than by value.
    ''' </summary>
    Private Sub LoadLocalizedText()
        ' Set texts to current language
        Dim values() As Integer = {}
        ' The title uses the fixed fallback "Settings" instead of the current text.
        Text = Localization.GetText("w0114", "Settings")

        EnableLoggingCheck.Text = Localization.GetText("w2195", EnableLoggingCheck.Text)
        EnableSoundCheck.Text = Localization.GetText("w2194", EnableSoundCheck.Text)
        Dim labelNames As String()
        Dim texts As String()
        Dim buttons As Button()
        Dim tips As String()
        With ItemsCheckList
            .Items.Clear()
            ' The key is AppSettings.Values(34) without its first character. The dictionary that
            ' AppSettings.c0096 returns for it is looked up by module id.
            Dim key As String = AppSettings.Values(34).Substring(1)
            Dim visibility As Dictionary(Of Integer, Integer) = AppSettings.c0096(key)
            ' Für alle vorhandenen Module
            For i As Integer = 1 To AppSettings.c1935.Count - 1
                ' The loop starts at index 1, so the first entry of AppSettings.c1935 is never
                ' listed. Only modules with a FeatureRights value above zero appear, and item
                ' positions follow the order their ids are appended to _primaryItemIds.
                If AppSettings.FeatureRights(AppSettings.c1935(i)) > 0 Then
                    ' Modulname zur Liste hinzufügen
                    _primaryItemIds.Add(AppSettings.c1935(i))

                    ' Only a value of exactly 1 gives a checked entry; any other value gives an
                    ' unchecked one. A permitted module id missing from the dictionary makes the
                    ' indexer throw.
                    If visibility(AppSettings.c1935(i)) = 1 Then
                        ' Eintrag einfügen mit Checkbox aktiviert
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(i)), ""), CheckState.Checked)
                    Else
                        ' Eintrag einfügen mit Checkbox deaktiviert
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(i)), ""), CheckState.Unchecked)
                    End If
                End If
            Next
        End With
        AutoRunCheck.Text = Localization.GetText("w2211", AutoRunCheck.Text)
        SyncCheck.Text = Localization.GetText("w2212", SyncCheck.Text)
        ReportCheck.Text = Localization.GetText("w2213", ReportCheck.Text)
        NotifyCheck.Text = Localization.GetText("w2214", NotifyCheck.Text)
        ResetButton2.Text = Localization.GetText("w2215", ResetButton2.Text)
        DefaultsButton.Text = Localization.GetText("w2732", DefaultsButton.Text)
        ShowHintsCheck.Text = Localization.GetText("w2743", ShowHintsCheck.Text)
        ToolTipHelper.SetToolTip(ShowHintsCheck, Localization.GetText("w2744", ""))
        ToolTipHelper.SetToolTip(ApplyButton, Localization.GetText("w0020", ""))
        ToolTipHelper.SetToolTip(CancelButton, Localization.GetText("w0019", ""))
        ToolTipHelper.SetToolTip(DefaultsButton, Localization.GetText("w2733", ToolTipHelper.GetToolTip(DefaultsButton)))
        ThemeGroup.Text = Localization.GetText("w2216", ThemeGroup.Text)
        ScopeGroup.Text = Localization.GetText("w0217", ScopeGroup.Text)
        ModeGroup.Text = Localization.GetText("w2218", ModeGroup.Text)
        SyncGroup.Text = Localization.GetText("w2219", SyncGroup.Text)
        TimeoutGroup.Text = Localization.GetText("w2220", TimeoutGroup.Text)
        ModulesGroup.Text = Localization.GetText("w2829", ModulesGroup.Text)
        ' ListBox parameterisation
        With ModulesListBox
            .Items.Clear()
            ' This is the same build as above, using AppSettings.Values(36) for the key and
            ' _itemCodes for the ids.
            Dim key As String = AppSettings.Values(36).Substring(1)
            Dim listVisibility As Dictionary(Of Integer, Integer) = AppSettings.c0096(key)
            ' Für alle vorhandenen Module
            For i As Integer = 1 To AppSettings.c1935.Count - 1
                If AppSettings.FeatureRights(AppSettings.c1935(i)) > 0 Then
                    ' Modulname zur Liste hinzufügen
                    _itemCodes.Add(AppSettings.c1935(i))

                    If listVisibility(AppSettings.c1935(i)) = 1 Then
                        ' Eintrag einfügen mit Checkbox aktiviert
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(i)), ""), CheckState.Checked)
                    Else
                        ' Eintrag einfügen mit Checkbox deaktiviert
                        .Items.Add(Localization.GetText(AppSettings.c2054(AppSettings.c1935(i)), ""), CheckState.Unchecked)
                    End If
                End If
            Next
        End With
        PagesLabel.Text = Localization.GetText("w2680", PagesLabel.Text)


        ' Names and texts pair by position. Each name is looked up among the controls of labU_1's
        ' parent, so all nine labels must share that parent; otherwise TryCast yields Nothing and
        ' setting Text throws.
        labelNames = {"labU_1", "labU_2", "labU_3", "labU_4", "labU_5", "labU_6", "labU_7", "labU_8", "labU_9"}
        texts = {Localization.GetText("w0359", ""),
                 Localization.GetText("w0360", ""),
                 Localization.GetText("w0361", ""),
                 Localization.GetText("w0363", ""),
                 Localization.GetText("w0362", ""),
                 Localization.GetText("w0233", ""),
                 Localization.GetText("w0673", ""),
                 Localization.GetText("w0347", ""),
                 Localization.GetText("w0687", "")
                }
        For i As Integer = 0 To texts.Length - 1
            TryCast(labU_1.Parent.Controls.Item(labelNames(i)), Label).Text = texts(i)
        Next
        TimeoutLabel2.Text = Localization.GetText("w2221", TimeoutLabel2.Text)
        FormatLabel.Text = Localization.GetText("w2222", FormatLabel.Text)
        VerboseLabel.Text = Localization.GetText("w2223", VerboseLabel.Text)
        LogLabel.Text = Localization.GetText("w2224", LogLabel.Text)
        EncodingLabel.Text = Localization.GetText("w2225", EncodingLabel.Text)
        BatchLabel.Text = Localization.GetText("w2830", BatchLabel.Text)
        ThemeLabel.Text = Localization.GetText("w0226", ThemeLabel.Text)
        RetryCaption.Text = Localization.GetText("w0227", RetryCaption.Text)
        NameLabel.Text = Localization.GetText("w2228", NameLabel.Text)
        CompressCheck.Text = Localization.GetText("w2229", CompressCheck.Text)
        HostLabel.Text = Localization.GetText("w2230", HostLabel.Text)
        TimeoutLabel.Text = Localization.GetText("w2231", TimeoutLabel.Text)
        RetryLabel.Text = Localization.GetText("w2232", RetryLabel.Text)
        BackupLabel.Text = Localization.GetText("w2932", BackupLabel.Text)
        SummaryLabel.Text = Localization.GetText("w2919", SummaryLabel.Text)
        ServerLabel.Text = Localization.GetText("w2243", ServerLabel.Text)
        PortLabel.Text = Localization.GetText("w2244", PortLabel.Text)
        HostRadio.Text = Localization.GetText("w0245", HostRadio.Text)
        PortRadio.Text = Localization.GetText("w2246", PortRadio.Text)
        ModeRadioB.Text = Localization.GetText("w2247", ModeRadioB.Text)
        ModeRadioC.Text = Localization.GetText("w2248", ModeRadioC.Text)
        ModeRadioA.Text = Localization.GetText("w2249", ModeRadioA.Text)
        ModeRadio.Text = Localization.GetText("w2250", ModeRadio.Text)
        RetryRadioC.Text = Localization.GetText("w0251", RetryRadioC.Text)
        RetryRadioB.Text = Localization.GetText("w0087", RetryRadioB.Text)
        RetryRadioA.Text = Localization.GetText("w2252", RetryRadioA.Text)
        FirstTabPage.Text = Localization.GetText("w0253", FirstTabPage.Text)
        SecondTabPage.Text = Localization.GetText("w0030", SecondTabPage.Text)
        BatchTabPage.Text = Localization.GetText("w0031", BatchTabPage.Text)
        RestrictedTab.Text = Localization.GetText("w0254", RestrictedTab.Text)
        ModulesTab.Text = Localization.GetText("w4083", ModulesTab.Text)

        ' Buttons and tip texts pair by position. Each button gets its own new ToolTip instance,
        ' separate from ToolTipHelper.
        buttons = {ResetButton, CloseButton, ApplyButton2, CancelButton2}
        tips = {Localization.GetText("w0004", ""),
                Localization.GetText("w0022", ""),
                Localization.GetText("w0005", ""),
                Localization.GetText("w0553", "")}
        ' Adjust tooltips to new language
        For i As Integer = 0 To buttons.Length - 1
            Dim tip As New ToolTip()
            With tip
                .ToolTipTitle = ""
                .UseFading = True
                .UseAnimation = False
                .IsBalloon = True
                .ShowAlways = True
                ' A tip stays up for 5 seconds, appears after 100 ms, and reappears 500 ms after
                ' the pointer moves between controls.
                .AutoPopDelay = 5000
                .InitialDelay = 100
                .ReshowDelay = 500
                ' This later assignment is the one that takes effect, so the tips show as
                ' rectangles.
                .IsBalloon = False
                .SetToolTip(buttons(i), tips(i))
            End With
        Next



        ' Each coded combo box is rebound to a new CategoryList. The item property c1375 supplies
        ' the shown text and c3999 supplies the code, stored as a string.
        Dim index As Integer = 0
        texts = {Localization.GetText("w0029", ""),
                Localization.GetText("w0030", ""),
                Localization.GetText("w0031", ""),
                                Localization.GetText("w0032", ""),
                                 Localization.GetText("w0033", ""),
                Localization.GetText("w0034", ""),
                                Localization.GetText("w0035", ""),
                                 Localization.GetText("w0037", "")}
        ' Codes pair with texts by position, so the third text (w0031) stores "11". Because the
        ' codes are not ascending, a list index is not the code.
        values = {0, 12, 11, 15, 14, 13, 16, 17}
        ' The old index is read before the data source is swapped and restored afterwards, so a
        ' language change keeps the same position. On -1, meaning nothing is selected as on first
        ' load, the first entry is used.
        index = ProfileCombo.SelectedIndex
        If index = -1 Then index = 0
        Dim list As New CategoryList
        For i As Integer = 0 To texts.Length - 1
            list.Add(texts(i), CStr(values(i)), "")
        Next
        With ProfileCombo
            .DataSource = list
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            .SelectedIndex = index
        End With
        texts = {Localization.GetText("w0043", ""),
                    Localization.GetText("w0044", ""),
                    Localization.GetText("w0045", ""),
                    Localization.GetText("w0046", ""),
                    Localization.GetText("w0047", ""),
                    Localization.GetText("w0048", ""),
                    Localization.GetText("w0049", "")}
        ' Here each code is its index plus one, so index 4 stores "5".
        values = {1, 2, 3, 4, 5, 6, 7}
        index = CopyModeCombo.SelectedIndex
        If index = -1 Then index = 0
        list = New CategoryList
        For i As Integer = 0 To texts.Length - 1
            list.Add(texts(i), CStr(values(i)), "")
        Next
        With CopyModeCombo
            .DataSource = list
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            .SelectedIndex = index
        End With
        texts = {Localization.GetText("w0127", ""),
                 Localization.GetText("w0009", ""),
                 Localization.GetText("w2209", ""),
                 Localization.GetText("w0010", ""),
                 Localization.GetText("w0011", "")}
        values = {0, 1, 5, 7, 42}
        index = ArchiveCombo.SelectedIndex
        ' With nothing selected, this list falls back to index 3, the entry with code 7 (w0010).
        If index = -1 Then index = 3
        list = New CategoryList
        For i As Integer = 0 To texts.Length - 1
            list.Add(texts(i), CStr(values(i)), "")
        Next
        With ArchiveCombo
            .DataSource = list
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            .SelectedIndex = index
        End With
    End Sub
#End Region

#Region "- EVENT HandleKeyDown _KeyDown / KeyUp, PreviewKeyDown etc. for eventually overtake the KeyDown event for certain form below"
    ' Key-Event abfangen für bestimmte Formulare
    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the window without saving.
        If e.KeyCode = Keys.Escape Then
            Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' This fires only when Control is the sole modifier, so Ctrl+Shift+Enter does nothing.
            ' OnSaveClick gets the form as sender and Nothing as its event args.
            OnSaveClick(Me, Nothing)
        End If
    End Sub
#End Region

#Region "- EVENT HandleFormLoad _Load for drop down and settings fill"
    ''' <summary>
    ''' Order matters: the lists are filled first, then the captions are applied, then the stored
    ''' settings are loaded, and only then is the baseline snapshot taken.
    ''' </summary>
    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles Me.Load
        Dim a As Integer = 0
        ' This is cleared before loading; the real baseline is set at the end of this handler.
        _initialSnapshot = ""

        Dim steps(-1) As UShort
        ' The column width is half the list width, so a 300-pixel list gets 150-pixel columns. For
        ' 301 pixels, CInt rounds 150.5 to the even value 150.
        ItemsCheckList.ColumnWidth = CInt(ItemsCheckList.Width / 2)
        ' c1696 stays True from here until the three time lists are filled, and is set False right
        ' after.
        c1696 = True
        ' Currency names are filled only when the collection is still empty.
        If AppConfig.CurrencyNames.Count = 0 Then AppConfig.FillCurrencyNames()

        With TemplateComboBox
            .Items.Clear()
            Dim entryText As String
            For Each vkp As KeyValuePair(Of String, String) In AppConfig.CurrencyNames
                entryText = vkp.Value
                .Items.Add(entryText)
            Next
            ' This selects the first entry whose text starts with the name stored for
            ' AppSettings.Values(39). If FindString finds no match, it returns -1 and nothing is
            ' selected.
            .SelectedIndex = .FindString(AppConfig.CurrencyNames(AppSettings.Values(39)))
        End With

        ' Create list of time entries in 30 min. interval
        Dim timeText As String = ""
        ' The count starts at 23*60+30 = 1410 minutes and steps down by 30 to 0. Each of the three
        ' lists gets 48 entries, from "23:30" down to "00:00".
        a = 23 * 60 + 30
        Do
            ' Integer division gives the hours and Mod gives the minutes, so 570 becomes "09:30".
            timeText = Format(a \ 60, "00") & ":" & Format(a Mod 60, "00")
            IntervalUpDown.Items.Add(timeText)
            DelayUpDown.Items.Add(timeText)
            LimitUpDown.Items.Add(timeText)

            a = a - 30
        Loop While a >= 0

        c1696 = False

        ' The unit is the first three characters of the w0227 text, or of "min" as the fallback.
        ' Mid returns the whole text when it is shorter than three characters.
        Dim unit As String = Mid(Localization.GetText("w0227", "min"), 1, 3)
        steps = New UShort() {15, 20, 30, 60, 90, 120}
        Dim list As CategoryList = New CategoryList()
        For x As Integer = 0 To steps.Length - 1
            ' The display is the step plus the unit, such as "90 min"; the stored value is the
            ' bare step, "90".
            list.Add(steps(x).ToString() & " " & unit, CStr(CType(steps(x), UInt32)), "")
        Next
        With HostCombo
            .DataSource = list
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            Try
                ' If assigning the stored value throws, the Catch selects index 2, the 30 step.
                .SelectedValue = AppSettings.Values(11)

            Catch exv As Exception
                .SelectedIndex = 2
            End Try
        End With

        steps = New UShort() {15, 30, 60}
        list = New CategoryList()
        For x As Integer = 0 To steps.Length - 1
            list.Add(steps(x).ToString() & " " & unit, CStr(CType(steps(x), UInt32)), "")
        Next
        With BatchCombo
            .DataSource = list
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            Try
                ' The stored value comes from My.Settings.calendar_timescale. On an exception,
                ' index 1, the 30 step, is chosen.
                .SelectedValue = My.Settings.calendar_timescale
            Catch ex As Exception
                .SelectedIndex = 1
            End Try
        End With

        ' Captions are applied after the lists above exist. LoadSettings runs only when
        ' AppSettings.PrimaryTable is set.
        Call LoadLocalizedText()
        If AppSettings.PrimaryTable IsNot Nothing Then Call LoadSettings()

        ' This sets the tab control's place in the keyboard tab order; it does not choose the page
        ' shown.
        OptionsTabs.TabIndex = 1

        ' The baseline is taken last, so it holds the state after all lists and settings are
        ' loaded.
        _initialSnapshot = BuildSnapshot()
    End Sub
#End Region

End Class
