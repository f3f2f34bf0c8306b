<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CustomerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerForm))
        Me.LoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ActionToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.IconImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.EditButton = New System.Windows.Forms.Button()
        Me.AddConsultButton = New System.Windows.Forms.Button()
        Me.AddPlanningButton = New System.Windows.Forms.Button()
        Me.EditRowButton = New System.Windows.Forms.Button()
        Me.DeleteRowButton = New System.Windows.Forms.Button()
        Me.AddServiceButton = New System.Windows.Forms.Button()
        Me.DeleteRecordButton = New System.Windows.Forms.Button()
        Me.cmdAddContact = New System.Windows.Forms.Button()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.ContactSelectPanel = New System.Windows.Forms.Panel()
        Me.ContactComboBox = New System.Windows.Forms.ComboBox()
        Me.YearComboBox = New System.Windows.Forms.ComboBox()
        Me.ShowAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.LeftSplitter = New System.Windows.Forms.SplitContainer()
        Me.DateListView = New System.Windows.Forms.ListView()
        Me.ShortDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.KeyDateColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ConsultHeaderPanel = New System.Windows.Forms.Panel()
        Me.ConsultationsLabel = New System.Windows.Forms.Label()
        Me.ConsultationListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PlanningHeaderPanel = New System.Windows.Forms.Panel()
        Me.PlanningLabel = New System.Windows.Forms.Label()
        Me.RowActionsPanel = New System.Windows.Forms.Panel()
        Me.RightSplitter = New System.Windows.Forms.SplitContainer()
        Me.DetailPanel = New System.Windows.Forms.Panel()
        Me.NoteContainerPanel = New System.Windows.Forms.Panel()
        Me.NoteBrowser = New HtmlBrowser()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.DetailToolbarPanel = New System.Windows.Forms.Panel()
        Me.SelectedDateLabel = New System.Windows.Forms.Label()
        Me.ConsultDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ServicesHostPanel = New System.Windows.Forms.Panel()
        Me.ServiceGrid = New Dralano.FileManagerPanel()
        Me.ServicesContainer = New System.Windows.Forms.Panel()
        Me.ServiceListView = New System.Windows.Forms.ListView()
        Me.DateColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ItemColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PriceColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FlagColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PaidColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ServicesHeaderPanel = New System.Windows.Forms.Panel()
        Me.ServicesLabel = New System.Windows.Forms.Label()
        Me.ButtonBarPanel = New System.Windows.Forms.Panel()
        Me.ItemContextMenu.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.ContactSelectPanel.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        CType(Me.LeftSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeftSplitter.Panel1.SuspendLayout()
        Me.LeftSplitter.Panel2.SuspendLayout()
        Me.LeftSplitter.SuspendLayout()
        Me.ConsultHeaderPanel.SuspendLayout()
        Me.PlanningHeaderPanel.SuspendLayout()
        Me.RowActionsPanel.SuspendLayout()
        CType(Me.RightSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RightSplitter.Panel1.SuspendLayout()
        Me.RightSplitter.Panel2.SuspendLayout()
        Me.RightSplitter.SuspendLayout()
        Me.DetailPanel.SuspendLayout()
        Me.NoteContainerPanel.SuspendLayout()
        Me.DetailToolbarPanel.SuspendLayout()
        Me.ServicesHostPanel.SuspendLayout()
        Me.ServicesContainer.SuspendLayout()
        Me.TotalPanel.SuspendLayout()
        Me.ServicesHeaderPanel.SuspendLayout()
        Me.ButtonBarPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImage = My.Resources.Resources.ok20green
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OkButton.Location = New System.Drawing.Point(1145, 5)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Padding = New System.Windows.Forms.Padding(3)
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(57, 31)
        Me.OkButton.TabIndex = 0
        Me.ActionToolTip.SetToolTip(Me.OkButton, "OK")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImage = My.Resources.Resources.cancel16
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancelButton.Location = New System.Drawing.Point(5, 5)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Padding = New System.Windows.Forms.Padding(3)
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(55, 31)
        Me.CancelButton.TabIndex = 1
        Me.ActionToolTip.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'IconImages
        '
        Me.IconImages.ImageStream = CType(resources.GetObject("c2638.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        Me.IconImages.Images.SetKeyName(0, "edit16.png")
        Me.IconImages.Images.SetKeyName(1, "delete16.png")
        Me.IconImages.Images.SetKeyName(2, "add16.png")
        Me.IconImages.Images.SetKeyName(3, "add24.png")
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.EditMenuItem, Me.SaveMenuItem, Me.RenameMenuItem, Me.FirstSeparator, Me.DownloadMenuItem, Me.UploadMenuItem, Me.SecondSeparator, Me.RemoveLocalMenuItem, Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "ItemContextMenu"
        Me.ItemContextMenu.Size = New System.Drawing.Size(278, 256)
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
        Me.EditMenuItem.Visible = False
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
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.Color.Transparent
        Me.EditButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Image = My.Resources.Resources.edit20
        Me.EditButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EditButton.Location = New System.Drawing.Point(259, 5)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(9)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditButton.Size = New System.Drawing.Size(50, 35)
        Me.EditButton.TabIndex = 17
        Me.HintToolTip.SetToolTip(Me.EditButton, "Edit")
        Me.EditButton.UseVisualStyleBackColor = False
        Me.EditButton.Visible = False
        '
        'AddConsultButton
        '
        Me.AddConsultButton.AutoSize = True
        Me.AddConsultButton.BackColor = System.Drawing.Color.Navy
        Me.AddConsultButton.BackgroundImage = My.Resources.Resources.add16
        Me.AddConsultButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddConsultButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddConsultButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddConsultButton.FlatAppearance.BorderSize = 0
        Me.AddConsultButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddConsultButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddConsultButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddConsultButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddConsultButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddConsultButton.Location = New System.Drawing.Point(152, 0)
        Me.AddConsultButton.Name = "AddConsultButton"
        Me.AddConsultButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddConsultButton.Size = New System.Drawing.Size(25, 28)
        Me.AddConsultButton.TabIndex = 7
        Me.AddConsultButton.Tag = ""
        Me.HintToolTip.SetToolTip(Me.AddConsultButton, "Add new")
        Me.AddConsultButton.UseVisualStyleBackColor = False
        '
        'AddPlanningButton
        '
        Me.AddPlanningButton.AutoSize = True
        Me.AddPlanningButton.BackColor = System.Drawing.Color.Navy
        Me.AddPlanningButton.BackgroundImage = My.Resources.Resources.add16
        Me.AddPlanningButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddPlanningButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddPlanningButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddPlanningButton.FlatAppearance.BorderSize = 0
        Me.AddPlanningButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddPlanningButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddPlanningButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddPlanningButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPlanningButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddPlanningButton.Location = New System.Drawing.Point(152, 0)
        Me.AddPlanningButton.Name = "AddPlanningButton"
        Me.AddPlanningButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddPlanningButton.Size = New System.Drawing.Size(25, 28)
        Me.AddPlanningButton.TabIndex = 7
        Me.AddPlanningButton.Tag = ""
        Me.HintToolTip.SetToolTip(Me.AddPlanningButton, "Add new")
        Me.AddPlanningButton.UseVisualStyleBackColor = False
        '
        'EditRowButton
        '
        Me.EditRowButton.BackColor = System.Drawing.Color.Transparent
        Me.EditRowButton.BackgroundImage = My.Resources.Resources.edit16
        Me.EditRowButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.EditRowButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditRowButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.EditRowButton.FlatAppearance.BorderSize = 0
        Me.EditRowButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditRowButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.EditRowButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditRowButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.EditRowButton.Location = New System.Drawing.Point(0, 0)
        Me.EditRowButton.Margin = New System.Windows.Forms.Padding(9)
        Me.EditRowButton.Name = "EditRowButton"
        Me.EditRowButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditRowButton.Size = New System.Drawing.Size(18, 21)
        Me.EditRowButton.TabIndex = 19
        Me.HintToolTip.SetToolTip(Me.EditRowButton, "Edit")
        Me.EditRowButton.UseVisualStyleBackColor = False
        '
        'DeleteRowButton
        '
        Me.DeleteRowButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteRowButton.BackgroundImage = My.Resources.Resources.garbage16
        Me.DeleteRowButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.DeleteRowButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteRowButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.DeleteRowButton.FlatAppearance.BorderSize = 0
        Me.DeleteRowButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteRowButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteRowButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteRowButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DeleteRowButton.Location = New System.Drawing.Point(24, 0)
        Me.DeleteRowButton.Margin = New System.Windows.Forms.Padding(9)
        Me.DeleteRowButton.Name = "DeleteRowButton"
        Me.DeleteRowButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteRowButton.Size = New System.Drawing.Size(18, 21)
        Me.DeleteRowButton.TabIndex = 18
        Me.HintToolTip.SetToolTip(Me.DeleteRowButton, "Edit")
        Me.DeleteRowButton.UseVisualStyleBackColor = False
        '
        'AddServiceButton
        '
        Me.AddServiceButton.AutoSize = True
        Me.AddServiceButton.BackColor = System.Drawing.Color.Navy
        Me.AddServiceButton.BackgroundImage = My.Resources.Resources.add16
        Me.AddServiceButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddServiceButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddServiceButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.AddServiceButton.FlatAppearance.BorderSize = 0
        Me.AddServiceButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.AddServiceButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AddServiceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddServiceButton.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddServiceButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddServiceButton.Location = New System.Drawing.Point(625, 0)
        Me.AddServiceButton.Name = "AddServiceButton"
        Me.AddServiceButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddServiceButton.Size = New System.Drawing.Size(25, 28)
        Me.AddServiceButton.TabIndex = 7
        Me.AddServiceButton.Tag = ""
        Me.HintToolTip.SetToolTip(Me.AddServiceButton, "Add new")
        Me.AddServiceButton.UseVisualStyleBackColor = False
        '
        'DeleteRecordButton
        '
        Me.DeleteRecordButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteRecordButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteRecordButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteRecordButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.DeleteRecordButton.FlatAppearance.BorderSize = 0
        Me.DeleteRecordButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteRecordButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteRecordButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteRecordButton.Image = My.Resources.Resources.garbage20
        Me.DeleteRecordButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DeleteRecordButton.Location = New System.Drawing.Point(1134, 5)
        Me.DeleteRecordButton.Margin = New System.Windows.Forms.Padding(9)
        Me.DeleteRecordButton.Name = "DeleteRecordButton"
        Me.DeleteRecordButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteRecordButton.Size = New System.Drawing.Size(53, 32)
        Me.DeleteRecordButton.TabIndex = 225
        Me.HintToolTip.SetToolTip(Me.DeleteRecordButton, "Edit")
        Me.DeleteRecordButton.UseVisualStyleBackColor = False
        Me.DeleteRecordButton.Visible = False
        '
        'cmdAddContact
        '
        Me.cmdAddContact.AutoSize = True
        Me.cmdAddContact.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddContact.BackgroundImage = My.Resources.Resources.add16
        Me.cmdAddContact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAddContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddContact.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdAddContact.FlatAppearance.BorderSize = 0
        Me.cmdAddContact.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdAddContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAddContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddContact.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddContact.Location = New System.Drawing.Point(624, 0)
        Me.cmdAddContact.Name = "cmdAddContact"
        Me.cmdAddContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddContact.Size = New System.Drawing.Size(25, 36)
        Me.cmdAddContact.TabIndex = 33
        Me.cmdAddContact.Tag = ""
        Me.HintToolTip.SetToolTip(Me.cmdAddContact, "Add new")
        Me.cmdAddContact.UseVisualStyleBackColor = False
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.ContactSelectPanel)
        Me.HeaderPanel.Controls.Add(Me.ShowAllCheckBox)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(1384, 55)
        Me.HeaderPanel.TabIndex = 219
        '
        'ContactSelectPanel
        '
        Me.ContactSelectPanel.BackColor = System.Drawing.Color.Transparent
        Me.ContactSelectPanel.Controls.Add(Me.cmdAddContact)
        Me.ContactSelectPanel.Controls.Add(Me.ContactComboBox)
        Me.ContactSelectPanel.Controls.Add(Me.YearComboBox)
        Me.ContactSelectPanel.Location = New System.Drawing.Point(12, 10)
        Me.ContactSelectPanel.Name = "ContactSelectPanel"
        Me.ContactSelectPanel.Size = New System.Drawing.Size(649, 36)
        Me.ContactSelectPanel.TabIndex = 229
        '
        'ContactComboBox
        '
        Me.ContactComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ContactComboBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.ContactComboBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactComboBox.FormattingEnabled = True
        Me.ContactComboBox.Location = New System.Drawing.Point(0, 0)
        Me.ContactComboBox.Name = "ContactComboBox"
        Me.ContactComboBox.Size = New System.Drawing.Size(391, 30)
        Me.ContactComboBox.Sorted = True
        Me.ContactComboBox.TabIndex = 32
        '
        'YearComboBox
        '
        Me.YearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.YearComboBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YearComboBox.ForeColor = System.Drawing.Color.DarkGray
        Me.YearComboBox.FormattingEnabled = True
        Me.YearComboBox.Location = New System.Drawing.Point(413, 0)
        Me.YearComboBox.Name = "YearComboBox"
        Me.YearComboBox.Size = New System.Drawing.Size(183, 30)
        Me.YearComboBox.TabIndex = 31
        '
        'ShowAllCheckBox
        '
        Me.ShowAllCheckBox.AutoSize = True
        Me.ShowAllCheckBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.ShowAllCheckBox.Font = New System.Drawing.Font("Symbol", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ShowAllCheckBox.Location = New System.Drawing.Point(1325, 0)
        Me.ShowAllCheckBox.Name = "ShowAllCheckBox"
        Me.ShowAllCheckBox.Size = New System.Drawing.Size(59, 55)
        Me.ShowAllCheckBox.TabIndex = 227
        Me.ShowAllCheckBox.Text = "S  "
        Me.ShowAllCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ShowAllCheckBox.UseVisualStyleBackColor = True
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.LeftSplitter)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 55)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(177, 789)
        Me.LeftPanel.TabIndex = 220
        '
        'LeftSplitter
        '
        Me.LeftSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftSplitter.Location = New System.Drawing.Point(0, 0)
        Me.LeftSplitter.Name = "LeftSplitter"
        Me.LeftSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'LeftSplitter.Panel1
        '
        Me.LeftSplitter.Panel1.Controls.Add(Me.DateListView)
        Me.LeftSplitter.Panel1.Controls.Add(Me.ConsultHeaderPanel)
        '
        'LeftSplitter.Panel2
        '
        Me.LeftSplitter.Panel2.Controls.Add(Me.ConsultationListView)
        Me.LeftSplitter.Panel2.Controls.Add(Me.PlanningHeaderPanel)
        Me.LeftSplitter.Size = New System.Drawing.Size(177, 789)
        Me.LeftSplitter.SplitterDistance = 455
        Me.LeftSplitter.TabIndex = 2
        Me.LeftSplitter.Visible = False
        '
        'DateListView
        '
        Me.DateListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DateListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ShortDate, Me.KeyDateColumn})
        Me.DateListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateListView.FullRowSelect = True
        Me.DateListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.DateListView.HideSelection = False
        Me.DateListView.Location = New System.Drawing.Point(0, 28)
        Me.DateListView.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.DateListView.MultiSelect = False
        Me.DateListView.Name = "DateListView"
        Me.DateListView.Size = New System.Drawing.Size(177, 427)
        Me.DateListView.TabIndex = 3
        Me.DateListView.UseCompatibleStateImageBehavior = False
        Me.DateListView.View = System.Windows.Forms.View.Details
        '
        'ShortDate
        '
        Me.ShortDate.Width = 116
        '
        'KeyDateColumn
        '
        Me.KeyDateColumn.Width = 0
        '
        'ConsultHeaderPanel
        '
        Me.ConsultHeaderPanel.BackColor = System.Drawing.Color.Navy
        Me.ConsultHeaderPanel.Controls.Add(Me.ConsultationsLabel)
        Me.ConsultHeaderPanel.Controls.Add(Me.AddConsultButton)
        Me.ConsultHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConsultHeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.ConsultHeaderPanel.Name = "ConsultHeaderPanel"
        Me.ConsultHeaderPanel.Size = New System.Drawing.Size(177, 28)
        Me.ConsultHeaderPanel.TabIndex = 2
        '
        'ConsultationsLabel
        '
        Me.ConsultationsLabel.AutoSize = True
        Me.ConsultationsLabel.BackColor = System.Drawing.Color.Transparent
        Me.ConsultationsLabel.ForeColor = System.Drawing.Color.White
        Me.ConsultationsLabel.Location = New System.Drawing.Point(3, 3)
        Me.ConsultationsLabel.Name = "ConsultationsLabel"
        Me.ConsultationsLabel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.ConsultationsLabel.Size = New System.Drawing.Size(108, 20)
        Me.ConsultationsLabel.TabIndex = 8
        Me.ConsultationsLabel.Text = "Consultations"
        '
        'ConsultationListView
        '
        Me.ConsultationListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ConsultationListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ConsultationListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConsultationListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConsultationListView.FullRowSelect = True
        Me.ConsultationListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ConsultationListView.HideSelection = False
        Me.ConsultationListView.Location = New System.Drawing.Point(0, 28)
        Me.ConsultationListView.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.ConsultationListView.MultiSelect = False
        Me.ConsultationListView.Name = "ConsultationListView"
        Me.ConsultationListView.Size = New System.Drawing.Size(177, 302)
        Me.ConsultationListView.TabIndex = 4
        Me.ConsultationListView.UseCompatibleStateImageBehavior = False
        Me.ConsultationListView.View = System.Windows.Forms.View.SmallIcon
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 116
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 0
        '
        'PlanningHeaderPanel
        '
        Me.PlanningHeaderPanel.BackColor = System.Drawing.Color.Navy
        Me.PlanningHeaderPanel.Controls.Add(Me.PlanningLabel)
        Me.PlanningHeaderPanel.Controls.Add(Me.AddPlanningButton)
        Me.PlanningHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PlanningHeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.PlanningHeaderPanel.Name = "PlanningHeaderPanel"
        Me.PlanningHeaderPanel.Size = New System.Drawing.Size(177, 28)
        Me.PlanningHeaderPanel.TabIndex = 3
        '
        'PlanningLabel
        '
        Me.PlanningLabel.AutoSize = True
        Me.PlanningLabel.BackColor = System.Drawing.Color.Transparent
        Me.PlanningLabel.ForeColor = System.Drawing.Color.White
        Me.PlanningLabel.Location = New System.Drawing.Point(3, 3)
        Me.PlanningLabel.Name = "PlanningLabel"
        Me.PlanningLabel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.PlanningLabel.Size = New System.Drawing.Size(72, 20)
        Me.PlanningLabel.TabIndex = 8
        Me.PlanningLabel.Text = "Planning"
        '
        'RowActionsPanel
        '
        Me.RowActionsPanel.BackColor = System.Drawing.Color.White
        Me.RowActionsPanel.Controls.Add(Me.EditRowButton)
        Me.RowActionsPanel.Controls.Add(Me.DeleteRowButton)
        Me.RowActionsPanel.Location = New System.Drawing.Point(604, 71)
        Me.RowActionsPanel.Name = "RowActionsPanel"
        Me.RowActionsPanel.Size = New System.Drawing.Size(42, 21)
        Me.RowActionsPanel.TabIndex = 5
        Me.RowActionsPanel.Visible = False
        '
        'RightSplitter
        '
        Me.RightSplitter.BackColor = System.Drawing.Color.White
        Me.RightSplitter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightSplitter.Location = New System.Drawing.Point(177, 55)
        Me.RightSplitter.Name = "RightSplitter"
        Me.RightSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'RightSplitter.Panel1
        '
        Me.RightSplitter.Panel1.Controls.Add(Me.DetailPanel)
        '
        'RightSplitter.Panel2
        '
        Me.RightSplitter.Panel2.Controls.Add(Me.ServicesHostPanel)
        Me.RightSplitter.Panel2.Controls.Add(Me.ServicesContainer)
        Me.RightSplitter.Panel2.Controls.Add(Me.ButtonBarPanel)
        Me.RightSplitter.Size = New System.Drawing.Size(1207, 789)
        Me.RightSplitter.SplitterDistance = 391
        Me.RightSplitter.TabIndex = 223
        Me.RightSplitter.Visible = False
        '
        'DetailPanel
        '
        Me.DetailPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DetailPanel.Controls.Add(Me.NoteContainerPanel)
        Me.DetailPanel.Controls.Add(Me.DetailToolbarPanel)
        Me.DetailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailPanel.Location = New System.Drawing.Point(0, 0)
        Me.DetailPanel.Name = "DetailPanel"
        Me.DetailPanel.Padding = New System.Windows.Forms.Padding(10)
        Me.DetailPanel.Size = New System.Drawing.Size(1207, 391)
        Me.DetailPanel.TabIndex = 229
        '
        'NoteContainerPanel
        '
        Me.NoteContainerPanel.BackColor = System.Drawing.Color.White
        Me.NoteContainerPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoteContainerPanel.Controls.Add(Me.NoteBrowser)
        Me.NoteContainerPanel.Controls.Add(Me.NoteTextBox)
        Me.NoteContainerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteContainerPanel.Location = New System.Drawing.Point(10, 57)
        Me.NoteContainerPanel.Name = "NoteContainerPanel"
        Me.NoteContainerPanel.Padding = New System.Windows.Forms.Padding(15)
        Me.NoteContainerPanel.Size = New System.Drawing.Size(1187, 324)
        Me.NoteContainerPanel.TabIndex = 230
        '
        'NoteBrowser
        '
        Me.NoteBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteBrowser.Location = New System.Drawing.Point(15, 15)
        Me.NoteBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.NoteBrowser.Name = "NoteBrowser"
        Me.NoteBrowser.Size = New System.Drawing.Size(1155, 292)
        Me.NoteBrowser.TabIndex = 230
        Me.NoteBrowser.Visible = False
        '
        'NoteTextBox
        '
        Me.NoteTextBox.BackColor = System.Drawing.Color.White
        Me.NoteTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NoteTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(15, 15)
        Me.NoteTextBox.Margin = New System.Windows.Forms.Padding(100, 10, 10, 10)
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NoteTextBox.Size = New System.Drawing.Size(1155, 292)
        Me.NoteTextBox.TabIndex = 229
        '
        'DetailToolbarPanel
        '
        Me.DetailToolbarPanel.Controls.Add(Me.SelectedDateLabel)
        Me.DetailToolbarPanel.Controls.Add(Me.ConsultDatePicker)
        Me.DetailToolbarPanel.Controls.Add(Me.DeleteRecordButton)
        Me.DetailToolbarPanel.Controls.Add(Me.EditButton)
        Me.DetailToolbarPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.DetailToolbarPanel.Location = New System.Drawing.Point(10, 10)
        Me.DetailToolbarPanel.Name = "DetailToolbarPanel"
        Me.DetailToolbarPanel.Padding = New System.Windows.Forms.Padding(10, 5, 0, 10)
        Me.DetailToolbarPanel.Size = New System.Drawing.Size(1187, 47)
        Me.DetailToolbarPanel.TabIndex = 228
        '
        'SelectedDateLabel
        '
        Me.SelectedDateLabel.AutoSize = True
        Me.SelectedDateLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.SelectedDateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedDateLabel.Location = New System.Drawing.Point(183, 5)
        Me.SelectedDateLabel.Name = "SelectedDateLabel"
        Me.SelectedDateLabel.Size = New System.Drawing.Size(54, 25)
        Me.SelectedDateLabel.TabIndex = 226
        Me.SelectedDateLabel.Text = "date"
        Me.SelectedDateLabel.Visible = False
        '
        'ConsultDatePicker
        '
        Me.ConsultDatePicker.Checked = False
        Me.ConsultDatePicker.Dock = System.Windows.Forms.DockStyle.Left
        Me.ConsultDatePicker.Enabled = False
        Me.ConsultDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConsultDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ConsultDatePicker.Location = New System.Drawing.Point(10, 5)
        Me.ConsultDatePicker.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.ConsultDatePicker.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.ConsultDatePicker.Name = "ConsultDatePicker"
        Me.ConsultDatePicker.Size = New System.Drawing.Size(173, 30)
        Me.ConsultDatePicker.TabIndex = 224
        Me.ConsultDatePicker.Visible = False
        '
        'ServicesHostPanel
        '
        Me.ServicesHostPanel.Controls.Add(Me.ServiceGrid)
        Me.ServicesHostPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServicesHostPanel.Location = New System.Drawing.Point(660, 0)
        Me.ServicesHostPanel.Name = "ServicesHostPanel"
        Me.ServicesHostPanel.Padding = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me.ServicesHostPanel.Size = New System.Drawing.Size(547, 353)
        Me.ServicesHostPanel.TabIndex = 231
        '
        'ServiceGrid
        '
        Me.ServiceGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ServiceGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServiceGrid.Location = New System.Drawing.Point(10, 0)
        Me.ServiceGrid.Name = "ServiceGrid"
        Me.ServiceGrid.Size = New System.Drawing.Size(527, 348)
        Me.ServiceGrid.TabIndex = 0
        '
        'ServicesContainer
        '
        Me.ServicesContainer.Controls.Add(Me.RowActionsPanel)
        Me.ServicesContainer.Controls.Add(Me.ServiceListView)
        Me.ServicesContainer.Controls.Add(Me.TotalPanel)
        Me.ServicesContainer.Controls.Add(Me.ServicesHeaderPanel)
        Me.ServicesContainer.Dock = System.Windows.Forms.DockStyle.Left
        Me.ServicesContainer.Location = New System.Drawing.Point(0, 0)
        Me.ServicesContainer.Name = "ServicesContainer"
        Me.ServicesContainer.Padding = New System.Windows.Forms.Padding(10, 0, 0, 5)
        Me.ServicesContainer.Size = New System.Drawing.Size(660, 353)
        Me.ServicesContainer.TabIndex = 230
        '
        'ServiceListView
        '
        Me.ServiceListView.BackColor = System.Drawing.Color.White
        Me.ServiceListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ServiceListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DateColumn, Me.ItemColumn, Me.PriceColumn, Me.FlagColumn, Me.PaidColumn})
        Me.ServiceListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ServiceListView.FullRowSelect = True
        Me.ServiceListView.GridLines = True
        Me.ServiceListView.HideSelection = False
        Me.ServiceListView.Location = New System.Drawing.Point(10, 28)
        Me.ServiceListView.MultiSelect = False
        Me.ServiceListView.Name = "ServiceListView"
        Me.ServiceListView.Size = New System.Drawing.Size(650, 290)
        Me.ServiceListView.TabIndex = 231
        Me.ServiceListView.UseCompatibleStateImageBehavior = False
        Me.ServiceListView.View = System.Windows.Forms.View.Details
        '
        'DateColumn
        '
        Me.DateColumn.Text = "Date"
        Me.DateColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DateColumn.Width = 80
        '
        'ItemColumn
        '
        Me.ItemColumn.Text = "Item"
        Me.ItemColumn.Width = 360
        '
        'PriceColumn
        '
        Me.PriceColumn.Text = "Price"
        Me.PriceColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FlagColumn
        '
        Me.FlagColumn.Text = "F"
        Me.FlagColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.FlagColumn.Width = 30
        '
        'PaidColumn
        '
        Me.PaidColumn.Text = "P"
        Me.PaidColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PaidColumn.Width = 30
        '
        'TotalPanel
        '
        Me.TotalPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TotalPanel.Location = New System.Drawing.Point(10, 318)
        Me.TotalPanel.Name = "TotalPanel"
        Me.TotalPanel.Size = New System.Drawing.Size(650, 30)
        Me.TotalPanel.TabIndex = 230
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(437, 3)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(64, 25)
        Me.TotalLabel.TabIndex = 0
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ServicesHeaderPanel
        '
        Me.ServicesHeaderPanel.BackColor = System.Drawing.Color.Navy
        Me.ServicesHeaderPanel.Controls.Add(Me.ServicesLabel)
        Me.ServicesHeaderPanel.Controls.Add(Me.AddServiceButton)
        Me.ServicesHeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ServicesHeaderPanel.Location = New System.Drawing.Point(10, 0)
        Me.ServicesHeaderPanel.Name = "ServicesHeaderPanel"
        Me.ServicesHeaderPanel.Size = New System.Drawing.Size(650, 28)
        Me.ServicesHeaderPanel.TabIndex = 227
        '
        'ServicesLabel
        '
        Me.ServicesLabel.AutoSize = True
        Me.ServicesLabel.BackColor = System.Drawing.Color.Transparent
        Me.ServicesLabel.ForeColor = System.Drawing.Color.White
        Me.ServicesLabel.Location = New System.Drawing.Point(3, 3)
        Me.ServicesLabel.Name = "ServicesLabel"
        Me.ServicesLabel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.ServicesLabel.Size = New System.Drawing.Size(71, 20)
        Me.ServicesLabel.TabIndex = 8
        Me.ServicesLabel.Text = "Services"
        '
        'ButtonBarPanel
        '
        Me.ButtonBarPanel.Controls.Add(Me.OkButton)
        Me.ButtonBarPanel.Controls.Add(Me.CancelButton)
        Me.ButtonBarPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonBarPanel.Location = New System.Drawing.Point(0, 353)
        Me.ButtonBarPanel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.ButtonBarPanel.Name = "ButtonBarPanel"
        Me.ButtonBarPanel.Padding = New System.Windows.Forms.Padding(5)
        Me.ButtonBarPanel.Size = New System.Drawing.Size(1207, 41)
        Me.ButtonBarPanel.TabIndex = 219
        Me.ButtonBarPanel.Visible = False
        '
        'CustomerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1384, 844)
        Me.ControlBox = False
        Me.Controls.Add(Me.RightSplitter)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer"
        Me.ItemContextMenu.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ContactSelectPanel.ResumeLayout(False)
        Me.ContactSelectPanel.PerformLayout()
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftSplitter.Panel1.ResumeLayout(False)
        Me.LeftSplitter.Panel2.ResumeLayout(False)
        CType(Me.LeftSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeftSplitter.ResumeLayout(False)
        Me.ConsultHeaderPanel.ResumeLayout(False)
        Me.ConsultHeaderPanel.PerformLayout()
        Me.PlanningHeaderPanel.ResumeLayout(False)
        Me.PlanningHeaderPanel.PerformLayout()
        Me.RowActionsPanel.ResumeLayout(False)
        Me.RightSplitter.Panel1.ResumeLayout(False)
        Me.RightSplitter.Panel2.ResumeLayout(False)
        CType(Me.RightSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RightSplitter.ResumeLayout(False)
        Me.DetailPanel.ResumeLayout(False)
        Me.NoteContainerPanel.ResumeLayout(False)
        Me.NoteContainerPanel.PerformLayout()
        Me.DetailToolbarPanel.ResumeLayout(False)
        Me.DetailToolbarPanel.PerformLayout()
        Me.ServicesHostPanel.ResumeLayout(False)
        Me.ServicesContainer.ResumeLayout(False)
        Me.TotalPanel.ResumeLayout(False)
        Me.ServicesHeaderPanel.ResumeLayout(False)
        Me.ServicesHeaderPanel.PerformLayout()
        Me.ButtonBarPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LoadTimer As Timer
    Friend WithEvents ActionToolTip As ToolTip
    Friend WithEvents IconImages As ImageList
    Friend WithEvents ItemContextMenu As ContextMenuStrip
    Friend WithEvents ViewMenuItem As ToolStripMenuItem
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents RenameMenuItem As ToolStripMenuItem
    Friend WithEvents FirstSeparator As ToolStripSeparator
    Friend WithEvents DownloadMenuItem As ToolStripMenuItem
    Friend WithEvents UploadMenuItem As ToolStripMenuItem
    Friend WithEvents SecondSeparator As ToolStripSeparator
    Friend WithEvents RemoveLocalMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents LeftPanel As Panel
    Public WithEvents EditButton As Button
    Friend WithEvents LeftSplitter As SplitContainer
    Friend WithEvents DateListView As ListView
    Friend WithEvents ShortDate As ColumnHeader
    Friend WithEvents KeyDateColumn As ColumnHeader
    Friend WithEvents ConsultHeaderPanel As Panel
    Friend WithEvents ConsultationsLabel As Label
    Public WithEvents AddConsultButton As Button
    Friend WithEvents ConsultationListView As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents PlanningHeaderPanel As Panel
    Friend WithEvents PlanningLabel As Label
    Public WithEvents AddPlanningButton As Button
    Friend WithEvents RowActionsPanel As Panel
    Public WithEvents EditRowButton As Button
    Public WithEvents DeleteRowButton As Button
    Friend WithEvents RightSplitter As SplitContainer
    Friend WithEvents DetailPanel As Panel
    Friend WithEvents NoteTextBox As TextBox
    Friend WithEvents DetailToolbarPanel As Panel
    Friend WithEvents ConsultDatePicker As DateTimePicker
    Friend WithEvents ServicesHostPanel As Panel
    Friend WithEvents ServicesContainer As Panel
    Friend WithEvents ServicesHeaderPanel As Panel
    Friend WithEvents ServicesLabel As Label
    Public WithEvents AddServiceButton As Button
    Friend WithEvents ButtonBarPanel As Panel
    Public WithEvents OkButton As Button
    Public WithEvents CancelButton As Button
    Public WithEvents DeleteRecordButton As Button
    Friend WithEvents SelectedDateLabel As Label
    Friend WithEvents NoteContainerPanel As Panel
    Friend WithEvents ShowAllCheckBox As CheckBox
    Friend WithEvents ServiceGrid As FileManagerPanel
    Friend WithEvents ServiceListView As ListView
    Friend WithEvents ItemColumn As ColumnHeader
    Friend WithEvents FlagColumn As ColumnHeader
    Friend WithEvents PriceColumn As ColumnHeader
    Friend WithEvents PaidColumn As ColumnHeader
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents DateColumn As ColumnHeader
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ContactSelectPanel As Panel
    Friend WithEvents ContactComboBox As ComboBox
    Friend WithEvents YearComboBox As ComboBox
    Friend WithEvents NoteBrowser As HtmlBrowser
    Public WithEvents cmdAddContact As Button
End Class
