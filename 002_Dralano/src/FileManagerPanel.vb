' Shows the encrypted files that belong to a folder or a record, imports new files by encrypting
' them into the local encrypted folder and adding database rows, and decrypts stored files to
' temporary copies so they can be opened, saved elsewhere or turned into thumbnails. Picked paths
' go through AddFiles into _pendingFiles, and AddFiles then either lists them as plain-path items
' or, depending on the host form in _activeForm, calls StoreImportedFiles to encrypt and register
' them. LoadStoredFiles rebuilds the list from database rows, and each of its items carries a
' TableRecord in its Tag, while unstored items carry their source path string; several handlers
' branch on that Tag type. Deleted records wait in _deletedFiles until PurgeDeletedFiles wipes
' them, which runs after each delete and at the end of each import. The host must set _activeForm,
' and _currentFolderId where used, before files are added, because the import reads both.
Option Compare Text
Imports System.IO
Imports System.Data.SQLite
Imports CryptoSysPKI
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net.Http

''' <summary>
''' Explorer user control listing the encrypted files of a folder or a record.
''' </summary>
Public Class FileManagerPanel
    ''' <summary>
    ''' Replaces captions with texts looked up by key, passing the designer caption or an empty
    ''' string as the second argument; the name header gets two leading spaces so its text does not
    ''' touch the left edge of the column.
    ''' </summary>
    Public Sub LocalizeLabels()
        FilesLabel.Text = Localization.GetText("w4036", FilesLabel.Text)       'menu file = ListName/Directory
        NameHeader.Text = "  " + Localization.GetText("w0086", NameHeader.Text)       'Label in listview for longer description of file
        TypeHeader.Text = Localization.GetText("w2902", TypeHeader.Text)       'Label type = kind of files
        ModifiedHeader.Text = Localization.GetText("w0018", ModifiedHeader.Text)       'Label date = modification date
        SizeHeader.Text = Localization.GetText("w4034", SizeHeader.Text)       'Label size = size of file in bytes
        SensitivityHeader.Text = Localization.GetText("", SensitivityHeader.Text)          'Sensitivity flag
        LocalHeader.Text = Localization.GetText("w4035", LocalHeader.Text)       'Local storage
        ButtonToolTip.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))   'tooltip = delete file(s)
        ButtonToolTip.SetToolTip(AddButton, Localization.GetText("w0004", ""))   'tooltip = add file(s)
        ButtonToolTip.SetToolTip(AddButton, Localization.GetText(4869, ""))
        ' The edit entry combines two looked-up texts with a slash because the same item both
        ' opens and edits a file.
        EditMenuItem.Text = Localization.GetText("w0115", "") + "/" + Localization.GetText("w0078", "")   'Edit or view
        DeleteMenuItem.Text = Localization.GetText("w0022", "")               'Delete the file(s)
        RenameMenuItem.Text = Localization.GetText("w0434", "")               'Rename label
        SaveMenuItem.Text = Localization.GetText("w4082", "")               'Save file as
    End Sub

