<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesForm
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
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.NoteList = New System.Windows.Forms.ListView()
        Me.TitleColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelContent = New System.Windows.Forms.Panel()
        Me.BrowserPanel = New System.Windows.Forms.Panel()
        Me.NoteBrowser = New HtmlBrowser()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.CreatedLabel = New System.Windows.Forms.Label()
        Me.UpdatedLabel = New System.Windows.Forms.Label()
        Me.panHeaderTextbox = New System.Windows.Forms.Panel()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.PanelHeaderTool = New System.Windows.Forms.Panel()
        Me.HeaderToolTable = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryCombo = New System.Windows.Forms.ComboBox()
        Me.FindButton = New System.Windows.Forms.Button()
        Me.FindTextBox = New System.Windows.Forms.TextBox()
        Me.FindLabel = New System.Windows.Forms.Label()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.picDP = New System.Windows.Forms.PictureBox()
        Me.DetailPanel = New System.Windows.Forms.Panel()
        Me.tlpDetailTop = New System.Windows.Forms.TableLayoutPanel()
        Me.ArchiveButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.cmenuRtf = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.NoteTab = New System.Windows.Forms.TabPage()
        Me.FilesTab = New System.Windows.Forms.TabPage()
        Me.FilesView = New Dralano.FileManagerPanel()
        Me.PanelLeft.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        Me.BrowserPanel.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.panHeaderTextbox.SuspendLayout()
        Me.PanelHeaderTool.SuspendLayout()
        Me.HeaderToolTable.SuspendLayout()
        CType(Me.picDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailPanel.SuspendLayout()
        Me.tlpDetailTop.SuspendLayout()
        Me.cmenuRtf.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.NoteTab.SuspendLayout()
        Me.FilesTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.NoteList)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(340, 720)
        Me.PanelLeft.TabIndex = 0
        '
        'NoteList
        '
        Me.NoteList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TitleColumn})
        Me.NoteList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteList.FullRowSelect = True
        Me.NoteList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.NoteList.HideSelection = False
        Me.NoteList.Location = New System.Drawing.Point(0, 0)
        Me.NoteList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteList.MultiSelect = False
        Me.NoteList.Name = "NoteList"
        Me.NoteList.Size = New System.Drawing.Size(340, 720)
        Me.NoteList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.NoteList.TabIndex = 14
        Me.NoteList.UseCompatibleStateImageBehavior = False
        Me.NoteList.View = System.Windows.Forms.View.Details
        '
        'TitleColumn
        '
        Me.TitleColumn.Text = "Title"
        Me.TitleColumn.Width = 200
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.BrowserPanel)
        Me.PanelContent.Controls.Add(Me.panHeaderTextbox)
        Me.PanelContent.Controls.Add(Me.PanelHeaderTool)
        Me.PanelContent.Controls.Add(Me.DetailPanel)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(3, 3)
        Me.PanelContent.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(903, 681)
        Me.PanelContent.TabIndex = 0
        '
        'BrowserPanel
        '
        Me.BrowserPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BrowserPanel.Controls.Add(Me.NoteBrowser)
        Me.BrowserPanel.Controls.Add(Me.TableLayoutPanel3)
        Me.BrowserPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowserPanel.Location = New System.Drawing.Point(0, 132)
        Me.BrowserPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BrowserPanel.Name = "BrowserPanel"
        Me.BrowserPanel.Size = New System.Drawing.Size(903, 549)
        Me.BrowserPanel.TabIndex = 2
        '
        'NoteBrowser
        '
        Me.NoteBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteBrowser.Location = New System.Drawing.Point(0, 0)
        Me.NoteBrowser.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteBrowser.MinimumSize = New System.Drawing.Size(22, 25)
        Me.NoteBrowser.Name = "NoteBrowser"
        Me.NoteBrowser.Size = New System.Drawing.Size(903, 514)
        Me.NoteBrowser.TabIndex = 13
        Me.NoteBrowser.Url = New System.Uri("http://www.vendor.example", System.UriKind.Absolute)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.CreatedLabel, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UpdatedLabel, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 514)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(903, 35)
        Me.TableLayoutPanel3.TabIndex = 12
        '
        'CreatedLabel
        '
        Me.CreatedLabel.AutoSize = True
        Me.CreatedLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.CreatedLabel.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.CreatedLabel.ForeColor = System.Drawing.Color.Gray
        Me.CreatedLabel.Location = New System.Drawing.Point(3, 0)
        Me.CreatedLabel.Name = "CreatedLabel"
        Me.CreatedLabel.Size = New System.Drawing.Size(100, 35)
        Me.CreatedLabel.TabIndex = 0
        Me.CreatedLabel.Text = "Date created: "
        Me.CreatedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UpdatedLabel
        '
        Me.UpdatedLabel.AutoSize = True
        Me.UpdatedLabel.Dock = System.Windows.Forms.DockStyle.Right
        Me.UpdatedLabel.Font = New System.Drawing.Font("Arial", 7.2!)
        Me.UpdatedLabel.ForeColor = System.Drawing.Color.Gray
        Me.UpdatedLabel.Location = New System.Drawing.Point(804, 0)
        Me.UpdatedLabel.Name = "UpdatedLabel"
        Me.UpdatedLabel.Size = New System.Drawing.Size(96, 35)
        Me.UpdatedLabel.TabIndex = 1
        Me.UpdatedLabel.Text = "Last updated:"
        Me.UpdatedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panHeaderTextbox
        '
        Me.panHeaderTextbox.BackColor = System.Drawing.Color.CornflowerBlue
        Me.panHeaderTextbox.Controls.Add(Me.TitleTextBox)
        Me.panHeaderTextbox.Dock = System.Windows.Forms.DockStyle.Top
        Me.panHeaderTextbox.Location = New System.Drawing.Point(0, 86)
        Me.panHeaderTextbox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.panHeaderTextbox.Name = "panHeaderTextbox"
        Me.panHeaderTextbox.Padding = New System.Windows.Forms.Padding(9, 10, 9, 10)
        Me.panHeaderTextbox.Size = New System.Drawing.Size(903, 46)
        Me.panHeaderTextbox.TabIndex = 1
        '
        'TitleTextBox
        '
        Me.TitleTextBox.AcceptsReturn = True
        Me.TitleTextBox.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TitleTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TitleTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleTextBox.Font = New System.Drawing.Font("Verdana", 10.8!, System.Drawing.FontStyle.Bold)
        Me.TitleTextBox.ForeColor = System.Drawing.Color.White
        Me.TitleTextBox.Location = New System.Drawing.Point(9, 10)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(6)
        Me.TitleTextBox.MaxLength = 0
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.ReadOnly = True
        Me.TitleTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleTextBox.Size = New System.Drawing.Size(885, 27)
        Me.TitleTextBox.TabIndex = 14
        '
        'PanelHeaderTool
        '
        Me.PanelHeaderTool.Controls.Add(Me.HeaderToolTable)
        Me.PanelHeaderTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeaderTool.Location = New System.Drawing.Point(0, 40)
        Me.PanelHeaderTool.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PanelHeaderTool.Name = "PanelHeaderTool"
        Me.PanelHeaderTool.Size = New System.Drawing.Size(903, 46)
        Me.PanelHeaderTool.TabIndex = 1
        '
        'HeaderToolTable
        '
        Me.HeaderToolTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderToolTable.ColumnCount = 6
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 225.0!))
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.HeaderToolTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.HeaderToolTable.Controls.Add(Me.CategoryCombo, 5, 0)
        Me.HeaderToolTable.Controls.Add(Me.FindButton, 4, 0)
        Me.HeaderToolTable.Controls.Add(Me.FindTextBox, 3, 0)
        Me.HeaderToolTable.Controls.Add(Me.FindLabel, 2, 0)
        Me.HeaderToolTable.Controls.Add(Me.cmdPrint, 1, 0)
        Me.HeaderToolTable.Controls.Add(Me.picDP, 0, 0)
        Me.HeaderToolTable.Location = New System.Drawing.Point(0, 0)
        Me.HeaderToolTable.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.HeaderToolTable.Name = "HeaderToolTable"
        Me.HeaderToolTable.RowCount = 1
        Me.HeaderToolTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.HeaderToolTable.Size = New System.Drawing.Size(903, 46)
        Me.HeaderToolTable.TabIndex = 2
        '
        'CategoryCombo
        '
        Me.CategoryCombo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CategoryCombo.BackColor = System.Drawing.SystemColors.Menu
        Me.CategoryCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.CategoryCombo.Enabled = False
        Me.CategoryCombo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CategoryCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CategoryCombo.Location = New System.Drawing.Point(661, 8)
        Me.CategoryCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryCombo.Size = New System.Drawing.Size(238, 30)
        Me.CategoryCombo.TabIndex = 17
        '
        'FindButton
        '
        Me.FindButton.BackColor = System.Drawing.Color.Transparent
        Me.FindButton.BackgroundImage = Global.Dralano.My.Resources.Resources.find1_54
        Me.FindButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FindButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.FindButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.FindButton.FlatAppearance.BorderSize = 0
        Me.FindButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FindButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FindButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FindButton.Location = New System.Drawing.Point(491, 5)
        Me.FindButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FindButton.Size = New System.Drawing.Size(33, 36)
        Me.FindButton.TabIndex = 7
        Me.FindButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FindButton.UseVisualStyleBackColor = False
        '
        'FindTextBox
        '
        Me.FindTextBox.AcceptsReturn = True
        Me.FindTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FindTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FindTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FindTextBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FindTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FindTextBox.Location = New System.Drawing.Point(266, 9)
        Me.FindTextBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FindTextBox.MaxLength = 0
        Me.FindTextBox.Name = "FindTextBox"
        Me.FindTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FindTextBox.Size = New System.Drawing.Size(217, 27)
        Me.FindTextBox.TabIndex = 6
        '
        'FindLabel
        '
        Me.FindLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FindLabel.AutoSize = True
        Me.FindLabel.Location = New System.Drawing.Point(215, 13)
        Me.FindLabel.Name = "FindLabel"
        Me.FindLabel.Size = New System.Drawing.Size(44, 20)
        Me.FindLabel.TabIndex = 19
        Me.FindLabel.Tag = ""
        Me.FindLabel.Text = "Find:"
        Me.FindLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrint.BackgroundImage = Global.Dralano.My.Resources.Resources.print24
        Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.FlatAppearance.BorderSize = 0
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPrint.Location = New System.Drawing.Point(144, 6)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(4, 5, 36, 5)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(32, 34)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Visible = False
        '
        'picDP
        '
        Me.picDP.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDP.BackgroundImage = Global.Dralano.My.Resources.Resources.lock64_lgrey
        Me.picDP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picDP.Location = New System.Drawing.Point(3, 7)
        Me.picDP.Name = "picDP"
        Me.picDP.Size = New System.Drawing.Size(134, 32)
        Me.picDP.TabIndex = 20
        Me.picDP.TabStop = False
        '
        'DetailPanel
        '
        Me.DetailPanel.Controls.Add(Me.tlpDetailTop)
        Me.DetailPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.DetailPanel.Location = New System.Drawing.Point(0, 0)
        Me.DetailPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Size = New System.Drawing.Size(903, 40)
        Me.DetailPanel.TabIndex = 0
        '
        'tlpDetailTop
        '
        Me.tlpDetailTop.BackColor = System.Drawing.Color.Transparent
        Me.tlpDetailTop.ColumnCount = 4
        Me.tlpDetailTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tlpDetailTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDetailTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDetailTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.tlpDetailTop.Controls.Add(Me.ArchiveButton, 1, 0)
        Me.tlpDetailTop.Controls.Add(Me.AddButton, 3, 0)
        Me.tlpDetailTop.Controls.Add(Me.EditButton, 2, 0)
        Me.tlpDetailTop.Controls.Add(Me.DeleteButton, 0, 0)
        Me.tlpDetailTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDetailTop.Location = New System.Drawing.Point(0, 0)
        Me.tlpDetailTop.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.tlpDetailTop.Name = "tlpDetailTop"
        Me.tlpDetailTop.RowCount = 1
        Me.tlpDetailTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpDetailTop.Size = New System.Drawing.Size(903, 40)
        Me.tlpDetailTop.TabIndex = 1
        '
        'ArchiveButton
        '
        Me.ArchiveButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ArchiveButton.AutoSize = True
        Me.ArchiveButton.BackColor = System.Drawing.Color.Transparent
        Me.ArchiveButton.BackgroundImage = Global.Dralano.My.Resources.Resources.archive20
        Me.ArchiveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ArchiveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ArchiveButton.FlatAppearance.BorderSize = 0
        Me.ArchiveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ArchiveButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ArchiveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ArchiveButton.Location = New System.Drawing.Point(59, 5)
        Me.ArchiveButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.ArchiveButton.Name = "ArchiveButton"
        Me.ArchiveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ArchiveButton.Size = New System.Drawing.Size(32, 30)
        Me.ArchiveButton.TabIndex = 8
        Me.ArchiveButton.Tag = "btn_archive"
        Me.Tips.SetToolTip(Me.ArchiveButton, "Archive")
        Me.ArchiveButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AddButton.AutoSize = True
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = Global.Dralano.My.Resources.Resources.add32
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Location = New System.Drawing.Point(852, 9)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(9)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(42, 22)
        Me.AddButton.TabIndex = 6
        Me.AddButton.Tag = "btn_new"
        Me.Tips.SetToolTip(Me.AddButton, "Add new...")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'EditButton
        '
        Me.EditButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImage = Global.Dralano.My.Resources.Resources.edit20
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Location = New System.Drawing.Point(791, 5)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditButton.Size = New System.Drawing.Size(32, 30)
        Me.EditButton.TabIndex = 3
        Me.EditButton.Tag = ""
        Me.Tips.SetToolTip(Me.EditButton, "Edit")
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = Global.Dralano.My.Resources.Resources.garbage20
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(9, 5)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(32, 30)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Tag = ""
        Me.Tips.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'cmenuRtf
        '
        Me.cmenuRtf.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmenuRtf.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmCut, Me.cmCopy, Me.cmPaste})
        Me.cmenuRtf.Name = "cmenuRtf"
        Me.cmenuRtf.Size = New System.Drawing.Size(189, 94)
        '
        'cmCut
        '
        Me.cmCut.Name = "cmCut"
        Me.cmCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.cmCut.Size = New System.Drawing.Size(188, 30)
        Me.cmCut.Text = "Cut"
        '
        'cmCopy
        '
        Me.cmCopy.Name = "cmCopy"
        Me.cmCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmCopy.Size = New System.Drawing.Size(188, 30)
        Me.cmCopy.Text = "Copy"
        '
        'cmPaste
        '
        Me.cmPaste.Name = "cmPaste"
        Me.cmPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.cmPaste.Size = New System.Drawing.Size(188, 30)
        Me.cmPaste.Text = "Paste"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.NoteTab)
        Me.MainTabs.Controls.Add(Me.FilesTab)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.MainTabs.Location = New System.Drawing.Point(340, 0)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(917, 720)
        Me.MainTabs.TabIndex = 1
        '
        'NoteTab
        '
        Me.NoteTab.Controls.Add(Me.PanelContent)
        Me.NoteTab.Location = New System.Drawing.Point(4, 29)
        Me.NoteTab.Name = "NoteTab"
        Me.NoteTab.Padding = New System.Windows.Forms.Padding(3)
        Me.NoteTab.Size = New System.Drawing.Size(909, 687)
        Me.NoteTab.TabIndex = 0
        Me.NoteTab.Text = "Note"
        Me.NoteTab.UseVisualStyleBackColor = True
        '
        'FilesTab
        '
        Me.FilesTab.Controls.Add(Me.FilesView)
        Me.FilesTab.Location = New System.Drawing.Point(4, 29)
        Me.FilesTab.Name = "FilesTab"
        Me.FilesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FilesTab.Size = New System.Drawing.Size(909, 687)
        Me.FilesTab.TabIndex = 1
        Me.FilesTab.Text = "Files"
        Me.FilesTab.UseVisualStyleBackColor = True
        '
        'FilesView
        '
        Me.FilesView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilesView.Location = New System.Drawing.Point(3, 3)
        Me.FilesView.Name = "FilesView"
        Me.FilesView.Size = New System.Drawing.Size(903, 681)
        Me.FilesView.TabIndex = 0
        '
        'NotesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1257, 720)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.PanelLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "NotesForm"
        Me.Tag = "NOTES"
        Me.Text = "Notes"
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        Me.BrowserPanel.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.panHeaderTextbox.ResumeLayout(False)
        Me.panHeaderTextbox.PerformLayout()
        Me.PanelHeaderTool.ResumeLayout(False)
        Me.HeaderToolTable.ResumeLayout(False)
        Me.HeaderToolTable.PerformLayout()
        CType(Me.picDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailPanel.ResumeLayout(False)
        Me.tlpDetailTop.ResumeLayout(False)
        Me.tlpDetailTop.PerformLayout()
        Me.cmenuRtf.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.NoteTab.ResumeLayout(False)
        Me.FilesTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelLeft As Panel
    Friend WithEvents PanelContent As Panel
    Friend WithEvents DetailPanel As Panel
    Friend WithEvents tlpDetailTop As TableLayoutPanel
    Public WithEvents DeleteButton As Button
    Public WithEvents EditButton As Button
    Friend WithEvents panHeaderTextbox As Panel
    Friend WithEvents PanelHeaderTool As Panel
    Friend WithEvents HeaderToolTable As TableLayoutPanel
    Public WithEvents CategoryCombo As ComboBox
    Public WithEvents FindTextBox As TextBox
    Public WithEvents FindButton As Button
    Public WithEvents cmdPrint As Button
    Friend WithEvents FindLabel As Label
    Public WithEvents TitleTextBox As TextBox
    Friend WithEvents NoteList As ListView
    Friend WithEvents TitleColumn As ColumnHeader
    Friend WithEvents BrowserPanel As Panel
    Friend WithEvents NoteBrowser As HtmlBrowser
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents CreatedLabel As Label
    Friend WithEvents UpdatedLabel As Label
    Public WithEvents AddButton As Button
    Friend WithEvents Tips As ToolTip
    Friend WithEvents picDP As PictureBox
    Friend WithEvents cmenuRtf As ContextMenuStrip
    Friend WithEvents cmCut As ToolStripMenuItem
    Friend WithEvents cmCopy As ToolStripMenuItem
    Friend WithEvents cmPaste As ToolStripMenuItem
    Public WithEvents ArchiveButton As Button
    Friend WithEvents MainTabs As TabControl
    Friend WithEvents NoteTab As TabPage
    Friend WithEvents FilesTab As TabPage
    Friend WithEvents FilesView As FileManagerPanel
End Class
