' Manages the current user's list of payment modes in a dialog. On load it decrypts the user's
' stored record into the list view, and it snapshots the serialized list in InitialData. Add,
' rename, move and delete change only the list, except that deleting a mode still in use also
' updates the referencing rows in the database at once. Save and Cancel compare a fresh
' serialization with the snapshot to decide whether anything changed. Option Compare Text makes
' every plain = and <> string comparison here ignore case.
Option Compare Text

Public Class PaymentModesDialog
    ''' <summary>
    ''' Serves three purposes: the record type in the load query, the field delimiter Chr(17), and a
    ''' parameter to decryption. SerializeModes writes Chr(17) literally, so the two must stay
    ''' equal.
    ''' </summary>
    Private Const cRecTyp As Byte = 17
    ''' <summary>
    ''' Replaced in Load by the serialization of the freshly loaded list.
    ''' </summary>
    Private InitialData As String = " "
    Private LastModeCode As Integer = 0  ' Code of last payment-mode
    ''' <summary>
    ''' Id of the row that holds this user's record. 0 means none was found, and SaveButton_Click
    ''' then creates a new id.
    ''' </summary>
    Private RecordId As ULong
    ''' <summary>
    ''' Public so a caller can set it before the form loads. It is concatenated into the load query.
    ''' </summary>
    Public CategoryId As Integer = 9

    Private Sub ApplyLanguage()
        Text = Localization.GetText("w0469", Text)
        Tooltips.SetToolTip(RenameButton, Localization.GetText("w0434", ""))
        Tooltips.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))
        Tooltips.SetToolTip(AddButton, Localization.GetText("w0004", ""))
        Tooltips.SetToolTip(CancelButton, Localization.GetText("w0020", ""))
        Tooltips.SetToolTip(MoveUpButton, Localization.GetText("w0682", ""))
    End Sub
    Private Sub PaymentModesDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ApplyLanguage()
        Me.ModesList.Items.Clear()
        LoadModes()
        Me.InitialData = SerializeModes()
        AddButton.Focus()
    End Sub

    Private Sub LoadModes()
        Dim nDoc As DataTable = Nothing
        Dim oRJ As New EncryptionHelper
        Dim oItem As ListViewItem
        Dim sSql As String
        Dim sData As String
        Dim j As Integer
        Dim SplitLine As String()

        ' Reset so that a stale id from a previous load cannot be reused when no matching row
        ' exists.
        RecordId = 0

        sSql = AppConfig.GetQueryByKey("c4511") & CategoryId.ToString & " and q=" & cRecTyp & ";"
        nDoc = Database.QueryTable(sSql, "")
        With ModesList
            .Items.Clear()
            For Each dRow As DataRow In nDoc.Rows
                RecordId = dRow.Item("a")
                sData = oRJ.DecryptWithMetadata(dRow.Item("b").ToString, cRecTyp, RecordId)
                ' An empty decryption ends the load at once, leaving RecordId set to this row's
                ' id.
                If sData = "" Then
                    Return
                End If
                ' Layout is user id followed by triples of code, "0" and title. For example,
                ' "42",1,"0","Cash",2,"0","Card" splits into seven parts. j takes the values 1 and
                ' 4, which adds Cash with tag 1 and Card with tag 2 and sets LastModeCode to 2.
                SplitLine = Split(sData, Chr(cRecTyp))

                ' Only the record owned by the current user is loaded. Exit For keeps its RecordId
                ' for saving.
                If SplitLine(0) = AppSettings.CurrentUserId.ToString Then
                    For j = 1 To UBound(SplitLine) Step 3
                        oItem = .Items.Add(SplitLine(j + 2))
                        oItem.Tag = SplitLine(j)
                        If LastModeCode < CInt(SplitLine(j)) Then
                            LastModeCode = CInt(SplitLine(j))
                        End If
                    Next
                    Exit For
                End If
                ' Clears the id of a row owned by another user, so that saving cannot overwrite
                ' it.
                RecordId = 0

            Next
        End With
        nDoc = Nothing
    End Sub
    Private Sub PaymentModesDialog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            SaveButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.U AndAlso e.Modifiers = Keys.Control Then
            RenameButton_Click(RenameButton, Nothing)
        ElseIf e.KeyCode = Keys.I AndAlso e.Modifiers = Keys.Control Then
            AddButton_Click(AddButton, Nothing)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            DeleteButton_Click(DeleteButton, Nothing)

        End If
    End Sub
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ' InputBox returns an empty string when cancelled, which the length check below treats as
        ' no input.
        Dim sTitle As String = InputBox(Localization.GetText("w2435", "") & ":", Localization.GetText("w2075", ""), "")
        Dim i As Integer = 0

        If Len(sTitle) > 0 Then

            With ModesList
                For i = 0 To .Items.Count - 1
                    ' Under Option Compare Text, "cash" counts as a duplicate of "Cash", and the
                    ' add is silently dropped.
                    If .Items(i).Text = sTitle Then
                        Return
                    End If
                Next
                ' Codes only grow during the session, so a deleted mode's code is not handed out
                ' again before reload.
                LastModeCode += 1
                Dim oItem = .Items.Add(sTitle)
                oItem.Tag = LastModeCode.ToString
                AppConfig.PendingCount = LastModeCode
            End With

        End If
    End Sub
    Private Sub RenameButton_Click(sender As Object, e As EventArgs) Handles RenameButton.Click

        Dim sOldTitle As String
        Dim sTitle As String
        With ModesList
            If .SelectedItems.Count = 0 Then
                Return
            End If
            sOldTitle = .SelectedItems.Item(0).Text
            sTitle = InputBox(Localization.GetText("w0434", "") & ":", Localization.GetText("w0469", ""), sOldTitle)
            ' Uses an ordinal comparison so a change of case alone is still applied. The Tag, and
            ' so the mode's code, is kept.
            If sTitle <> "" And Not String.Equals(sTitle, sOldTitle, StringComparison.Ordinal) Then
                .SelectedItems.Item(0).Text = sTitle
            End If
        End With
    End Sub
    Private Sub MoveButton_Click(sender As Object, e As EventArgs) Handles MoveDownButton.Click, MoveUpButton.Click
        Dim iFrom As Integer
        Dim iTyp As Integer
        Dim oSBtn As Button
        Dim oItem As ListViewItem
        Dim oCloned, oPrevius As ListViewItem
        oSBtn = CType(sender, Button)
        ' -1 moves the item up and 1 moves it down. In the down case the variable is reused as the
        ' target index.
        iTyp = If(oSBtn Is MoveUpButton, -1, 1)
        With ModesList
            If .SelectedItems.Count = 0 Then
                Return
            End If
            oItem = ModesList.SelectedItems.Item(0)
            iFrom = oItem.Index
            Try
                Select Case iTyp
                    Case -1
                        If iFrom <> 0 Then
                            ' The clone carries Text and Tag. It is inserted before the original
                            ' is removed, so the indices stay valid.
                            oCloned = CType(oItem.Clone, ListViewItem)
                            oPrevius = ModesList.Items.Insert(oItem.Index - 1, oCloned)
                            oItem.Remove()
                            oCloned.Selected = True
                            .Refresh()
                        End If
                    Case 1
                        If iFrom = (.Items.Count - 1) Then
                            Return
                        End If
                        oCloned = CType(oItem.Clone, ListViewItem)
                        ' The target index is computed before removal. With A,B,C, moving A gives
                        ' target 1; removing A leaves B,C, and inserting at 1 gives B,A,C. Moving
                        ' B gives target 2, which is past the end after removal, so B is appended.
                        iTyp = oItem.Index + 1
                        oItem.Remove()
                        If (iTyp) <= (ModesList.Items.Count - 1) Then
                            oPrevius = ModesList.Items.Insert(iTyp, oCloned)
                        Else
                            ModesList.Items.Add(oCloned)
                        End If
                        oCloned.Selected = True
                    Case Else
                End Select
            Catch ex As Exception
            End Try
        End With
    End Sub
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If ModesList.SelectedItems.Count > 0 Then
            ' Counts rows of type 17 that are not flagged in d and still reference this mode's
            ' code in k. The user is only asked when such rows exist.
            If Database.CountRows("p=" & cRecTyp & " and d=0 and k=" & ModesList.SelectedItems(0).Tag.ToString) > 0 Then
                If MessageBox.Show(Localization.GetText("w2632", ""), Application.ProductName, MessageBoxButtons.YesNo) = DialogResult.No Then
                    Return
                End If
                Dim sTag As String = ModesList.SelectedItems(0).Tag.ToString
                Dim lDateTime As Long = Database.GetTimestamp(0)
                Dim sTitle As String = ""
                Dim sSql As New System.Text.StringBuilder
                Dim nDoc As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4521") & sTag & ";", "")
                For Each dRow As DataRow In nDoc.Rows
                    ' Each referencing row gets a new timestamp and k=0, with its hash recomputed
                    ' from the row's fields. All updates are batched into one Execute that runs
                    ' immediately, whether the dialog is later saved or cancelled.
                    sTitle = Database.ComputeRecordHash(dRow.Item("a"), lDateTime, dRow.Item("b"), dRow.Item("f"), dRow.Item("s"), "", "", "")
                    sSql.Append(AppConfig.UpdateStatementPrefix & " e=" & lDateTime & ",k=0,t='" & sTitle & "' where a=" & CStr(dRow.Item("a")) & ";")
                Next

                If sSql.Length > 0 Then
                    Database.Execute(sSql.ToString, True, "")
                End If
            End If

            ' Reached both when no rows referenced the mode and after a confirmed clear.
            ModesList.Items.Remove(ModesList.SelectedItems(0))

        End If
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' With no changes, the dialog closes without asking. Answering No keeps it open.
        If SerializeModes() <> Me.InitialData Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return
            End If
        End If
        DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim sSql As String = ""
        Dim oRj As New EncryptionHelper
        Dim sData As String = SerializeModes()

        ' When nothing changed, the method returns without closing the dialog.
        If sData = InitialData Then
            Return
        End If

        If RecordId = 0 Then
            RecordId = Database.GetNowStamp()
        End If
        Dim lDateTime As Long = Database.GetTimestamp(0)
        ' The ciphertext is bound to RecordId, so the id must be fixed before encryption.
        Dim sRJ = oRj.EncryptWithMetadata(sData, RecordId, -1, Nothing)
        ' The hash covers the id, the timestamp and the ciphertext, and is stored alongside them.
        Dim sTitle As String = Database.ComputeRecordHash(RecordId, lDateTime, sRJ, "", "", "", "", "")

        sSql = Database.BuildSaveSql("q=" & cRecTyp & ",b='" & sRJ & "',t='" & sTitle & "'", RecordId, 9, 0, lDateTime)
        Database.Execute(sSql, True, "")

        DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Function SerializeModes() As String
        Dim i As Integer = 0
        Dim sData As String = ""
        With ModesList
            For i = 0 To .Items.Count - 1
                ' Each item adds Chr(17), its code, Chr(17), "0", Chr(17) and its title, in list
                ' order. This format must match the step-3 parsing in LoadModes.
                sData &= Chr(17) & .Items(i).Tag.ToString & Chr(17) & "0" & Chr(17) & .Items(i).Text
            Next
        End With

        ' An empty list yields an empty string with no user id prefix.
        If Len(sData) > 0 Then
            sData = AppSettings.CurrentUserId.ToString & sData
        End If
        Return sData

    End Function


End Class
