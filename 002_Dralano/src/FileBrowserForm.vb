' Keeps a per-user folder tree for stored documents as encrypted XML in one database row, and
' lists the files of the clicked folder through FileBrowser. On load the row is read and
' decrypted, or a default tree with one root is created and inserted. Its id is held in
' _treeRecordId, so every later save updates that same row. Adding, renaming, deleting or dragging
' folders changes the TreeView and then rewrites the whole serialized tree, while dropping a file
' item onto a folder updates only that file's row. Option Compare Text makes the string
' comparisons and InStr here case-insensitive.
Option Compare Text

Public Class FileBrowserForm
    Private _treeRecordId As ULong = 0
    ''' <summary>
    ''' A backslash is appended and doubled ones collapsed, so "C:\Docs" and "C:\Docs\" both become
    ''' "C:\Docs\".
    ''' </summary>
    Private _filesFolder As String = (AppSettings.DocumentsFolder & "\").Replace("\\", "\")
    Private _exportFolder As String = (AppSettings.ExportPath & "\").Replace("\\", "\")
    Private _tempFolder As String = (AppSettings.TempFolder & "\").Replace("\\", "\")
    Dim _currentPath As String = ""
    Dim _isLoading As Boolean = False
    Dim _isModified As Boolean = False
    Dim _lastRefresh As Long = 0
    ''' <summary>
    ''' Read once when the form is built, so a permission change made later is not seen by this
    ''' instance.
    ''' </summary>
    Dim _canManageFolders As Boolean = DateHelper.HasPermission(70)
    ''' <summary>
    ''' For message 132 the base handler runs first and a result of 1 is turned into 2; every other
    ''' message is passed on unchanged.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case 132
                MyBase.WndProc(m)
                If m.Result = 1 Then m.Result = 2
                Return
        End Select
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' In read-only mode the delete, edit and rename items are disabled and label editing is
    ''' switched off.
    ''' </summary>
    Public Sub LocalizeControls()
        HelpToolTip.SetToolTip(AddFolderButton, Localization.GetText("w4235", ""))
        HelpToolTip.SetToolTip(DeleteButton, Localization.GetText("w4237", ""))
        ViewMenuItem.Text = Localization.GetText("w0115", "")
        DeleteMenuItem.Text = Localization.GetText("w0022", "")
        EditMenuItem.Text = Localization.GetText("w0078", "")
        RenameMenuItem.Text = Localization.GetText("w0434", "")
        SaveMenuItem.Text = Localization.GetText("w4082", "")
        DeleteMenuItem.Enabled = Not AppSettings.IsReadOnly
        EditMenuItem.Enabled = Not AppSettings.IsReadOnly
        RenameMenuItem.Enabled = Not AppSettings.IsReadOnly
        FolderTreeView.LabelEdit = Not AppSettings.IsReadOnly

    End Sub
    ''' <summary>
    ''' The documents folder is created if absent before the tree loads, and the form registers
    ''' itself with FileBrowser and enables drops there.
    ''' </summary>
    Private Sub FileBrowserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not IO.Directory.Exists(_filesFolder) Then MkDir(_filesFolder)
        LocalizeControls()
        LoadFolderTree()
        FileBrowser._activeForm = Me
        FileBrowser.AllowDrop = True
    End Sub
    Private Sub LoadFolderTree()
        Dim treeXml As String = ""
        ' Each "d p" in the stored query gets a condition on column i with the current user id
        ' inserted before it, so only this user's tree row is read.
        Dim query As String = AppConfig.GetQueryByKey("c4510").Replace("d p", "d i=" & AppSettings.CurrentUserId.ToString & " and p")
        Dim table As DataTable = Database.QueryTable(query, AppSettings.DatabasePath)
        If table.Rows.Count = 0 Then
            treeXml = CreateDefaultTree()
        Else
            Dim row As DataRow = table.Rows(0)
            ' This id keys the decryption below and the where clause of every SaveFolderTree
            ' update.
            _treeRecordId = row("a")
            Dim decryptor As New EncryptionHelper
            ' If decryption returns Nothing, treeXml stays empty and the check below replaces it
            ' with a newly inserted default tree.
            Dim bytes() As Byte = decryptor.DecryptWithMetadataToBytes(row("b").ToString, 70, _treeRecordId)
            If Not (bytes Is Nothing) Then treeXml = System.Text.Encoding.UTF8.GetString(bytes)
        End If
        ' A tree whose root has no nodes counts as missing too; both cases store a fresh default
        ' row and point _treeRecordId at it.
        If treeXml = "" OrElse InStr(treeXml, "<tv></tv>") > 0 Then treeXml = CreateDefaultTree()
        TreeSerializer.LoadTree(treeXml, FolderTreeView)
        ' The root is selected, as new folders go under the selected one. Folder 0 matches the tag
        ' of the default root node.
        FolderTreeView.SelectedNode = FolderTreeView.Nodes(0)
        ' Files of folder 0 are listed first, matching the root selected above.
        FileBrowser.LoadStoredFiles(0, 70, 0, 0)
    End Sub

    ''' <summary>
    ''' Builds XML with a single root node tagged 0, encrypts it under a new record id, and inserts
    ''' it with a hash over that id, the timestamp and the encrypted text. _treeRecordId is set
    ''' first, so later saves update this row. The plain XML is returned for loading into the view.
    ''' </summary>
    Private Function CreateDefaultTree() As String
        Dim timestamp As Long = Database.GetTimestamp(0)
        Dim recordId As ULong = Database.GetNowStamp
        _treeRecordId = recordId
        Dim treeXml As String = "<?xml version=""1.0"" encoding=""utf-8"" ?>"
        treeXml = treeXml & "<tv><n name=""" & Localization.GetText("w4041", "Documents") & """ tag=""0"" s=""0""></n></tv>"
        Dim encryptedXml As String = CipherHelper.EncryptField(treeXml, recordId, -1, Nothing)
        Dim hash As String = Database.ComputeRecordHash(recordId, timestamp, encryptedXml, "", "", "", "", "")
        Dim sql As String = AppConfig.GetQueryByKey("c4574")
        sql = sql & recordId.ToString
        sql = sql & "," & timestamp.ToString
        sql = sql & "," & timestamp.ToString
        sql = sql & ",'" & encryptedXml & "'"
        sql = sql & ",71"
        sql = sql & "," & AppSettings.CurrentUserId.ToString
        sql = sql & ",'" & hash & "'"
        sql = sql & ");"
        Database.Execute(sql, False, AppSettings.DatabasePath)
        Return treeXml
    End Function
    Private Sub FolderTreeView_MouseDown(sender As Object, e As MouseEventArgs) Handles FolderTreeView.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Not _canManageFolders Then Return
            If Not AppSettings.IsReadOnly Then FolderContextMenu.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' The new folder takes its default name from a localized text; if that text is empty nothing
    ''' is added. Saving happens in AfterLabelEdit once the user finishes editing the label.
    ''' </summary>
    Private Sub AddFolder_Click(sender As Object, e As EventArgs) Handles AddSubfolderMenuItem.Click, AddFolderButton.Click
        If Not _canManageFolders Then Return
        Dim folderName As String = Localization.GetText("w4076", "")
        If folderName = "" Then Return
        Dim parentNode As TreeNode = FolderTreeView.SelectedNode
        FileBrowser.FileList.Items.Clear()
        If FolderTreeView.Nodes.Count = 0 Then
            ' With no nodes shown, a default tree row is stored, but it is not loaded into the
            ' view here.
            CreateDefaultTree()
        Else
            Dim newNode As TreeNode = parentNode.Nodes.Add(folderName)
            ' The tree's Tag holds the last tag handed out, and each new tag is derived from it
            ' and then stored back, so successive folders get distinct ids.
            newNode.Tag = TreeSerializer.NewNodeTag(FolderTreeView.Tag.ToString)
            FolderTreeView.Tag = newNode.Tag
            ' Label editing is turned on just for this edit; AfterLabelEdit turns it off again.
            FolderTreeView.LabelEdit = True
            FolderTreeView.SelectedNode = newNode
            newNode.BeginEdit()
        End If
    End Sub

    Private Sub FolderRename_Click(sender As Object, e As EventArgs) Handles FolderRenameMenuItem.Click
        If Not _canManageFolders Then Return
        FolderTreeView.LabelEdit = True
        FolderTreeView.SelectedNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' A Nothing label means the edit was cancelled, and an unchanged label skips the save; in both
    ''' cases label editing ends.
    ''' </summary>
    Private Sub FolderTreeView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles FolderTreeView.AfterLabelEdit
        If e.Label IsNot Nothing Then
            If e.Node.Text <> e.Label Then
                e.Node.Name = e.Label
                e.Node.Text = e.Label
                SaveFolderTree()
            End If
        End If
        FolderTreeView.LabelEdit = False
    End Sub

    ''' <summary>
    ''' The root can't be removed. A folder is removed only while the file list is empty, which
    ''' relies on the list showing the selected folder's files.
    ''' </summary>
    Private Sub DeleteFolder_Click(sender As Object, e As EventArgs) Handles FolderDeleteMenuItem.Click, DeleteButton.Click
        If Not _canManageFolders Then Return
        If FolderTreeView.SelectedNode Is FolderTreeView.Nodes(0) Then Return
        If FileBrowser.FileList.Items.Count > 0 Then
            MessageBox.Show(Localization.GetText("w4042", ""))
        Else
            ' Mono leaves no folder selected after a removal; the parent is selected instead.
            Dim parentNode As TreeNode = FolderTreeView.SelectedNode.Parent
            FolderTreeView.SelectedNode.Remove()
            FolderTreeView.SelectedNode = parentNode
            SaveFolderTree()
        End If
    End Sub
    ''' <summary>
    ''' The whole tree is serialized, encrypted under _treeRecordId, hashed and written back into
    ''' the same row with a new timestamp in column e.
    ''' </summary>
    Private Sub SaveFolderTree()
        Dim treeXml As String = TreeSerializer.SaveTree(FolderTreeView)
        Dim timestamp As Long = Database.GetTimestamp(0)
        Dim encryptedXml As String = CipherHelper.EncryptField(treeXml, _treeRecordId, -1, Nothing)
        Dim hash As String = Database.GetRecordHash(_treeRecordId, timestamp, encryptedXml, "", "", "", "")
        Dim sql As String = AppConfig.UpdateStatementPrefix & " e=" & timestamp.ToString
        sql = sql & ",b='" & encryptedXml & "'"
        sql = sql & ",t='" & hash & "'"
        sql = sql & " where a=" & _treeRecordId.ToString
        sql = sql & ";"
        Database.Execute(sql, False, AppSettings.DatabasePath)

    End Sub

    ''' <summary>
    ''' A dragged TreeNode moves a folder and rewrites the tree. A dragged ListViewItem moves a file
    ''' by changing the folder id in its row.
    ''' </summary>
    Private Sub FolderTreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FolderTreeView.DragDrop
        If Not _canManageFolders Then Return
        If e.Data.GetDataPresent(AppConfig.TreeNodeTypeName, False) Then
            'The drop was a TreeNode.

            Dim dropPoint As System.Drawing.Point
            Dim draggedNode As TreeNode
            Dim targetNode As TreeNode
            ' Retrieve the client coordinates of the drop location.
            dropPoint = CType(sender,
                    TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))
            ' Get the target drop node.
            targetNode = CType(sender,
                TreeView).GetNodeAt(dropPoint)
            ' Retrieve the node that was dragged.

            draggedNode = CType(e.Data.GetData(
                        AppConfig.TreeNodeTypeName), TreeNode)
            ' Skip drops outside a node or onto the dragged node or one of its descendants.
            If targetNode Is Nothing Then Return
            ' Walks up from the target; dragging A onto A\B\C visits C, B, then A and stops, since
            ' A can't become its own descendant.
            Dim ancestor As TreeNode = targetNode
            Do While ancestor IsNot Nothing
                If ancestor Is draggedNode Then Return
                ancestor = ancestor.Parent
            Loop
            ' The moved tree is stored at once. A failure is shown.
            Try
                ' The node is detached before being added, as a TreeNode can belong to only one
                ' parent.
                draggedNode.Remove()
                targetNode.Nodes.Add(draggedNode)
                targetNode.Expand()
                ' Mono leaves no folder selected when the selected one is moved; it stays selected.
                FolderTreeView.SelectedNode = draggedNode
                SaveFolderTree()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf e.Data.GetDataPresent(AppConfig.ListViewItemTypeName, False) Then

            Dim dropPoint As Point = DirectCast(sender, TreeView).PointToClient(New System.Drawing.Point(e.X, e.Y))
            ' Get the drop node.
            Dim targetNode As TreeNode = DirectCast(sender, TreeView).GetNodeAt(dropPoint)
            ' Retrieve the item that was dragged.
            If Not targetNode Is Nothing Then
                Try
                    Dim draggedItem As ListViewItem = CType(e.Data.GetData(AppConfig.ListViewItemTypeName), ListViewItem)
                    ' The node tag is the folder id; record.Version holds the file's current
                    ' folder, so a drop onto that same folder changes nothing.
                    Dim folderId As Integer = CInt(targetNode.Tag)
                    Dim record As AppConfig.TableRecord = draggedItem.Tag
                    If record.Version <> folderId Then
                        record.Version = folderId
                        Dim timestamp As Long = Database.GetTimestamp(0)
                        Dim hash As String = Database.GetRecordHash(record.Id, timestamp, "", "", "", "", "")
                        Dim sql As New Text.StringBuilder
                        sql.Append("update tt")
                        sql.Append(" set e=" & timestamp.ToString & ", i=" & folderId.ToString)
                        sql.Append(",t='" & hash & "'")
                        sql.Append(" where a=" & record.Id.ToString)
                        sql.Append(";")
                        Database.Execute(sql.ToString, True, AppSettings.DatabasePath)
                        ' The item leaves the list because it no longer belongs to the folder on
                        ' show. Any exception in this branch is discarded without a message.
                        FileBrowser.FileList.Items.Remove(draggedItem)
                    End If
                Catch ex As Exception : End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without permission the effect stays None, so WinForms raises no DragDrop on the tree.
    ''' </summary>
    Private Sub FolderTreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FolderTreeView.DragEnter
        If Not _canManageFolders Then Return
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub FolderTreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles FolderTreeView.ItemDrag
        ' The dragged TreeNode itself is the drag data, which DragDrop reads back under the tree
        ' node type name.
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Clicking a folder replaces the file list with the files stored under that node's tag.
    ''' </summary>
    Private Sub FolderTreeView_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles FolderTreeView.NodeMouseClick
        FileBrowser.FileList.Items.Clear()
        Dim folderId As Integer = CInt(e.Node.Tag)
        Dim fileCount As Integer = FileBrowser.LoadStoredFiles(0, 70, 0, folderId)
    End Sub
End Class
