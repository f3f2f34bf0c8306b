' Lets the user pick a priced service item and adjust its label, price, note, date and invoice
' flag, then hands the result back through public fields that the caller reads after the form
' hides. Items come from a database query whose rows are decrypted into name and price pairs and
' bound to the combo box, and choosing one fills the detail boxes. The public fields are copied
' into the controls on the first activation after each hide. They are copied back only when
' Confirm is clicked, so Dismiss leaves them unchanged. Option Compare Text makes the string
' comparisons here case-insensitive.
Option Compare Text
Public Class ServiceAddForm
    Public _pendingId As ULong = 0
    Public _selectedItemId As ULong = 0
    Public _selectionText As String = ""
    Public _price As Decimal = 0
    Public _invoiceRequested As Boolean = True
    Public _serviceDate As Date = Today
    Public _noteText As String = ""
    ''' <summary>
    ''' Prices keyed by the same item ids as _itemNames; both are filled together in LoadItems, so
    ''' every non-zero key in _itemNames has a price here.
    ''' </summary>
    Private _itemPrices As New Dictionary(Of ULong, Decimal)
    ''' <summary>
    ''' Price of the last item chosen; PriceTextBox falls back to it when non-numeric text is typed.
    ''' </summary>
    Private _currentPrice As Decimal = 0
    ''' <summary>
    ''' True while the combo box is being rebound, so SelectedIndexChanged ignores the selection
    ''' events raised by setting DataSource.
    ''' </summary>
    Private _isLoading As Boolean = False
    ''' <summary>
    ''' Public so a caller can preload it; if it already has entries at load, the query and binding
    ''' are skipped.
    ''' </summary>
    Public _itemNames As New Dictionary(Of ULong, String)
    Private Sub ServiceAddForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ApplyTranslations()
        If _itemNames.Count = 0 Then
            If LoadItems() > 0 Then
                _isLoading = True
                ItemComboBox.DataSource = New BindingSource(_itemNames, Nothing)
                ItemComboBox.DisplayMember = "Value"
                ItemComboBox.ValueMember = "Key"
                _isLoading = False
            End If
            ItemComboBox.SelectedIndex = -1
            ItemComboBox.Focus()
        End If
        DateHelper.RoundCorners(Me, 20)
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, ButtonPanel.MouseMove, TopPanel.MouseMove, DetailsPanel.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' While the left button is held, moves the form by the cursor's travel since the
            ' previous MouseMove, so the panels act as a drag handle.
            Me.Location += (Control.MousePosition - _lastMousePosition)
        End If
        _lastMousePosition = Control.MousePosition
    End Sub
    Private Sub ApplyTranslations()
        SelectLabel.Text = Localization.GetText(4513, SelectLabel.Text)
        ItemLabel.Text = Localization.GetText(607, ItemLabel.Text)
        InvoiceCheckBox.Text = Localization.GetText(4508, InvoiceCheckBox.Text)
        PriceLabel.Text = Localization.GetText(475, PriceLabel.Text)

        ButtonTips.SetToolTip(ConfirmButton, Localization.GetText(19, ""))
        ButtonTips.SetToolTip(DismissButton, Localization.GetText(20, ""))
        ButtonTips.SetToolTip(EditButton, Localization.GetText(4, "") + "/" + Localization.GetText(5, ""))

    End Sub
    Private _lastMousePosition As Point
    ''' <summary>
    ''' Starts True so the first Activated fills the controls, and is set again whenever the form is
    ''' hidden.
    ''' </summary>
    Private _needsRefill As Boolean = True

    Private Sub ServiceAddForm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then _needsRefill = True
    End Sub

    Private Sub ServiceAddForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The fields are refilled from the public values on the first activation after the form is
        ' shown, so edits that were not confirmed are overwritten when it is shown again.
        If Not _needsRefill Then Exit Sub
        _needsRefill = False
        DetailsPanel.Visible = (_selectedItemId <> 0)
        DatePicker.Value = _serviceDate
        SelectTextBox.Text = _selectionText
        ' Spaces are stored as character 30 in _noteText; ConfirmButton_Click does the reverse.
        NoteTextBox.Text = _noteText.Replace(Chr(30), " ")

        ' A zero price shows as an empty box rather than 0.00.
        If _price = 0 Then
            PriceTextBox.Text = ""
        Else
            PriceTextBox.Text = Format(_price, "0.00")
        End If
        ItemComboBox.SelectedIndex = -1
        InvoiceCheckBox.Checked = _invoiceRequested
        ' The boxes are editable only once a selection text exists, either from an earlier confirm
        ' or from choosing an item.
        SelectTextBox.ReadOnly = (_selectionText = "")
        PriceTextBox.ReadOnly = (_selectionText = "")
        NoteTextBox.ReadOnly = (_selectionText = "")
    End Sub
    Private Function LoadItems() As Integer
        Dim table As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4571"), AppSettings.DatabasePath)

        Dim count As Integer = 0
        Dim parts() As String = Nothing
        Dim itemId As ULong = 0
        Dim decrypted As String = ""
        If table.Rows.Count > 0 Then
            _itemNames.Clear()
            _itemPrices.Clear()
            ' Key 0 with an empty name gives the combo a blank entry, which the selection handler
            ' ignores.
            _itemNames.Add(0, "")
            Dim crypto As New EncryptionHelper
            For Each drRow As DataRow In table.Rows
                itemId = drRow("a")
                ' Column b of each row is decrypted with that row's id; an empty result skips the
                ' row.
                decrypted = crypto.DecryptWithMetadata(drRow("b").ToString, 37, itemId)
                If decrypted <> "" Then
                    ' The plaintext is split on character 31 into name then price, e.g. "Wash",
                    ' Chr(31), "12.50" gives name Wash and price 12.50. Rows with fewer than two
                    ' parts are skipped and not counted.
                    parts = Split(decrypted, Chr(31))

                    If parts.Count > 1 Then
                        count += 1
                        _itemNames.Add(itemId, parts(0))
                        _itemPrices.Add(itemId, CDec(parts(1)))
                    End If
                End If
            Next
        End If
        ' Counts only real items, not the blank entry; when it is 0, callers keep the existing
        ' binding.
        Return count
    End Function

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        ServicePriceForm.ShowDialog()
        ' Reloads after the price editor closes, so changed names or prices appear in the list.
        If LoadItems() > 0 Then
            _isLoading = True
            ' Clearing DataSource first forces the combo to rebind to the refreshed dictionary.
            ItemComboBox.DataSource = Nothing
            ItemComboBox.DataSource = New BindingSource(_itemNames, Nothing)
            ItemComboBox.DisplayMember = "Value"
            ItemComboBox.ValueMember = "Key"
            _isLoading = False
        End If
        ItemComboBox.SelectedIndex = -1
        ItemComboBox.Focus()
    End Sub

    Private Sub DismissButton_Click(sender As Object, e As EventArgs) Handles DismissButton.Click
        Me.Hide()
    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        _selectionText = SelectTextBox.Text
        _noteText = NoteTextBox.Text.Replace(" ", Chr(30))
        If PriceTextBox.Text = "" Then
            _price = 0
        Else
            ' PriceTextBox_TextChanged keeps this text numeric or empty, and empty confirms as
            ' price 0.
            _price = CDec(PriceTextBox.Text)
        End If
        _invoiceRequested = InvoiceCheckBox.Checked
        _serviceDate = DatePicker.Value
        Me.Hide()
    End Sub
    Private Sub ItemComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ItemComboBox.SelectedIndexChanged
        If _isLoading Then Exit Sub
        With ItemComboBox
            If .SelectedIndex = -1 Then Exit Sub
            ' Skips the blank entry at key 0.
            If .SelectedValue = 0 Then Exit Sub

            _selectedItemId = .SelectedValue
            _currentPrice = _itemPrices(_selectedItemId)
            SelectTextBox.Text = ItemComboBox.Text

            PriceTextBox.Text = Format(_currentPrice, "0.00")
            SelectTextBox.ReadOnly = False
            PriceTextBox.ReadOnly = False
            NoteTextBox.ReadOnly = False
            ConfirmButton.Visible = True
            ' Resetting to -1 re-enters this handler, which exits at the -1 check, and lets the
            ' same item be picked again.
            .SelectedIndex = -1
            ConfirmButton.Focus()

        End With
        DetailsPanel.Visible = _selectedItemId > 0

    End Sub
    Private Sub PriceTextBox_TextChanged(sender As Object, e As EventArgs) Handles PriceTextBox.TextChanged
        ' Non-numeric text is replaced by the last chosen item's price in 0.00 format, while empty
        ' text is allowed.
        If (Not IsNumeric(PriceTextBox.Text)) And PriceTextBox.Text <> "" Then
            PriceTextBox.Text = Format(_currentPrice, "0.00")
        End If
    End Sub

    Private Sub ConfirmButton_Paint(sender As Object, e As PaintEventArgs) Handles ConfirmButton.Paint

    End Sub
End Class