#Region " Declarations "
    ''' <summary>
    ''' Stays True until Load has finished; Resize and AdjustColumnWidths return early while it is
    ''' set, so no widths are computed before the columns and toolbar are laid out.
    ''' </summary>
    Private _initializing As Boolean = True
    ''' <summary>
    ''' A trailing backslash is added here so later code can join file names directly, as in
    ''' _flockFolder + record.Name, without adding a separator.
    ''' </summary>
    Private _flockFolder As String = DateHelper.CollapseBackslashes(AppSettings.EncryptedFolder + "\")                                  'Encrypted files folder
    Private _editFolder As String = DateHelper.CollapseBackslashes(AppSettings.TempFolder + "\")                                  'Temp4edit folder
    Private _docsFolder As String = DateHelper.CollapseBackslashes(AppSettings.DocumentsFolder + "\")                                  'My docs saving folder
    Private _labelBeforeEdit As String = ""                                                'Renaming label temporary variable
    ''' <summary>
    ''' Keyed by record Id; ClearChangedMarks marks and removes matching items, and
    ''' UploadChangedFiles does nothing while this dictionary is empty and clears it after
    ''' uploading.
    ''' </summary>
    Private _folderFiles As New Dictionary(Of ULong, AppConfig.TableRecord)                     'Files list in the active folder
    Private _fileCount As Integer = 0                                                'Files count in active folder

    ''' <summary>
    ''' Six flags, one per column position; position 0 is never read by AutoSizeColumns or
    ''' AdjustColumnWidths, so the name column cannot be hidden.
    ''' </summary>
    Public _hiddenColumns(5) As Boolean                                                  'Hidden columns (0 start)
    ''' <summary>
    ''' Sets the toolbar height; Load sizes both view buttons to _rowHeight - 4 in each direction,
    ''' e.g. 32 gives 28 x 28 buttons placed 2 pixels from the top.
    ''' </summary>
    Public _rowHeight As Integer = 32                                                'Height of tool panel
    ''' <summary>
    ''' When True, AddFileItem(record) adds the lowercased extension back to the shown name, e.g.
    ''' Description "report.pdf" with Address ".pdf" shows "report.pdf" instead of "report".
    ''' </summary>
    Public _appendExtension As Boolean = False                                             'Show file type in name column

    Private _columnsAutoSized As Boolean = False                                            'Global AutoSizeColumn done
    Private _resized As Boolean = False                                            'Global Resize done
    Private _nextRefreshStamp As Long = 0                                                   'Date stamp for next files refresh on timer
    ''' <summary>
    ''' Set from the Yes/No answer in AddButton_Click; StoreImportedFiles wipes each source file
    ''' only after its encrypted copy is written.
    ''' </summary>
    Private _wipeOriginals As Boolean = False                                            'Wipe the original files after import

    ''' <summary>
    ''' Records removed from the list whose local encrypted file still has to be wiped; an entry
    ''' stays here while its wipe fails, so the next PurgeDeletedFiles call tries it again.
    ''' </summary>
    Private _deletedFiles As New List(Of AppConfig.TableRecord)                             'List of deleted files (need to be followed)
    ''' <summary>
    ''' Source paths waiting to be encrypted; StoreImportedFiles removes each one only after it is
    ''' stored, DeleteSelectedFiles removes those of deleted plain-path items, and
    ''' PrepareFileForOpening clears the list when a file is opened for editing.
    ''' </summary>
    Private _pendingFiles As New List(Of String)                                        'Files list to be added (full path + filenames)
    ''' <summary>
    ''' Stored names of files encrypted by this panel; UploadChangedFiles uploads each of them from
    ''' the encrypted folder, and the list is cleared only in Load.
    ''' </summary>
    Private _encodedFiles As New List(Of String)                                        'Files encoded in the local store
    Public _dateFormat As String = "yyyy-MM-dd HH:mm"                                 'Date display format with hours and minutes
    ''' <summary>
    ''' Maps an image-list key to the base64 thumbnail of an image file, or to the key itself for
    ''' the shared "pdf" and "generic" icons, so those icons are registered once.
    ''' </summary>
    Private _thumbnailCodes As New Dictionary(Of String, String)                          'Image keys versus thumbnail codes
    ''' <summary>
    ''' AddFiles compares this with the default form instances to choose the category and
    ''' sensitivity of new files, and StoreImportedFiles matches its Name to decide whether a list
    ''' item is added.
    ''' </summary>
    Public _activeForm As System.Windows.Forms.Form = Nothing                         'Parent form for new files update
    ''' <summary>
    ''' For contact, diary, auth and notes hosts, AddFiles passes this record Id as both the parent
    ''' and the sub-category of imported files.
    ''' </summary>
    Public _currentFolderId As ULong = 0UL                                                 'Source record of the calling form

    ''' <summary>
    ''' The 64-pixel images go to LargeIconList and the 24-pixel ones to SmallIconList, under the
    ''' shared keys "pdf" and "generic".
    ''' </summary>
    Private _pdfLargeImage As Image = My.Resources.ResourceManager.GetObject("_64pdf")
    Private _textLargeImage As Image = My.Resources.ResourceManager.GetObject("_64txt")
    Private _pdfSmallImage As Image = My.Resources.ResourceManager.GetObject("_24pdf")
    Private _textSmallImage As Image = My.Resources.ResourceManager.GetObject("_24txt")

    ''' <summary>
    ''' Set by StoreImportedFiles only when it stores a batch of exactly one file;
    ''' CreateFromTemplate selects it so the new document can be opened at once.
    ''' </summary>
    Private _lastAddedItem As ListViewItem = Nothing
    ''' <summary>
    ''' Maps a caption shown in DocumentTypeCombo to a template file name in the tplt folder; the
    ''' first entry maps to an empty name and serves as the idle choice.
    ''' </summary>
    Private _templates As New Dictionary(Of String, String)

#End Region

#Region " Screen "
    ''' <summary>
    ''' Fills the template table and copies its captions into the combo; choosing index 0 at the end
    ''' raises SelectedIndexChanged, which exits for index 0, so no document is created while the
    ''' panel is being built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The localized first caption maps to an empty file name, and CreateFromTemplate returns
        ' False for an empty name.
        _templates.Add(Localization.GetText(4868, ""), "")
        _templates.Add("Plain Text (*.txt)", "txt.txt")
        _templates.Add("Word Document (*.docx)", "docx.docx")
        _templates.Add("Word 97-2003 Document (*.doc)", "doc2003.doc")
        _templates.Add("Open Document Text (*.odt)", "odt.odt")
        _templates.Add("Excel Workbook (*.xlsx)", "xlsx.xlsx")
        _templates.Add("Excel 97-2003 Workbook (*.xls)", "xls2003.xls")
        _templates.Add("Open Document Spreadsheet (*.ods)", "ods.ods")
        _templates.Add("CSV UTF-8 (Comma Delimited) (*.csv)", "csv_utf8.csv")
        _templates.Add("Image files (*.bmp,*.png,*.jpg,*.gif)", "jpg.jpg")
        With DocumentTypeCombo
            .Items.Clear()
            For Each cTemplate As KeyValuePair(Of String, String) In _templates
                .Items.Add(cTemplate.Key)
            Next
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Creates the encrypted folder if needed, shows the add and delete buttons by edition, empties
    ''' the three work lists and lays out the toolbar; _initializing is cleared here, so resizes are
    ''' handled only from now on.
    ''' </summary>
    Private Sub FileManagerPanel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Check local temp folder exists
        If Not Directory.Exists(_flockFolder) Then
            MkDir(_flockFolder)
        End If
        'set license buttons depending on edition
        Try
            ' Both buttons show only when the mapped kind is above 1; if the mapping throws, the
            ' catch below hides both.
            AddButton.Visible = AppConfig.MapGroupToKind(AppSettings.c0378) > 1
            DeleteButton.Visible = AppConfig.MapGroupToKind(AppSettings.c0378) > 1
        Catch ex As Exception
            AddButton.Visible = False
            DeleteButton.Visible = False
        End Try
        LocalizeLabels() 'language setup

        FileList.GridLines = True
        FileList.FullRowSelect = True
        ' The work lists start empty, so nothing queued before the panel loads is imported, purged
        ' or uploaded.
        _pendingFiles.Clear()
        _deletedFiles.Clear()
        _encodedFiles.Clear()
        MenuButton.Visible = False
        _initializing = False
        AutoSizeColumns(True)
        ToolbarPanel.Height = _rowHeight
        ' Centres the combo vertically with integer division, e.g. a 32-pixel toolbar and a
        ' 21-pixel combo give a top of 5.
        DocumentTypeCombo.Top = (ToolbarPanel.Height - DocumentTypeCombo.Height) \ 2
        DetailsViewButton.Top = 2 : LargeIconViewButton.Top = 2
        DetailsViewButton.Height = _rowHeight - 4 : LargeIconViewButton.Height = _rowHeight - 4
        DetailsViewButton.Width = _rowHeight - 4 : LargeIconViewButton.Width = _rowHeight - 4
        ' The large-icon button sits 1 pixel to the right of the details button.
        LargeIconViewButton.Left = DetailsViewButton.Left + DetailsViewButton.Width + 1

        ' Lets files be dropped on the panel; no drop handler is part of this class.
        Me.AllowDrop = True
    End Sub

    ''' <summary>
    ''' Empties the text of every hidden column other than the first and sets its width to 0 before
    ''' DateHelper sizes the columns, so hidden columns get no width from their header text.
    ''' </summary>
    Private Sub AutoSizeColumns(Optional refreshAll As Boolean = True)
        'restriction in case of resize or reScreen
        For Each cCol As ColumnHeader In FileList.Columns
            If cCol.DisplayIndex <> 0 AndAlso _hiddenColumns(cCol.DisplayIndex) Then
                cCol.Width = 0
                cCol.Text = ""
            End If
        Next
        DateHelper.AutoSizeColumns(FileList)
    End Sub

    Private Sub FileManagerPanel_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        If Me._initializing Then Exit Sub
        If FileList.Columns.Count > 0 Then AdjustColumnWidths()
    End Sub

    ''' <summary>
    ''' Gives the name column whatever width the other columns and the menu button leave. Example:
    ''' client width 600 and a 24-pixel menu button start the used width at 30; other columns of 80,
    ''' 100, 60, 0 and 40 bring it to 310, so column 0 gets 290.
    ''' </summary>
    Private Sub AdjustColumnWidths()
        If Me._initializing Then Exit Sub
        Dim cUsedWidth As Integer = MenuButton.Width + 6
        For cCounter As Integer = 1 To FileList.Columns.Count - 1
            ' Hidden columns are set to width 0 before they are added up, so they take no space
            ' from the name column.
            If _hiddenColumns(cCounter) Then FileList.Columns.Item(cCounter).Width = 0
            cUsedWidth += FileList.Columns.Item(cCounter).Width
        Next
        FileList.Columns.Item(0).Width = FileList.ClientSize.Width - cUsedWidth
        ' Keeps the menu button 3 pixels inside the right edge of the list.
        MenuButton.Left = FileList.ClientSize.Width - MenuButton.Width - 3
    End Sub
#End Region

#Region " Add Files "
    ''' <summary>
    ''' Checks permission 70, lets the user pick several files, asks whether the originals are to be
    ''' wiped, then hands the paths to AddFiles.
    ''' </summary>
    Private Sub AddButton_Click(sender As System.Object, e As System.EventArgs) Handles AddButton.Click
        'handles license level
        If Not DateHelper.HasPermission(70) Then
            DateHelper.ShowPermissionDenied()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Emptied first so the import handles only the files picked this time.
        _pendingFiles.Clear()
        Dim cOFDialog As New OpenFileDialog
        cOFDialog.Title = Localization.GetText("w4077", "")
        cOFDialog.Multiselect = True
        ' Cancelling or picking nothing restores the cursor and leaves without asking about
        ' wiping.
        If cOFDialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel OrElse cOFDialog.FileNames.Length = 0 Then Me.Cursor = Cursors.Default : Exit Sub
        Dim cFileNames() As String = cOFDialog.FileNames
        cOFDialog = Nothing
        Me.Cursor = Cursors.Default
        ' The answer applies to the whole batch because StoreImportedFiles reads _wipeOriginals
        ' once per file.
        _wipeOriginals = (MessageBox.Show(Localization.GetText("w4078", ""), AppConfig.AppTitle, MessageBoxButtons.YesNo) = DialogResult.Yes)
        AddFiles(cFileNames)
    End Sub

    ''' <summary>
    ''' Queues each file of at most 20 MiB and returns how many were queued. With a known host form
    ''' it calls StoreImportedFiles inside the loop, so each call stores only the path just queued
    ''' and _lastAddedItem ends up as the last file stored; with no host or another form it only
    ''' lists the path.
    ''' </summary>
    Private Function AddFiles(fileNames() As String) As Integer
        'Add files to local storage, add files path to _pendingFiles
        Dim cFileSize As Long = 0
        Dim countNewFile As Integer = 0
        Dim cFolderId As Integer = 0
        Dim cSensType As Integer = 1
        For Each cfullPath As String In fileNames
            If _pendingFiles.Contains(cfullPath) Then Exit For
            Try
                ' FileLen throws for a missing or unreadable file; the empty catch below skips
                ' that file and goes on with the next one.
                cFileSize = FileLen(cfullPath)
                Select Case cFileSize
                    ' 20971520 is 20 x 1024 x 1024 bytes; a 20,971,521-byte file takes the Case
                    ' Else branch, is not queued and is not counted.
                    Case Is <= 20971520
                        _pendingFiles.Add(cfullPath)
                        countNewFile += 1
                        ' Without a host form the file is only listed, with its path as Tag, and
                        ' nothing is encrypted.
                        If Me._activeForm Is Nothing Then
                            AddFileItem(cfullPath)
                        ElseIf Me._activeForm Is My.Forms.FileBrowserForm Then
                            Try
                                ' The folder comes from the Tag of the selected tree node; with no
                                ' node selected this throws and folder 0 is used.
                                cFolderId = CType(Me._activeForm, FileBrowserForm).FolderTreeView.SelectedNode.Tag
                            Catch ex As Exception
                                cFolderId = 0
                            End Try
                            cSensType = DateHelper.DefineFileSensitivity(2)
                            ' File-browser imports use category 70 with no parent and no
                            ' sub-category, filed under the chosen folder.
                            StoreImportedFiles(0UL, 70, 0UL, cFolderId, CByte(cSensType))
                        ElseIf Me._activeForm Is My.Forms.ContactsForm Then
                            cSensType = DateHelper.DefineFileSensitivity(1)
                            ' Contact files use the current record as both parent and sub-category
                            ' and folder 0, like the diary, auth and notes branches.
                            StoreImportedFiles(Me._currentFolderId, 11, Me._currentFolderId, 0, CByte(cSensType))
                            ' The tab caption is updated after storing, so the count includes the
                            ' item StoreImportedFiles has just added.
                            My.Forms.ContactsForm.FileTabCaption(Me.FileList.Items.Count)
                        ElseIf Me._activeForm Is My.Forms.DiaryForm Then
                            ' Diary files get sensitivity 2 and notes files sensitivity 1
                            ' directly, while contacts and auth ask DefineFileSensitivity(1) and
                            ' the file browser asks DefineFileSensitivity(2).
                            StoreImportedFiles(Me._currentFolderId, 13, Me._currentFolderId, 0, 2)
                            My.Forms.DiaryForm.FileTabCaption(Me.FileList.Items.Count)
                        ElseIf Me._activeForm Is My.Forms.AuthForm Then
                            cSensType = DateHelper.DefineFileSensitivity(1) 'always data of type 1 (secured)
                            StoreImportedFiles(Me._currentFolderId, 16, Me._currentFolderId, 0, CByte(cSensType))
                            My.Forms.AuthForm.FileTabCaption(Me.FileList.Items.Count)
                        ElseIf Me._activeForm Is My.Forms.NotesForm Then
                            StoreImportedFiles(Me._currentFolderId, 14, Me._currentFolderId, 0, 1)
                            My.Forms.NotesForm.FileTabCaption(Me.FileList.Items.Count)
                        Else
                            AddFileItem(cfullPath)
                        End If
                    Case Else
                        MessageBox.Show(Localization.GetText("w4079", ""))
                End Select
            Catch ex As Exception
            End Try
        Next
        Return countNewFile
    End Function

    ''' <summary>
    ''' Returns the base64 thumbnail for image files and an empty string for others. Image
    ''' thumbnails are stored under the given key; other files share the fixed "pdf" or "generic"
    ''' icons.
    ''' </summary>
    Private Function RegisterThumbnail(filePath As String, extension As String, imageKey As String) As String
        Dim cReturn As String = "" 'empty for generic files else character code for custom image
        'insert specific image to file extension if new type
        Dim cImage16 As Image = Nothing
        Dim cImage64 As Image = Nothing
        If ImageUtilities.IsImageFileName(extension) Then
            cReturn = ImageUtilities.CreateSquareThumbnail(filePath)
            Try
                ' Adding a key twice throws; the empty catch keeps the first code, and AddImage
                ' below ignores a key that is already present.
                _thumbnailCodes.Add(imageKey, cReturn)
            Catch ex As Exception
            End Try
            AddImage(imageKey, ImageUtilities.Base64ToImage(cReturn))
        Else
            Select Case extension
                Case ".pdf"
                    imageKey = "pdf"
                    cImage16 = _pdfSmallImage
                    cImage64 = _pdfLargeImage
                Case Else
                    imageKey = "generic"
                    cImage16 = _textSmallImage
                    cImage64 = _textLargeImage
            End Select
            ' Only the first pdf or generic file registers the shared icons; target 1 fills the
            ' small list and 2 the large list.
            If Not _thumbnailCodes.ContainsKey(imageKey) Then
                _thumbnailCodes.Add(imageKey, imageKey)
                AddImage(imageKey, cImage16, 1)
                AddImage(imageKey, cImage64, 2)
            End If
        End If
        Return cReturn
    End Function

    ''' <summary>
    ''' Target 0 adds the image to both lists, 1 only to the small list and 2 only to the large
    ''' list; keys already present are left alone, and any exception from the image lists is
    ''' ignored.
    ''' </summary>
    Private Sub AddImage(imageKey As String, ByRef image As Image, Optional target As Integer = 0)
        'insert image to listview image areas
        Try
            If target < 2 AndAlso Not SmallIconList.Images.ContainsKey(imageKey) Then SmallIconList.Images.Add(imageKey, image)
            If (target = 0 OrElse target = 2) AndAlso Not LargeIconList.Images.ContainsKey(imageKey) Then LargeIconList.Images.Add(imageKey, image)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists a file that is not stored yet; its image key is the short code from ComputeFileCode,
    ''' derived from the path and the content hash without the random suffix.
    ''' </summary>
    Private Sub AddFileItem(filePath As String)
        'Add new files (full path string) in listview
        Dim cFileName As String = Path.GetFileName(filePath)
        Dim cExt As String = Path.GetExtension(filePath).ToLower
        Dim cAltTitle As String = ComputeFileCode(filePath, True)
        RegisterThumbnail(filePath, cExt, cAltTitle)
        ' Replace strips the lowercased extension from the shown name, e.g. "notes.txt" shows as
        ' "notes".
        Dim litm As ListViewItem = FileList.Items.Add(cFileName.Replace(cExt, ""), cAltTitle)
        ' The default tag goes on the first subitem, where stored items keep their Flags value.
        litm.SubItems(0).Tag = AppSettings.DefaultTag    'local
        litm.SubItems.Add(cExt.Replace(".", "").ToUpper)
        Dim cDateTime As Date = System.IO.File.GetLastWriteTime(filePath)
        litm.SubItems.Add(cDateTime.ToString(_dateFormat))
        Dim cSizeText As String = ""
        Dim cFileLen As Integer = CInt(FileLen(filePath))
        ' Sizes under 1024 bytes show as "1 KB" and larger ones are rounded down, e.g. 5000 bytes
        ' gives 5000 \ 1024 = "4 KB".
        If cFileLen < 1024 Then
            cSizeText = "1 KB"
        Else : cSizeText = (cFileLen \ 1024).ToString + " KB"
        End If
        litm.SubItems.Add(cSizeText)
        ' A String Tag marks the item as not yet stored; open, delete and rename branch on this.
        litm.Tag = filePath                        'Set tag as fullpath
    End Sub

    ''' <param name="parentId">Parent record or 0</param>
    ''' <param name="categoryId">Category Id (tt.h)</param>
    ''' <param name="subCategoryId">Category sub-Id (tt.x)</param>
    ''' <param name="folderId">Folder Id (tt.i)</param>
    ''' <param name="sensitivity">Sensitivity of the files</param>
    Public Sub StoreImportedFiles(parentId As ULong, categoryId As Integer, subCategoryId As ULong, folderId As Integer, sensitivity As Byte)
        'Encrypt the pending files into the local store and register them in the database
        If _pendingFiles.Count > 0 Then
            ' Works on each pending path: encrypts the file into the encrypted folder with a fresh
            ' key, encrypts its key, parameter text, source path and thumbnail with metadata tied
            ' to a new record Id, lists it when the host form is one of those named below, and
            ' appends one insert per file to a single batch. The batch runs after the loop,
            ' followed by an optional cloud upload and a purge of deleted files.
            Dim cFullpath As String = ""
            Dim cFilename As String = ""
            Dim cFileExt As String = ""
            Dim cFileCreated As String = ""
            Dim cFileCreatedStamp As Integer = 0
            Dim cFileLastWrite As String = ""
            Dim cFileDblDate As Integer = 0
            Dim cFileSize As Integer = 0
            Dim cFlock As String = ""
            Dim cFileParms As String = ""
            Dim cFileMd5 As String = ""
            Dim cImageCode As String = ""
            Dim cRecordHash As String = ""
            Dim cParams As String = ""
            Dim cFolderFullPath As String = ""
            Dim cFileSizeOrDim As String = ""
            Dim cEncryptor As New EncryptionHelper
            Dim cSqlBuilder As New System.Text.StringBuilder
            Dim cKey() As Byte = Nothing
            Dim CShortPath As String = ""
            Dim cImage16 As System.Drawing.Image = Nothing
            Dim cImage64 As System.Drawing.Image = Nothing
            Dim cSourcePath As String = ""
            Dim cThumbCode As String = ""
            Dim lsiFlk As ListViewItem = Nothing
            ' Ids start from the current stamp and are incremented before each file, so a batch
            ' gets consecutive ids, e.g. a stamp of 1000 gives 1001, 1002 and so on.
            Dim cFiluid As Long = Database.GetNowStamp()
            ' One database stamp is shared by every row of the batch and used for both stamp
            ' columns of the insert.
            Dim cDbStamp As Long = Database.GetTimestamp(0)
            ' True for a single-file batch; only then is the listed item kept in _lastAddedItem.
            Dim cFileOfx As Boolean = (_pendingFiles.Count = 1)
            ' Walks backwards so RemoveAt on a stored file does not shift the indexes still to be
            ' visited.
            For x As Integer = _pendingFiles.Count - 1 To 0 Step -1
                cSourcePath = _pendingFiles.Item(x)
                Try
                    ' The default wait form shows the current path; it is closed and disposed
                    ' once, after the loop.
                    Dim csh As WaitMessageForm = My.Forms.WaitMessageForm
                    csh.labMsg.Text = cSourcePath & "...."
                    csh.Show()
                    csh = Nothing

                    ' The stored name is the hash code plus "@" and five random characters, so
                    ' importing the same file twice gives two stored files; cutting the last 6
                    ' characters leaves the short code that AddFileItem uses as image key.
                    cFullpath = ComputeFileCode(cSourcePath, False)
                    CShortPath = cFullpath.Substring(0, cFullpath.Length - 6)
                    cFilename = Path.GetFileName(cSourcePath)
                    cFileExt = Path.GetExtension(cSourcePath).ToLower

                    cFileLastWrite = System.IO.File.GetLastWriteTime(cSourcePath).ToString("yyyyMMddHHmmss")
                    cFileCreated = System.IO.File.GetCreationTime(cSourcePath).ToString("yyyyMMddHHmmss")
                    ' The dates are kept twice: as text in the encrypted parameters and as Unix
                    ' times for the plain columns of the insert.
                    cFileDblDate = ValueConverter.DateToUnixTime(System.IO.File.GetLastWriteTime(cSourcePath))
                    cFileCreatedStamp = ValueConverter.DateToUnixTime(System.IO.File.GetCreationTime(cSourcePath))
                    cFileSize = CInt(FileLen(cSourcePath))
                    cFolderFullPath = _flockFolder + cFullpath

                    ' Each file gets its own key. The string EncryptFile returns is stored as the
                    ' Category field, and PrepareFileForOpening passes it back to DecryptFile
                    ' together with the key.
                    cKey = cEncryptor.GenerateKey()
                    cFileSizeOrDim = cEncryptor.EncryptFile(cFolderFullPath, cSourcePath, cKey, Nothing)
                    cFiluid += 1
                    ' The key is encrypted with metadata tied to the new Id, so it can be
                    ' decrypted only together with that record Id.
                    cFlock = cEncryptor.EncryptWithMetadata(cKey, cFiluid, -1, Nothing)
                    ' Nine fields joined by Chr(31): stored name, original name, extension,
                    ' created, modified, byte size, EncryptFile result, flags and sensitivity.
                    ' LoadStoredFiles splits them in this order, and SaveParams2ColF and renaming
                    ' rebuild them the same way.
                    cParams = cFullpath + Chr(31) + cFilename + Chr(31) + cFileExt + Chr(31) + cFileCreated + Chr(31) + cFileLastWrite + Chr(31) + cFileSize.ToString + Chr(31) + cFileSizeOrDim + Chr(31) + AppSettings.DefaultTag.ToString + Chr(31) + sensitivity.ToString
                    cFileParms = cEncryptor.EncryptWithMetadata(cParams, cFiluid, -1, Nothing)
                    ' Holds the encrypted source path, stored with the other encrypted values in
                    ' the row.
                    cFileMd5 = cEncryptor.EncryptWithMetadata(cSourcePath, cFiluid, -1, Nothing)
                    cImageCode = "" : cThumbCode = ""
                    If ImageUtilities.IsImageFileName(cFileExt) Then
                        If _thumbnailCodes.ContainsKey(cFullpath) Then
                            cThumbCode = _thumbnailCodes(CShortPath)
                        Else
                            ' The thumbnail is created under the record Id as key, and the line
                            ' below also adds it under the short code, which is the key the list
                            ' item uses.
                            cThumbCode = RegisterThumbnail(cSourcePath, cFileExt, CStr(cFiluid))
                        End If
                        AddImage(CShortPath, ImageUtilities.Base64ToImage(cThumbCode), 0)
                        ' An empty thumbnail leaves the image value empty; LoadStoredFiles builds
                        ' and saves a thumbnail for rows whose u column is empty.
                        If cThumbCode <> "" Then
                            cImageCode = cEncryptor.EncryptWithMetadata(cThumbCode, cFiluid, -1, Nothing)
                        End If
                    Else
                        ' Files that are not images share the "pdf" or "generic" icon keys.
                        Select Case cFileExt
                            Case ".pdf"
                                CShortPath = "pdf"
                                cImage16 = _pdfSmallImage
                                cImage64 = _pdfLargeImage
                            Case Else
                                CShortPath = "generic"
                                cImage16 = _textSmallImage
                                cImage64 = _textLargeImage
                        End Select
                        AddImage(CShortPath, cImage16, 1)
                        AddImage(CShortPath, cImage64, 2)
                    End If

                    ' The source is wiped only after EncryptFile has written the encrypted copy,
                    ' so a file that fails earlier in this iteration is not wiped.
                    If _wipeOriginals Then Wipe.File(cSourcePath)
                    ' Only these host forms get a list item; files from any other host are still
                    ' encrypted and inserted.
                    Select Case Me._activeForm.Name
                        Case "ContactsForm", "DiaryForm", "AuthForm", "FileBrowserForm", "CustomerForm", "NotesForm"
                            Dim wsfl As New AppConfig.TableRecord
                            Try
                                With wsfl
                                    .Id = cFiluid
                                    ' Version carries the folder id, as LoadStoredFiles fills it
                                    ' from column i.
                                    .Version = folderId
                                    .Name = cFullpath
                                    .Description = cFilename
                                    .Address = cFileExt
                                    .Owner = cFileCreated
                                    .Status = cFileLastWrite
                                    .Size = cFileSize
                                    .Category = cFileSizeOrDim
                                    .Flags = CByte(AppSettings.DefaultTag)
                                    .Kind = sensitivity
                                End With
                                ' The new item gets storage state 0 and shows the source file's
                                ' last write time and size.
                                lsiFlk = AddFileItem(wsfl, CShortPath, cFileCreatedStamp, cFileDblDate, cFileSize, 0, cThumbCode)
                                ' Clears the selection so no earlier item stays selected next to
                                ' the new one.
                                FileList.SelectedItems.Clear()
                                If cFileOfx Then _lastAddedItem = lsiFlk
                            Catch ex As Exception
                            End Try
                        Case Else
                    End Select
                    ' The row hash covers the Id, the batch stamp and the four encrypted values,
                    ' the same values the insert carries.
                    cRecordHash = Database.ComputeRecordHash(cFiluid, cDbStamp, cFileMd5, cFileParms, cFlock, cImageCode, "", "")
                    With cSqlBuilder
                        ' Each file appends the stored query text followed by its values: Id, the
                        ' stamp twice, 70, 0, parent, category, folder, created, modified, size,
                        ' sub-category, the four quoted encrypted strings and the hash, ended by
                        ' ");".
                        .Append(AppConfig.GetQueryByKey("c4548"))
                        .Append(cFiluid.ToString + "," + cDbStamp.ToString + "," + cDbStamp.ToString)
                        .Append(",70,0")
                        .Append("," + parentId.ToString + "," + categoryId.ToString + "," + CStr(folderId))
                        .Append("," + cFileCreatedStamp.ToString)
                        .Append("," + cFileDblDate.ToString)
                        .Append("," + cFileSize.ToString)
                        .Append("," + subCategoryId.ToString)
                        .Append(",'" + cFileMd5 + "'")
                        .Append(",'" + cFileParms + "'")
                        .Append(",'" + cFlock + "'")
                        .Append(",'" + cImageCode + "'")
                        .Append(",'" + cRecordHash + "'")
                        .Append(");")
                    End With
                    ' The path leaves _pendingFiles only after every step above has succeeded; a
                    ' failed file stays queued and its exception goes to the debug output.
                    _encodedFiles.Add(cFullpath)
                    _pendingFiles.RemoveAt(x)     'Remove transformed file from 'displayed' list
                Catch ex As Exception
                    System.Diagnostics.Debug.Print(ex.ToString)
                End Try
            Next
            My.Forms.WaitMessageForm.Close()
            My.Forms.WaitMessageForm.Dispose()
            ' All inserts run in one call; if every file failed the builder is empty and nothing
            ' runs.
            If cSqlBuilder.Length > 0 Then Database.Execute(cSqlBuilder.ToString, True, AppSettings.DatabasePath)
            ' A setting value of "0" turns the cloud upload off, as DownloadFromCloud also checks.
            If AppSettings.Values(45) <> "0" Then UploadChangedFiles()
            Me.Cursor = Cursors.Default
        End If
        ' The purge runs even when nothing was pending, so deletions queued earlier are retried.
        PurgeDeletedFiles()
    End Sub

    ''' <summary>
    ''' Builds a list row for a stored record with columns for name, type, modified date, size,
    ''' sensitivity and local presence, in that order; the record itself becomes the Tag.
    ''' </summary>
    Private Function AddFileItem(cFilPars As AppConfig.TableRecord, imageKey As String, createdStamp As Long, modifiedStamp As Long, fileSize As Long, storageState As Integer, Optional thumbCode As String = "") As ListViewItem
        ' The shown name is the Description with its extension removed.
        Dim cItemText As String = cFilPars.Description.Replace(cFilPars.Address, "")
        If _appendExtension Then cItemText += "." + cFilPars.Address.Replace(".", "").ToLower
        Dim litm As ListViewItem = FileList.Items.Add(cItemText, imageKey)
        Try
            ' A zero flag is shown as 1, and the catch also falls back to 1.
            If cFilPars.Flags = 0 Then cFilPars.Flags = 1
            litm.SubItems(0).Tag = cFilPars.Flags
        Catch ex As Exception
            litm.SubItems(0).Tag = 1
        End Try
        litm.SubItems.Add(cFilPars.Address.Replace(".", "").ToUpper)
        ' A zero stamp leaves the date column empty instead of showing the Unix epoch.
        If modifiedStamp <> 0 Then
            litm.SubItems.Add(ValueConverter.UnixTimeToDate(CInt(modifiedStamp), True).ToString(_dateFormat))
        Else
            litm.SubItems.Add("")
        End If
        Dim cSizeText As String = ""
        If fileSize < 1024 Then
            cSizeText = "1 KB"
        Else
            cSizeText = (fileSize \ 1024).ToString + " KB"
        End If
        litm.SubItems.Add(cSizeText)
        If IsNumeric(cFilPars.Kind) Then
            ' Sensitivity is shown as Kind + 1 stars, e.g. Kind 2 gives "***".
            litm.SubItems.Add(StrDup(cFilPars.Kind + 1, "*"))
        Else
            litm.SubItems.Add("")
        End If
        ' "X" marks a record whose encrypted file is present in the local encrypted folder;
        ' ClearChangedMarks writes the same mark into this column.
        If System.IO.File.Exists(_flockFolder + cFilPars.Name) Then
            litm.SubItems.Add("X")
        Else
            litm.SubItems.Add("")
        End If

        litm.Tag = cFilPars

        Return litm
    End Function

#End Region

#Region " Listings "
    ''' <summary>
    ''' Lists the files matching the category and folder filters
    ''' </summary>
    ''' <returns>Number of files</returns>
    ''' <param name="parentId">Parent record or 0</param>
    ''' <param name="categoryId">Category Id (tt.h)</param>
    Public Function LoadStoredFiles(parentId As ULong, categoryId As Integer, subCategoryId As ULong, folderId As Integer) As Integer
        ' Appends the filters to the stored query: folder -1 and folder 0 both select i=0,
        ' category always also matches 0, the parent filter is added only when it is non-zero, and
        ' sub-category is matched exactly. Example: parent 0, category 11, sub-category 5, folder
        ' -1 gives "i=0 and h in (0,11) and x=5;".
        Dim cReturn As Integer = 0 'number of records
        Dim sSql As String = AppConfig.GetQueryByKey("c4517")
        If folderId = -1 Then
            sSql += "i=0"
        Else : sSql += "i=" + folderId.ToString
        End If
        sSql += " and h in (0," + categoryId.ToString + ")"
        If parentId <> 0 Then
            sSql += " and g=" + parentId.ToString
        End If
        sSql += " and x=" + subCategoryId.ToString
        sSql += ";"
        Dim dtbl As DataTable = Database.QueryTable(sSql, AppSettings.DatabasePath)
        Dim cEncryptor As New EncryptionHelper
        Dim cDbdid As Long = Database.GetTimestamp(0)
        Dim cRecordId As ULong = 0UL
        Dim cFileSize As Integer = 0
        Dim cDbDate As Long = 0
        Dim cModDate As Long = 0
        Dim cFilepared As Integer = 0
        Dim sEncThumb As String = ""
        Dim dLine As String = ""
        Dim filprm As Boolean
        Dim cParName As String = ""
        Dim cImage16 As System.Drawing.Image = Nothing
        Dim cImage64 As System.Drawing.Image = Nothing
        Dim sCode As String = ""
        Dim aEnc As Byte() = Nothing
        Dim cRecord As AppConfig.TableRecord
        ' The list is emptied before filling, so the panel shows only the rows of this query.
        Me.FileList.Items.Clear()
        For Each drow As DataRow In dtbl.Rows
            cRecordId = drow.Item("a")
            ' Rows whose parameters do not decrypt with the row Id are skipped and not counted; a
            ' row counted here that throws later is counted but not shown.
            aEnc = cEncryptor.DecryptWithMetadataToBytes(drow.Item("f").ToString, 70, cRecordId)
            If aEnc Is Nothing Then Continue For
            cReturn += 1
            dLine = System.Text.Encoding.UTF8.GetString(aEnc)
            Dim cFilPar As String() = Split(dLine, Chr(31), , vbTextCompare) 'file parameters: name, description, extension, created, modified...
            Try
                cRecord = New AppConfig.TableRecord
                With cRecord
                    .Id = cRecordId
                    .Version = CInt(drow.Item("i"))
                    .Name = cFilPar(0)
                    .Description = cFilPar(1)
                    .Address = cFilPar(2)
                    .Owner = cFilPar(3)
                    .Status = cFilPar(4)
                    .Size = CLng(cFilPar(5))
                    .Category = cFilPar(6)
                    ' Rows with only seven fields get flags 1 and sensitivity 2, rows with eight
                    ' get sensitivity 2, and both are rewritten in the nine-field form so later
                    ' loads take the first branch.
                    If cFilPar.Length > 7 Then
                        ' CByte throws on a non-numeric field, which drops the row through the
                        ' catch at the end of the loop.
                        .Flags = CByte(cFilPar(7))
                        If cFilPar.Length > 8 Then
                            .Kind = CByte(cFilPar(8))
                        Else
                            .Kind = 2
                            SaveParams2ColF(cRecord)
                        End If
                    Else
                        .Flags = 1
                        .Kind = 2
                        SaveParams2ColF(cRecord)
                    End If
                End With
                sEncThumb = ""
                sCode = ""
                filprm = ImageUtilities.IsImageFileName(cRecord.Address)
                If filprm Then  'Set image codes before retrieval
                    ' The image key is the stored name minus its last 6 characters, the same short
                    ' code StoreImportedFiles uses.
                    cParName = cRecord.Name.Substring(0, cRecord.Name.Length - 6)
                    Dim sRecordHash As String
                    Dim ms1178 As System.Text.StringBuilder
                    ' A row without a thumbnail has one built by decrypting the image to the edit
                    ' folder; it is encrypted and saved with a new stamp and hash so later loads
                    ' only decrypt it.
                    If drow.Item("u").ToString = "" Then
                        sCode = CreateThumbnailCode(cRecord)
                        If sCode <> "" Then
                            sEncThumb = cEncryptor.EncryptWithMetadata(sCode, cRecord.Id, -1, Nothing)
                            sRecordHash = Database.GetRecordHash(cRecord.Id, cDbdid, "", "", "", sEncThumb, "")
                            ms1178 = New System.Text.StringBuilder
                            ms1178.Append("update tt")  'final line update to save thumbnail image
                            ms1178.Append(" set e=" + cDbdid.ToString)
                            ms1178.Append(",u='" + sEncThumb + "'")
                            ms1178.Append(",t='" + sRecordHash + "'")
                            ms1178.Append(" where a=" + cRecord.Id.ToString)
                            ms1178.Append(";")
                            Database.Execute(ms1178.ToString, True, AppSettings.DatabasePath)
                        End If
                    Else
                        ' A stored thumbnail is decrypted with the same 70 and record Id as the
                        ' parameters.
                        sCode = cEncryptor.DecryptWithMetadata(drow.Item("u").ToString, 70, cRecordId)
                    End If
                    AddImage(cParName, ImageUtilities.Base64ToImage(sCode))
                Else
                    Select Case cRecord.Address
                        Case ".pdf"
                            cParName = "pdf"
                            cImage16 = _pdfSmallImage
                            cImage64 = _pdfLargeImage
                        Case Else
                            cParName = "generic"
                            cImage16 = _textSmallImage
                            cImage64 = _textLargeImage
                    End Select
                    AddImage(cParName, cImage16, 1)
                    AddImage(cParName, cImage64, 2)
                End If
                ' The first code seen for a key is kept; duplicate adds are ignored.
                If Not _thumbnailCodes.ContainsKey(cParName) Then
                    Try
                        If filprm Then
                            _thumbnailCodes.Add(cParName, sCode)
                        Else
                            _thumbnailCodes.Add(cParName, cParName)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' Column q becomes the storage state and columns j, k and l the created stamp,
                ' modified stamp and size passed to AddFileItem.
                cFilepared = drow.Item("q")
                cDbDate = drow.Item("j")
                cModDate = drow.Item("k")
                cFileSize = drow.Item("l")
                AddFileItem(cRecord, cParName, cDbDate, cModDate, cFileSize, cFilepared, sEncThumb)
            Catch ex As Exception
            End Try
        Next
        ' After a reload the menu button goes to the right edge and stays hidden until an item is
        ' selected.
        Me.Refresh()
        MenuButton.Left = FileList.ClientSize.Width - MenuButton.Width
        MenuButton.Visible = False
        Return cReturn
    End Function

    ''' <summary>
    ''' Rebuilds the nine-field parameter text of a record, encrypts it with its Id and updates the
    ''' f column, a fresh stamp in e and the row hash in t.
    ''' </summary>
    Private Sub SaveParams2ColF(cFilePar As AppConfig.TableRecord)
        'Save the file parameters in the current format
        Dim cEncryptor As New EncryptionHelper
        Dim cDidate As Long = Database.GetTimestamp(0)
        Dim SQl As String = ""
        With cFilePar
            Dim cParams As String = .Name.ToString + Chr(31) + .Description + Chr(31) + .Address + Chr(31) + .Owner + Chr(31) + .Status + Chr(31) + .Size.ToString + Chr(31) + .Category + Chr(31) + .Flags.ToString + Chr(31) + .Kind.ToString
            Dim cFlock As String = cEncryptor.EncryptWithMetadata(cParams, .Id, -1, Nothing)
            Dim cRecordHash As String = Database.GetRecordHash(.Id, cDidate, "", cFlock, "", "", "")
            SQl = AppConfig.UpdateStatementPrefix + " e=" + cDidate.ToString + ",f='" + cFlock + "',t='" + cRecordHash + "' where a=" + .Id.ToString + ";"
        End With
        Database.Execute(SQl, True, AppSettings.DatabasePath)
    End Sub

    ''' <summary>
    ''' For each listed record whose Id is in _folderFiles, puts "X" in the local column and drops
    ''' the Id, stopping early once the dictionary is empty; the dictionary is then cleared in any
    ''' case.
    ''' </summary>
    Public Sub ClearChangedMarks()
        'Mark the files of the previous folder and clear the list
        Dim filprm As AppConfig.TableRecord
        For Each litm As ListViewItem In FileList.Items
            filprm = CType(litm.Tag, AppConfig.TableRecord)
            If _folderFiles.ContainsKey(filprm.Id) Then
                litm.SubItems(5).Text = "X"
                _folderFiles.Remove(filprm.Id)
                If _folderFiles.Count = 0 Then Exit For
            End If
        Next
        _folderFiles.Clear()
    End Sub

    ''' <summary>
    ''' Walks the queue backwards so RemoveAt does not skip entries. Each record's encrypted file
    ''' and its decrypted copy in the edit folder are wiped and then the row is updated; a failed
    ''' wipe of the encrypted file keeps the entry and skips the update.
    ''' </summary>
    Private Sub PurgeDeletedFiles()
        'Wipe deleted files from the local store and update the database
        If _deletedFiles.Count > 0 Then
            Dim filprm As AppConfig.TableRecord
            Dim bCleanLocalfile As Boolean = True
            For x As Integer = _deletedFiles.Count - 1 To 0 Step -1
                bCleanLocalfile = True
                filprm = Me._deletedFiles.Item(x)
                If Not File.Exists(_flockFolder + "\" + filprm.Name) Then
                    Me._deletedFiles.RemoveAt(x)  'remove record if file does not exist
                Else
                    Try
                        ' A wipe failure shows the file name with the error text and leaves the
                        ' record queued for the next purge.
                        Wipe.File(_flockFolder + filprm.Name)
                    Catch exinp As Exception
                        MessageBox.Show(filprm.Description + ": " + vbCrLf + Localization.GetText("w4097", ""))
                        bCleanLocalfile = False
                    End Try
                    Try
                        ' The edit-folder copy is named by Description; a failure here is only
                        ' reported and does not keep the record queued.
                        Wipe.File(_editFolder + filprm.Description)
                    Catch exinp As Exception
                        MessageBox.Show(filprm.Description + ": " + vbCrLf + Localization.GetText("w4097", ""))
                    End Try
                End If
                If bCleanLocalfile Then     'update db localisation
                    Dim cDbdid As Long = Database.GetTimestamp(0)
                    Dim sCipath As String = Database.GetRecordHash(filprm.Id, cDbdid, "", "", "", "", "")
                    ' Two updates share one stamp and hash: rows of this Id with q=2 get q=1, and
                    ' rows with q=0 and d=0 get d=1.
                    Dim sVar As String = AppConfig.UpdateStatementPrefix + " q=1,e=" + cDbdid.ToString + ",t='" + sCipath + "' where q=2 and a=" + filprm.Id.ToString + ";"
                    sVar += AppConfig.UpdateStatementPrefix + " q=0,d=1,e=" + cDbdid.ToString + ",t='" + sCipath + "' where q=0 and d=0 and a=" + filprm.Id.ToString + ";"
                    Database.Execute(sVar, True, "")
                    Try
                        _deletedFiles.RemoveAt(x)
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If
    End Sub
#End Region

#Region " Files View/Edit "
    Private Sub DeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteButton.Click
        Me.DeleteSelectedFiles(True)
    End Sub

    ''' <summary>
    ''' Walks the selection backwards because removing an item shrinks SelectedItems. Stored records
    ''' with a non-zero Id are queued for purging, while plain-path items only leave _pendingFiles;
    ''' the purge runs at the end.
    ''' </summary>
    Private Sub DeleteSelectedFiles(Optional confirm As Boolean = True)
        'Delete selected items then follow them in the deleted list
        If FileList.SelectedItems.Count = 0 Then Exit Sub
        ' Answering No leaves both the list and the queues unchanged.
        If confirm AndAlso MessageBox.Show(Localization.GetText("w4095", ""), Localization.GetText("w0022", ""), MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Dim filprm As AppConfig.TableRecord
        For x As Integer = FileList.SelectedItems.Count - 1 To 0 Step -1
            If TypeOf FileList.SelectedItems.Item(x).Tag Is AppConfig.TableRecord Then
                filprm = CType(FileList.SelectedItems.Item(x).Tag, AppConfig.TableRecord)
                If filprm.Id <> 0 Then Me._deletedFiles.Add(filprm)
            ElseIf TypeOf FileList.SelectedItems.Item(x).Tag Is String Then
                Dim sltag As String = FileList.SelectedItems.Item(x).Tag.ToString
                _pendingFiles.Remove(sltag)
            End If
            FileList.SelectedItems.Item(x).Remove()
        Next
        PurgeDeletedFiles()
    End Sub

    ''' <summary>
    ''' Opens the first selected item. A plain-path item is started with the shell directly; a
    ''' stored record is decrypted by PrepareFileForOpening and the copy is started, with the
    ''' caller's flag choosing mspaint for images.
    ''' </summary>
    Private Function OpenSelectedFile(bEdit As Boolean) As Boolean
        'Return True if the file was opened
        'Selected file is decrypted to a temporary file and opened with its editor
        Dim bUsePaint As Boolean = bEdit
        bEdit = True
        Dim cReturn As Boolean = False
        If FileList.SelectedItems.Count = 0 Then
            Exit Function
        End If
        If TypeOf (FileList.SelectedItems(0).Tag) Is String Then
            Dim cfileFullPath As String = CStr(FileList.SelectedItems(0).Tag)
            Try
                Dim fileProcess As New Process
                Dim startInfo As New ProcessStartInfo
                startInfo.FileName = cfileFullPath
                fileProcess = FileHelper.StartShell(startInfo)
            Catch ex As Exception

            End Try
        Else
            Dim filprm As AppConfig.TableRecord = CType(FileList.SelectedItems(0).Tag, AppConfig.TableRecord)
            Dim cTfilePath As String = PrepareFileForOpening(filprm, bEdit)     'return the path if the file can be edited
            ' An empty path means PrepareFileForOpening has already shown the reason, so nothing
            ' is started.
            If cTfilePath.Length = 0 Then cReturn = False : Exit Function
            ' Exposes the opened path while the process starts; the Finally block clears it again.
            AppSettings.OpenedFilePath = cTfilePath
            My.Forms.MainForm.AutoLockTimer.Start()          'Reset timeout
            Dim cExportName As String = Me.EnsureExtension(filprm.Description, filprm.Address)
            Try
                Dim fileProcess As New Process
                Dim startInfo As New ProcessStartInfo
                Select Case filprm.Address
                    Case ".jpg", ".png", ".gif", ".bmp", ".img"
                        If bUsePaint Then              'open images with mspaint from the menu
                            startInfo.FileName = "mspaint.exe"
                            startInfo.Arguments = cTfilePath
                        Else
                            startInfo.FileName = cTfilePath
                            startInfo.UseShellExecute = True
                        End If
                    Case Else
                        startInfo.FileName = cTfilePath
                        startInfo.UseShellExecute = True
                End Select
                Select Case filprm.Address
                    Case ".docx", ".doc"
                        If Not bEdit Then startInfo.Arguments = "/r"
                End Select
                fileProcess = FileHelper.StartShell(startInfo)
            Catch ex As Exception

            Finally
                AppSettings.OpenedFilePath = ""
            End Try
            ' True is returned once a launch was attempted, even if starting the process threw.
            cReturn = True
        End If
        Return cReturn
    End Function

    ''' <summary>
    ''' Copies a decrypted, read-only copy of the selected record to a location chosen in a save
    ''' dialog, with the auto-lock timer stopped while the dialog is open.
    ''' </summary>
    Private Sub SaveSelectedFileAs()
        'Copy the decrypted selected file to a chosen folder (called from Menu.Click)
        If FileList.SelectedItems.Count = 0 Then Exit Sub
        Dim filprm As AppConfig.TableRecord = CType(FileList.SelectedItems(0).Tag, AppConfig.TableRecord)
        ' The copy prepared may be the one an earlier Open left, so its path is taken as returned.
        Dim cCipherFilePath As String = PrepareFileForOpening(filprm, False)
        If cCipherFilePath = "" Then Exit Sub
        My.Forms.MainForm.AutoLockTimer.Stop()          'Stop timeout
        ' Polls every 100 ms until the prepared copy exists before the dialog opens.
        While (Not File.Exists(cCipherFilePath))
            System.Threading.Thread.Sleep(100)
        End While
        Dim sfdDlg As New SaveFileDialog
        sfdDlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' The suggested name is the Description, the original file name.
        sfdDlg.FileName = filprm.Description
        sfdDlg.OverwritePrompt = True
        If sfdDlg.ShowDialog = DialogResult.OK Then
            Try
                My.Computer.FileSystem.CopyFile(cCipherFilePath, sfdDlg.FileName)
            Catch ex As Exception
                MessageBox.Show(Localization.GetText("w4048", ""))
            End Try
        End If
        ' Temporary files are cleaned after the copy, and the lock timer then restarts.
        AppCleanup.CleanTempFiles()
        My.Forms.MainForm.AutoLockTimer.Start()          'Reset timeout
    End Sub

    Private Sub BeginRename()
        'Edit file name (menu or F2)
        If FileList.SelectedItems.Count = 0 Then Exit Sub
        ' Renaming only starts while LabelEdit is on, which BeforeLabelEdit turns off for
        ' plain-path items.
        If Not FileList.LabelEdit Then Exit Sub
        FileList.SelectedItems(0).BeginEdit()
    End Sub

    ''' <summary>
    ''' Returns column s of the record's first row, or an empty string when no row matches; the
    ''' callers decrypt it with 70 and the record Id and use the bytes as the file key.
    ''' </summary>
    Private Function GetEncryptedKey(recordId As ULong) As String
        Dim sSql As String = AppConfig.GetQueryByKey("c4542") + recordId.ToString + " limit 1;"
        Dim dtbl As DataTable = Database.QueryTable(sSql, AppSettings.DatabasePath)
        If dtbl.Rows.Count = 0 Then Return ""
        Return dtbl.Rows(0).Item("s").ToString
    End Function

    Private Function PrepareFileForOpening(record As AppConfig.TableRecord, Optional bEdit As Boolean = False) As String
        'Decrypt the file to a temporary file unless a copy being edited already exists
        Dim cTfileExt As String = Me.EnsureExtension(record.Description, record.Address)
        Dim cCipherFilePath As String = _editFolder + cTfileExt
        Dim cSpoolPath As String = _docsFolder + record.Name + "@@" + record.Id.ToString + "@@" + cTfileExt
        If bEdit Then
            Me._pendingFiles.Clear()     'Created file is considered already open and is not added to the list 
            cCipherFilePath = cSpoolPath
        End If
        ' Picks up the current encrypted folder from the settings in case it has changed.
        If _flockFolder <> AppSettings.EncryptedFolder Then _flockFolder = AppSettings.EncryptedFolder
        Dim cFlockFpath As String = _flockFolder + record.Name
        If Not File.Exists(cCipherFilePath) Then
            ' The swap only changes paths that contain "\temp\".
            Dim cAutoSavePath As String = cCipherFilePath.Replace("\temp\", "\mod\") 'check if file is being edited in auto-save directory
            If File.Exists(cAutoSavePath) Then
                cCipherFilePath = cAutoSavePath                         'switched to the modified file under edition
            ElseIf File.Exists(cSpoolPath) Then
                cCipherFilePath = cSpoolPath                            'switched to the modified file under edition
            Else
                ' Without a local encrypted copy nothing can be decrypted, so a message is shown
                ' and an empty path returned.
                If Not File.Exists(cFlockFpath) Then
                    MessageBox.Show(Localization.GetText("w4049", "") + vbCrLf + Localization.GetText("w4098", ""))
                    Return ""
                End If
                Try
                    Dim xOutf As New EncryptionHelper
                    Dim cTfileMd5 As String = GetEncryptedKey(record.Id)
                    Dim bFiletoEnc As Byte() = xOutf.DecryptWithMetadataToBytes(cTfileMd5, 70, record.Id)
                    ' Decrypts with the record's key and the Category value EncryptFile returned
                    ' at import; any non-zero code is shown through the library's error lookup and
                    ' ends with an empty path.
                    Dim xErr As Integer = xOutf.DecryptFile(cCipherFilePath, cFlockFpath, bFiletoEnc, record.Category)
                    If xErr <> 0 Then MessageBox.Show(CryptoSysPKI.General.ErrorLookup(xErr)) : Return ""
                    ' The copy keeps the last write time of the encrypted file instead of the
                    ' decryption time.
                    File.SetLastWriteTimeUtc(cCipherFilePath, File.GetLastWriteTimeUtc(cFlockFpath))    'keep original timestamp 
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Return ""
                End Try
            End If
            ' Whichever copy was chosen here becomes read-only when the file is not opened for
            ' editing; a copy that already existed at the target path is returned unchanged.
            If Not bEdit Then File.SetAttributes(cCipherFilePath, File.GetAttributes(cCipherFilePath) Or FileAttributes.ReadOnly)       'ReadOnly mode
        End If
        Return cCipherFilePath
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of the path followed by the file's MD5 hex with SHA-1, getting Base64
    ''' from the helper, and swaps '+' for '-' and '/' for '_' so the code can be used in a file
    ''' name. The long form adds "@" and five random characters, so cutting its last 6 characters
    ''' gives the short form.
    ''' </summary>
    Private Function ComputeFileCode(filePath As String, Optional bShort As Boolean = False) As String
        'Calculate a code from the path and the file hash
        Dim cEncryptor As New EncryptionHelper
        Dim sFileHash As String = Hash.HexFromFile(filePath, HashAlgorithm.Md5)
        Dim bCodeSource() As Byte = System.Text.Encoding.UTF8.GetBytes(filePath + sFileHash)
        Dim sSuffix As String = cEncryptor.RandomString(5)
        If Not bShort Then
            Return cEncryptor.HashToBase64(bCodeSource, filePath.Length, HashAlgorithm.Sha1).Replace("+", "-").Replace("/", "_") + "@" + sSuffix
        Else
            Return cEncryptor.HashToBase64(bCodeSource, filePath.Length, HashAlgorithm.Sha1).Replace("+", "-").Replace("/", "_")
        End If
    End Function

    Private Function EnsureExtension(fileName As String, extension As String) As String
        'test if extension is not already in
        Dim cTest As Integer = InStr(fileName, extension, vbTextCompare)
        ' Appends the extension unless its first case-insensitive occurrence ends the name, e.g.
        ' "report" with ".pdf" becomes "report.pdf", while "photo.JPG" with ".jpg" is found at 6
        ' and ends at 6 + 4 - 1 = 9, the name length, so it stays unchanged.
        If cTest = 0 OrElse cTest + extension.Length - 1 <> fileName.Length Then   'e.g. "test.jpg.jpg" -> ".jpg"
            fileName += extension
        End If
        Return fileName
    End Function

    Private Function SelectionHasText(column As Integer) As Boolean
        'Check if column subItems is empty for selected items
        Dim cAns As Boolean = False
        ' Any exception, such as a column index past the subitems, leaves the answer False.
        Try
            For cCD As Integer = 0 To FileList.SelectedItems.Count - 1
                If FileList.SelectedItems.Item(0).SubItems(column).Text.Length > 0 Then
                    cAns = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return cAns
    End Function

    Private Function DownloadFromCloud(Optional fileName As String = "") As String
        'Download file from cloud backup
        If AppSettings.Values(45) = "0" Then Return ""
        ' Returns an empty string on success or when the cloud setting is "0", otherwise a
        ' message: no selection, no connection, or the cloud's own error text.
        If Database.IsNetworkAvailable() Then   'Check Internet connexion
            If fileName = "" And Me.FileList.SelectedItems.Count = 0 Then Return Localization.GetText("w4045", "") 'No selected file
            ' Without a name the first selected record's stored name is downloaded.
            If fileName = "" Then
                Dim filprm As AppConfig.TableRecord = CType(Me.FileList.SelectedItems.Item(0).Tag, AppConfig.TableRecord)
                fileName = filprm.Name
            End If
            Dim cShortPathFile As String = ""
            Dim ocpp As New LicenseClient
            ' FetchObject with 0 returns either a download URL or an error document;
            ' UploadFileAsync asks with 1 for an upload URL.
            Dim curl As String = ocpp.FetchObject(fileName, 0)

            ' The error text between the Message tags is shown and returned to the caller.
            If InStr(curl, "<Error>", vbTextCompare) > 0 Then  'Cloud error case
                Dim oexp As String = "<Message>(.*)</Message>"
                Dim oExpCurrentMatch As Match = Regex.Match(curl, oexp)
                If (oExpCurrentMatch.Success) Then
                    MessageBox.Show(oExpCurrentMatch.Groups(1).Value)
                End If
                Return oExpCurrentMatch.Groups(1).Value
            End If

            ' The download goes straight into the encrypted folder under the stored name, where
            ' PrepareFileForOpening looks for it.
            Using oClient As New System.Net.WebClient()
                oClient.DownloadFile(curl, _flockFolder + fileName)
            End Using
            FileList.SelectedItems.Item(0).SubItems(4).Text = "X"
            Return ""
        Else
            Return Localization.GetText("w4040", "")  'No Internet connexion
        End If
    End Function

    ''' <summary>
    ''' Upload the encoded files to the cloud backup.
    ''' </summary>
    Public Sub UploadChangedFiles()
        ' Leaves when offline or when _folderFiles is empty; otherwise starts an upload for each
        ' encoded file in the encrypted folder and then clears _folderFiles.
        If Not Database.IsNetworkAvailable() Then Exit Sub
        If Me._folderFiles.Count = 0 Then Exit Sub
        Dim cFlockPath As String
        For Each cfilename As String In _encodedFiles
            cFlockPath = Me._flockFolder + cfilename
            ' UploadFileAsync is an Async Sub, so the loop does not wait for one upload to finish
            ' before starting the next.
            Me.UploadFileAsync(cFlockPath)
        Next
        Me._folderFiles.Clear()
    End Sub

    Private Sub MenuButton_Click(sender As System.Object, e As System.EventArgs) Handles MenuButton.Click
        Me.ShowFileMenu()
    End Sub

    Private Sub ShowFileMenu()
        ''' <summary>
        ''' Show menu for the selected items
        ''' </summary>
        Dim cSICount As Integer = FileList.SelectedItems.Count
        ' Edit, save and rename show only for a single selection, rename also only while LabelEdit
        ' is on, and the view item stays hidden.
        If cSICount = 0 Then Exit Sub
        Dim cSameIx As Boolean = SelectionHasText(4)
        ViewMenuItem.Visible = False
        EditMenuItem.Visible = cSICount = 1
        SaveMenuItem.Visible = cSICount = 1
        RenameMenuItem.Visible = cSICount = 1 And Me.FileList.LabelEdit

        If FileList.SelectedItems.Count > 0 Then FileContextMenu.Show(System.Windows.Forms.Cursor.Position)

    End Sub

    ''' <summary>
    ''' Maps menu numbers to actions: 0 and 7 open with True, 1 saves a copy, 5 deletes with
    ''' confirmation and 6 starts renaming; both the view and the edit item send 7.
    ''' </summary>
    Private Sub RunMenuCommand(command As Integer)
        If FileList.SelectedItems.Count = 0 Then Exit Sub
        Select Case command
            Case 0                  'Edit/Open
                Me.OpenSelectedFile(True)
            Case 1                  'Save file as
                Me.SaveSelectedFileAs()
            Case 5                  'Delete
                Me.DeleteSelectedFiles(True)
            Case 6                  'Rename menu.Click
                Me.BeginRename()
            Case 7
                Me.OpenSelectedFile(True)
        End Select
    End Sub

    Private Sub ViewMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewMenuItem.Click
        Me.RunMenuCommand(7)
    End Sub

    Private Sub SaveMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveMenuItem.Click
        Me.RunMenuCommand(1)
    End Sub

    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        Me.RunMenuCommand(5)
    End Sub

    Private Sub RenameMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameMenuItem.Click
        Me.RunMenuCommand(6)
    End Sub

    Private Sub EditMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditMenuItem.Click
        Me.RunMenuCommand(7)
    End Sub

    Private Sub FileList_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles FileList.MouseUp
        ' Only the right button opens the menu, so left clicks keep selecting normally.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ShowFileMenu()
    End Sub

    Private Sub FileList_BeforeLabelEdit(sender As System.Object, e As System.Windows.Forms.LabelEditEventArgs) Handles FileList.BeforeLabelEdit
        ' Plain-path items cannot be renamed because they have no record to update; the old text
        ' is kept to detect whether anything changed.
        FileList.LabelEdit = TypeOf FileList.SelectedItems(0).Tag Is AppConfig.TableRecord
        Me._labelBeforeEdit = FileList.SelectedItems(0).Text
    End Sub

    ''' <summary>
    ''' An empty or blank label cancels the edit. A changed label becomes the record's Description,
    ''' and its nine-field parameters are encrypted and saved with a new stamp and hash, the same
    ''' way SaveParams2ColF does; the changed record is then put back into the Tag.
    ''' </summary>
    Private Sub FileList_AfterLabelEdit(sender As System.Object, e As System.Windows.Forms.LabelEditEventArgs) Handles FileList.AfterLabelEdit
        If e.Label Is Nothing OrElse Trim(e.Label) = "" Then
            e.CancelEdit = True
            _labelBeforeEdit = ""
            Exit Sub
        End If
        If _labelBeforeEdit <> e.Label Then
            If TypeOf FileList.SelectedItems(0).Tag Is AppConfig.TableRecord Then
                Dim filprm As AppConfig.TableRecord = CType(FileList.SelectedItems(0).Tag, AppConfig.TableRecord)
                filprm.Description = e.Label
                Dim cParams As String = filprm.Name + Chr(31) + filprm.Description + Chr(31) + filprm.Address + Chr(31) + filprm.Owner + Chr(31) + filprm.Status + Chr(31) + filprm.Size.ToString + Chr(31) + filprm.Category + Chr(31) + filprm.Flags.ToString + Chr(31) + filprm.Kind.ToString
                Dim cEncryptor As New EncryptionHelper
                Dim cDbdid As Long = Database.GetTimestamp(0)
                Dim cFlock As String = cEncryptor.EncryptWithMetadata(cParams, filprm.Id, -1, Nothing)
                Dim cIpath As String = Database.GetRecordHash(filprm.Id, cDbdid, "", cFlock, "", "", "")
                Database.Execute(AppConfig.UpdateStatementPrefix + " e=" + cDbdid.ToString + ",f='" + cFlock + "',t='" + cIpath + "' where a=" + filprm.Id.ToString + ";", True, AppSettings.DatabasePath)
                FileList.SelectedItems(0).Tag = filprm
            End If
        End If
        _labelBeforeEdit = ""
    End Sub

    Private Sub FileList_DoubleClick(sender As System.Object, e As System.EventArgs) Handles FileList.DoubleClick
        ' Opening with False starts images with their default program instead of mspaint.
        Me.OpenSelectedFile(False)
    End Sub

    Private Sub FileList_ItemSelectionChanged(sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles FileList.ItemSelectionChanged
        MenuButton.BackgroundImageLayout = ImageLayout.Zoom
        ' The menu button takes the row height and sits 2 pixels below the top of the selected
        ' row; when an item is deselected while others stay selected it follows the first of them.
        MenuButton.Height = e.Item.GetBounds(ItemBoundsPortion.Entire).Height
        If e.Item.Selected Then                                                         'mouseClick 
            MenuButton.Top = (FileList.Top + e.Item.Position.Y) + 2
            MenuButton.Visible = True
        ElseIf FileList.SelectedItems.Count > 0 Then                                       'After a mouseClick
            MenuButton.Top = (FileList.Top + FileList.SelectedItems.Item(0).Position.Y) + 2
            MenuButton.Visible = True
        Else
            MenuButton.Visible = False
        End If
    End Sub

    Private Sub FileList_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles FileList.KeyDown
        ' Delete asks for confirmation like the button; Return opens the file as a double-click
        ' does.
        If e.KeyCode = Keys.Delete Then
            Me.DeleteSelectedFiles(True)   'delete file
        ElseIf e.KeyCode = Keys.Return Then
            Me.OpenSelectedFile(False)
        End If
    End Sub

    Private Sub FileList_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles FileList.ColumnClick
        ' Each click flips the sort order whatever column is clicked, then sorts with a comparer
        ' for that column.
        If FileList.Sorting = SortOrder.Descending Then FileList.Sorting = SortOrder.Ascending Else FileList.Sorting = SortOrder.Descending
        FileList.ListViewItemSorter = New ColumnComparer(e.Column, FileList.Sorting)
        FileList.Sort()
    End Sub

    Private Sub FileList_DrawColumnHeader(sender As System.Object, e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles FileList.DrawColumnHeader
        Dim oStringFormat As New StringFormat
        ' Centre and right alignment map to Center and Far; other headers keep the default
        ' alignment of StringFormat.
        If e.Header.TextAlign = HorizontalAlignment.Center Then
            oStringFormat.Alignment = StringAlignment.Center
        ElseIf e.Header.TextAlign = HorizontalAlignment.Right Then
            oStringFormat.Alignment = StringAlignment.Far
        End If
        Dim oFont As New Font("Arial", 8.0F, FontStyle.Regular)
        oStringFormat.LineAlignment = StringAlignment.Center
        ' Each header is painted turquoise with blue 8-point Arial text; the font and format are
        ' disposed after each paint.
        e.Graphics.FillRectangle(Brushes.PaleTurquoise, e.Bounds)
        e.Graphics.DrawString(e.Header.Text, oFont, Brushes.Blue, e.Bounds, oStringFormat)
        oFont.Dispose()
        oStringFormat.Dispose()
    End Sub

    Private Sub FileList_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawListViewItemEventArgs) Handles FileList.DrawItem
        ' Items are drawn by the list itself; only the headers are painted here.
        e.DrawDefault = True
    End Sub

    Private Sub FileList_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles FileList.ItemDrag
        ' Dragging is only offered inside the file browser and moves the first selected item.
        If Me._activeForm Is My.Forms.FileBrowserForm Then FileList.DoDragDrop(FileList.SelectedItems(0), DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Returns a thumbnail code for an image record, or an empty string when it is not an image.
    ''' </summary>
    Private Function CreateThumbnailCode(record As AppConfig.TableRecord) As String
        Dim cReturn As String = DecryptToEditFolder(record)
        If cReturn = "" Then Return ""
        Return ImageUtilities.CreateSquareThumbnail(cReturn)
    End Function

    ''' <summary>
    ''' Decrypts an image record into the edit folder under its original name; unlike
    ''' PrepareFileForOpening it does not look for an existing copy and does not set the read-only
    ''' attribute.
    ''' </summary>
    Private Function DecryptToEditFolder(record As AppConfig.TableRecord) As String
        If Not ImageUtilities.IsImageFileName(record.Address) Then Return ""
        Dim cExportName As String = Me.EnsureExtension(record.Description, record.Address)
        Dim cCfilePath As String = _editFolder + cExportName
        Dim cFlockFpath As String = _flockFolder + record.Name
        Dim xOutf As New EncryptionHelper
        Dim cTfileMd5 As String = GetEncryptedKey(record.Id)
        Dim bFiletoEnc As Byte() = xOutf.DecryptWithMetadataToBytes(cTfileMd5, 70, record.Id)
        Dim xErr As Integer = xOutf.DecryptFile(cCfilePath, cFlockFpath, bFiletoEnc, record.Category)
        Return cCfilePath
    End Function

    Private Sub DetailsViewButton_Click(sender As Object, e As EventArgs) Handles DetailsViewButton.Click
        FileList.View = View.Details
    End Sub

    Private Sub LargeIconViewButton_Click(sender As Object, e As EventArgs) Handles LargeIconViewButton.Click
        FileList.View = View.LargeIcon
    End Sub

#End Region

#Region " Create files "

    ''' <summary>
    ''' Copies a template into the docs folder under a name the user types, imports it through
    ''' AddFiles and opens it for editing; any exception inside the Try, or a cancelled name prompt,
    ''' returns False.
    ''' </summary>
    Public Function CreateFromTemplate(templateName As String) As Boolean
        'Create new document from a template
        'if file exists add number in parentheses: copy(1), copy(2)
        Dim cAdded As Integer = 0
        If templateName = "" Then Return False
        ' The extension is the part after the first dot of the template file name, e.g.
        ' "xls2003.xls" gives "xls".
        Dim cav As Object = templateName.Split("."c)(1)
        Try
            Dim tpltPath As String = System.Environment.CurrentDirectory + "\tplt\" + templateName
            Dim templateFilenameInp As String = InputBox(Localization.GetText(4867, ""), Localization.GetText(615, ""))
            If templateFilenameInp = "" Then Return False
            Dim cNewFullPath As String = ""
            Dim cSuffix As Integer = 0
            Dim cSSuffix As String = ""
            ' Finds the first free name, e.g. "Budget.xlsx", then "Budget(1).xlsx",
            ' "Budget(2).xlsx" and so on.
            Do
                If cSuffix > 0 Then cSSuffix = "(" + cSuffix.ToString + ")"
                cNewFullPath = _docsFolder + templateFilenameInp + cSSuffix + "." & cav
                If Not File.Exists(cNewFullPath) Then Exit Do
                cSuffix += 1
            Loop
            Dim namepath(0) As String
            namepath(0) = cNewFullPath
            ' The new path is exposed while the file is copied, imported and opened; Finally
            ' clears it.
            AppSettings.OpenedFilePath = cNewFullPath
            FileSystem.FileCopy(tpltPath, cNewFullPath)
            ' Both times are set to now so the new document does not carry the template's dates.
            System.IO.File.SetCreationTime(cNewFullPath, Now())
            System.IO.File.SetLastWriteTime(cNewFullPath, Now())

            cAdded = AddFiles(namepath) 'insert file in myDocs and database
            If cAdded = 0 Then Return False        'signals error in database access
            ' _lastAddedItem is set by StoreImportedFiles, which AddFiles calls with a batch of
            ' one file, so it refers to the document just stored.
            _lastAddedItem.Selected = True
            OpenSelectedFile(True)                 'start single document with the genuine format
            Return True
        Catch ex As Exception
            Return False
        Finally
            AppSettings.OpenedFilePath = ""
        End Try
    End Function


    ''' <summary>
    ''' Asks LicenseClient for an upload URL and sends the whole file with an HTTP PUT as an octet
    ''' stream; the response text is read and not used.
    ''' </summary>
    Public Async Sub UploadFileAsync(filePath As String)
        Dim cFileName As String = Path.GetFileName(filePath)
        Dim cClient As New LicenseClient
        Dim cUrl As String = cClient.FetchObject(cFileName, 1)
        If cUrl = "" OrElse InStr(cUrl, "https://" + AppConfig.GetConstantText(318), vbTextCompare) = 0 Then Exit Sub
        Dim bContents As Byte() = File.ReadAllBytes(filePath)
        Dim cContent As HttpContent = New ByteArrayContent(bContents)
        Using cHttpClient As New HttpClient()
            cHttpClient.DefaultRequestHeaders.Add("host", AppConfig.GetConstantText(318))
            cContent.Headers.Add("content-type", "application/octet-stream")
            Using cResponse As HttpResponseMessage = Await cHttpClient.PutAsync(cUrl, cContent)
                Using cResponseContent As HttpContent = cResponse.Content
                    Dim sResult As String = Await cResponseContent.ReadAsStringAsync()
                End Using
            End Using
        End Using
    End Sub


#End Region

    Private Sub DocumentTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DocumentTypeCombo.SelectedIndexChanged
        ' Index 0 is the idle caption and -1 means no selection; neither creates a document.
        If DocumentTypeCombo.SelectedIndex = -1 Then Exit Sub
        If DocumentTypeCombo.SelectedIndex = 0 Then Exit Sub

        Dim cEngName As String = DocumentTypeCombo.SelectedItem.ToString
        ' The combo returns to the idle caption before the document is created; the event this
        ' raises exits at index 0.
        DocumentTypeCombo.SelectedIndex = 0
        CreateFromTemplate(_templates.Item(cEngName))
    End Sub

End Class
