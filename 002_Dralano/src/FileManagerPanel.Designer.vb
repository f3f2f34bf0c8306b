<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileManagerPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.DocumentTypeCombo = New System.Windows.Forms.ComboBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.LargeIconViewButton = New System.Windows.Forms.Button()
        Me.DetailsViewButton = New System.Windows.Forms.Button()
        Me.FilesLabel = New System.Windows.Forms.Label()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.FileList = New System.Windows.Forms.ListView()
        Me.NameHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TypeHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ModifiedHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SizeHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SensitivityHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LocalHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LargeIconList = New System.Windows.Forms.ImageList(Me.components)
        Me.SmallIconList = New System.Windows.Forms.ImageList(Me.components)
        Me.FileContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveLocalMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuButton = New System.Windows.Forms.Button()
        Me.ToolbarPanel.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.FileContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.RightPanel)
        Me.ToolbarPanel.Controls.Add(Me.LargeIconViewButton)
        Me.ToolbarPanel.Controls.Add(Me.DetailsViewButton)
        Me.ToolbarPanel.Controls.Add(Me.FilesLabel)
        Me.ToolbarPanel.Controls.Add(Me.DeleteButton)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarPanel.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarPanel.Name = "ToolbarPanel"
        Me.ToolbarPanel.Size = New System.Drawing.Size(1188, 34)
        Me.ToolbarPanel.TabIndex = 5
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.DocumentTypeCombo)
        Me.RightPanel.Controls.Add(Me.AddButton)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightPanel.Location = New System.Drawing.Point(853, 0)
        Me.RightPanel.Name = "RightPanel"
        Me.RightPanel.Size = New System.Drawing.Size(335, 34)
        Me.RightPanel.TabIndex = 17
        '
        'DocumentTypeCombo
        '
        Me.DocumentTypeCombo.BackColor = System.Drawing.SystemColors.Window
        Me.DocumentTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DocumentTypeCombo.FormattingEnabled = True
        Me.DocumentTypeCombo.Items.AddRange(New Object() {"Create new document:", "Text file (txt)", "Word (docx)", "Word 97 (doc)", "Excel (xsl)"})
        Me.DocumentTypeCombo.Location = New System.Drawing.Point(2, 3)
        Me.DocumentTypeCombo.Name = "DocumentTypeCombo"
        Me.DocumentTypeCombo.Size = New System.Drawing.Size(270, 28)
        Me.DocumentTypeCombo.TabIndex = 16
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add16
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Location = New System.Drawing.Point(281, 0)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Padding = New System.Windows.Forms.Padding(9)
        Me.AddButton.Size = New System.Drawing.Size(54, 34)
        Me.AddButton.TabIndex = 7
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'LargeIconViewButton
        '
        Me.LargeIconViewButton.BackColor = System.Drawing.Color.Transparent
        Me.LargeIconViewButton.BackgroundImage = My.Resources.Resources._16apps
        Me.LargeIconViewButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LargeIconViewButton.FlatAppearance.BorderSize = 0
        Me.LargeIconViewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LargeIconViewButton.Location = New System.Drawing.Point(175, 3)
        Me.LargeIconViewButton.Name = "LargeIconViewButton"
        Me.LargeIconViewButton.Padding = New System.Windows.Forms.Padding(9)
        Me.LargeIconViewButton.Size = New System.Drawing.Size(35, 27)
        Me.LargeIconViewButton.TabIndex = 14
        Me.LargeIconViewButton.UseVisualStyleBackColor = False
        '
        'DetailsViewButton
        '
        Me.DetailsViewButton.BackColor = System.Drawing.Color.Transparent
        Me.DetailsViewButton.BackgroundImage = My.Resources.Resources._16align_justify
        Me.DetailsViewButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DetailsViewButton.FlatAppearance.BorderSize = 0
        Me.DetailsViewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DetailsViewButton.Location = New System.Drawing.Point(140, 3)
        Me.DetailsViewButton.Name = "DetailsViewButton"
        Me.DetailsViewButton.Padding = New System.Windows.Forms.Padding(9)
        Me.DetailsViewButton.Size = New System.Drawing.Size(35, 27)
        Me.DetailsViewButton.TabIndex = 13
        Me.DetailsViewButton.UseVisualStyleBackColor = False
        '
        'FilesLabel
        '
        Me.FilesLabel.AutoSize = True
        Me.FilesLabel.Location = New System.Drawing.Point(260, 9)
        Me.FilesLabel.Name = "FilesLabel"
        Me.FilesLabel.Size = New System.Drawing.Size(42, 20)
        Me.FilesLabel.TabIndex = 11
        Me.FilesLabel.Text = "Files"
        Me.FilesLabel.Visible = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage16
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Location = New System.Drawing.Point(0, 0)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Padding = New System.Windows.Forms.Padding(9)
        Me.DeleteButton.Size = New System.Drawing.Size(54, 34)
        Me.DeleteButton.TabIndex = 8
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'FileList
        '
        Me.FileList.AllowDrop = True
        Me.FileList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameHeader, Me.TypeHeader, Me.ModifiedHeader, Me.SizeHeader, Me.SensitivityHeader, Me.LocalHeader})
        Me.FileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileList.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileList.FullRowSelect = True
        Me.FileList.GridLines = True
        Me.FileList.HideSelection = False
        Me.FileList.LabelEdit = True
        Me.FileList.LargeImageList = Me.LargeIconList
        Me.FileList.Location = New System.Drawing.Point(0, 34)
        Me.FileList.Name = "FileList"
        Me.FileList.OwnerDraw = True
        Me.FileList.Size = New System.Drawing.Size(1188, 401)
        Me.FileList.SmallImageList = Me.SmallIconList
        Me.FileList.TabIndex = 6
        Me.FileList.UseCompatibleStateImageBehavior = False
        Me.FileList.View = System.Windows.Forms.View.Details
        '
        'NameHeader
        '
        Me.NameHeader.Text = "File"
        Me.NameHeader.Width = 400
        '
        'TypeHeader
        '
        Me.TypeHeader.Text = "Type"
        Me.TypeHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TypeHeader.Width = 70
        '
        'ModifiedHeader
        '
        Me.ModifiedHeader.Text = "Modified"
        Me.ModifiedHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ModifiedHeader.Width = 100
        '
        'SizeHeader
        '
        Me.SizeHeader.Text = "Size"
        Me.SizeHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SensitivityHeader
        '
        Me.SensitivityHeader.Text = "Sens"
        Me.SensitivityHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SensitivityHeader.Width = 30
        '
        'LocalHeader
        '
        Me.LocalHeader.Text = "Local"
        Me.LocalHeader.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LocalHeader.Width = 45
        '
        'LargeIconList
        '
        Me.LargeIconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.LargeIconList.ImageSize = New System.Drawing.Size(64, 64)
        Me.LargeIconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'SmallIconList
        '
        Me.SmallIconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.SmallIconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallIconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'FileContextMenu
        '
        Me.FileContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.FileContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.EditMenuItem, Me.SaveMenuItem, Me.RenameMenuItem, Me.FirstSeparator, Me.DownloadMenuItem, Me.UploadMenuItem, Me.SecondSeparator, Me.RemoveLocalMenuItem, Me.DeleteMenuItem})
        Me.FileContextMenu.Name = "FileContextMenu"
        Me.FileContextMenu.Size = New System.Drawing.Size(278, 289)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = "ViewMenuItem"
        Me.ViewMenuItem.Size = New System.Drawing.Size(277, 30)
        Me.ViewMenuItem.Text = "View"
        Me.ViewMenuItem.ToolTipText = "Open file (read only)"
        Me.ViewMenuItem.Visible = False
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
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "FirstSeparator"
        Me.FirstSeparator.Size = New System.Drawing.Size(274, 6)
        Me.FirstSeparator.Visible = False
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
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "SecondSeparator"
        Me.SecondSeparator.Size = New System.Drawing.Size(274, 6)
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
        'MenuButton
        '
        Me.MenuButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MenuButton.BackColor = System.Drawing.SystemColors.Window
        Me.MenuButton.BackgroundImage = My.Resources.Resources.menu_20s
        Me.MenuButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MenuButton.FlatAppearance.BorderSize = 0
        Me.MenuButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuButton.Location = New System.Drawing.Point(1047, 97)
        Me.MenuButton.Name = "MenuButton"
        Me.MenuButton.Size = New System.Drawing.Size(30, 28)
        Me.MenuButton.TabIndex = 7
        Me.MenuButton.UseVisualStyleBackColor = False
        '
        'FileManagerPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MenuButton)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Name = "FileManagerPanel"
        Me.Size = New System.Drawing.Size(1188, 435)
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarPanel.PerformLayout()
        Me.RightPanel.ResumeLayout(False)
        Me.FileContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModifiedHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents SizeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents LocalHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuButton As System.Windows.Forms.Button
    Friend WithEvents FileContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DownloadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveLocalMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents FilesLabel As System.Windows.Forms.Label
    Friend WithEvents SmallIconList As System.Windows.Forms.ImageList
    Friend WithEvents DetailsViewButton As System.Windows.Forms.Button
    Friend WithEvents LargeIconViewButton As System.Windows.Forms.Button
    Friend WithEvents LargeIconList As System.Windows.Forms.ImageList
    Friend WithEvents SensitivityHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DocumentTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RightPanel As System.Windows.Forms.Panel

End Class
