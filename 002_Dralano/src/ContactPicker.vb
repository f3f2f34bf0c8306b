''' <summary>
''' Lets the user pick a contact by first choosing a category. Load starts a timer whose first tick
''' fills the category list and selects the stored category. Changing the category refills the
''' contact list, and choosing a contact sets SelectedKey and SelectedName. The caller reads those
''' fields after the dialog hides. isUpdating mutes both selection handlers while lists are rebound.
''' </summary>
Public Class ContactPicker
    Public SelectedKey As ULong = 0
    Public SelectedName As String = ""
    Public SelectedCategoryId As Integer = 1000
    ''' <summary>
    ''' Set around each rebind so that events raised by binding are ignored.
    ''' </summary>
    Dim isUpdating As Boolean = False
    Private Sub ContactPicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 110
        PollTimer.Start()
    End Sub
    Private Sub PollTimer_Tick(sender As Object, e As EventArgs) Handles PollTimer.Tick
        ' Stopped at once, so binding happens only on the first tick.
        PollTimer.Stop()
        Me.Cursor = Cursors.WaitCursor
        isUpdating = True
        ComboBoxBinder.BindLookupList(CategoryList)
        isUpdating = False
        ' -1 falls back to category 9999, the same fallback used for non-numeric values below.
        If SelectedCategoryId = -1 Then SelectedCategoryId = 9999
        ComboBoxBinder.SelectItemByKey(CategoryList, SelectedCategoryId)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub CategoryList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoryList.SelectedIndexChanged
        If isUpdating Then Exit Sub
        ' Index 0 and no selection are ignored.
        If CategoryList.SelectedIndex < 1 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim s As String = CategoryList.SelectedValue.ToString
        If Not IsNumeric(s) Then s = "9999"
        Dim i As Integer = CInt(s)
        ' Reselecting the current category with contacts already loaded does nothing; otherwise
        ' the category is saved and the contacts are rebound.
        If SelectedCategoryId <> i Or ContactList.Items.Count = 0 Then
            SettingsStore.c2453("CatOfficeContacts", s, AppSettings.UserSection, False)
            SelectedCategoryId = i
            ContactList.DataSource = Nothing
            ContactList.SelectedIndex = -1
            ContactList.ForeColor = Color.White
            isUpdating = True
            ComboBoxBinder.BindKeyedComboBox(ContactList, SelectedCategoryId, 11)
            isUpdating = False
            ContactList.ForeColor = Color.Black
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub ContactList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ContactList.SelectedIndexChanged
        If isUpdating Then Exit Sub
        ' Index 0 or no selection clears the result, which also hides OK.
        If ContactList.SelectedIndex < 1 Then
            SelectedKey = 0
            SelectedName = ""
        Else
            SelectedName = ContactList.Text
            SelectedKey = ContactList.SelectedItem.key
        End If
        OkButton.Visible = (ContactList.SelectedIndex > 0)
    End Sub
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' SelectedKey 0 means no contact was chosen, so Cancel is reported.
        If SelectedKey = 0 Then
            DialogResult = DialogResult.Cancel
        Else
            DialogResult = DialogResult.OK
        End If
        ' Hidden rather than closed, so the caller can still read the fields.
        Me.Hide()
    End Sub
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub ContactPicker_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Clearing the selection here resets the key, name and OK button through the handler
        ' above.
        If ContactList.Items.Count > 0 Then ContactList.SelectedIndex = -1
    End Sub
End Class
