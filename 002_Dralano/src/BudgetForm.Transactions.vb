' Shows one period of transactions in a list view and also drives a second, date-picker based
' period selector. ReloadTransactions builds a SQL filter from the budget, the period in
' _lastRunTime and two pairs of check boxes, then hands each returned id to AddTransactionRow.
' AddTransactionRow decrypts one record, registers its currency code in ComboFrom and fills or
' refreshes a 15-column list item, and UpdateTotals sums the two amount columns. The month, year
' and shift handlers change _lastRunTime and call UpdateHeader, which reloads the list. The
' radio-button handlers instead set StartDatePicker and EndDatePicker from LabelInfo's year before
' calling RefreshReport. Option Compare Text makes every = and InStr string test below
' case-insensitive.
Option Compare Text

Imports Dralano.AppConfig

Partial Public Class BudgetForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the whole list, and runs UpdateTotals and Refresh even when no query is made. Rows
    ''' are added in ascending i order, one AddTransactionRow call (and one further query) per id.
    ''' </summary>
    Private Sub ReloadTransactions()

        ' Nothing is reloaded while _isLoading is set.
        If _isLoading Then Exit Sub

        Dim unusedText As String = ""
        Dim sql As String = ""
        Dim table As DataTable = Nothing
        Dim recordId As ULong = 0
        Dim budgetFilter As String = ""

        Dim item As ListViewItem = Nothing
        Dim i As Integer = 0
        Dim allCurrencies As Boolean = Me.ComboFrom.SelectedIndex = 0

        ' _categoryFilter is rebuilt as space-delimited three-letter codes from every ComboFrom
        ' item after index 0. For example, items "All", "USD", "EUR" give " USD EUR ". The
        ' surrounding spaces let AddTransactionRow match whole codes only. Each item must be at
        ' least three characters long, or Substring throws.
        Me._categoryFilter = " "
        For index As Integer = 1 To Me.ComboFrom.Items.Count - 1
            Me._categoryFilter &= Me.ComboFrom.Items(index).ToString.Substring(0, 3) & " "
        Next

        Me.FileListView.Items.Clear()

        ' A budget id of 9999 adds no g condition, so rows of every budget are returned.
        If Me._budgetId <> 9999 Then budgetFilter = " and g=" & Me._budgetId.ToString

        Dim startDay As String = ""
        Dim endDay As String = ""
        Dim dateFilter As String = ""

        ' Compact mode covers the whole calendar year of _lastRunTime. Otherwise the bounds come
        ' from DateHelper.c1560 and c0348. Both bounds use the same reference date, and Between
        ' includes both ends.
        If Me._isCompactMode Then
            startDay = DateHelper.ToDayNumber(DateSerial(Year(Me._lastRunTime), 1, 1), #4/28/1989#).ToString
            endDay = DateHelper.ToDayNumber(DateSerial(Year(Me._lastRunTime), 12, 31), #4/28/1989#).ToString
        Else
            startDay = DateHelper.ToDayNumber(DateHelper.c1560(Me._lastRunTime), #4/28/1989#).ToString
            endDay = DateHelper.ToDayNumber(DateHelper.c0348(Me._lastRunTime), #4/28/1989#).ToString
        End If

        dateFilter = " And (i Between " & startDay & " And " & endDay & ")"

        ' Each check-box pair is packed into a value from 0 to 3: the first box is bit 1 and the
        ' second is bit 2. For example, only EnableCheckBox checked gives parityFlags 2.
        Dim parityFlags As Integer = CInt(IIf(Me.VerboseCheckBox.Checked, 1, 0)) + CInt(IIf(Me.EnableCheckBox.Checked, 1, 0)) * 2
        Dim adjustFlags As Integer = CInt(IIf(Me.CheckAutoClose.Checked, 1, 0)) + CInt(IIf(Me.CheckAutoOpen.Checked, 1, 0)) * 2

        ' The two adjust boxes are hidden when not logged in, but their Checked state still feeds
        ' adjustFlags.
        Me.CheckAutoClose.Visible = AppSettings.IsLoggedIn
        Me.CheckAutoOpen.Visible = AppSettings.IsLoggedIn


        ' If either pair has no box checked, no query runs and the list stays empty.
        If parityFlags = 0 Or adjustFlags = 0 Then

        Else
            Dim parityFilter As String
            Dim adjustFilter As String

            ' 3 (both boxes) adds no condition, 2 keeps rows where j % 2 = 1, and 1 keeps rows
            ' where it is 0.
            parityFilter = IIf(parityFlags = 3, "", " And ((j % 2) = " & IIf(parityFlags = 2, "1) ", "0) ").ToString).ToString
            ' Same scheme on round((j % 4) / 2). For example, only CheckAutoClose checked gives 1
            ' and the condition "= 0".
            adjustFilter = IIf(adjustFlags = 3, "", " And (round((j % 4) / 2) = " & IIf(adjustFlags = 2, "1) ", "0) ").ToString).ToString


            sql = AppConfig.GetQueryFragment(4508) & Me._groupCode & "  and q=" & Me._currentPage & budgetFilter & dateFilter & parityFilter & adjustFilter & " order by i;"

            table = Database.QueryTable(sql, "")

            If table.Rows.Count > 0 Then

                For Each row As DataRow In table.Rows
                    Me.AddTransactionRow(row.Item("a"))
                Next
                table = Nothing
            End If

        End If

        Me.UpdateTotals()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Selects every item whose Tag text equals the id, without clearing earlier selections.
    ''' </summary>
    Private Sub SelectTransaction(c1078 As ULong)
        For i As Integer = 0 To Me.FileListView.Items.Count - 1
            If Me.FileListView.Items(i).Tag.ToString = c1078.ToString Then Me.FileListView.Items(i).Selected = True
        Next
    End Sub

    ''' <summary>
    ''' With iItmIndex -1 a new item is appended; otherwise the item at that index is overwritten in
    ''' place. Overwritten cells that this method skips keep their old text.
    ''' </summary>
    Private Sub AddTransactionRow(c1078 As ULong, Optional iItmIndex As Integer = -1)
        Dim i As Integer = 0
        Dim col As Integer = 0
        Dim side As Integer = 0
        Dim rowText As String = ""
        Dim entryDate As Date = Nothing
        Dim table As DataTable = Nothing
        Dim row As DataRow = Nothing
        Dim item As ListViewItem = Nothing


        table = Database.QueryTable(AppConfig.GetQueryByKey("c4509") & c1078.ToString, "")
        ' Rows that are missing, have an empty b, fail to decode or fail the level check add
        ' nothing.
        If table.Rows.Count = 0 Then Exit Sub

        row = table.Rows(0)
        If row.Item("b").ToString.Length = 0 Then Exit Sub


        Dim record As New CipherHelper.RecordBuffer

        ' A result of zero or less from DecryptRecord, or a level in element 1 that is not
        ' allowed, drops the record.
        If CipherHelper.DecryptRecord(row.Item("b").ToString, 17, record.c1385, record.c2977, c1078) <= 0 OrElse Not DateHelper.IsLevelAllowed(record.c1385(1)) Then Exit Sub

        ' Only the low byte of element 6 is used. Bit 0 becomes side and bit 1 becomes
        ' isAdjustment. For example, 6 gives side 0 and isAdjustment (6 Mod 4) \ 2 = 1.
        Dim flags As Integer = CInt(record.c1385(6)) Mod 256
        Dim isAdjustment As Integer = (flags Mod 4) \ 2

        ' Add combo itens if necessary
        If record.c1385(11) = "" Then record.c1385(11) = AppSettings.Values(39)
        ' A code not yet in _categoryFilter is appended to both ComboFrom and the filter, so later
        ' records with that code add no duplicate.
        If InStr(Me._categoryFilter, " " & record.c1385(11) & " ", CompareMethod.Text) = 0 Then
            Me.ComboFrom.Items.Add(record.c1385(11))
            Me._categoryFilter &= record.c1385(11) & " "
        End If

        ' Index 0 of ComboFrom lists every code; any other selection lists only matching records.
        ' ComboFrom must have a selected item here.
        If record.c1385(11) = Me.ComboFrom.SelectedItem.ToString Or Me.ComboFrom.SelectedIndex = 0 Then

            ' This check runs before any item is created, so a skipped adjustment leaves nothing
            ' behind in the list.
            If isAdjustment = 1 And Not Me.CheckAutoOpen.Checked Then Exit Sub

            If iItmIndex = -1 Then
                item = Me.FileListView.Items.Add(c1078.ToString)

                With item

                    ' The item text is subitem 0, so adding 14 more gives columns 0 to 14. The Tag
                    ' holds the id that SelectTransaction and EditSelectedEntry read back.
                    For i = 1 To 15 - 1
                        .SubItems.Add("")
                    Next
                    .Tag = c1078.ToString
                End With
            Else
                item = Me.FileListView.Items(iItmIndex)
            End If


            With item

                side = flags Mod 2
                entryDate = CDate(record.c1385(4)).Date

                ' In month mode, an entry dated outside _lastRunTime's month moves the view to
                ' that month. UpdateHeader then reloads and clears the list, which removes the
                ' blank item just added. Adding or editing such an entry therefore switches
                ' months.
                If Not Me._isCompactMode Then
                    If Not Year(Me._lastRunTime) = Year(entryDate) Or Not Month(Me._lastRunTime) = Month(entryDate) Then

                        Me._lastRunTime = entryDate

                        Me.UpdateHeader()
                        Exit Sub
                    End If
                End If

                .SubItems(1).Text = entryDate.Date
                ' Element 0 is kept on subitem 0's Tag; EditSelectedEntry converts it to a Byte
                ' for CanWrite.
                .SubItems(0).Tag = record.c1385(0)
                .SubItems(2).Text = record.c1385(2)
                .SubItems(3).Text = record.c1385(11)

                ' Side 0 writes the amount to column 4 and side 1 to column 5. The other column is
                ' blanked below, so each row has exactly one amount for UpdateTotals to sum.
                If side = 0 Then
                    col = 4
                Else
                    col = 5
                End If

                ' Amounts are stored as integers. They are scaled by 1,000 for most codes, so
                ' 1234567 shows as 1,234.57, and by 1,000,000,000 for BTC and ETH, so 150000000
                ' shows as 0.15000000.
                If Not (record.c1385(11) = "BTC" Or record.c1385(11) = "ETH") Then
                    .SubItems(col).Text = Format(CDec(record.c1385(5)) / 1000, "#,##0.00").ToString
                Else
                    .SubItems(col).Text = Format(CDec(record.c1385(5)) / 1000000000, "#,##0.00000000").ToString
                End If

                If side = 1 Then
                    col = 4
                Else
                    col = 5
                End If

                .SubItems(col).Text = ""

                ' The result of c0328 indexes ComboPeriod.Items; a negative result falls back to
                ' item 1.
                col = CType(Me.ComboPeriod.DataSource, CategoryList).c0328(record.c1385(7))
                If col < 0 Then col = 1
                .SubItems(6).Text = CType(Me.ComboPeriod.Items(col), CategoryItem).c1375
                ' Column 7 gets "X" when element 1 differs from DigitZeroText, and column 9 gets
                ' "N" when element 8 is non-empty.
                .SubItems(7).Text = IIf(record.c1385(1) <> AppConfig.DigitZeroText, "X", "").ToString
                .SubItems(8).Text = record.c1385(3)
                .SubItems(9).Text = IIf(record.c1385(8) <> "", "N", "").ToString

                col = CType(Me.CurrencySource.DataSource, CategoryList).c0328(record.c1385(10))
                ' Index 0 and negative results leave column 10 as it was.
                If col < 0 Then col = 0
                If col > 0 Then .SubItems(10).Text = CType(Me.CurrencySource.Items(col), CategoryItem).c1375


                ' The six-digit zero padding keeps text order equal to numeric order for day
                ' numbers up to 999999.
                .SubItems(11).Text = Format(ValueConverter.DateToDayNumber(CDate(record.c1385(4))), "000000") ' a data

                ' Side 0 puts the raw amount in column 13, and side 1 in column 12. The other
                ' column gets ten zeros, so both always hold ten-digit text.
                If side = 0 Then
                    col = 1
                Else
                    col = 0
                End If

                .SubItems(12 + col).Text = Format(CDec(record.c1385(5)), "0000000000")
                .SubItems(13 - col).Text = Format(CInt(0), "0000000000")
                .SubItems(14).Text = Me._budgetId.ToString
            End With

        End If
    End Sub

    ''' <summary>
    ''' A double-click runs the same path as ExportButton.
    ''' </summary>
    Private Sub OnEditRequested(sender As Object, e As EventArgs) Handles FileListView.DoubleClick
        Me.EditSelectedEntry(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' While ComboFrom index 0 lists every code, both labels stay empty. Otherwise the displayed
    ''' column 4 and 5 text is parsed back and summed, so BTC values lose precision beyond two
    ''' decimals. For example, "1,234.50" and "20.00" give "1,254.50".
    ''' </summary>
    Private Sub UpdateTotals()
        Dim i As Integer
        Dim totals(1) As Decimal

        Me.HintLabel.Text = ""
        Me.TitleLabel.Text = ""

        If Me.ComboFrom.SelectedIndex = 0 Then Exit Sub

        With Me.FileListView
            For i = 0 To .Items.Count - 1
                If IsNumeric(.Items(i).SubItems(4).Text) Then totals(0) += CDec(.Items(i).SubItems(4).Text)
                If IsNumeric(.Items(i).SubItems(5).Text) Then totals(1) += CDec(.Items(i).SubItems(5).Text)
            Next
        End With

        Me.HintLabel.Text = FormatNumber(totals(0), 2, TriState.True, TriState.False, TriState.True)
        Me.TitleLabel.Text = FormatNumber(totals(1), 2, TriState.True, TriState.False, TriState.True)
    End Sub

    Private Sub OnFilterChanged2(sender As Object, e As EventArgs) Handles EnableCheckBox.Click, VerboseCheckBox.Click, CheckAutoOpen.Click, CheckAutoClose.Click
        Me.ReloadTransactions()
    End Sub


    ''' <summary>
    ''' A selection of -1 is forced to 0, which raises this handler again, and that second call does
    ''' the work. A c3999 of -1 maps to budget 0. The choice is stored under "CatBudget" plus the
    ''' main form's selected category before reloading.
    ''' </summary>
    Private Sub OnBudgetChanged(sender As Object, e As EventArgs) Handles CurrencySource.SelectedIndexChanged

        If _isLoading Then Exit Sub

        If CurrencySource.SelectedIndex = -1 Then
            CurrencySource.SelectedIndex = 0
            Exit Sub
        End If

        With CurrencySource
            Dim i As Integer = CInt(CType(.SelectedItem, CategoryItem).c3999)

            If i = -1 Then
                Me._budgetId = 0
            Else
                Me._budgetId = i
            End If

            ' save selected category
            SettingsStore.c2453("CatBudget" & CType(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999, Me._budgetId.ToString, AppSettings.UserSection, False)

        End With

        Me.ReloadTransactions()
    End Sub

    Private Sub ManageBudgets(sender As Object, e As EventArgs) Handles ApplyButton.Click
        ' The id is captured first because rebinding the data source below raises OnBudgetChanged,
        ' which can overwrite _budgetId.
        Dim budgetId As Integer = Me._budgetId
        With CategoryForm
            .CategoryType = 17
            .ParentId = Me._currentPage
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
        End With

        With Me.CurrencySource
            .DataSource = New CategoryList(10, 17, Me._currentPage, True, True, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"

            ' The new data source moves the selection; setting SelectedValue back to the budget the
            ' user had raises OnBudgetChanged, which reloads the list.
            If Not Me._budgetId = budgetId Then
                Me._budgetId = budgetId
                Me.CurrencySource.SelectedValue = Me._budgetId.ToString
            End If

        End With
    End Sub

    ''' <summary>
    ''' The header text key is "w00" plus 50 plus the month, so March reads "w0053" and October
    ''' reads "w0060". LogoPictureBox is disabled for the duration of the reload.
    ''' </summary>
    Private Sub UpdateHeader()

        Me.FooterLabel.Text = Year(Me._lastRunTime).ToString
        Me.HeaderLabel.Text = Localization.GetText("w00" & (50 + Month(Me._lastRunTime)).ToString, "")

        ' refrest grid
        Me.LogoPictureBox.Enabled = False
        Me.ReloadTransactions()
        Me.LogoPictureBox.Enabled = True

    End Sub


    ''' <summary>
    ''' The button's Tag holds a signed step. It moves months, or years in compact mode. DateAdd
    ''' clamps the day, so 31 January plus one month gives the last day of February.
    ''' </summary>
    Private Sub OnShiftPeriod(sender As Object, e As EventArgs) Handles CancelButton2.Click, OkButton.Click

        Dim clickedButton As Button = CType(sender, Button)
        Dim shift As Integer = CInt(clickedButton.Tag)
        Dim interval As DateInterval = DateInterval.Month
        If Me._isCompactMode Then interval = DateInterval.Year
        Me._lastRunTime = DateAdd(interval, shift, Me._lastRunTime)

        Me.FooterLabel.Text = Year(Me._lastRunTime).ToString
        Me.HeaderLabel.Text = MonthName(Month(Me._lastRunTime), False)

        Me.UpdateHeader()
    End Sub

    Private Sub ShowMonthPicker(sender As Object, e As MouseEventArgs) Handles HeaderLabel.MouseDown
        Me.LeftListBox.Visible = False
        ' Index 0 is January. Giving focus lets the LostFocus handler hide the list again.
        Me.RightListBox.SelectedIndex = Month(Me._lastRunTime) - 1
        Me.RightListBox.Visible = Not Me.RightListBox.Visible
        If Me.RightListBox.Visible Then Me.RightListBox.Focus()
    End Sub

    Private Sub ShowYearPicker(sender As Object, e As MouseEventArgs) Handles FooterLabel.MouseDown
        Me.RightListBox.Visible = False
        ' The list starts at the year in Items(0), and earlier years select it. For example, a
        ' first item of 2015 and a year of 2020 give index 5. Later years are not clamped, so the
        ' list must reach _lastRunTime's year, or SelectedIndex throws.
        If CInt(Me.LeftListBox.Items(0)) > Year(Me._lastRunTime) Then
            Me.LeftListBox.SelectedIndex = 0
        Else
            Me.LeftListBox.SelectedIndex = Year(Me._lastRunTime) - CInt(Me.LeftListBox.Items(0))
        End If
        Me.LeftListBox.Visible = Not Me.LeftListBox.Visible
        If Me.LeftListBox.Visible Then Me.LeftListBox.Focus()
    End Sub

    Private Sub OnMonthPicked(sender As Object, e As EventArgs) Handles RightListBox.Click
        Me.RightListBox.Visible = False
        ' Picking a month keeps the year and resets the day to 1; picking a year keeps the month.
        Me._lastRunTime = DateSerial(Year(Me._lastRunTime), Me.RightListBox.SelectedIndex + 1, 1)
        Me.UpdateHeader()
    End Sub

    Private Sub OnYearPicked(sender As Object, e As EventArgs) Handles LeftListBox.Click
        Me.LeftListBox.Visible = False
        Me._lastRunTime = DateSerial(CInt(Me.LeftListBox.SelectedIndex + CInt(Me.LeftListBox.Items(0))), Month(Me._lastRunTime), 1)
        Me.UpdateHeader()
    End Sub

    Private Sub HideMonthPicker(sender As Object, e As EventArgs) Handles RightListBox.LostFocus
        Me.RightListBox.Visible = False
    End Sub

    Private Sub HideYearPicker(sender As Object, e As EventArgs) Handles LeftListBox.LostFocus
        Me.LeftListBox.Visible = False
    End Sub

    ''' <summary>
    ''' Nothing opens while CheckShowDetails is checked or without permission 17. BrowseButton
    ''' preselects DebitButton and CancelButton preselects CreditButton. The radio is found by name
    ''' among CreditButton's parent's controls, so both must share that parent.
    ''' </summary>
    Private Sub OpenEntryDialog(sender As Object, e As EventArgs) Handles BrowseButton.Click, CancelButton.Click
        If Me.CheckShowDetails.Checked Then Exit Sub

        If Not DateHelper.HasPermission(17) Then
            DateHelper.ShowPermissionDenied()
            Exit Sub
        End If

        Dim clickedButton As Button = CType(sender, Button)
        Dim shift As Integer = CInt(clickedButton.Tag)
        Dim categoryId As Integer = 0
        Dim entryForm As New TransactionForm

        With entryForm

            Dim radioName As String = "CreditButton"
            If clickedButton.Name = "BrowseButton" Then radioName = "DebitButton" ' debit-credit

            CType(.CreditButton.Parent.Controls.Item(radioName), RadioButton).Checked = True

            .PartnerName = ""
            .PartnerId = 0
            .CurrencyCode = Me.ComboFrom.SelectedItem.ToString

            Try
                ' Categories -1 and 9999 open the dialog with category 0. Only -1 is also reset
                ' locally, so 9999 survives for the match below. Any failure reading the selection
                ' also gives 0.
                categoryId = CInt(CType(Me.CurrencySource.SelectedItem, CategoryItem).c3999)
                If categoryId = -1 OrElse categoryId = 9999 Then
                    .CategoryId = 0
                    If categoryId = -1 Then categoryId = 0
                Else
                    .CategoryId = categoryId
                End If

            Catch ex As Exception
                .CategoryId = 0
            End Try


            If .ShowDialog = DialogResult.OK Then
                ' A row is added only when _currentUserId equals the main form's selected category
                ' value.
                If Me._currentUserId = CInt(CType(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999) Then
                    ' A matching category, or the 9999 all-budgets view, appends SelectedRecordId;
                    ' AddTransactionRow may still filter it out. A HasTag entry is added only when
                    ' logged in. Another category switches CurrencySource, whose handler reloads.
                    If .CategoryId = categoryId Or categoryId = 9999 Then

                        If (.HasTag And AppSettings.IsLoggedIn) Or Not .HasTag Then AddTransactionRow(Me.SelectedRecordId)

                    Else
                        Me.CurrencySource.SelectedValue = .CategoryId.ToString

                    End If
                    Me.UpdateTotals()
                End If
            End If

            .Hide()
        End With
    End Sub

    Private Sub EditSelectedEntry(sender As Object, e As EventArgs) Handles ExportButton.Click
        If Me.FileListView.SelectedItems.Count = 0 Then Exit Sub

        Dim selectedItem As ListViewItem
        selectedItem = New ListViewItem

        selectedItem = Me.FileListView.SelectedItems.Item(0)
        ' CByte throws if the stored element 0 is outside 0 to 255.
        If Not CipherHelper.CanWrite(17, CByte(CInt(selectedItem.SubItems(0).Tag)), False) Then Exit Sub

        Dim recordId As ULong = CULng(selectedItem.Tag)
        Dim editForm As New TransactionForm

        With editForm
            .ReadOnlyMode = Me.CheckShowDetails.Checked
            .TransactionId = recordId
            .PartnerId = Me._byteOffset
            .CurrencyCode = Me.ComboFrom.SelectedItem.ToString

            If Me._budgetId = 9999 Then
                .CategoryId = 0
            Else
                .CategoryId = Me._budgetId
            End If

            If .ShowDialog = DialogResult.OK Then

                ' If the currency changed while a specific code is shown, the combo moves to the
                ' new code by prefix search. Otherwise the row is removed when the user or budget
                ' no longer matches, or redrawn in place at its index.
                If Not .CurrencyCode = Me.ComboFrom.SelectedItem.ToString And Me.ComboFrom.SelectedIndex > 0 Then
                    Me.ComboFrom.SelectedIndex = Me.ComboFrom.FindString(.CurrencyCode)
                Else
                    If Not (Me._currentUserId = CInt(CType(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999)) Then
                        selectedItem.Remove()
                    ElseIf Not .CategoryId = Me._budgetId And Not Me._budgetId = 9999 Then
                        selectedItem.Remove()
                    Else
                        AddTransactionRow(recordId, selectedItem.Index)
                    End If

                    Me.UpdateTotals()
                End If
            End If

            .Hide()
        End With

    End Sub


    ''' <summary>
    ''' The radio's name is looked up in _labelsById to get a key. Every handled button needs a key
    ''' from the cases below; otherwise the dates keep their default, which is below the pickers'
    ''' minimum.
    ''' </summary>
    Private Sub OnPeriodChanged(sender As Object, e As EventArgs) _
        Handles optP0.Click, FastRadioButton.Click, BalancedRadioButton.Click,
        FirstRadio.Click, MinimalRadioButton.Click, optP12.Click, optP11.Click, optP10.Click,
        optP9.Click, optP34.Click, optP33.Click, MaximalRadioButton.Click,
        optP32.Click, optP31.Click, OptionP9.Click, optP8.Click,
        optP7.Click, optP6.Click, optP5.Click, optP4.Click,
        optP3.Click, optP2.Click, optP1.Click, OptionDefault.Click

        Dim rdBtn = CType(sender, RadioButton)
        Dim value = 0
        For Each labelEntry In _labelsById
            If labelEntry.Value = rdBtn.Name Then
                value = labelEntry.Key
                Exit For
            End If
        Next


        ' LabelInfo must hold a numeric year.
        Dim yearValue As Integer = CInt(Me.LabelInfo.Text)
        Dim startDate, endDate As DateTime
        ' Every case except 77 restores the localized text of BalancedRadioButton.
        Me.BalancedRadioButton.Text = Localization.GetText("w0010", "").ToUpper
        Select Case value
            Case 1 To 12
                startDate = DateSerial(yearValue, value, 1)
                endDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, startDate))

            Case 31 To 34
                ' Quarter keys map as 31→January, 32→April, 33→July and 34→October; the end is the
                ' day before the next quarter starts.
                startDate = DateSerial(yearValue, (value Mod 30) * 3 - 2, 1)
                endDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Quarter, 1, startDate))

            Case 61 To 62
                ' 61 gives January to 30 June and 62 gives July to 31 December.
                startDate = DateSerial(yearValue, (value Mod 30) * 6 - 5, 1)
                endDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Quarter, 2, startDate))

            Case 66
                startDate = DateSerial(yearValue, 1, 1)
                endDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Year, 1, startDate))

            Case 69
                startDate = DateSerial(yearValue, 1, 1)
                ' This runs from 1 January to today's month and day in the chosen year. DateSerial
                ' rolls 29 February in a non-leap year to 1 March.
                endDate = DateSerial(yearValue, Now.Month, Now.Day)

            Case 13
                startDate = DateTime.Now.Date
                endDate = DateTime.Now.Date
                ' Today-only also resets the year label to the current year.
                Me.LabelInfo.Text = DateTime.Now.Year.ToString

            Case 77
                ' DayOfWeek counts Sunday as 0, so (j + 6) Mod 7 is the days since Monday and
                ' subtracting it steps back to Monday; a Sunday steps back 6 days.
                Dim j = CInt(Now.DayOfWeek) '0=sun,1 mon,.....
                ' A negative day rolls back into the previous month. For example, Wednesday the
                ' 2nd has j 3 and (3 + 6) Mod 7 = 2, giving day 0, the last day of the previous
                ' month, which is that Monday.
                startDate = DateSerial(Now.Year, Now.Month, Now.Day - (j + 6) Mod 7)
                endDate = DateAdd(DateInterval.Day, 6, startDate)
                BalancedRadioButton.Text = "W" & DatePart(DateInterval.WeekOfYear, DateTime.Now, FirstDayOfWeek.Monday, FirstWeekOfYear.System).ToString()


            Case 99
                startDate = DateSerial(1900, 1, 1)
                endDate = Now.Date

        End Select


        Me.StartDatePicker.Value = startDate
        Me.EndDatePicker.Value = endDate
        ' Key 99 hides both pickers, since the range runs from 1900 to today.
        Me.StartDatePicker.Visible = value <> 99
        Me.EndDatePicker.Visible = value <> 99

        Me.RefreshReport()
        Me.AutoSaveTimer.Start()
    End Sub


    Private Sub OnShiftYearClick(sender As Object, e As EventArgs) Handles PreviewButton.Click, PrintButton.Click
        Dim clickedButton As Button = CType(sender, Button)
        Dim shift As Integer = CInt(clickedButton.Tag)

        Dim newYear As Integer = CInt(Me.LabelInfo.Text) + shift
        Me.LabelInfo.Text = newYear.ToString

        ' With FastRadioButton checked, the range is recomputed from OptionDefault's key in the
        ' new year; otherwise both pickers move one Tag step of years.
        If Me.FastRadioButton.Checked Then
            Me.OnPeriodChanged(Me.OptionDefault, New EventArgs)
        Else
            Me.StartDatePicker.Value = DateAdd(DateInterval.Year, shift, Me.StartDatePicker.Value)
            Me.EndDatePicker.Value = DateAdd(DateInterval.Year, shift, Me.EndDatePicker.Value)
        End If

        Me.RefreshReport()
        Me.AutoSaveTimer.Start()
    End Sub

    Private Sub OnShiftWeekClick(sender As System.Object, e As System.EventArgs) Handles SelectAllButton.Click, ClearAllButton.Click
        Dim clickedButton As Button = CType(sender, Button)
        Dim shift As Integer = CInt(clickedButton.Tag)

        ' Setting Checked in code raises no Click event, so OnPeriodChanged is called directly.
        ' The first press only selects the current week; later presses move 7 × Tag days. The week
        ' label follows StartDatePicker either way.
        If Not Me.BalancedRadioButton.Checked Then
            Me.BalancedRadioButton.Checked = True
            Me.OnPeriodChanged(Me.BalancedRadioButton, New EventArgs)
        Else
            Me.StartDatePicker.Value = DateAdd(DateInterval.Day, shift * 7, Me.StartDatePicker.Value)
            Me.EndDatePicker.Value = DateAdd(DateInterval.Day, shift * 7, Me.EndDatePicker.Value)

        End If

        Me.BalancedRadioButton.Text = "W" & DatePart(DateInterval.WeekOfYear, Me.StartDatePicker.Value, FirstDayOfWeek.Monday, FirstWeekOfYear.System).ToString

        Me.RefreshReport()
        Me.AutoSaveTimer.Start()
    End Sub


    Private Sub OnShiftDayClick(sender As Object, e As EventArgs) Handles MoveUpButton.Click, MoveDownButton.Click
        Dim clickedButton As Button = CType(sender, Button)
        Dim shift As Integer = CInt(clickedButton.Tag)

        ' Same pattern for single days: the first press selects FirstRadio's range, and later
        ' presses move one day and keep the end equal to the start.
        If Not Me.FirstRadio.Checked Then
            Me.FirstRadio.Checked = True
            Me.OnPeriodChanged(Me.FirstRadio, New EventArgs)
        Else
            Me.StartDatePicker.Value = DateAdd(DateInterval.Day, shift * 1, Me.StartDatePicker.Value)
            Me.EndDatePicker.Value = Me.StartDatePicker.Value
        End If

        Me.RefreshReport()
        Me.AutoSaveTimer.Start()
    End Sub

End Class
