<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileBrowserForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileBrowserForm))
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloudSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveLocalMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSubfolderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderRenameMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderDeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LargeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.RightSpacerButton = New System.Windows.Forms.Button()
        Me.AddFolderButton = New System.Windows.Forms.Button()
        Me.LeftSpacerButton = New System.Windows.Forms.Button()
        Me.ToolbarDividerPanel = New System.Windows.Forms.Panel()
        Me.FolderTreeView = New System.Windows.Forms.TreeView()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.FileBrowser = New Dralano.FileManagerPanel()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TreeContextMenu.SuspendLayout()
        Me.FolderContextMenu.SuspendLayout()
        Me.ToolbarPanel.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeContextMenu
        '
        Me.TreeContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.EditMenuItem, Me.SaveMenuItem, Me.RenameMenuItem, Me.CloudSeparator, Me.DownloadMenuItem, Me.UploadMenuItem, Me.DeleteSeparator, Me.RemoveLocalMenuItem, Me.DeleteMenuItem})
        Me.TreeContextMenu.Name = "TreeContextMenu"
        Me.TreeContextMenu.Size = New System.Drawing.Size(278, 256)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = "ViewMenuItem"
        Me.ViewMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.ViewMenuItem.Text = "View"
        Me.ViewMenuItem.ToolTipText = "Open file (read only)"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.EditMenuItem.Text = "Edit"
        Me.EditMenuItem.ToolTipText = "Open file (read and write)"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.SaveMenuItem.Text = "Save file..."
        '
        'RenameMenuItem
        '
        Me.RenameMenuItem.Name = "RenameMenuItem"
        Me.RenameMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.RenameMenuItem.Text = "Rename..."
        '
        'CloudSeparator
        '
        Me.CloudSeparator.Name = "CloudSeparator"
        Me.CloudSeparator.Size = New System.Drawing.Size(274, 6)
        Me.CloudSeparator.Visible = False
        '
        'DownloadMenuItem
        '
        Me.DownloadMenuItem.Name = "DownloadMenuItem"
        Me.DownloadMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.DownloadMenuItem.Text = "Download from cloud"
        Me.DownloadMenuItem.Visible = False
        '
        'UploadMenuItem
        '
        Me.UploadMenuItem.Name = "UploadMenuItem"
        Me.UploadMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.UploadMenuItem.Text = "Upload to cloud"
        Me.UploadMenuItem.Visible = False
        '
        'DeleteSeparator
        '
        Me.DeleteSeparator.Name = "DeleteSeparator"
        Me.DeleteSeparator.Size = New System.Drawing.Size(274, 6)
        '
        'RemoveLocalMenuItem
        '
        Me.RemoveLocalMenuItem.Name = "RemoveLocalMenuItem"
        Me.RemoveLocalMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.RemoveLocalMenuItem.Text = "Remove from local drive"
        Me.RemoveLocalMenuItem.Visible = False
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'FolderContextMenu
        '
        Me.FolderContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.FolderContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSubfolderMenuItem, Me.FolderRenameMenuItem, Me.FolderDeleteMenuItem})
        Me.FolderContextMenu.Name = "FolderContextMenu"
        Me.FolderContextMenu.Size = New System.Drawing.Size(200, 94)
        '
        'AddSubfolderMenuItem
        '
        Me.AddSubfolderMenuItem.Name = "AddSubfolderMenuItem"
        Me.AddSubfolderMenuItem.Size = New System.Drawing.Size(199, 30)
        Me.AddSubfolderMenuItem.Text = "Add subfolder"
        '
        'FolderRenameMenuItem
        '
        Me.FolderRenameMenuItem.Name = "FolderRenameMenuItem"
        Me.FolderRenameMenuItem.Size = New System.Drawing.Size(199, 30)
        Me.FolderRenameMenuItem.Text = "Rename"
        '
        'FolderDeleteMenuItem
        '
        Me.FolderDeleteMenuItem.Name = "FolderDeleteMenuItem"
        Me.FolderDeleteMenuItem.Size = New System.Drawing.Size(199, 30)
        Me.FolderDeleteMenuItem.Text = "Delete"
        '
        'LargeImageList
        '
        Me.LargeImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.LargeImageList.ImageSize = New System.Drawing.Size(64, 64)
        Me.LargeImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'SmallImageList
        '
        Me.SmallImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.SmallImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.White
        Me.ToolbarPanel.Controls.Add(Me.DeleteButton)
        Me.ToolbarPanel.Controls.Add(Me.RightSpacerButton)
        Me.ToolbarPanel.Controls.Add(Me.AddFolderButton)
        Me.ToolbarPanel.Controls.Add(Me.LeftSpacerButton)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarPanel.Name = "ToolbarPanel"
        Me.ToolbarPanel.Size = New System.Drawing.Size(319, 40)
        Me.ToolbarPanel.TabIndex = 1
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = CType(resources.GetObject("c4582.BackgroundImage"), System.Drawing.Image)
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.DeleteButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Location = New System.Drawing.Point(261, 0)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Padding = New System.Windows.Forms.Padding(10)
        Me.DeleteButton.Size = New System.Drawing.Size(27, 40)
        Me.DeleteButton.TabIndex = 14
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'RightSpacerButton
        '
        Me.RightSpacerButton.BackColor = System.Drawing.Color.Transparent
        Me.RightSpacerButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightSpacerButton.Enabled = False
        Me.RightSpacerButton.FlatAppearance.BorderSize = 0
        Me.RightSpacerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RightSpacerButton.Location = New System.Drawing.Point(288, 0)
        Me.RightSpacerButton.Name = "RightSpacerButton"
        Me.RightSpacerButton.Padding = New System.Windows.Forms.Padding(20)
        Me.RightSpacerButton.Size = New System.Drawing.Size(31, 40)
        Me.RightSpacerButton.TabIndex = 13
        Me.RightSpacerButton.Text = "X"
        Me.RightSpacerButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.RightSpacerButton.UseVisualStyleBackColor = False
        '
        'AddFolderButton
        '
        Me.AddFolderButton.BackColor = System.Drawing.Color.Transparent
        Me.AddFolderButton.BackgroundImage = CType(resources.GetObject("c3031.BackgroundImage"), System.Drawing.Image)
        Me.AddFolderButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddFolderButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.AddFolderButton.FlatAppearance.BorderSize = 0
        Me.AddFolderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddFolderButton.Location = New System.Drawing.Point(31, 0)
        Me.AddFolderButton.Name = "AddFolderButton"
        Me.AddFolderButton.Padding = New System.Windows.Forms.Padding(20)
        Me.AddFolderButton.Size = New System.Drawing.Size(27, 40)
        Me.AddFolderButton.TabIndex = 12
        Me.AddFolderButton.UseVisualStyleBackColor = False
        '
        'LeftSpacerButton
        '
        Me.LeftSpacerButton.BackColor = System.Drawing.Color.Transparent
        Me.LeftSpacerButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftSpacerButton.Enabled = False
        Me.LeftSpacerButton.FlatAppearance.BorderSize = 0
        Me.LeftSpacerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LeftSpacerButton.Location = New System.Drawing.Point(0, 0)
        Me.LeftSpacerButton.Name = "LeftSpacerButton"
        Me.LeftSpacerButton.Padding = New System.Windows.Forms.Padding(20)
        Me.LeftSpacerButton.Size = New System.Drawing.Size(31, 40)
        Me.LeftSpacerButton.TabIndex = 11
        Me.LeftSpacerButton.Text = "X"
        Me.LeftSpacerButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.LeftSpacerButton.UseVisualStyleBackColor = False
        '
        'ToolbarDividerPanel
        '
        Me.ToolbarDividerPanel.BackColor = System.Drawing.Color.White
        Me.ToolbarDividerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarDividerPanel.Location = New System.Drawing.Point(0, 40)
        Me.ToolbarDividerPanel.Name = "ToolbarDividerPanel"
        Me.ToolbarDividerPanel.Size = New System.Drawing.Size(319, 15)
        Me.ToolbarDividerPanel.TabIndex = 2
        '
        'FolderTreeView
        '
        Me.FolderTreeView.AllowDrop = True
        Me.FolderTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FolderTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FolderTreeView.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FolderTreeView.HideSelection = False
        Me.FolderTreeView.LabelEdit = True
        Me.FolderTreeView.Location = New System.Drawing.Point(0, 55)
        Me.FolderTreeView.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.FolderTreeView.Name = "FolderTreeView"
        Me.FolderTreeView.Size = New System.Drawing.Size(319, 423)
        Me.FolderTreeView.TabIndex = 0
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.FolderTreeView)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.ToolbarDividerPanel)
        Me.MainSplitContainer.Panel1.Controls.Add(Me.ToolbarPanel)
        Me.MainSplitContainer.Panel1MinSize = 200
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.FileBrowser)
        Me.MainSplitContainer.Panel2MinSize = 200
        Me.MainSplitContainer.Size = New System.Drawing.Size(1184, 478)
        Me.MainSplitContainer.SplitterDistance = 319
        Me.MainSplitContainer.TabIndex = 5
        '
        'FileBrowser
        '
        Me.FileBrowser.AllowDrop = True
        Me.FileBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileBrowser.Location = New System.Drawing.Point(0, 0)
        Me.FileBrowser.Name = "FileBrowser"
        Me.FileBrowser.Size = New System.Drawing.Size(861, 478)
        Me.FileBrowser.TabIndex = 0
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 20000
        '
        'FileBrowserForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 478)
        Me.Controls.Add(Me.MainSplitContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FileBrowserForm"
        Me.Text = "Files"
        Me.TreeContextMenu.ResumeLayout(False)
        Me.FolderContextMenu.ResumeLayout(False)
        Me.ToolbarPanel.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeContextMenu As ContextMenuStrip
    Friend WithEvents ViewMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadMenuItem As ToolStripMenuItem
    Friend WithEvents UploadMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteSeparator As ToolStripSeparator
    Friend WithEvents RemoveLocalMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents FolderContextMenu As ContextMenuStrip
    Friend WithEvents AddSubfolderMenuItem As ToolStripMenuItem
    Friend WithEvents FolderRenameMenuItem As ToolStripMenuItem
    Friend WithEvents FolderDeleteMenuItem As ToolStripMenuItem
    Friend WithEvents RenameMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolTip As ToolTip
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents CloudSeparator As ToolStripSeparator
    Friend WithEvents ToolbarPanel As Panel
    Friend WithEvents DeleteButton As Button
    Friend WithEvents RightSpacerButton As Button
    Friend WithEvents AddFolderButton As Button
    Friend WithEvents LeftSpacerButton As Button
    Friend WithEvents ToolbarDividerPanel As Panel
    Friend WithEvents FolderTreeView As TreeView
    Friend WithEvents MainSplitContainer As SplitContainer
    Friend WithEvents RefreshTimer As Timer
    Friend WithEvents SmallImageList As ImageList
    Friend WithEvents LargeImageList As ImageList
    Friend WithEvents FileBrowser As FileManagerPanel
End Class
