' A dialog for choosing and ordering the preferred fiat currencies. On load, the right-hand list
' is filled from AppConfig.SelectedCurrencies and the left-hand list gets every other name from
' AppConfig.CurrencyNames. Buttons and double-clicks move entries between the two lists or reorder
' the selected one. OK rebuilds a space-separated code string from the first three characters of
' each entry and compares it with the one recorded at load. If nothing changed it cancels;
' otherwise it writes the new order to AppConfig and AppSettings. Option Compare Text makes these
' string comparisons case-insensitive.
Option Compare Text

Public Class CurrencyPickerForm

    ''' <summary>
    ''' Compared in OkButton_Click against a string built the same way, so both must keep the
    ''' leading space before each code.
    ''' </summary>
    Dim _initialCurrencyCodes As String = "" '-string containing the initial list of selected currency codes, each preceded by a space

    '----lets the dialog be dragged by pressing the left mouse key anywhere in its client area
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case &H84 'WM_NCHITTEST
                MyBase.WndProc(m)
                ' Changing the hit-test answer from client area (1) to caption (2) makes Windows
                ' move the window on a drag.
                If m.Result = CType(1, IntPtr) Then m.Result = CType(2, IntPtr)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    '----sets texts according to the localization of the app
    Private Sub SetLocalizedTexts()
        _titleLabel.Text = Localization.GetText("w2930", _titleLabel.Text)
    End Sub

    Private Sub CurrencyPickerForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The shared collections are filled lazily, only when still empty.
        If Not AppConfig.SelectedCurrencies.Count > 0 Then Call AppConfig.FillSelectedCurrencies()
        With _selectedList
            .Items.Clear()
            For Each currency In AppConfig.SelectedCurrencies
                .Items.Add(currency.Value) '-preselected list of fiat currencies
                _initialCurrencyCodes &= " " & currency.Key
            Next
        End With
        If Not AppConfig.CurrencyNames.Count > 0 Then Call AppConfig.FillCurrencyNames()
        With _availableList
            .Items.Clear()
            For Each currency In AppConfig.CurrencyNames
                ' Matching is by display text, so a currency is hidden here only if exactly that
                ' text is already selected.
                If Not AppConfig.SelectedCurrencies.ContainsValue(currency.Value) Then
                    .Items.Add(currency.Value) '-all the other fiat currencies
                End If
            Next
        End With
    End Sub

    Private Sub MoveUpButton_Click(sender As Object, e As EventArgs) Handles _moveUpButton.Click 'move up
        With _selectedList
            ' The first row (0) and no selection (-1) are both excluded.
            If .SelectedIndex > 0 Then
                Dim newIndex As Integer = .SelectedIndex - 1
                Dim selectedText As String = .SelectedItem.ToString()
                Dim previousText As String = .Items.Item(newIndex).ToString()
                .Items.Item(.SelectedIndex) = previousText
                .Items.Item(.SelectedIndex - 1) = selectedText
                .SelectedIndex = newIndex
            End If
        End With
    End Sub

    Private Sub MoveDownButton_Click(sender As Object, e As EventArgs) Handles _moveDownButton.Click 'move down
        With _selectedList
            If .SelectedIndex > -1 AndAlso .SelectedIndex < .Items.Count - 1 Then
                ' A copy is inserted two rows down, then the original is removed. Removing the
                ' original shifts the copy up one row: from row 2 the copy goes in at 4 and ends
                ' at 3.
                Dim insertIndex As Integer = .SelectedIndex + 2
                .Items.Insert(insertIndex, .SelectedItem)
                .Items.RemoveAt(.SelectedIndex)
                .SelectedIndex = insertIndex - 1
            End If
        End With
    End Sub

    Private Sub AddSelectedCurrency() Handles _availableList.DoubleClick, _addButton.Click 'move to the list of preferred fiat currencies
        With _availableList
            If .SelectedIndex = -1 Then Return
            ' Items.Add returns the new row's index, so the added entry becomes the highlighted
            ' one.
            _selectedList.SelectedIndex = _selectedList.Items.Add(.SelectedItem)
            .Items.Remove(.SelectedItem)
        End With
    End Sub

    Private Sub RemoveSelectedCurrency() Handles _selectedList.DoubleClick, _removeButton.Click 'remove from the list of preferred fiat currencies
        With _selectedList
            If .SelectedIndex = -1 Then Return
            _availableList.Items.Add(.SelectedItem)
            .Items.Remove(.SelectedItem)
            ' After removal the highlight falls on the last remaining entry.
            If .Items.Count > 0 Then .SelectedIndex = .Items.Count - 1
        End With
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles _okButton.Click
        With _selectedList
            If .Items.Count = 0 Then
                ' DialogResult is left unset here, so the dialog stays open until at least one
                ' currency is chosen.
                MessageBox.Show(Localization.GetText("w2929", ""), Localization.GetText("w2928", ""), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Dim currencyCodes As String = ""
                For Each item As String In .Items
                    currencyCodes &= " " & item.ToString().Substring(0, 3)
                Next
                ' A selection that equals the current file path is treated as no selection.
                If _selectedList.SelectedItem Is Nothing Then
                    _selectedList.SelectedIndex = -1
                ElseIf _selectedList.SelectedItem.ToString() = AppConfig.CurrentFilePath Then
                    _selectedList.SelectedIndex = -1
                End If
                ' Same order and no selection means nothing to save, so pending changes are
                ' cleared and the dialog cancels.
                If currencyCodes = _initialCurrencyCodes And _selectedList.SelectedIndex = -1 Then
                    AppConfig.HasPendingChanges = False
                    Me.DialogResult = DialogResult.Cancel
                Else
                    AppConfig.SelectedCurrencies.Clear()
                    For Each item As String In .Items
                        AppConfig.SelectedCurrencies.Add(item.Substring(0, 3), item)
                    Next
                    ' Substring(1) drops the leading space; the list is non-empty here, so at
                    ' least one code exists.
                    AppSettings.Values(40) = currencyCodes.Substring(1)
                    ' The highlighted entry becomes CurrentFilePath; otherwise the last entry is
                    ' used.
                    If .SelectedIndex > -1 Then
                        AppConfig.CurrentFilePath = .SelectedItem.ToString()
                    Else
                        AppConfig.CurrentFilePath = .Items.Item(.Items.Count - 1).ToString()
                    End If
                    AppConfig.HasPendingChanges = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End With
    End Sub

End Class
