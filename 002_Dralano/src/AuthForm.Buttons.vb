Option Compare Text

Partial Public Class AuthForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Add needs the module's write right; edit, delete and archive also need a selected entry.
    ''' </summary>
    Private Sub UpdateButtonStates(ByVal hasSelection As Boolean)
        Me.AddButton.Visible = Me._canEdit
        Me.CancelButton.Visible = hasSelection And Me._canEdit
        Me.DeleteButton.Visible = hasSelection And Me._canEdit
        Me.ActionButton.Visible = hasSelection And Me._canEdit
    End Sub

    Private Sub OnActionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionButton.Click
        ' ReloadPageList sets Tag "2" for the archive view: the entry comes back (0); otherwise it
        ' goes to the archive (2).
        If CStr(Me.ActionButton.Tag) = "2" Then ChangeStatus(0) Else ChangeStatus(2)
    End Sub

    Private Sub OnDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        ChangeStatus(1)
    End Sub

    Private Sub ChangeStatus(ByVal status As Integer)
        If Me.EntryList.SelectedItems.Count = 0 Then Exit Sub
        Dim entry As ListViewItem = Me.EntryList.SelectedItems(0)
        If CipherHelper.CanWrite(16, CByte(entry.SubItems(0).Tag), False) = False Then Exit Sub
        ' Only deletion, status 1, asks for confirmation, with No as the default button.
        If status = 1 Then
            If MsgBox(entry.Text + " - " + Localization.GetText("w0006", ""), CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle)) = MsgBoxResult.No Then Exit Sub
        End If
        Database.SetStatus(CULng(entry.Tag), status, "", True)
        Me.EntryList.Items.Remove(entry)
        Me.ClearFields()
        Me.AnchorPanel.Visible = False
        Me.UpdateButtonStates(False)
    End Sub

    Private Sub DrawTabItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles MainTabControl.DrawItem
        DateHelper.DrawTab(MainTabControl, e, Nothing)
    End Sub

    ''' <summary>
    ''' Each copy button's Tag is its row: the row's value goes to the clipboard. The button shows
    ''' only for a row with a value, outside editing.
    ''' </summary>
    Private Sub OnCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectButton.Click, DisconnectButton.Click, SaveButton.Click, DeleteButton2.Click, RefreshButton.Click, ImportButton2.Click, ExportButton2.Click, BrowseButton.Click, AddButton2.Click, RemoveButton.Click
        Clipboard.SetText(Me.CellGrid.Controls.Item(Me._firstGroupNames(CInt(CType(sender, Button).Tag))).Text)
    End Sub

    ''' <summary>
    ''' The move buttons are enabled only while editing (ApplyFieldStyles); each one's Tag is its row.
    ''' </summary>
    Private Sub OnMoveUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click, UpButton.Click, FirstButton.Click, EditButton.Click, PasteButton.Click, HidePasswordButton.Click, NextButton.Click, OpenButton.Click, ScanButton.Click
        Me.SwapRows(CInt(CType(sender, Button).Tag), CInt(CType(sender, Button).Tag) - 1)
    End Sub

    Private Sub OnMoveDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click, ResetButton2.Click, DownButton.Click, LastButton.Click, CopyButton.Click, ShowPasswordButton.Click, TestButton.Click, PreviousButton.Click, CloseButton.Click
        Me.SwapRows(CInt(CType(sender, Button).Tag), CInt(CType(sender, Button).Tag) + 1)
    End Sub

    ''' <summary>
    ''' Swaps the type, key and value of two rows, each taken as CollectFields stores a row and put
    ''' back through FillField.
    ''' </summary>
    Private Sub SwapRows(ByVal index As Integer, ByVal other As Integer)
        With Me.CellGrid
            Dim first As String = Me.GetFieldPrefix(index) + .Controls.Item(Me._keyControlNames(index)).Text + ChrW(31) + .Controls.Item(Me._firstGroupNames(index)).Text
            Dim second As String = Me.GetFieldPrefix(other) + .Controls.Item(Me._keyControlNames(other)).Text + ChrW(31) + .Controls.Item(Me._firstGroupNames(other)).Text
            Me.FillField(index, second)
            Me.FillField(other, first)
        End With
    End Sub

    ''' <summary>
    ''' A value box entered while editing becomes the one the password generator fills;
    ''' OnExpandLostFocus forgets it again.
    ''' </summary>
    Private Sub OnExpandGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterBox.GotFocus, CountTextBox.GotFocus, WidthTextBox.GotFocus, HeightTextBox.GotFocus, OffsetTextBox.GotFocus, PrefixTextBox.GotFocus, SuffixTextBox.GotFocus, NoteTextBox.GotFocus, LabelTextBox.GotFocus, TagTextBox.GotFocus
        If CType(sender, TextBox).ReadOnly Then Exit Sub
        Me._activeEditor = CType(sender, TextBox)
        Me.HelpButton.Visible = True
    End Sub

    ''' <summary>
    ''' The generator hands its password on through the clipboard; Cancel leaves the box as it was.
    ''' </summary>
    Private Sub OnCreatePasswordClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        If Me._activeEditor Is Nothing Then Exit Sub
        If My.Forms.PasswordGeneratorForm.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
        Me._activeEditor.Text = Clipboard.GetText
    End Sub

    ''' <summary>
    ''' Choosing the category of a new entry gives its rows that category's template keys and types.
    ''' </summary>
    Private Sub OnTemplateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookupComboBox.SelectedIndexChanged
        If Me._isBusy Or Me.LookupComboBox.Enabled = False Or Me._editedEntryId <> 0 Or Me.LookupComboBox.SelectedIndex = -1 Then Exit Sub
        Me.LoadFieldDefinitions(Me.LookupComboBox)
        Me.PopulateFields()
    End Sub
End Class
