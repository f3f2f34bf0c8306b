Imports Xunit

''' <summary>
''' The Files view (View > Files) of a created database: its folder tree is kept between openings,
''' folders move and are deleted, and a stored file is saved as a copy.
''' </summary>
<Collection("AppSettings")>
Public Class FilesTests
    Implements IClassFixture(Of StartFixture)
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
        UiHarness.Passphrase = "correct horse 42"
        UiHarness.Messages.Clear()
    End Sub

    ''' <summary>View > Memo, then View > Files: the Files view is made anew and reads its tree from the database.</summary>
    Private Function OpenFiles() As FileBrowserForm
        _start.Form.FeatureMenuItem14.PerformClick()
        _start.Form.FeatureMenuItem70.PerformClick()
        Return Global.Dralano.My.MyProject.Forms.FileBrowserForm
    End Function

    ''' <summary>Add folder under the selected folder; the user types the name and presses Enter.</summary>
    Private Function AddFolder(files As FileBrowserForm, name As String) As TreeNode
        files.AddFolderButton.PerformClick()
        Dim node As TreeNode = files.FolderTreeView.SelectedNode
        Dim box As TextBox = files.FolderTreeView.Controls.OfType(Of TextBox)().Single()
        box.Text = name
        node.EndEdit(False)
        Return node
    End Function

    ''' <summary>The drop that ends dragging a folder onto another in the tree.</summary>
    Private Shared Sub DropFolder(files As FileBrowserForm, moved As TreeNode, target As TreeNode)
        Dim at As Point = files.FolderTreeView.PointToScreen(target.Bounds.Location)
        Dim drop As New DragEventArgs(New DataObject(moved), 0, at.X + 2, at.Y + 2, DragDropEffects.Move, DragDropEffects.Move)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(files.FolderTreeView, {drop})
    End Sub

    Private Function Subfolders(node As TreeNode) As IEnumerable(Of String)
        Return node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList()
    End Function

    <Fact>
    Public Sub FolderMadeInTheFirstSessionIsThereAfterReopening()
        ' No tree row yet, as in a new database before the Files view was first opened.
        Database.Execute("delete from tt where p=71;", False, AppSettings.DatabasePath)
        OnUiThread(Sub()
                       AddFolder(OpenFiles(), "Taxes")
                       Assert.Contains("Taxes", Subfolders(OpenFiles().FolderTreeView.Nodes(0)))
                   End Sub)
    End Sub

    <Fact>
    Public Sub MovedFolderKeepsItsNewParentAfterReopening()
        OnUiThread(Sub()
                       Dim files As FileBrowserForm = OpenFiles()
                       Dim target As TreeNode = AddFolder(files, "Projects")
                       files.FolderTreeView.SelectedNode = files.FolderTreeView.Nodes(0)
                       Dim moved As TreeNode = AddFolder(files, "Drafts")
                       DropFolder(files, moved, target)
                       ' The moved folder stays selected, so Add folder has where to add.
                       AddFolder(files, "Old drafts")
                       Dim projects As TreeNode = OpenFiles().FolderTreeView.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Projects")
                       Assert.Equal({"Drafts"}, Subfolders(projects))
                       Assert.Equal({"Old drafts"}, Subfolders(projects.Nodes(0)))
                       ' A move the database refuses is reported.
                       files = OpenFiles()
                       Database.Execute("create trigger refuse before update on tt when old.p=71 begin select raise(abort, 'refused'); end;", False, AppSettings.DatabasePath)
                       Try
                           Dim root As TreeNode = files.FolderTreeView.Nodes(0)
                           UiHarness.Messages.Clear()
                           DropFolder(files, root.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Projects").Nodes(0), root)
                       Finally
                           Database.Execute("drop trigger refuse;", False, AppSettings.DatabasePath)
                       End Try
                       Assert.Contains("refused", Assert.Single(UiHarness.Messages))
                   End Sub)
    End Sub

    <Fact>
    Public Sub SubfolderIsDeleted()
        OnUiThread(Sub()
                       Dim files As FileBrowserForm = OpenFiles()
                       AddFolder(files, "Old")
                       files.DeleteButton.PerformClick()
                       Assert.DoesNotContain("Old", Subfolders(files.FolderTreeView.Nodes(0)))
                       ' Its parent is selected, so Add folder has where to add.
                       Assert.Same(files.FolderTreeView.Nodes(0), files.FolderTreeView.SelectedNode)
                       Assert.DoesNotContain("Old", Subfolders(OpenFiles().FolderTreeView.Nodes(0)))
                       ' Nor is the root deleted when the window is made small and the root scrolled out of view.
                       Dim size As Size = _start.Form.Size
                       _start.Form.Height = 200
                       files = OpenFiles()
                       Dim tree As TreeView = files.FolderTreeView
                       Dim deep As TreeNode = AddFolder(files, "Deep"), lowest As TreeNode = deep
                       While tree.VisibleCount >= tree.GetNodeCount(True)
                           lowest = AddFolder(files, "Deeper")
                       End While
                       tree.SelectedNode = tree.Nodes(0)
                       tree.TopNode = lowest                       ' scrolled down
                       files.DeleteButton.PerformClick()
                       _start.Form.Size = size
                       Assert.Equal(1, tree.Nodes.Count)
                       tree.SelectedNode = deep                    ' the added folders go again
                       files.DeleteButton.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsAfterOpenWritesTheOriginalBytes()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "files-" & Guid.NewGuid().ToString("N"))).FullName
        Dim name As String = "letter-" & Guid.NewGuid().ToString("N") & ".txt"
        Dim original As Byte() = Text.Encoding.UTF8.GetBytes("Letter to the bank" & vbCrLf & "äöü")
        IO.File.WriteAllBytes(IO.Path.Combine(folder, name), original)
        Dim level As Integer = AppSettings.c0378
        AppSettings.c0378 = 2   ' An edition whose file panel offers Add.
        Try
            OnUiThread(Sub()
                           Dim files As FileBrowserForm = OpenFiles()
                           AddFolder(files, "Letters")   ' A folder of its own, so other folders stay empty.
                           UiHarness.SavePath = IO.Path.Combine(folder, name)
                           files.FileBrowser.AddButton.PerformClick()
                           files.FileBrowser.FileList.Items(0).Selected = True
                           files.FileBrowser.EditMenuItem.PerformClick()   ' Open
                           UiHarness.SavePath = IO.Path.Combine(folder, "copy.txt")
                           files.FileBrowser.SaveMenuItem.PerformClick()   ' Save as
                       End Sub)
            Assert.Equal(original, IO.File.ReadAllBytes(IO.Path.Combine(folder, "copy.txt")))
        Finally
            AppSettings.c0378 = level
            UiHarness.SavePath = _start.Path
            IO.Directory.Delete(folder, True)
            ' The copy Open left in the documents folder.
            For Each opened As String In IO.Directory.GetFiles(AppSettings.DocumentsFolder, "*@@" & name)
                IO.File.Delete(opened)
            Next
        End Try
    End Sub
End Class
