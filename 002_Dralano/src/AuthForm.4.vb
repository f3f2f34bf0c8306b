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
End Class
