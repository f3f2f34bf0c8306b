' Builds a per-category summary report and handles the form events around it and around the
' transaction list. RefreshReport queries records for the current group code, page and date range,
' optionally narrowed to one channel. It decrypts each record and filters it by level, currency
' and period, then adds its scaled (and possibly converted) amount into one of four buckets per
' category row, and fills HistoryListView and the total labels from those sums. Most handlers end
' in RefreshReport, ReloadTransactions or LoadChannels. The shared _isLoading flag lets code
' change a combo's selection without that combo's handler reacting. Option Compare Text makes
' every = and InStr string comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel

Partial Public Class BudgetForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds a header, subheader and footer text, each starting as an empty string rather than
    ''' Nothing.
    ''' </summary>
    Private Class LabelSet
        Public HeaderText As String = ""
        Public SubHeaderText As String = ""
        Public FooterText As String = ""
    End Class

    ''' <summary>
    ''' Rebuilds HistoryListView and the total labels. It first collects the category rows from
    ''' CurrencySource, then sums each matching record's amount into n (per row) and a (overall).
    ''' Last it writes the columns, which are formatted with iDP decimals through FormatAmount.
    ''' </summary>
    Private Sub RefreshReport()
        'every time user press preview button.
        Dim datX As DataTable = Nothing
        ' First index is the bucket x (0 to 3) taken from decrypted field 6, second index is the
        ' category row; it is resized to the real row count once the rows are known.
        Dim n(3, 0) As Decimal '  revenue spent balance  n(2,1)
        ' Overall total per bucket, summed over all rows; it feeds the total labels.
        Dim a(3) As Decimal
        Dim v As Integer = 0
        Dim iLen As Integer = 0
        Dim l As Integer
        Dim x As Integer
        Dim dAmnt As Decimal
        Dim r() As Integer = Nothing
        Dim c() As String = Nothing
        Dim rowIdx As Integer

        'check local setting for cents FMT
        Dim bCent As Boolean = Me.CheckAutoOpen.Checked And AppSettings.IsLoggedIn
        Dim customStrX As String = Localization.GetText(16, "")
        Dim customStrY As String = Localization.GetText(15, "")
        Dim customStrZ As String = Localization.GetText(17, "").ToUpper
        Dim sKkeyTX As String = AppConfig.GetConstantText(313)
        Dim sACkey As String = AppConfig.GetConstantText(314)

        ' Conversion is possible only when _amountsByName holds at least one rate.
        Dim x1 As Boolean = _amountsByName.Count > 0

        ' _isEnabled makes this warning show once. Without rates, selecting index 0 falls back to
        ' the AppSettings.Values(39) item, and that change also raises OnCategoryChanged.
        If Not x1 And _isEnabled Then
            _isEnabled = False
            If CategoryBox.SelectedIndex = 0 Then
                MsgBox(Localization.GetText("w2920", ""))
                CategoryBox.SelectedIndex = CategoryBox.FindString(AppSettings.Values(39))
            End If
        End If
        ' When true, records of every currency code are included and converted toward
        ' _currentFilter instead of being matched against qRates.
        Dim bDoRates As Boolean = ((CategoryBox.SelectedIndex = 0) And x1)
        Dim sCC As String = " "

        For v = 1 To CategoryBox.Items.Count - 1
            sCC = sCC & CategoryBox.Items(v).ToString.Substring(0, 3) & " "
        Next

        HelpButton.Visible = False
        _entries.Clear()

        ' Columns 1 to 9 form three groups of three, each group reusing the same three localized
        ' captions.
        If bCent Then
            HistoryListView.Columns(1).Text = customStrX
            HistoryListView.Columns(2).Text = customStrY
            HistoryListView.Columns(3).Text = customStrZ
            HistoryListView.Columns(4).Text = customStrX
            HistoryListView.Columns(5).Text = customStrY
            HistoryListView.Columns(6).Text = customStrZ
            HistoryListView.Columns(7).Text = customStrX
            HistoryListView.Columns(8).Text = customStrY
            HistoryListView.Columns(9).Text = customStrZ
        Else
            HistoryListView.Columns(1).Text = ""
            HistoryListView.Columns(2).Text = ""
            HistoryListView.Columns(3).Text = ""
            HistoryListView.Columns(4).Text = ""
            HistoryListView.Columns(5).Text = ""
            HistoryListView.Columns(6).Text = ""
            HistoryListView.Columns(7).Text = ""
            HistoryListView.Columns(8).Text = ""
            HistoryListView.Columns(9).Text = ""
        End If
        Dim cc As CategoryList = CType(CurrencySource.DataSource, CategoryList)

        Dim i As Integer = 0

        Dim ubX As Integer = -1

        ' Collects the report rows: r receives c3999 converted to Integer as the key matched
        ' against column g, and c receives the display text. Items whose c3999 is "-1" or "9999"
        ' get no row. ubX ends as the last row index.
        For Each catItem As CategoryItem In cc
            If catItem.c3999 <> "9999" Then

                If (catItem.c3999 <> "-1") And (catItem.c3999 <> "9999") Then
                    ubX += 1
                    ReDim Preserve r(ubX)
                    ReDim Preserve c(ubX)
                    r(ubX) = catItem.c3999

                    c(ubX) = catItem.c1375

                End If

            End If
        Next

        ' ReDim without Preserve gives a fresh zeroed accumulator sized to the rows.
        ReDim n(3, ubX)

        For v = 0 To 3
            a(v) = 0
        Next


        ' Both pickers are converted against the same base date, so the SQL Between range includes
        ' both end days.
        Dim startDay As String = DateHelper.ToDayNumber(StartDatePicker.Value.Date, #4/28/1989#).ToString
        Dim endDay As String = DateHelper.ToDayNumber(EndDatePicker.Value.Date, #4/28/1989#).ToString

        Dim timeS As String = " And (i Between " & startDay & " And " & endDay & ")"
        ' "9999" means no period filter. When ComboPeriod has no selection it is set to index 0
        ' under _isLoading, and this run still uses no period filter.
        Dim sBizEx = "9999"
        Dim x9 As String = ""
        Dim l4 As ULong = 0
        If ComboPeriod.SelectedIndex = -1 Then
            _isLoading = True
            ComboPeriod.SelectedIndex = 0
            _isLoading = False
        Else
            sBizEx = ComboPeriod.SelectedValue.ToString
        End If

        ' Index 0 is the blank entry added by LoadChannels, so the channel condition " and
        ' l=<key>" is appended only when a real channel is selected.
        If ChannelBox.Items.Count > 1 Then
            If ChannelBox.SelectedIndex > 0 Then
                l4 = CType(ChannelBox.SelectedItem, KeyValuePair(Of ULong, String)).Key
                x9 = " and l=" & l4.ToString
            End If
        End If


        Dim sX As String
        ' The stored query prefix is followed by the group code, page, date range and channel
        ' condition.
        sX = AppConfig.GetQueryByKey("c4524") & _groupCode.ToString & " and q=" & _currentPage & timeS & x9 & ";"

        ' The same text without the channel condition but with l>0 is what LoadChannels builds and
        ' runs.
        _lastMessage = AppConfig.GetQueryByKey("c4559") & _groupCode.ToString & " and q=" & _currentPage & timeS & " and l>0);"
        Dim qRates As String
        ' qRates is the currency code records must match. When the selection equals
        ' AppConfig.CurrencySymbols, ComboTo's item is used, and _currentFilter is used if reading
        ' it throws.
        If (CategoryBox.SelectedIndex = -1) Then CategoryBox.SelectedIndex = 0
        qRates = CategoryBox.SelectedItem.ToString
        If qRates = AppConfig.CurrencySymbols Then
            Try
                qRates = ComboTo.SelectedItem.ToString
            Catch ex As Exception
                qRates = _currentFilter
            End Try

        End If
        ' Two decimals by default, eight when the code matches either constant text. A code
        ' starting with "<" also gets eight when _currentFilter matches one of them.
        Dim iDP As Integer = 2
        If (qRates = sKkeyTX) Or (qRates = sACkey) Or ((qRates.Substring(0, 1) = "<") And ((_currentFilter = sKkeyTX) Or (_currentFilter = sACkey))) Then
            iDP = 8
        End If
        datX = Database.QueryTable(sX, "")
        Dim aX As CipherHelper.RecordBuffer
        If datX.Rows.Count > 0 Then
            For Each dr8 As DataRow In datX.Rows

                ' A new buffer per row. Of c1385, field 1 goes to IsLevelAllowed and the
                ' DigitZeroText test, 5 is the amount, 6 picks the bucket, 7 is compared with the
                ' period and 11 is the currency code.
                aX = New CipherHelper.RecordBuffer
                ' A record is skipped when c0093 returns 0 or less or when its field 1 fails
                ' IsLevelAllowed.
                If CipherHelper.DecryptRecord(dr8("b").ToString, 17, aX.c1385, aX.c2977, CULng(dr8("a"))) > 0 Then
                    If DateHelper.IsLevelAllowed(aX.c1385(1)) Then

                        ' A record with no currency code is counted under the
                        ' AppSettings.Values(39) code.
                        If aX.c1385(11) = "" Then aX.c1385(11) = AppSettings.Values(39)

                        ' Codes not yet in sCC are added to CategoryBox and to sCC, so each new
                        ' code is added once per run.
                        If InStr(sCC, " " & aX.c1385(11) & " ", CompareMethod.Text) = 0 Then
                            CategoryBox.Items.Add(aX.c1385(11))
                            sCC = sCC & aX.c1385(11) & " "
                        End If

                        ' A record counts when field 1 equals DigitZeroText or the user is logged
                        ' in, and its code equals qRates or every code is being converted.
                        If ((aX.c1385(1) = AppConfig.DigitZeroText) Or (AppSettings.IsLoggedIn)) And ((aX.c1385(11) = qRates) Or (bDoRates)) Then


                            If (sBizEx = "9999") Or (sBizEx = aX.c1385(7)) Then


                                ' Column g holds the row key that is looked up in r below.
                                l = CType(dr8("g"), Integer)
                                ' The low byte of field 6 selects the bucket, e.g. 258 Mod 256 =
                                ' 2.
                                x = CInt(CInt(aX.c1385(6)) Mod 256)

                                ' Stored amounts are integers. "BTC" and "ETH" are divided by
                                ' 1,000,000,000 and others by 1,000, so 12500 becomes 12.5.
                                If (aX.c1385(11) = "BTC") Or (aX.c1385(11) = "ETH") Then
                                    dAmnt = CType(aX.c1385(5), Decimal) / 1000000000
                                Else
                                    dAmnt = CType(aX.c1385(5), Decimal) / 1000
                                End If


                                ' Conversion divides by the record code's rate and multiplies by
                                ' the target's: 100 at rate 2 toward a target at rate 4 gives 100
                                ' / 2 * 4 = 200. Codes without a rate stay unconverted and are
                                ' listed once in _entries, which OnCategoryChanged reports.
                                If bDoRates AndAlso (aX.c1385(11) <> _currentFilter) Then
                                    ' convert
                                    If _amountsByName.ContainsKey(aX.c1385(11)) Then
                                        dAmnt = (dAmnt / _amountsByName(aX.c1385(11))) * _amountsByName(_currentFilter)
                                    Else
                                        If Not _entries.Contains(aX.c1385(11)) Then
                                            _entries.Add(aX.c1385(11))
                                        End If
                                    End If
                                End If


                                ' Linear search of the keys collected above for the record's row.
                                For v = 0 To ubX
                                    If r(v) = l Then
                                        rowIdx = v
                                        Exit For
                                    End If
                                Next
                                ' Each amount goes into its row cell and into the overall bucket
                                ' total.
                                n(x, rowIdx) = n(x, rowIdx) + dAmnt
                                a(x) = a(x) + dAmnt
                            End If
                        End If
                    End If
                End If
            Next
            datX = Nothing
        End If

        ' One list row per collected category, each given nine empty subitems so indexes 1 to 9
        ' exist before they are written.
        HistoryListView.Items.Clear()
        Dim lvX As ListViewItem
        For v = 0 To ubX
            lvX = New ListViewItem
            lvX = HistoryListView.Items.Add("")
            With lvX
                For i = 1 To 9
                    .SubItems.Add("")
                Next
            End With

            With lvX
                .Text = Trim(c(v))
                ' Assigning Nothing to a Decimal sets it to 0, so without bCent the combined
                ' columns 3, 6 and 9 show only buckets 0 and 1, and columns 1, 2, 4, 5, 7 and 8
                ' stay empty.
                If Not bCent Then
                    n(2, v) = Nothing
                    n(3, v) = Nothing
                Else

                    ' Columns 1, 4 and 7 hold bucket 0, bucket 1 and their difference. Columns 2,
                    ' 5 and 8 do the same for buckets 2 and 3. With 10, 4, 6 and 1, column 7 is 6,
                    ' column 8 is 5, column 3 is 16, column 6 is 5 and column 9 is 11.
                    .SubItems(1).Text = FormatAmount(n(0, v), iDP)
                    .SubItems(4).Text = FormatAmount(n(1, v), iDP)
                    .SubItems(7).Text = FormatAmount(n(0, v) - n(1, v), iDP)

                    .SubItems(2).Text = FormatAmount(n(2, v), iDP)
                    .SubItems(5).Text = FormatAmount(n(3, v), iDP)
                    .SubItems(8).Text = FormatAmount(n(2, v) - n(3, v), iDP)

                End If
                .SubItems(3).Text = FormatAmount(n(0, v) + n(2, v), iDP)
                .SubItems(6).Text = FormatAmount(n(1, v) + n(3, v), iDP)
                .SubItems(9).Text = FormatAmount(n(0, v) - n(1, v) + n(2, v) - n(3, v), iDP)

            End With

        Next

        ' total
        If bCent Then
            ' The label totals mirror the row columns, using the overall sums in a.
            InTotalLabel.Text = FormatAmount(a(0), iDP)
            LabelNote.Text = FormatAmount(a(1), iDP)
            LabelFileName.Text = FormatAmount(a(0) - a(1), iDP)

            InTotalLabel.BorderStyle = BorderStyle.None
            LabelNote.BorderStyle = BorderStyle.None
            LabelFileName.BorderStyle = BorderStyle.None
            InTotalLabel.BackColor = Color.LightGreen
            LabelNote.BackColor = Color.LightPink
            LabelFileName.BackColor = Color.LightYellow

            InSubtotalLabel.Text = FormatAmount(a(2), iDP)
            LabelHeader.Text = FormatAmount(a(3), iDP)
            LabelUnit.Text = FormatAmount(a(2) - a(3), iDP)

            InSubtotalLabel.BorderStyle = BorderStyle.None
            LabelHeader.BorderStyle = BorderStyle.None
            LabelUnit.BorderStyle = BorderStyle.None
            InSubtotalLabel.BackColor = Color.LightGreen
            LabelHeader.BackColor = Color.LightPink
            LabelUnit.BackColor = Color.LightYellow

            ' Only in this mode are the three grand labels boxed and the income label drawn white
            ' on green.
            AllInLabel.BorderStyle = BorderStyle.FixedSingle
            AllOutLabel.BorderStyle = BorderStyle.FixedSingle
            AllNetLabel.BorderStyle = BorderStyle.FixedSingle
            AllInLabel.BackColor = Color.Green
            AllInLabel.ForeColor = Color.White
        Else
            InTotalLabel.Text = ""
            LabelNote.Text = ""
            LabelFileName.Text = ""
            InTotalLabel.BorderStyle = BorderStyle.None
            LabelNote.BorderStyle = BorderStyle.None
            LabelFileName.BorderStyle = BorderStyle.None
            InTotalLabel.BackColor = Color.LightGreen
            LabelNote.BackColor = Color.Red
            LabelFileName.BackColor = Color.Yellow

            InSubtotalLabel.Text = ""
            LabelHeader.Text = ""
            LabelUnit.Text = ""
            InSubtotalLabel.BorderStyle = BorderStyle.None
            LabelHeader.BorderStyle = BorderStyle.None
            LabelUnit.BorderStyle = BorderStyle.None
            InSubtotalLabel.BackColor = Color.LightGreen
            LabelHeader.BackColor = Color.Red
            LabelUnit.BackColor = Color.Yellow

            AllInLabel.BorderStyle = BorderStyle.None
            AllOutLabel.BorderStyle = BorderStyle.None
            AllNetLabel.BorderStyle = BorderStyle.None
            AllOutLabel.BorderStyle = BorderStyle.None
            AllInLabel.BackColor = Color.LightGreen
            AllInLabel.ForeColor = Color.Black
        End If
        ' Applied in both modes, after the branch.
        AllOutLabel.ForeColor = Color.White


        ' Grand totals combine all four overall bucket sums.
        AllInLabel.Text = FormatAmount(a(0) + a(2), iDP)
        AllOutLabel.Text = FormatAmount(a(1) + a(3), iDP)
        AllNetLabel.Text = FormatAmount(a(0) - a(1) + a(2) - a(3), iDP)
        LabelInfo.Text = EndDatePicker.Value.Year.ToString

    End Sub
    ''' <summary>
    ''' Returns an empty string for zero while CheckSelectAll is checked; otherwise it formats with
    ''' the given decimals and default leading-digit and grouping rules, e.g. 1234.5 with 2 gives
    ''' "1,234.50" under a culture using those separators.
    ''' </summary>
    Private Function FormatAmount(amount As Decimal, decimals As Integer) As String
        If amount = 0 And CheckSelectAll.Checked Then
            Return ""
        End If
        Return FormatNumber(amount, decimals, TriState.UseDefault, TriState.UseDefault)
    End Function

    Private Sub OnReloadClick(sender As Object, e As EventArgs) Handles ComboPeriod.DropDownClosed


        RefreshReport()

    End Sub

    ''' <summary>
    ''' Needs write permission for both the default tag and the selected row's tag. It then asks
    ''' with No as the default button before marking the record with status 1 and removing its list
    ''' item. Errors are shown as a message, and UpdateTotals runs whether or not anything was
    ''' deleted.
    ''' </summary>
    Private Sub OnDeleteRecordClick(sender As Object, e As EventArgs) Handles CloseButton.Click
        'delete selected item.
        If Not CipherHelper.CanWrite(17, CByte(AppSettings.DefaultTag), False) Then

            Exit Sub
        End If

        With Me.FileListView

            Dim lvX As New ListViewItem

            If .SelectedItems.Count > 0 Then
                Try
                    lvX = .SelectedItems(0)
                    If Not CipherHelper.CanWrite(17, CByte(CInt(lvX.SubItems(0).Tag)), False) Then Exit Sub

                    SelectedRecordId = CULng(lvX.Tag)
                    If MsgBox(Localization.GetText("w0006", ""), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                        ' do soft delete so bc is same.
                        Database.SetStatus(SelectedRecordId, 1, "", True)

                        .Items.Remove(lvX)

                    End If
                Catch ex As Exception

                    MessageBox.Show(ex.Message)

                End Try
            Else
                MessageBox.Show(Localization.GetText("w2634", ""))

            End If
        End With
        UpdateTotals()

    End Sub

    Private Sub OnPageSwitch(sender As Object, e As EventArgs) Handles MainTabControl.Click
        ApplyTabView()

        Return
    End Sub
    ''' <summary>
    ''' Reloads whichever tab is selected. On the advanced tab it either switches to the minimal
    ''' radio and runs its handler, or resets the channel filter to the blank entry and refreshes.
    ''' </summary>
    Public Sub ApplyTabView()

        Select Case MainTabControl.SelectedTab.Name
            Case "GeneralTabPage"
                ReloadTransactions()
            Case "AdvancedTabPage"
                If FirstRadio.Checked Then
                    MinimalRadioButton.Checked = True
                    OnPeriodChanged(MinimalRadioButton, Nothing)
                Else
                    ' _isLoading keeps the channel handler from refreshing before the explicit
                    ' RefreshReport below.
                    _isLoading = True
                    ChannelBox.SelectedIndex = 0
                    _isLoading = False
                    RefreshReport()
                End If
            Case Else
        End Select

    End Sub



    ' Keeps the column widths fixed.
    Private Sub LockSummaryColumnWidth(sender As Object, e As ColumnWidthChangingEventArgs) Handles FileListView.ColumnWidthChanging
        e.Cancel = True
        ' Reporting the current width as the new width keeps the column unchanged.
        e.NewWidth = FileListView.Columns(e.ColumnIndex).Width
    End Sub

    ''' <summary>
    ''' Only the first column may be resized. HeaderPanel and ButtonsLayout move to its new right
    ''' edge, e.g. list at 10, margin 3, width 150 puts them at 163.
    ''' </summary>
    Private Sub OnReportColumnResize(sender As Object, e As ColumnWidthChangingEventArgs) Handles HistoryListView.ColumnWidthChanging
        If e.ColumnIndex = 0 Then

            HeaderPanel.Left = (HistoryListView.Left + HistoryListView.Margin.Left) + e.NewWidth
            ButtonsLayout.Left = HeaderPanel.Left

        Else
            e.Cancel = True
            e.NewWidth = HistoryListView.Columns(e.ColumnIndex).Width

        End If
    End Sub

    ''' <summary>
    ''' Text is left-aligned unless the header is centered or right-aligned. The font and format are
    ''' created per header and disposed after drawing.
    ''' </summary>
    Private Sub DrawHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles FileListView.DrawColumnHeader
        ' Alignment types for Column Headers:
        'Return LEFT, RIGHT, or center alignment for the text in the column header.
        Dim columnHeaderStyle As StringFormat = New StringFormat

        If e.Header.TextAlign = HorizontalAlignment.Center Then
            columnHeaderStyle.Alignment = StringAlignment.Center

        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            columnHeaderStyle.Alignment = StringAlignment.Far
        End If
        Dim columnHeaderFont As Font = New Font("Arial", 8, FontStyle.Regular)
        columnHeaderStyle.LineAlignment = StringAlignment.Center
        e.Graphics.FillRectangle(Brushes.LightGray, e.Bounds)
        e.Graphics.DrawString(e.Header.Text, columnHeaderFont, Brushes.Black, e.Bounds, columnHeaderStyle)
        columnHeaderFont.Dispose()
        columnHeaderStyle.Dispose()
    End Sub


    Private Sub OnDrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles FileListView.DrawItem
        e.DrawDefault = True
    End Sub

    Private Sub OnCompactToggled(sender As Object, e As EventArgs) Handles CheckIncludeHeader.CheckedChanged

        ' Compact mode hides HeaderLabel and is stored in _isCompactMode before the list is
        ' reloaded.
        HeaderLabel.Visible = Not CheckIncludeHeader.Checked
        _isCompactMode = CheckIncludeHeader.Checked
        ReloadTransactions()

    End Sub

    Private Sub OnSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles FileListView.ItemSelectionChanged
        ' Export and delete need a selected row.
        ExportButton.Enabled = FileListView.SelectedItems.Count > 0
        CloseButton.Enabled = FileListView.SelectedItems.Count > 0
    End Sub

    ''' <summary>
    ''' The file name starts with the main form's combo text and "_". The general tab adds "TX_" and
    ''' the last run year, plus its month unless compact mode is on. The other tab adds "B_" and
    ''' both picker dates as yyyy-MM-dd joined by " - ".
    ''' </summary>
    Private Sub ExportList(sender As Object, e As EventArgs) Handles CsvLoadButton.Click, CsvSaveButton.Click
        'dump list
        Dim sCSVrow As New Text.StringBuilder

        Dim fn As String = My.Forms.MainForm.CategoryCombo.ComboBox.Text & "_"

        If MainTabControl.SelectedTab.Name = "GeneralTabPage" Then
            fn = fn & "TX_" & _lastRunTime.ToString("yyyy")
            If Not CheckIncludeHeader.Checked Then fn += _lastRunTime.ToString("MM")
            DateHelper.c4507(FileListView, fn)
        Else
            fn += "B_" & StartDatePicker.Value.Date.ToString("yyyy-MM-dd") & " - " & EndDatePicker.Value.Date.ToString("yyyy-MM-dd")
            DateHelper.c4507(HistoryListView, fn)
        End If


    End Sub

    ''' <summary>
    ''' Changing a date only shows the refresh button; RefreshReport hides it again when it runs.
    ''' </summary>
    Private Sub ShowRefreshOnEdit(sender As Object, e As EventArgs) Handles StartDatePicker.CloseUp

        HelpButton.Visible = True
    End Sub

    Private Sub ShowRefreshOnPick(sender As Object, e As EventArgs) Handles EndDatePicker.CloseUp

        HelpButton.Visible = True
    End Sub

    Private Sub OnFilterChanged(sender As Object, e As EventArgs) Handles HelpButton.Click

        RefreshReport()
    End Sub


    ''' <summary>
    ''' Index 0 shows the conversion controls. A single-item list or an _isLoading change stops
    ''' early. When rates are still missing after loading, it warns and moves to the
    ''' AppSettings.Values(39) item unless ComboFrom has fewer than two items.
    ''' </summary>
    Private Sub OnCategoryChanged(sender As Object, e As EventArgs) Handles CategoryBox.SelectedIndexChanged
        If CategoryBox.SelectedIndex = -1 Then Exit Sub

        Dim x1 As Boolean = (CategoryBox.SelectedIndex = 0)
        CurrencyLabel.Visible = x1
        ComboTo.Visible = x1
        CurrencyCaption.Visible = x1


        If (x1 And CategoryBox.Items.Count = 1) Then

            Exit Sub

        End If
        If _isLoading Then Exit Sub

        If x1 Then
            If AppConfig.CurrencyRates.Count = 0 Or _amountsByName.Count = 0 Then
                AppConfig.FillCurrencyRates()
            End If
            ' Selects the ComboTo item that CurrencyRates maps the AppSettings.Values(39) key to.
            ComboTo.SelectedItem = AppConfig.CurrencyRates(AppSettings.Values(39))
        End If
        If _isLoading Then Exit Sub

        If x1 And _amountsByName.Count = 0 Then
            MessageBox.Show(Localization.GetText("w4093", ""))

            If ComboFrom.Items.Count < 2 Then Exit Sub
            CategoryBox.SelectedIndex = CategoryBox.FindString(AppSettings.Values(39))
        End If

        RefreshReport()
        If GeneralTabPage.Visible Then
        End If

        ' Lists codes that had no rate: ", A, B" loses its leading separator through Substring(2)
        ' and becomes "A, B".
        If _entries.Count > 0 Then
            Dim s As String = ""

            For v As Integer = 0 To _entries.Count - 1
                s = s & ", " & _entries(v)
            Next
            MsgBox(Localization.GetText("w2921", "") & ":" & vbCrLf & s.Substring(2))

        End If


        ' Mirrors the selection into ComboFrom without triggering its handler.
        Me.SelectComboItem(ComboFrom, CategoryBox.SelectedItem.ToString)

    End Sub

    Private Sub OnGroupChanged(sender As Object, e As EventArgs) Handles ComboFrom.SelectedIndexChanged
        If _isLoading Then Exit Sub
        Dim bShowRates As Boolean

        ' Index 0 of ComboFrom plays the same all-currencies role as in CategoryBox.
        bShowRates = ComboFrom.SelectedIndex = 0
        ComboTo.Visible = bShowRates
        CurrencyLabel.Visible = bShowRates
        CurrencyCaption.Visible = bShowRates
        Me.SelectComboItem(CategoryBox, ComboFrom.SelectedItem.ToString)

        If _isLoading Then Exit Sub
        ReloadTransactions()

    End Sub

    ''' <summary>
    ''' FindString matches a case-insensitive prefix, and the combo falls back to index 0 when
    ''' nothing matches. The combo's own handler sees _isLoading set and exits.
    ''' </summary>
    Private Sub SelectComboItem(combo As ComboBox, itemText As String)

        _isLoading = True
        combo.SelectedIndex = combo.FindString(itemText)
        If combo.SelectedIndex = -1 Then combo.SelectedIndex = 0

        _isLoading = False

    End Sub

    Private Sub OnCurrencyChanged(sender As Object, e As EventArgs) Handles ComboTo.SelectedIndexChanged
        ' currency - change currency units input via this combo box .. will change home currency
        If _isLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The chosen item becomes the conversion target for the next report.
        _currentFilter = ComboTo.SelectedItem.ToString

        RefreshReport()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs once because the timer disables itself. It loads the list if empty, starts LoadWorker,
    ''' sets the range from January 1 of this year to today and loads channels.
    ''' </summary>
    Private Sub OnFormLoad2(sender As Object, e As EventArgs) Handles RefreshTimer.Tick
        RefreshTimer.Enabled = False
        If FileListView.Items.Count = 0 Then
            ReloadTransactions()
        End If
        LoadWorker.RunWorkerAsync()
        StartDatePicker.Value = DateSerial(Now.Year, 1, 1)
        EndDatePicker.Value = DateSerial(Now.Year, Now.Month, Now.Day)

        LoadChannels()
    End Sub

    Private Sub ResetFilters()
        _isLoading = True
        CategoryBox.SelectedIndex = 0
        ' The AppSettings.Values(39) code is preferred, then "USD". _currentFilter is left
        ' unchanged when neither is found.
        ComboTo.SelectedIndex = ComboTo.FindString(AppSettings.Values(39))
        If ComboTo.SelectedIndex = -1 Then ComboTo.SelectedIndex = ComboTo.FindString("USD")

        If ComboTo.SelectedIndex > -1 Then _currentFilter = ComboTo.SelectedItem.ToString ' us unit home currency
        _isLoading = False
    End Sub

    Private Sub OnColumnClick(sender As Object, e As ColumnClickEventArgs) Handles FileListView.ColumnClick
        'column clicked
        Dim col As Integer = e.Column
        ' Ascending unless the list is already ascending. The comparer sorts the items and is
        ' removed afterwards.
        Dim order As SortOrder = SortOrder.Descending

        ' toggle the sort order
        If Not (FileListView.Columns(e.Column).ListView.Sorting = SortOrder.Ascending) Then order = SortOrder.Ascending

        FileListView.ListViewItemSorter = New ListViewItemComparer(e.Column, order)
        FileListView.Columns(e.Column).ListView.Sorting = order
        FileListView.ListViewItemSorter = Nothing

    End Sub

    Private Sub cboBizP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ChannelBox.SelectedIndexChanged
        If _isLoading Then Exit Sub
        With CType(ChannelBox.SelectedItem, KeyValuePair(Of ULong, String))
            ' The selected channel's key is kept in _byteOffset before the report is rebuilt.
            _byteOffset = .Key
            RefreshReport()
        End With

    End Sub


    ''' <summary>
    ''' Fills ChannelBox from the l&gt;0 query. Entry (0, "") means no channel filter, and each
    ''' record's decrypted title is split on ChrW(17) with its first part shown. Sorted keeps the
    ''' empty-text entry first, so index 0 stays the blank entry RefreshReport expects.
    ''' </summary>
    Private Sub LoadChannels()
        ' refresh list of business/person unit.

        Dim startDay As String = DateHelper.ToDayNumber(StartDatePicker.Value.Date, #4/28/1989#).ToString
        Dim endDay As String = DateHelper.ToDayNumber(EndDatePicker.Value.Date, #4/28/1989#).ToString

        Dim timeS As String = " And (i Between " & startDay & " And " & endDay & ")"


        _lastMessage = AppConfig.GetQueryByKey("c4559") & _groupCode.ToString & " and q=" & _currentPage & timeS & " and l>0);"

        Dim datX As DataTable = Database.QueryTable(_lastMessage, "")

        ChannelBox.Items.Clear()

        Dim lX As ULong = 0
        Dim s46 As String = ""
        Dim x As String() = Nothing

        Dim u As KeyValuePair(Of ULong, String)
        u = New KeyValuePair(Of ULong, String)

        ChannelBox.DisplayMember = "Value"
        ChannelBox.Items.Add(New KeyValuePair(Of ULong, String)(0, ""))

        If datX.Rows.Count > 0 Then

            For Each dr8 As DataRow In datX.Rows

                lX = CULng(dr8("a"))

                s46 = CipherHelper.DecryptTitle(lX, 17, CStr(CStr(dr8("f"))), 1, -1, False, False)
                ' Records whose title decrypts to an empty string get no entry.
                If Len(s46) > 0 Then
                    x = Split(s46, ChrW(17), -1, CompareMethod.Text)
                    ChannelBox.Items.Add(New KeyValuePair(Of ULong, String)(lX, x(0)))

                End If

            Next

            ChannelBox.Sorted = True

        End If


    End Sub

    Private Sub OnRefreshTimerTick(sender As Object, e As EventArgs) Handles AutoSaveTimer.Tick
        ' Stopping first makes each Start from OnModeToggled reload channel names once.
        AutoSaveTimer.Stop()

        ' reload BIZ names

        LoadChannels()

    End Sub

    ''' <summary>
    ''' The checkbox changes how FormatAmount shows zeros, so the report is redrawn.
    ''' </summary>
    Private Sub OnOptionsChanged(sender As Object, e As EventArgs) Handles CheckSelectAll.CheckStateChanged
        ' preview
        RefreshReport()
    End Sub

    Private Sub OnModeToggled(sender As Object, e As EventArgs) Handles CheckShowDetails.CheckedChanged

        ' The group code is 37 with details and 17 without. Cancel and browse are enabled only for
        ' 17, and rows get checkboxes with details on.
        If CheckShowDetails.Checked Then
            _groupCode = 37
        Else
            _groupCode = 17

        End If
        CancelButton.Enabled = (_groupCode = 17)
        BrowseButton.Enabled = (_groupCode = 17)
        FileListView.CheckBoxes = CheckShowDetails.Checked

        ReloadTransactions()

        ' Channel names are reloaded later by AutoSaveTimer's tick.
        AutoSaveTimer.Start()

    End Sub

    Private Sub OnFormClosing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        Try
            ' Errors from closing ContactPicker are ignored so this form still closes.
            My.Forms.ContactPicker.Close()
        Catch ex As Exception

        End Try

    End Sub


End Class
