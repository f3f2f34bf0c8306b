<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ContactsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ArchiveButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.panList = New System.Windows.Forms.Panel()
        Me.ContactList = New System.Windows.Forms.ListView()
        Me._subject = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panListRight = New System.Windows.Forms.Panel()
        Me.AlphabetLabel = New System.Windows.Forms.Label()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.DetailsTab = New System.Windows.Forms.TabPage()
        Me.DetailsPanel = New System.Windows.Forms.Panel()
        Me.DetailsBrowser = New HtmlBrowser()
        Me.FilesTab = New System.Windows.Forms.TabPage()
        Me.FilesView = New Dralano.FileManagerPanel()
        Me.ToolbarPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.panList.SuspendLayout()
        Me.panListRight.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.DetailsTab.SuspendLayout()
        Me.DetailsPanel.SuspendLayout()
        Me.FilesTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.Transparent
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolbarPanel.Location = New System.Drawing.Point(3, 3)
        Me.ToolbarPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ToolbarPanel.Name = "ToolbarPanel"
        Me.ToolbarPanel.Size = New System.Drawing.Size(634, 51)
        Me.ToolbarPanel.TabIndex = 2
        '
        'ToolbarLayout
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.ToolbarLayout.Controls.Add(Me.ArchiveButton, 0, 0)
        Me.ToolbarLayout.Controls.Add(Me.DeleteButton, 0, 0)
        Me.ToolbarLayout.Controls.Add(Me.AddButton, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EditButton, 2, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ToolbarLayout.Name = "ToolbarLayout"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(634, 51)
        Me.ToolbarLayout.TabIndex = 0
        '
        'ArchiveButton
        '
        Me.ArchiveButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ArchiveButton.AutoSize = True
        Me.ArchiveButton.BackColor = System.Drawing.Color.Transparent
        Me.ArchiveButton.BackgroundImage = My.Resources.Resources.archive20
        Me.ArchiveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ArchiveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ArchiveButton.FlatAppearance.BorderSize = 0
        Me.ArchiveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ArchiveButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ArchiveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ArchiveButton.Location = New System.Drawing.Point(59, 9)
        Me.ArchiveButton.Margin = New System.Windows.Forms.Padding(9)
        Me.ArchiveButton.Name = "ArchiveButton"
        Me.ArchiveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ArchiveButton.Size = New System.Drawing.Size(32, 32)
        Me.ArchiveButton.TabIndex = 7
        Me.ArchiveButton.Tag = "btn_archive"
        Me.HintProvider.SetToolTip(Me.ArchiveButton, "Archive")
        Me.ArchiveButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = My.Resources.Resources.garbage20
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(9, 9)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(9)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(32, 32)
        Me.DeleteButton.TabIndex = 6
        Me.DeleteButton.Tag = "btn_delete"
        Me.HintProvider.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AddButton.AutoSize = True
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = My.Resources.Resources.add32
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Location = New System.Drawing.Point(593, 10)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(9)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(32, 31)
        Me.AddButton.TabIndex = 5
        Me.AddButton.Tag = "btn_new"
        Me.HintProvider.SetToolTip(Me.AddButton, "Add new")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'EditButton
        '
        Me.EditButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.EditButton.AutoSize = True
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImage = My.Resources.Resources.edit20
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Location = New System.Drawing.Point(523, 9)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(9)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditButton.Size = New System.Drawing.Size(32, 32)
        Me.EditButton.TabIndex = 4
        Me.EditButton.Tag = "btn_edit"
        Me.HintProvider.SetToolTip(Me.EditButton, "Edit")
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.panList)
        Me.LeftPanel.Controls.Add(Me.panListRight)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(540, 740)
        Me.LeftPanel.TabIndex = 1
        '
        'panList
        '
        Me.panList.Controls.Add(Me.ContactList)
        Me.panList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panList.Location = New System.Drawing.Point(0, 0)
        Me.panList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panList.Name = "panList"
        Me.panList.Size = New System.Drawing.Size(507, 740)
        Me.panList.TabIndex = 15
        '
        'ContactList
        '
        Me.ContactList.BackColor = System.Drawing.SystemColors.Window
        Me.ContactList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._subject})
        Me.ContactList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactList.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ContactList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ContactList.FullRowSelect = True
        Me.ContactList.GridLines = True
        Me.ContactList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ContactList.HideSelection = False
        Me.ContactList.LabelWrap = False
        Me.ContactList.Location = New System.Drawing.Point(0, 0)
        Me.ContactList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ContactList.MultiSelect = False
        Me.ContactList.Name = "ContactList"
        Me.ContactList.Size = New System.Drawing.Size(507, 740)
        Me.ContactList.TabIndex = 15
        Me.ContactList.UseCompatibleStateImageBehavior = False
        Me.ContactList.View = System.Windows.Forms.View.Details
        '
        '_subject
        '
        Me._subject.Text = ""
        Me._subject.Width = 450
        '
        'panListRight
        '
        Me.panListRight.Controls.Add(Me.AlphabetLabel)
        Me.panListRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.panListRight.Location = New System.Drawing.Point(507, 0)
        Me.panListRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panListRight.Name = "panListRight"
        Me.panListRight.Size = New System.Drawing.Size(33, 740)
        Me.panListRight.TabIndex = 14
        '
        'AlphabetLabel
        '
        Me.AlphabetLabel.AutoSize = True
        Me.AlphabetLabel.BackColor = System.Drawing.SystemColors.MenuBar
        Me.AlphabetLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AlphabetLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AlphabetLabel.Location = New System.Drawing.Point(0, 0)
        Me.AlphabetLabel.Name = "AlphabetLabel"
        Me.AlphabetLabel.Size = New System.Drawing.Size(20, 20)
        Me.AlphabetLabel.TabIndex = 18
        Me.AlphabetLabel.Text = "A"
        Me.AlphabetLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.DetailsTab)
        Me.MainTabs.Controls.Add(Me.FilesTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.MainTabs.Location = New System.Drawing.Point(540, 0)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(648, 740)
        Me.MainTabs.TabIndex = 4
        '
        'DetailsTab
        '
        Me.DetailsTab.Controls.Add(Me.DetailsPanel)
        Me.DetailsTab.Controls.Add(Me.ToolbarPanel)
        Me.DetailsTab.Location = New System.Drawing.Point(4, 29)
        Me.DetailsTab.Name = "DetailsTab"
        Me.DetailsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailsTab.Size = New System.Drawing.Size(640, 707)
        Me.DetailsTab.TabIndex = 0
        Me.DetailsTab.Text = "Details"
        Me.DetailsTab.UseVisualStyleBackColor = True
        '
        'DetailsPanel
        '
        Me.DetailsPanel.Controls.Add(Me.DetailsBrowser)
        Me.DetailsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsPanel.Location = New System.Drawing.Point(3, 54)
        Me.DetailsPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DetailsPanel.Name = "DetailsPanel"
        Me.DetailsPanel.Padding = New System.Windows.Forms.Padding(9, 10, 9, 10)
        Me.DetailsPanel.Size = New System.Drawing.Size(634, 650)
        Me.DetailsPanel.TabIndex = 4
        '
        'DetailsBrowser
        '
        Me.DetailsBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsBrowser.Location = New System.Drawing.Point(9, 10)
        Me.DetailsBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.DetailsBrowser.Name = "DetailsBrowser"
        Me.DetailsBrowser.Size = New System.Drawing.Size(616, 630)
        Me.DetailsBrowser.TabIndex = 0
        '
        'FilesTab
        '
        Me.FilesTab.Controls.Add(Me.FilesView)
        Me.FilesTab.Location = New System.Drawing.Point(4, 29)
        Me.FilesTab.Name = "FilesTab"
        Me.FilesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FilesTab.Size = New System.Drawing.Size(640, 707)
        Me.FilesTab.TabIndex = 1
        Me.FilesTab.Text = "Files"
        Me.FilesTab.UseVisualStyleBackColor = True
        '
        'FilesView
        '
        Me.FilesView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilesView.Location = New System.Drawing.Point(3, 3)
        Me.FilesView.Name = "FilesView"
        Me.FilesView.Size = New System.Drawing.Size(634, 701)
        Me.FilesView.TabIndex = 0
        '
        'ContactsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1188, 740)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.LeftPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1140, 720)
        Me.Name = "ContactsForm"
        Me.Tag = "CONTACTS"
        Me.Text = "Contacts"
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.ToolbarLayout.PerformLayout()
        Me.LeftPanel.ResumeLayout(False)
        Me.panList.ResumeLayout(False)
        Me.panListRight.ResumeLayout(False)
        Me.panListRight.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        Me.DetailsTab.ResumeLayout(False)
        Me.DetailsPanel.ResumeLayout(False)
        Me.FilesTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolbarPanel As Panel
    Friend WithEvents ToolbarLayout As TableLayoutPanel
    Public WithEvents AddButton As Button
    Public WithEvents EditButton As Button
    Friend WithEvents LeftPanel As Panel
    Friend WithEvents panListRight As Panel
    Friend WithEvents panList As Panel
    Public WithEvents ContactList As ListView
    Friend WithEvents _subject As ColumnHeader
    Friend WithEvents AlphabetLabel As Label
    Friend WithEvents HintProvider As ToolTip
    Public WithEvents ArchiveButton As Button
    Public WithEvents DeleteButton As Button
    Friend WithEvents MainTabs As TabControl
    Friend WithEvents DetailsTab As TabPage
    Friend WithEvents FilesTab As TabPage
    Friend WithEvents DetailsPanel As Panel
    Friend WithEvents DetailsBrowser As HtmlBrowser
    Friend WithEvents FilesView As FileManagerPanel
End Class
