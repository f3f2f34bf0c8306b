' Shows one transaction in a dialog so it can be created, edited or viewed read-only, and saves it
' as an encrypted row. On Load the account, currency and payment combos are filled. An existing
' record is then decrypted into the controls, or a new one gets defaults, and the form state is
' snapshotted into initialState. Cancel and Save compare against that snapshot to detect edits.
' Save validates, builds a field buffer, encrypts it, signs the amount and writes the row. The
' isLoading flag keeps combo-change handlers quiet during programmatic changes. Option Compare
' Text makes every string comparison here case-insensitive, including the BTC/ETH checks.
Option Compare Text

Imports System.Globalization

Public Class TransactionForm
    ''' <summary>
    ''' Applied to the partner, type and account controls on every activation, not only on first
    ''' load.
    ''' </summary>
    Public ReadOnlyMode As Boolean = False
    ''' <summary>
    ''' Zero means a new transaction; BuildRecord replaces it with a timestamp id before encryption,
    ''' so after a save it always holds the row id.
    ''' </summary>
    Public TransactionId As ULong = 0
    ''' <summary>
    ''' Preselected in CategoryCombo whenever the account changes, written to column h on save, and
    ''' only afterwards updated to the chosen category.
    ''' </summary>
    Public CategoryId As Integer = 0
    ''' <summary>
    ''' Preferred currency for a new transaction; BuildRecord overwrites it with the first three
    ''' characters of the chosen currency item.
    ''' </summary>
    Public CurrencyCode As String = AppSettings.Values(39)
    Public PartnerId As ULong = 0
    Public PartnerName As String = ""
    ''' <summary>
    ''' Overwritten from column h when an existing record is loaded and the level check passes;
    ''' nothing else in this class reads it.
    ''' </summary>
    Public ScaleFactor As Integer = 1000
    ''' <summary>
    ''' Set by BuildRecord to whether the selected tag index differs from "0".
    ''' </summary>
    Public HasTag As Boolean = True
    ''' <summary>
    ''' Record kind passed to CategoryList and DecryptRecord; the save SQL passes the same value as
    ''' a literal 17.
    ''' </summary>
    Private Const RecordKind As Byte = 17
    Private selectAccount As Boolean = False
    Private currentAccountId As Integer = 0
    ''' <summary>
    ''' Snapshot of GetFormState plus the account id taken at load; equality with a fresh snapshot
    ''' means nothing was edited.
    ''' </summary>
    Private initialState As String = ""
    ''' <summary>
    ''' 0 is credit and 1 is debit; it also indexes typeButtonNames.
    ''' </summary>
    Private entryType As Integer = 0
    ''' <summary>
    ''' Zero until the end of Load, which makes TypeButton_CheckedChanged skip resizing for check
    ''' changes made while a record is being loaded.
    ''' </summary>
    Private typeButtonHeight As Integer = 0
    Private typeButtonTop As Integer = 0
    ''' <summary>
    ''' While True, the account and currency change handlers return at once, so DataSource and
    ''' SelectedIndex changes made in code do not re-run them.
    ''' </summary>
    Private isLoading As Boolean = False
    Private decimalSeparator As String = "."
    ''' <summary>
    ''' Set in the amount box's KeyDown so the following KeyPress for Backspace bypasses the
    ''' character filter.
    ''' </summary>
    Private backspacePressed As Boolean = False
    Private initialAmount As String = ""
    ''' <summary>
    ''' Last real currency item, restored when the currency picker is cancelled or its choice cannot
    ''' be found.
    ''' </summary>
    Private previousCurrency As String = ""
    ''' <summary>
    ''' Mapped by entryType to the name of the radio button that Load re-applies once the button
    ''' geometry is known.
    ''' </summary>
    Dim typeButtonNames() As String = {"CreditButton", "DebitButton"}
    Private lastMousePosition As Point
    ''' <summary>
    ''' Lets the form be dragged by its background panels; the position is tracked on every move, so
    ''' each move shifts the form by the mouse delta since the previous event.
    ''' </summary>
    Private Sub Panel_MouseMove(sender As Object, e As MouseEventArgs) Handles _
            Me.MouseMove, ButtonPanel.MouseMove, TypePanel.MouseMove, FieldsPanel.MouseMove
        'Click on PANEL & DRAG
        If e.Button = MouseButtons.Left Then
            Me.Location += (Control.MousePosition - lastMousePosition)
        End If
        lastMousePosition = Control.MousePosition
    End Sub
    ''' <summary>
    ''' Runs on every activation, so returning from a child dialog re-copies PartnerName into the
    ''' text box; the partner search keeps PartnerName in step for that reason.
    ''' </summary>
    Private Sub TransactionForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        PartnerTextBox.ReadOnly = ReadOnlyMode
        PartnerSearchButton.Visible = Not (ReadOnlyMode)
        CreditButton.Visible = Not (ReadOnlyMode)
        DebitButton.Visible = Not (ReadOnlyMode)
        AccountCombo.Visible = Not (ReadOnlyMode)

        PartnerTextBox.Text = PartnerName
        AmountTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Escape acts as Cancel, including its unsaved-changes prompt, and Ctrl+Enter acts as Save.
    ''' </summary>
    Private Sub TransactionForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'special act. on KeyDown
        If e.KeyCode = Keys.Escape Then CancelButton_Click(Me, Nothing) _
        Else If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then SaveButton_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Labels given the current designer text as fallback keep it when no translation exists; the
    ''' others fall back to "".
    ''' </summary>
    Private Sub ApplyLanguage()
        ButtonTips.SetToolTip(CreditButton, Localization.GetText("w0014", ""))
        ButtonTips.SetToolTip(DebitButton, Localization.GetText("w0013", ""))
        ButtonTips.SetToolTip(SaveButton, Localization.GetText("w2097", ""))
        ButtonTips.SetToolTip(CancelButton, Localization.GetText("w0020", ""))
        AmountLabel.Text = Localization.GetText("w0475", AmountLabel.Text)
        DescriptionLabel.Text = Localization.GetText("w0607", "")
        CategoryLabel.Text = Localization.GetText("w0024", "")
        PaymentLabel.Text = Localization.GetText("w0465", PaymentLabel.Text)
        PartnerLabel.Text = Localization.GetText("w0467", PartnerLabel.Text)
        NotesLabel.Text = Localization.GetText("w0201", "")
        DateLabel.Text = Localization.GetText("w0018", "")
    End Sub
    ''' <summary>
    ''' The order matters: the combos are bound before the record is loaded, and the snapshot and
    ''' button geometry are taken last, so they reflect the fully populated form.
    ''' </summary>
    Private Sub TransactionForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lc_C As CultureInfo = CultureInfo.CurrentUICulture
        ' The number format comes from the current culture, overriding the UI culture read first;
        ' its decimal separator drives the amount key filter.
        lc_C = CultureInfo.CurrentCulture
        Dim lc_N As NumberFormatInfo = lc_C.NumberFormat
        decimalSeparator = lc_N.NumberDecimalSeparator

        currentAccountId = CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999

        With AccountCombo
            ' Binding a DataSource raises SelectedIndexChanged, so it is muted here. The explicit
            ' selection below then either fires the handler through a value change, or calls it
            ' directly when the value already matches. Either way CategoryCombo is filled once.
            isLoading = True
            .DataSource = New CategoryList(10, RecordKind, -1, False, False, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            isLoading = False
            Try
                If .SelectedValue.ToString() <> currentAccountId.ToString() Then
                    .SelectedValue = currentAccountId.ToString()
                Else
                    AccountCombo_SelectedIndexChanged(Nothing, Nothing)
                End If
            Catch ex As Exception
                ' Reached when SelectedValue is Nothing or the account id cannot be selected;
                ' falls back to the zero-text item.
                .SelectedValue = AppConfig.DigitZeroText
            End Try
        End With
        AppConfig.FillComboBox(CurrencyCombo, True, False, True)
        With PaymentCombo
            .DataSource = New CategoryList(9, RecordKind, -1, False, False, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
        End With

        If TransactionId > 0 Then
            LoadTransaction()
        Else
            '-- NEW transaction
            AmountTextBox.Text = Format(0, "0.00")

            'SELECT ACCOUNT
            isLoading = True
            Try
                ' Currency is chosen in order: the name for CurrencyCode, then the default
                ' currency setting, then the first item. The Try absorbs a failing name lookup.
                CurrencyCombo.SelectedIndex = CurrencyCombo.FindString(AppConfig.CurrencyNames(CurrencyCode))
            Catch ex As Exception
            End Try
            If CurrencyCombo.SelectedIndex = -1 Then
                CurrencyCombo.SelectedIndex = CurrencyCombo.FindString(AppSettings.Values(39))
            End If
            If CurrencyCombo.SelectedIndex = -1 Then CurrencyCombo.SelectedIndex = 0
            isLoading = False
        End If

        previousCurrency = CurrencyCombo.SelectedItem.ToString()

        initialAmount = AmountTextBox.Text 'AMOUNT

        ' The account id is appended so that switching accounts also counts as an edit.
        initialState = DateHelper.GetFormState(Me) & currentAccountId.ToString

        typeButtonHeight = CreditButton.Height
        typeButtonTop = CreditButton.Top
        ' Geometry is captured first because the handler exits while typeButtonHeight is zero; the
        ' call then resizes the button that matches the loaded entryType.
        TypeButton_CheckedChanged(CreditButton.Parent.Controls.Item(typeButtonNames(entryType)), Nothing)

        ApplyLanguage()

        DateHelper.RoundCorners(Me, 20)
        ' The timer only stops itself on its first tick; nothing else in this class reacts to it.
        AutoStopTimer.Start()

    End Sub
    ''' <summary>
    ''' Reads one row by TransactionId and decrypts column b into numbered fields. Columns g, l and
    ''' h are taken only when decryption succeeds and the tag level in field 1 is allowed; otherwise
    ''' category falls back to "0". The remaining controls are filled from the fields even when
    ''' decryption reports no success.
    ''' </summary>
    Private Sub LoadTransaction()
        Dim lc_sSQL As String = ""
        Dim lc_dt As DataTable = Nothing, lc_dr As DataRow
        Dim lc_sZavod As String = "0"

        PartnerId = 0
        lc_sSQL = AppConfig.GetQueryByKey("c4525") & TransactionId.ToString & ";"
        lc_dt = Database.QueryTable(lc_sSQL, "")
        If lc_dt.Rows.Count > 0 Then
            lc_dr = lc_dt.Rows.Item(0)
            Dim v As New CipherHelper.RecordBuffer
            If CipherHelper.DecryptRecord(lc_dr("b").ToString, RecordKind, v.Fields, v.Bytes, CType(lc_dr("a"), ULong)) > 0 Then
                If DateHelper.IsLevelAllowed(v.Fields(1)) Then
                    lc_sZavod = CType(lc_dr("g"), String)
                    PartnerId = CType(lc_dr("l"), ULong)
                    ScaleFactor = CType(lc_dr("h"), Integer)
                End If
            End If
            isLoading = True

            With CurrencyCombo
                ' Field 11 must be a three-letter code, otherwise the default currency is used.
                If v.Fields(11).Length <> 3 Then v.Fields(11) = AppSettings.Values(39)
                .SelectedIndex = .FindString(AppConfig.CurrencyNames(v.Fields(11)))
                If .SelectedIndex = -1 Then
                    ' An unknown currency is inserted before the last item, which opens the
                    ' picker. With 5 items it goes to index 4, making 6 items, so Count - 2
                    ' selects it.
                    .Items.Insert(.Items.Count - 1,
                                  AppConfig.CurrencyNames(v.Fields(11)))
                    .SelectedIndex = .Items.Count - 2
                End If
            End With
            isLoading = False

            TagSelector.SelectOption(CType(v.Fields(1), Integer))

            DescriptionTextBox.Text = v.Fields(2)

            Dim lc_amtfact As Integer = 1000
            Dim lc_amtformat As String = "#,##0.00"

            ' Amounts are stored as integers scaled by 1000, or by 1000000000 for BTC and ETH. For
            ' example, stored 12345 shows as 12.35, because the two-decimal format rounds the
            ' third decimal away.
            If v.Fields(11) = "BTC" Or v.Fields(11) = "ETH" Then
                lc_amtfact = 1000000000
                lc_amtformat = "#,##0.00000000"
            End If

            Try
                AmountTextBox.Text = Format(CType(v.Fields(5), Decimal) _
                                    / lc_amtfact, lc_amtformat)
            Catch ex As Exception
                AmountTextBox.Text = Format(0, "0.00")
            End Try

            DatePicker.Value = CType(v.Fields(4), Date).Date

            PartnerName = v.Fields(3)          'vnes partnerja
            PartnerTextBox.Text = PartnerName

            ' Field 6 packs tag presence into bit 1 and credit/debit into bit 0, so Mod 2 recovers
            ' the type: stored 3 gives 1, debit.
            entryType = CType(v.Fields(6), Integer) Mod 2
            If entryType = 0 Then
                CreditButton.Checked = True  'KREDIT
            Else
                DebitButton.Checked = True  'DEBET
            End If

            NotesTextBox.Text = v.Fields(8)

            PaymentCombo.SelectedValue = v.Fields(7)

            ' Works because Load filled CategoryCombo for the current account before calling this
            ' method.
            CategoryCombo.SelectedValue = lc_sZavod
        End If
        lc_dt = Nothing

    End Sub
    ''' <summary>
    ''' Asks for confirmation only when the snapshot differs; answering No leaves the form open.
    ''' Hiding instead of closing keeps the instance and its public fields readable by the caller.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) _
        Handles CancelButton.Click
        If initialState <> DateHelper.GetFormState(Me) & currentAccountId.ToString Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) _
                                = MsgBoxResult.No Then Exit Sub
        End If
        Me.DialogResult = MsgBoxResult.Cancel
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Unchanged forms return Cancel without writing. Otherwise BuildRecord must run first, since
    ''' for a new record it assigns the TransactionId that the encryption, signature, hash and SQL
    ''' all use.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) _
        Handles SaveButton.Click
        If Not (ValidateInput()) Then Exit Sub
        If initialState = DateHelper.GetFormState(Me) & currentAccountId.ToString Then
            Me.DialogResult = MsgBoxResult.Cancel
            GoTo THEEND
        End If


        Dim lc_Arr = BuildRecord()
        If lc_Arr Is Nothing Then Me.DialogResult = MsgBoxResult.Cancel : GoTo THEEND

        Dim lc_sVal As String

        lc_sVal = CipherHelper.EncryptRecord(lc_Arr.Fields, lc_Arr.Bytes, TransactionId, Nothing)

        Dim lc_bVal() As Byte
        ' The signature covers the scaled integer amount, for example 12.345 stored as 12345,
        ' converted to eight bytes and encrypted with the transaction id.
        lc_bVal = BitConverter.GetBytes(Convert.ToInt64(CType(lc_Arr.Fields(5), Decimal)))
        Dim lc_SIGN As New EncryptionHelper
        Dim lc_chkSign As String = lc_SIGN.EncryptWithMetadata(lc_bVal, TransactionId, -1, Nothing)

        Dim lc_idporavnj As Integer
        Dim lc_cit1 As Integer
        Dim lc_idradm As Integer, lc_rok As ULong, lc_buh As Integer
        Dim lc_idrac As Integer
        Dim lc_datks As Integer, lc_datum As Integer
        Dim lc_idnew = TransactionId

        lc_idporavnj = CType(CategoryCombo.SelectedItem, CategoryItem).c3999

        ' lc_cit - 0=kredit, 1=debit
        lc_cit1 = CType(IIf(CType(lc_Arr.Fields(1), Integer) > 0, 2, 0), Integer) + _
            CType(IIf(DebitButton.Checked, 1, 0), Integer)

        ' lc_cit1 is 0 to 3: 2 for a tagged record plus 1 for debit. The random part is rounded to
        ' a multiple of 4 and lc_cit1 is added, so the low two bits carry the type. For example,
        ' 1000 plus 3 gives 1003, and 1003 Mod 4 is 3.
        lc_datks = CInt(Math.Ceiling(Rnd() * 2147483647) / 4) * 4 + lc_cit1

        ' The date is stored in column i as a day number computed by DateHelper against a fixed
        ' reference date.
        lc_datum = DateHelper.ToDayNumber(DatePicker.Value.Date, #4/28/1989#)

        lc_idradm = CType(PaymentCombo.SelectedValue, Integer)
        lc_rok = PartnerId
        lc_idrac = 0
        ' Column y only flags whether notes are present: 1 if any text, else 0.
        lc_buh = CType(IIf(Len(NotesTextBox.Text) = 0, 0, 1), Integer)

        Dim lc_idavtor As Long = Database.GetTimestamp(0)
        Dim lc_sSQL As String = Database.ComputeRecordHash(lc_idnew, lc_idavtor, lc_sVal, lc_chkSign, "", "", "", "")
        ' String values have single quotes doubled before being embedded. lc_sSQL here holds the
        ' record hash, not a query. Column h receives CategoryId as it stood before this save.
        Dim lc_sqliUPD As String = Database.BuildSaveSql("b='" & Replace(lc_sVal, "'", "''") & "', " & _
                            "f='" & Replace(lc_chkSign, "'", "''") & "', " & _
                            "t='" & Replace(lc_sSQL, "'", "''") & "', " & _
                            "q=" & currentAccountId.ToString & ", " & _
                            "g=" & lc_idporavnj.ToString & ", " & _
                            "h=" & CategoryId.ToString & ", " & _
                            "i=" & lc_datum.ToString & ", " & _
                            "j=" & lc_datks.ToString & ", " & _
                            "k=" & lc_idradm.ToString & ", " & _
                            "l=" & lc_rok.ToString & ", " & _
                            "x=" & lc_idrac.ToString & ", " & _
                            "y=" & lc_buh.ToString, _
                        TransactionId, 17, 0, lc_idavtor)


        Database.Execute(lc_sqliUPD, True, "")

        ' The caller-side budget form is told which row and account were saved so it can locate
        ' the record.
        BudgetForm.SelectedRecordId = TransactionId                 'rowid of transaction
        BudgetForm._currentUserId = currentAccountId                 'id of account
        CategoryId = lc_idporavnj

        Me.DialogResult = DialogResult.OK

THEEND:
        Me.Hide()
    End Sub
    ''' <summary>
    ''' All problems are collected into one message box. A non-numeric amount is reset to 0.00 and
    ''' then also fails the zero check, so "abc" yields two lines. Returns True only when no message
    ''' was built.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        ValidateInput = False
        Dim lc_sMsg As String = ""

        If Not (IsNumeric(AmountTextBox.Text)) Then AmountTextBox.Text = Format(0, "0.00") : _
            lc_sMsg &= Localization.GetText("w2476", "") & vbNewLine

        If CType(AmountTextBox.Text, Decimal) = 0 Then _
            lc_sMsg &= Localization.GetText("w0475", "") & ": 0" & vbNewLine

        If DescriptionTextBox.Text = "" Then _
            lc_sMsg &= Localization.GetText("w2477", "") & vbNewLine

        If CategoryCombo.SelectedIndex = -1 Then _
            lc_sMsg &= Localization.GetText("w2406", "") & vbNewLine

        If lc_sMsg <> "" Then MsgBox(lc_sMsg) : Exit Function

        ValidateInput = (Len(lc_sMsg) = 0)

    End Function
    ''' <summary>
    ''' Fills the twelve record fields from the controls. Returns Nothing for an unchanged existing
    ''' record, which Save treats as Cancel.
    ''' </summary>
    Private Function BuildRecord() As CipherHelper.RecordBuffer
        BuildRecord = New CipherHelper.RecordBuffer

        ' Field 0 gets the default tag only for new records.
        If TransactionId = 0 Then
            '-- NEW
            TransactionId = Database.GetNowStamp()
            BuildRecord.Fields(0) = AppSettings.DefaultTag.ToString
        Else
            '-- UPDATE
            If initialState = DateHelper.GetFormState(Me) & currentAccountId.ToString Then
                BuildRecord = Nothing
                Exit Function
            End If
        End If

        CurrencyCode = CurrencyCombo.SelectedItem.ToString.Substring(0, 3)
        BuildRecord.Fields(11) = CurrencyCode

        BuildRecord.Fields(1) = TagSelector.GetSelectedIndex.ToString

        HasTag = BuildRecord.Fields(1) <> "0"

        BuildRecord.Fields(2) = DescriptionTextBox.Text         'vnos
        BuildRecord.Fields(3) = PartnerTextBox.Text         'vnes partnerja
        BuildRecord.Fields(4) = Format(DatePicker.Value, "yyyy-MM-dd") 'datum

        If CurrencyCode = "BTC" Or CurrencyCode = "ETH" Then 'ostala valuta
            ' Int truncates after scaling, so 1.23456 becomes 1234 and 0.5 BTC becomes 500000000.
            BuildRecord.Fields(5) = CType(Int(CType(AmountTextBox.Text, Decimal) * 1000000000), String) 'znesek
        Else
            BuildRecord.Fields(5) = CType(Int(CType(AmountTextBox.Text, Decimal) * 1000), String) 'znesek
        End If

        ' entryType is re-derived from CreditButton here, independent of the value the
        ' CheckedChanged handler last left.
        If CreditButton.Checked = True Then entryType = 0 Else entryType = 1

        ' Same encoding LoadTransaction decodes: tagged and debit gives 1 * 2 + 1 = 3.
        BuildRecord.Fields(6) = CType((CType(IIf(CType(BuildRecord.Fields(1), Integer) > 0, 1, 0), Integer) * 2 + _
            entryType), String)
        Dim lc_idvalj As Integer = CType(PaymentCombo.SelectedItem, CategoryItem).c3999
        BuildRecord.Fields(7) = lc_idvalj.ToString              'idvalj
        BuildRecord.Fields(8) = NotesTextBox.Text                     'opombe
        BuildRecord.Fields(9) = currentAccountId.ToString 'id portfolio
        Dim lc_idpokas As Integer = CType(CategoryCombo.SelectedItem, CategoryItem).c3999
        BuildRecord.Fields(10) = lc_idpokas.ToString
    End Function

    Private Sub PaymentBrowseButton_Click(sender As Object, e As EventArgs) _
        Handles PaymentBrowseButton.Click
        ' After the payment modes dialog returns OK, both this form's payment list and the budget
        ' form's list are rebound so new modes appear; the dialog is closed either way.
        Dim lc_frm As New PaymentModesDialog
        If lc_frm.ShowDialog() = DialogResult.OK Then
            With PaymentCombo
                .DataSource = New CategoryList(9, RecordKind, -1, False, False, True, False, False)
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
            End With
            With BudgetForm.ComboPeriod
                .DataSource = New CategoryList(9, RecordKind, -1, True, False, True, False, False)
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
            End With
        End If
        lc_frm.Close()

    End Sub
    ''' <summary>
    ''' entryType follows the Tag of the button raising the event, so both buttons' Tags must be 0
    ''' for credit and 1 for debit. With height 40 and top 10, the checked button keeps 40 at 10,
    ''' and the other shrinks to 20 at 20, centred.
    ''' </summary>
    Private Sub TypeButton_CheckedChanged(sender As Object, e As EventArgs) _
        Handles CreditButton.CheckedChanged, DebitButton.CheckedChanged
        'DEBET/KREDIT
        Dim lc_rb As RadioButton = sender, lc_rb2 As RadioButton
        entryType = CInt(lc_rb.Tag)
        If entryType = 0 Then
            lc_rb2 = DebitButton
        Else
            lc_rb2 = CreditButton
        End If
        If typeButtonHeight = 0 Then Exit Sub
        If lc_rb.Checked Then
            lc_rb.Height = typeButtonHeight
            lc_rb.Top = typeButtonTop
            lc_rb2.Height = typeButtonHeight \ 2
            lc_rb2.Top = typeButtonTop + (typeButtonHeight \ 4)
        End If
        ' Keeps the unchecked button from showing a highlight colour when checked or hovered.
        lc_rb2.FlatAppearance.CheckedBackColor = Me.BackColor
        lc_rb2.FlatAppearance.MouseOverBackColor = Me.BackColor
    End Sub
    ''' <summary>
    ''' Rebinds CategoryCombo to the newly selected account's categories and reselects CategoryId,
    ''' falling back to the zero-text item when that id cannot be selected.
    ''' </summary>
    Private Sub AccountCombo_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles AccountCombo.SelectedIndexChanged
        If isLoading Then Exit Sub

        currentAccountId = AccountCombo.SelectedValue
        With CategoryCombo
            .DataSource = New CategoryList(10, RecordKind, currentAccountId, False, True, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            Try
                .SelectedValue = CategoryId.ToString
            Catch ex As Exception
                .SelectedValue = AppConfig.DigitZeroText
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Ctrl+V reformats numeric clipboard text to 8 decimals for the two constant currency codes,
    ''' otherwise 2, and blanks the box if conversion fails. Ctrl+C copies the amount and clears the
    ''' clipboard if copying throws.
    ''' </summary>
    Private Sub AmountTextBox_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles AmountTextBox.KeyDown
        If e.KeyCode = Keys.Back Then backspacePressed = True Else backspacePressed = False

        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.V Then
                If IsNumeric(Clipboard.GetText) Then
                    Try
                        Dim lc_format As String = "#,##0.00"

                        If CurrencyCombo.Text.Length >= 3 AndAlso (CurrencyCombo.Text.Substring(0, 3) = AppConfig.GetConstantText("313") Or _
                                             CurrencyCombo.Text.Substring(0, 3) = AppConfig.GetConstantText("314")) Then lc_format = "#,##0.00000000"

                        AmountTextBox.Text = Format(CType(Clipboard.GetText, Decimal) _
                                                , lc_format)
                    Catch ex As Exception
                        AmountTextBox.Text = ""
                    End Try
                End If
            ElseIf e.KeyCode = Keys.C Then
                Try
                    Clipboard.SetText(AmountTextBox.Text)
                Catch ex As Exception
                    Clipboard.Clear()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only digits and the culture's decimal separator pass, and a second separator is rejected.
    ''' Every other character, control characters included, is swallowed unless Backspace was the
    ''' last key down.
    ''' </summary>
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If backspacePressed = True Then Exit Sub

        Dim lc_sValide As String = "0123456789" & decimalSeparator
        If lc_sValide.IndexOf(e.KeyChar) = -1 Then
            e.Handled = True 'neveljavni znak
        Else
            If CStr(e.KeyChar) = decimalSeparator And AmountTextBox.Text.IndexOf(e.KeyChar) > -1 Then e.Handled = True 'ponovna decimalna vejica
        End If
    End Sub
    ''' <summary>
    ''' Choosing the last item opens the currency picker and then reselects by
    ''' AppConfig.CurrentFilePath, then previousCurrency, then index 0. Any other choice is
    ''' remembered, and an untouched zero amount is reformatted to the currency's precision.
    ''' </summary>
    Private Sub CurrencyCombo_SelectedValueChanged(sender As Object, e As EventArgs) _
        Handles CurrencyCombo.SelectedValueChanged
        If isLoading Then Exit Sub
        ' The current currency is handed over through AppConfig.CurrentFilePath before the picker
        ' opens, and is read back afterwards.
        AppConfig.CurrentFilePath = previousCurrency

        If CurrencyCombo.SelectedIndex = CurrencyCombo.Items.Count - 1 Then
            CurrencyPickerForm.ShowDialog()
            With CurrencyPickerForm
                If .DialogResult = DialogResult.OK Then _
                    AppConfig.FillComboBox(CurrencyCombo, True, False, True)
                ' The reselection below would otherwise re-enter this handler.
                isLoading = True
                CurrencyCombo.SelectedIndex = CurrencyCombo.FindString(AppConfig.CurrentFilePath)
                With CurrencyCombo
                    .SelectedIndex = .FindString(AppConfig.CurrentFilePath)
                    If .SelectedIndex = -1 Then .SelectedIndex = .FindString(previousCurrency)
                    If .SelectedIndex = -1 Then .SelectedIndex = 0
                End With
                isLoading = False
                .Close()
            End With
        Else
            previousCurrency = CurrencyCombo.SelectedItem.ToString
            ' Only the exact placeholders "0.00" and "0,00" are rewritten, keeping their
            ' separator: "0,00" becomes "0,00000000" for BTC. An already widened "0.00000000" is
            ' left as is.
            If AmountTextBox.Text = "0.00" Or AmountTextBox.Text = "0,00" Then
                Dim lc_s As String = AmountTextBox.Text.Substring(1, 1)
                If CurrencyCombo.Text.Substring(0, 3) = "BTC" Or CurrencyCombo.Text.Substring(0, 3) = "ETH" Then
                    AmountTextBox.Text = "0" & lc_s & "00000000"
                Else
                    AmountTextBox.Text = "0" & lc_s & "00"
                End If

            End If
        End If


    End Sub
    Private Sub AutoStopTimer_Tick(sender As Object, e As EventArgs) Handles AutoStopTimer.Tick
        AutoStopTimer.Stop()
    End Sub
    ''' <summary>
    ''' The picker's category is seeded from the stored CatOfficeContacts setting, which defaults to
    ''' "9999". Cancelling keeps the current partner. The setting is rewritten only when it was
    ''' non-numeric or the user switched category.
    ''' </summary>
    Private Sub PartnerSearchButton_Click(sender As Object, e As EventArgs) Handles PartnerSearchButton.Click
        Dim lc_frm As ContactPicker = ContactPicker
        Dim lc_sSTK As String = SettingsStore.GetValue("CatOfficeContacts", "9999", AppSettings.UserSection, False)
        If IsNumeric(lc_sSTK) Then
            lc_frm.SelectedCategoryId = CType(lc_sSTK, Integer)
        End If
        lc_frm.ShowDialog()
        If lc_frm.DialogResult = MsgBoxResult.Cancel Then Exit Sub

        PartnerId = lc_frm.SelectedKey
        PartnerName = lc_frm.SelectedName

        PartnerTextBox.Text = PartnerName

        If Not IsNumeric(lc_sSTK) OrElse CType(lc_sSTK, Integer) <> lc_frm.SelectedCategoryId Then _
            SettingsStore.SetValue("CatOfficeContacts", lc_frm.SelectedCategoryId.ToString, AppSettings.UserSection, False)

        lc_frm.Hide()
        lc_frm = Nothing
    End Sub
End Class
