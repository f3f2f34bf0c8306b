' Fills combo boxes from database queries and reads the selection back. Each list is built as a
' key-to-text Dictionary and bound through a BindingSource, with "Key" as the value and "Value" as
' the display. BuildLookupList decrypts one settings row into triples filtered by user and admin
' flag. BuildKeyedList decrypts each row's title and keeps it only when its leading permission
' byte passes CipherHelper.CanView. The getters return "" or 0 when nothing is selected.
Option Compare Text

Module ComboBoxBinder
  Public Sub BindLookupList(target)
    target.DataSource = New BindingSource(BuildLookupList(), Nothing)
    target.ValueMember = "Key"
    target.DisplayMember = "Value"
    target.Text = ""
  End Sub
#Region "Format"
  Private Function BuildLookupList() As Dictionary(Of String, String)
    Dim items As New Dictionary(Of String, String)
    Dim encryption As New EncryptionHelper
    Dim settingsText As String = ""
    Dim parts() As String = Nothing
    Dim query As String = AppConfig.GetQueryByKey("c4549")
    Dim table As New DataTable
    table = Database.QueryTable(query, "")
    items.Clear()
    ' The empty "-1" entry comes first, and SelectItemByKey treats -1 as no selection. Keys must
    ' stay unique: a triple reusing "-1", "9999" or "0" makes Add throw.
    items.Add("-1", "")
    items.Add("9999", "< " & Localization.GetText("w0007", "") & " >")
    Dim rowCount = table.Rows.Count
    If rowCount > 0 Then
      Dim row As DataRow = table.Rows(0)
      settingsText = row("b").ToString
      ' The row is decrypted only when it is non-empty and contains no chr31 character.
      If settingsText <> "" And InStr(settingsText, AppSettings.chr31) = 0 Then
        settingsText = encryption.DecryptWithMetadata(row("b").ToString, 11, row("a"))
        parts = Split(settingsText, AppSettings.chr17)
        If AppSettings.CurrentUserId.ToString = parts(0) Then
          ' After the user id, parts come in triples of key, flag and text. For example,
          ' {"42","k1","0","A","k2","1","B"} gives a non-admin only k1→A, and gives an admin both
          ' entries.
          For index = 1 To UBound(parts) Step 3
            If AppSettings.IsAdmin Or parts(index + 1) = "0" Then
              items.Add(parts(index), parts(index + 2))
            End If
          Next
        End If
      End If
    End If
    items.Add("0", "< " & Localization.GetText("w0008", "") & " >")
    Return items
  End Function
  Public Sub SelectItemByKey(comboBox As ComboBox, key As Integer)
    If key = -1 Then
      comboBox.SelectedIndex = -1
    Else
      For index = 0 To comboBox.Items.Count - 1
        ' Items are late-bound KeyValuePairs, and their string key is compared with the Integer
        ' argument.
        If comboBox.Items(index).key = key Then
          comboBox.SelectedIndex = index
          Exit Sub
        End If
      Next
      ' When no key matches, the selection is cleared instead of keeping the old one.
      comboBox.SelectedIndex = -1
    End If
  End Sub
  Public Sub BindKeyedComboBox(comboBox As ComboBox, groupKey As Integer, Optional permission As UShort = 11)
    comboBox.DataSource = New BindingSource(BuildKeyedList(groupKey, permission), Nothing)
    comboBox.ValueMember = "Key"
    comboBox.DisplayMember = "Value"
    comboBox.Text = ""
  End Sub
  Private Function BuildKeyedList(groupKey As Integer, Optional permission As UShort = 11) As Dictionary(Of ULong, String)
    Dim items As New Dictionary(Of ULong, String)
    ' The 0 entry mirrors GetSelectedKey, which returns 0 for no selection.
    items.Add(0, "")
    Dim condition As String = ""
    Select Case groupKey
      Case 0
        condition = " and (s='' or s is null or s='0')"
      Case 9998, 9999
        condition = ""
      Case Else
        ' Treats s as a space-separated list. For groupKey 5, ' 3 5 7 ' contains ' 5 ', so that
        ' row matches.
        condition = " and instr(' '||s||' ',' " & groupKey.ToString & " ')"
    End Select
    If groupKey = 9999 Then groupKey = 0
    Dim parts() As String, recordKey As ULong, recordText, flag, query As String, table As DataTable, permissionByte As Byte = 0
    recordKey = 0 : recordText = "" : flag = "0"
    query = AppConfig.GetQueryByKey("c4529") & flag & " and p=" & CByte(11).ToString & condition & ";"
    table = Database.QueryTable(query, "")
    For Each row As DataRow In table.Rows
      recordKey = row("a")
      recordText = CipherHelper.DecryptTitle(recordKey, 11, row("f"), 1, -1, False, True)
      If Len(recordText) > 0 Then
        ' The first character of the decrypted title holds the permission byte. The rest is split
        ' on chr17, and only its first part is shown.
        permissionByte = Asc(recordText.Substring(0, 1))
        If CipherHelper.CanView(permission, permissionByte) Then
          parts = Split(recordText.Substring(1), AppSettings.chr17)
          items.Add(recordKey, parts(0))
        End If
      End If
    Next
    table = Nothing
    Return items
  End Function
  Public Function GetSelectedValue(comboBox As ComboBox) As String
    If comboBox.SelectedIndex = -1 Then
      Return ""
    Else
      Return comboBox.SelectedItem.value
    End If
  End Function
  Public Function GetSelectedKey(comboBox As ComboBox) As ULong
    If comboBox.SelectedIndex = -1 Then
      Return 0
    Else
      Return comboBox.SelectedItem.key
    End If
  End Function
  Public Function GetSelectedIntKey(comboBox As ComboBox) As Integer
    If comboBox.SelectedIndex = -1 Then
      Return 0
    Else
      Return comboBox.SelectedItem.key
    End If
  End Function
#End Region
End Module
