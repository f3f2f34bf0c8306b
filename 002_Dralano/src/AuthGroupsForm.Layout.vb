' Builds the layout and startup state of a borderless form with two tabs, each holding a checkbox
' grid under a band of coloured header labels. On load it first checks write permission and a key;
' if either fails the form closes before anything else runs. It then sets the captions, lays out
' both grids, and sizes the form to the larger of the two tab layouts. Next it reads the database
' id, the encrypted group list and the key bytes, then calls the entry and user loaders. The
' shared fields `_roleId`, `_autoSave` and `_isLoaded` link the reset and edit-mode methods.
' Option Compare Text makes every string comparison here case-insensitive, including the tab-name
' check and the record checks in LoadItems.
Option Compare Text

Partial Public Class AuthGroupsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the form be dragged from any of these surfaces. While the left button is held, the form
    ''' moves by the cursor's screen movement since the last event. For example, if the last point
    ''' was (100,200) and the cursor is now at (110,195), the form moves 10 right and 5 up.
    ''' </summary>
    Private Sub DragPanelMouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, PanelPreview.MouseMove, LabelStatus.MouseMove, PanelCanvas.MouseMove, PanelFooter.MouseMove, PanelGrid.MouseMove, PanelToolbar.MouseMove, DetailsPanel.MouseMove, PanelStatus.MouseMove, DragHandlePanel.MouseMove
        If (e.Button = MouseButtons.Left) Then
            Me.Location += (MousePosition - _lastMousePoint)
        End If
        ' The point is updated on every move, not only while dragging, so the first step after the
        ' button goes down does not make the form jump.
        _lastMousePoint = MousePosition
    End Sub

    ''' <summary>
    ''' Fills every caption and tooltip from Localization, using text keys for some entries and
    ''' numeric keys for others. LoadLayout calls it once, before any layout code reads label sizes.
    ''' </summary>
    Private Sub ApplyLocalizedText()
        LabelStatus.Text = Localization.GetText("w4549", "")
        LabelIterations.Text = Localization.GetText(26, "")
        CheckUppercase.Text = Localization.GetText(4548, "")
        ' Copies the caption just set on CheckUppercase, so this line must stay after it.
        CheckAutoSave.Text = CheckUppercase.Text

        ToolTipHelp.SetToolTip(Me.cmdEsc1, Localization.GetText("w0020", ""))
        ToolTipHelp.SetToolTip(Me.cmdOK1, Localization.GetText("w0019", ""))
        ToolTipHelp.SetToolTip(Me.ButtonMoveUp, Localization.GetText("w0004", ""))
        ToolTipHelp.SetToolTip(Me.ButtonRemove, Localization.GetText("w0005", ""))
        ToolTipHelp.SetToolTip(Me.ButtonAdd, Localization.GetText("w0022", ""))
        ToolTipHelp.SetToolTip(Me.ButtonApply, Localization.GetText("w0089", ""))

        LabelKey.Text = Localization.GetText(4529, "")
        LabelSalt.Text = Localization.GetText(4560, "")
        LabelPrefix.Text = Localization.GetText(587, "")
        LabelOutput.Text = Localization.GetText(2613, "")
        LabelIterations.Text = Localization.GetText(26, "")

        TabPageFunctions.Text = Localization.GetText("w4571", "")
        TabPageSettings.Text = Localization.GetText("w4528", "")
        LabelNote.Text = Localization.GetText("w4560", "")
        LabelGridHint.Text = Localization.GetText("w4557", "")
        HeaderLabel.Text = Localization.GetText("w4554", "")
        LabelAboutLink.Text = Localization.GetText("w4575", "")
        LabelMode.Text = Localization.GetText("w4551", "")
        LabelCharset.Text = Localization.GetText("w4553", "")

        ' The FlagGrid header labels reuse the same text keys as the GridFunctions header labels,
        ' because the two bands show the same headings.
        HeirLabel.Text = Localization.GetText("w4551", "")
        LabelVersion.Text = Localization.GetText("w4553", "")

        ValueLabel1.Text = Localization.GetText("w4573", "")
        ValueLabel2.Text = Localization.GetText("w4574", "")
        LabelPadding.Text = Localization.GetText("w4573", "")
        LabelSuffix.Text = Localization.GetText("w4574", "")

        ' These labels get text even though LoadLayout hides them later.
        HiddenLabel1.Text = Localization.GetText("w4573", "")
        HiddenLabel2.Text = Localization.GetText("w4574", "")
        LabelDocsLink.Text = Localization.GetText("w4573", "")
        LabelHelpLink.Text = Localization.GetText("w4574", "")

        ' Unlike the other calls, this one passes the label's existing text as the second argument
        ' instead of an empty string.
        StatusLabel.Text = Localization.GetText(4859, StatusLabel.Text)

        LabelHint.Text = Localization.GetText(4555, "") + ":"
        RadioOptionC.Text = Localization.GetText(4556, "")

        ' A single localized text holds two captions separated by "777", so it must contain that
        ' separator for s(1) to exist.
        Dim s() As String = Split(Localization.GetText(4540, ""), "777")
        DefaultRadio.Text = s(0) : LabelTitle.Text = s(1)
        RadioOptionA.Text = Localization.GetText("w4572", "")

        ToolTipHelp.SetToolTip(Me.RadioOptionC, Localization.GetText(4544, ""))
        Dim ts As String = Localization.GetText(4543, "")
        ' The radio button and the numeric key-size control share one tooltip text.
        ToolTipHelp.SetToolTip(Me.DefaultRadio, ts) : ToolTipHelp.SetToolTip(Me.NumericKeySize, ts)
        ToolTipHelp.SetToolTip(Me.RadioOptionA, Localization.GetText(4542, ""))
        ToolTipHelp.SetToolTip(Me.CloseButton, Localization.GetText(20, ""))
        ToolTipHelp.SetToolTip(Me.ButtonReset, Localization.GetText("w0019", ""))
        ToolTipHelp.SetToolTip(Me.CancelButton, Localization.GetText("w0004", ""))
        ToolTipHelp.SetToolTip(Me.DeleteButton, Localization.GetText("w0005", ""))
        ToolTipHelp.SetToolTip(Me.CancelButton2, Localization.GetText("w0022", ""))
        ToolTipHelp.SetToolTip(Me.CheckAutoSave, Localization.GetText(4561, ""))
        ToolTipHelp.SetToolTip(Me.DeleteButton2, Localization.GetText(4861, "") & ". " & Localization.GetText(4862, ""))

    End Sub

    ''' <summary>
    ''' Runs the permission check before anything else. If CanWrite is false the form closes; if
    ''' VerifyKey fails the form is disposed. Either way no text, layout or database work runs.
    ''' </summary>
    Private Sub LoadLayout(sender As Object, e As EventArgs) Handles MyBase.Load
        If CipherHelper.CanWrite(7, AppSettings.DefaultTag, False) Then
            If Not My.Forms.MainForm.VerifyKey() Then MyBase.Dispose() : Exit Sub
        Else
            Me.Close()
            Exit Sub
        End If
        ApplyLocalizedText()
        Me.Top = Me.Top - 50
        ' SpH is the height of the upper header row and SpH2 the height of the sub-header row, so
        ' each header band is 56 pixels tall.
        Dim SpH As Integer = 32 : Dim SpH2 As Integer = 24 : Dim i As Integer

        With GridFunctions
            .BorderStyle = BorderStyle.None
            .BackgroundColor = Color.LightSkyBlue

            Dim wi As Integer = .Width : Dim wmin As Integer = 75
            ' Only columns from 1 onward get the 75-pixel width; column 0 keeps its designer
            ' width, and the header band starts after it.
            For i = 1 To .ColumnCount - 1
                .Columns(i).Width = wmin
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next i

            Dim i2 As Integer
            ' Adds one row for each FunctionMap entry whose key is above 0. The cell shows the
            ' name found by the entry's value, and the cell Tag holds the key that ResetGrid2
            ' later reads.
            For Each uc As KeyValuePair(Of Integer, Integer) In AppSettings.FunctionMap
                If uc.Key > 0 Then
                    i2 = .Rows.Add({AppSettings.FunctionNames(uc.Value)})
                    .Rows(i2).Cells(0).Tag = uc.Key
                End If
            Next

            For i = 0 To .RowCount - 1 : .Rows(i).Height = 20 : Next i
            .Height += 25
            .AutoSize = True

            LabelMode.Width = wmin * 2 : ValueLabel1.Width = wmin : ValueLabel2.Width = wmin
            LabelCharset.Width = wmin * 2 : LabelPadding.Width = wmin : LabelSuffix.Width = wmin

            LabelMode.Height = SpH : ValueLabel1.Height = SpH2 : ValueLabel2.Height = SpH2
            LabelCharset.Height = SpH : LabelPadding.Height = SpH2 : LabelSuffix.Height = SpH2

            LabelMode.Top = GridFunctions.Top - SpH - SpH2 : ValueLabel1.Top = LabelMode.Top + SpH
            ValueLabel2.Top = ValueLabel1.Top : LabelCharset.Top = LabelMode.Top : LabelPadding.Top = ValueLabel1.Top
            LabelSuffix.Top = ValueLabel1.Top

            ' LabelMode spans columns 1–2 and LabelCharset spans columns 3–4, with one small label
            ' over each column. With Left 10 and column 0 at 150 wide: LabelMode is at 160,
            ' ValueLabel2 at 235, LabelCharset at 311 and LabelSuffix at 386.
            LabelMode.Left = GridFunctions.Left + GridFunctions.Columns(0).Width
            ValueLabel1.Left = LabelMode.Left : ValueLabel2.Left = LabelMode.Left + wmin
            LabelCharset.Left = LabelMode.Left + wmin * 2 + 1 : LabelPadding.Left = LabelCharset.Left
            LabelSuffix.Left = LabelCharset.Left + wmin

            LabelMode.BorderStyle = BorderStyle.None : ValueLabel1.BorderStyle = BorderStyle.None
            ValueLabel2.BorderStyle = BorderStyle.None : LabelCharset.BorderStyle = BorderStyle.None
            LabelPadding.BorderStyle = BorderStyle.None : LabelSuffix.BorderStyle = BorderStyle.None

            .Top = LabelMode.Top + SpH + SpH2

            ' The grid stays disabled until edit mode. ResetGrid2 must run after the rows are
            ' added, because it clears the checkboxes in every existing row.
            .Enabled = False : ResetGrid2()
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
        End With

        Dim textCl As Color = Color.White
        LabelMode.ForeColor = textCl : LabelCharset.ForeColor = textCl
        LabelMode.BackColor = Color.DarkGreen : LabelCharset.BackColor = Color.DarkBlue
        ValueLabel1.BackColor = Color.LightYellow : ValueLabel2.BackColor = Color.LightBlue
        LabelPadding.BackColor = Color.LightYellow : LabelSuffix.BackColor = Color.LightBlue

        With GridFunctions
            ' The column colours match the labels above them: yellow under ValueLabel1 and
            ' LabelPadding, blue under ValueLabel2 and LabelSuffix. This assumes the grid has at
            ' least five columns.
            .Columns(1).DefaultCellStyle.BackColor = Color.LightYellow
            .Columns(2).DefaultCellStyle.BackColor = Color.LightBlue
            .Columns(3).DefaultCellStyle.BackColor = Color.LightYellow
            .Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
            .ClearSelection()
        End With

        ' Uses the same pattern as GridFunctions with 100-pixel columns. LabelAboutLink and
        ' HeirLabel each cover one column at the full 56-pixel height, while LabelVersion covers
        ' two columns with the Docs and Help labels beneath it.
        With FlagGrid
            .BorderStyle = BorderStyle.None
            .BackgroundColor = Color.Turquoise
            Dim wi As Integer = .Width
            Dim wmin As Integer = 100
            For i = 1 To .ColumnCount() - 1
                .Columns(i).Width = wmin
            Next
            Dim i2 As Integer
            For Each uc As KeyValuePair(Of Integer, Integer) In AppSettings.FunctionMap
                If uc.Key > 0 Then
                    i2 = .Rows.Add({AppSettings.FunctionNames(uc.Value)})
                    .Rows(i2).Cells(0).Tag = uc.Key
                End If
            Next

            For i = 0 To .RowCount - 1 : .Rows(i).Height = 20 : Next i
            .Height += 25 : .AutoSize = True

            LabelAboutLink.Top = FlagGrid.Top - SpH - SpH2
            LabelAboutLink.Left = FlagGrid.Left + FlagGrid.Columns(0).Width
            LabelAboutLink.Width = wmin : LabelAboutLink.Height = SpH + SpH2
            HeirLabel.Top = LabelAboutLink.Top
            HeirLabel.Left = LabelAboutLink.Left + wmin
            HeirLabel.Width = wmin
            HeirLabel.Height = SpH + SpH2
            LabelVersion.Top = LabelAboutLink.Top : LabelVersion.Left = HeirLabel.Left + HeirLabel.Width
            LabelVersion.Width = wmin * 2 : LabelVersion.Height = SpH
            LabelDocsLink.Width = wmin : LabelHelpLink.Width = wmin
            LabelDocsLink.Height = SpH2 : LabelHelpLink.Height = SpH2
            LabelDocsLink.Top = LabelAboutLink.Top + SpH
            LabelHelpLink.Top = LabelDocsLink.Top
            LabelDocsLink.Left = LabelVersion.Left : LabelHelpLink.Left = LabelVersion.Left + wmin
            HeirLabel.ForeColor = textCl : LabelVersion.ForeColor = textCl
            HeirLabel.BackColor = Color.DarkGreen : LabelVersion.BackColor = Color.DarkBlue
            LabelDocsLink.BackColor = Color.LightYellow
            LabelHelpLink.BackColor = Color.LightBlue
            LabelDocsLink.BorderStyle = BorderStyle.None
            LabelHelpLink.BorderStyle = BorderStyle.None

            HiddenLabel1.Visible = False : HiddenLabel2.Visible = False

            .Top = LabelAboutLink.Top + SpH + SpH2
            ' Each width adds the tab's side panel, the grid's left offset and the grid's width to
            ' margin plus padding counted for both edges. The form takes the larger of the two, so
            ' either tab fits.
            Dim l1 As Integer = ((Me.Margin.Left + Me.Padding.Left) * 2 + PanelList.Width + GridFunctions.Left + GridFunctions.Width)
            Dim l2 As Integer = ((Me.Margin.Left + Me.Padding.Left) * 2 + SidePanel.Width + FlagGrid.Left + FlagGrid.Width)
            Me.Width = IIf(l1 > l2, l1, l2)

            ' ResetGrid runs only after the FlagGrid rows exist.
            ResetGrid()


            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue

                ' Colours FlagGrid columns 1 to 5, which assumes at least six columns.
                .Columns(1).DefaultCellStyle.BackColor = Color.Red
                .Columns(2).DefaultCellStyle.BackColor = Color.LightYellow
                .Columns(3).DefaultCellStyle.BackColor = Color.LightBlue
            .Columns(4).DefaultCellStyle.BackColor = Color.LightYellow
                .Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
                .ClearSelection()
        End With

        DetailsPanel.Height = FlagGrid.Top + FlagGrid.Height + 5

        ' Adds up the stacked panel heights for each tab and uses the larger total.
        ' PanelFooter.Height is set before formHeight2 because formHeight2 includes it.
        Dim formHeight1 As Integer = PanelPreview.Height + panAddTop2.Height + DetailsPanel.Height + PanelStatus.Height + PanelCanvas.Height + Me.Padding.Top * 2
        PanelFooter.Height = GridFunctions.Top + GridFunctions.Height + 5

        Dim formHeight2 As Integer = PanelPreview.Height + panAddTop1.Height + PanelFooter.Height + PanelGrid.Height + PanelCanvas.Height + Me.Padding.Top * 2
        If formHeight2 > formHeight1 Then
            Me.Height = formHeight2
        Else
            Me.Height = formHeight1
        End If

        ' ElementAtOrDefault gives Nothing when the query returns no rows, so the next line needs
        ' at least one row with columns "a" and "c".
        Dim CKr As DataRow = Database.QueryTable(AppConfig.GetQueryByKey("c4504"), "").AsEnumerable().ElementAtOrDefault(0)
        _databaseId = CLng(CKr("a"))
        _databaseCreated = CLng(CKr("c"))

        ' LoadItems fills ComboAlgorithm and _entriesById before the record key is decoded and
        ' before LoadEntries and LoadUsers run.
        LoadItems()
        _keyBytes = DateHelper.DecodeKey(AppSettings.RecordKey)
        DateHelper.RoundCorners(Me, 20)

        LoadEntries() : LoadUsers()
        ' The form starts with the edit buttons and the extra panels hidden; OnTabChanged and
        ' SetReadOnlyMode change this later.
        ButtonAdd.Visible = False : ButtonRemove.Visible = False
        PanelFooter.Visible = False : DragHandlePanel.Visible = False : DetailsPanel.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the form background to the grid colour of the selected tab, clears the selection in the
    ''' other tab's list, and hides the other tab's panels.
    ''' </summary>
    Private Sub OnTabChanged(sender As Object, e As EventArgs) Handles TabMain.SelectedIndexChanged
        If TabMain.SelectedTab.Name = "TabPageFunctions" Then
            Me.BackColor = Color.LightSkyBlue : EntryList.SelectedItems.Clear()
            DragHandlePanel.Visible = False : DetailsPanel.Visible = False : PanelStatus.Visible = False
        Else
            Me.BackColor = Color.Turquoise : ExistingList.SelectedItems.Clear()
            PanelToolbar.Visible = False : PanelFooter.Visible = False : PanelGrid.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Drawing of the tab headers is handed to DateHelper.DrawTab.
    ''' </summary>
    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs) Handles TabMain.DrawItem
        DateHelper.DrawTab(TabMain, e, Nothing)
    End Sub


    ''' <summary>
    ''' In edit mode, the list is locked and the grid panel shown. The toolbar appears only outside
    ''' edit mode and while _roleId is above 0.
    ''' </summary>
    Private Sub SetReadOnlyMode(ByVal editMode As Boolean)
        ' The edit flag is also stored in _isLoaded.
        _isLoaded = editMode
        PanelList.Enabled = Not editMode
        PanelToolbar.Visible = (Not editMode) AndAlso _roleId > 0 : PanelGrid.Visible = editMode
        ButtonMoveUp.Visible = Not editMode : TextBoxKey.ReadOnly = Not editMode
        ' The checkbox is enabled only when _autoSave and editMode are both True.
        CheckUppercase.Enabled = _autoSave And editMode
        ButtonApply.Visible = Not editMode
    End Sub


    ''' <summary>
    ''' Clears the selection in ExistingList, resets the role fields and the key text, and unchecks
    ''' columns 1 to 4 in every GridFunctions row.
    ''' </summary>
    Private Sub ResetGrid2()
        If ExistingList.SelectedItems.Count > 0 Then
            ExistingList.SelectedItems(0).Selected = False
        End If
        _roleId = 0 : _outputName = "" : _roleName = ""
        TextBoxKey.Text = ""

        Dim s As String = ""
        With GridFunctions
            For iA As Integer = 0 To .RowCount - 1
                For iB As Integer = 1 To 4
                    .Rows(iA).Cells(iB).Value = False
                Next
                ' Each row Tag must convert to Integer; a tag of 10 adds "0a" followed by
                ' AppConfig.DigitZeroText.
                s &= CInt(.Rows(iA).Cells(0).Tag).ToString("x2") & AppConfig.DigitZeroText
            Next
        End With

    End Sub

    ''' <summary>
    ''' Reads the first row of the group-list query. It reports a fatal error if there are no rows
    ''' or the "s" column is empty; otherwise it decrypts that column using the row id "a".
    ''' </summary>
    Private Sub LoadItems()
        Dim T As String = AppConfig.GetQueryByKey("c4551")
        Dim table As DataTable = Database.QueryTable(T, AppSettings.DatabasePath)
        Dim o As String()
        Dim r() As String = Nothing
        Dim seed As ULong = 0
        Dim f As New EncryptionHelper

        If table.Rows.Count = 0 Then
            AppConfig.ShowFatalError("p3gu-0")

        ElseIf table.Rows(0)("s") = "" Then
            AppConfig.ShowFatalError("p3gu-s")
        Else
            With table.Rows(0)
                ' Any failure while decrypting or parsing is reported as a fatal error and the
                ' form exits.
                Try
                    _groupListId = .Item("a")
                    _groupListText = f.DecryptWithMetadata(.Item("s").ToString, 7, _groupListId)

                    ' The decrypted text is a list of records separated by Chr(17). The first
                    ' record must equal AppSettings.c3440; if it does not, a fatal error is
                    ' reported and exit is requested.
                    r = _groupListText.Split(Chr(17))
                    If r(0) <> AppSettings.c3440 Then
                        AppConfig.ShowFatalError("p3gu-soo")
                        OnExitClicked(Nothing, Nothing)
                    End If

                    For iV = 1 To r.Length - 1
                        ' Each later record is split on Chr(31) into an id in o(0) and a name in
                        ' o(1).
                        o = Split(r(iV), Chr(31))
                        ' Records whose id matches GuardianKind are skipped.
                        If o(0) <> AppSettings.GuardianKind.ToString Then
                            ' An id equal to TemplateLevel gets a marked name: with TemplateLevel
                            ' 5, the record "5"/"Admin" shows as "--- Admin ---". A non-numeric id
                            ' makes CDbl throw, and the Catch below handles it.
                            If CDbl(o(0)) = AppSettings.TemplateLevel Then o(1) = "--- " & o(1) & " ---"
                            _listEntry = New KeyValuePair(Of Integer, String)(o(0), o(1))
                            ' The combo shows the id and name pair, while _entriesById keeps the
                            ' whole raw record under the same id.
                            ComboAlgorithm.Items.Add(_listEntry) : _entriesById.Add(o(0), r(iV))
                        End If
                    Next

                    ' Items are added as KeyValuePair values, so Key and Value are the bound
                    ' members; the list is then sorted.
                    ComboAlgorithm.ValueMember = "Key" : ComboAlgorithm.DisplayMember = "Value"
                    ComboAlgorithm.Sorted = True
                Catch ex As Exception
                    AppConfig.ShowFatalError(ex.Message)
                    OnExitClicked(Nothing, Nothing)
                End Try
            End With
        End If
    End Sub

End Class
