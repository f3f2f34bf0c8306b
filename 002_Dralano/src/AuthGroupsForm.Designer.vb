Partial Class AuthGroupsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthGroupsForm))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelPreview = New System.Windows.Forms.Panel()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.PanelCanvas = New System.Windows.Forms.Panel()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelSuffix = New System.Windows.Forms.Label()
        Me.LabelPadding = New System.Windows.Forms.Label()
        Me.LabelMode = New System.Windows.Forms.Label()
        Me.LabelHelpLink = New System.Windows.Forms.Label()
        Me.LabelDocsLink = New System.Windows.Forms.Label()
        Me.HeirLabel = New System.Windows.Forms.Label()
        Me.ValueLabel2 = New System.Windows.Forms.Label()
        Me.ValueLabel1 = New System.Windows.Forms.Label()
        Me.HiddenLabel2 = New System.Windows.Forms.Label()
        Me.HiddenLabel1 = New System.Windows.Forms.Label()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.DetailsPanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.LabelAboutLink = New System.Windows.Forms.Label()
        Me.CheckAutoSave = New System.Windows.Forms.CheckBox()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.FlagGrid = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.PanelStatus = New System.Windows.Forms.Panel()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.panAddTop2 = New System.Windows.Forms.Panel()
        Me.DeleteButton2 = New System.Windows.Forms.Button()
        Me.DragHandlePanel = New System.Windows.Forms.Panel()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.EntryList = New System.Windows.Forms.ListView()
        Me.colItem2 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPageFunctions = New System.Windows.Forms.TabPage()
        Me.PanelFooter = New System.Windows.Forms.Panel()
        Me.panEditLeft1 = New System.Windows.Forms.Panel()
        Me.PanelEditRight = New System.Windows.Forms.Panel()
        Me.RadioOptionA = New System.Windows.Forms.RadioButton()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.LabelHint = New System.Windows.Forms.Label()
        Me.RadioOptionC = New System.Windows.Forms.RadioButton()
        Me.NumericKeySize = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxKey = New System.Windows.Forms.TextBox()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.LabelIterations = New System.Windows.Forms.Label()
        Me.TextBoxIterations = New System.Windows.Forms.TextBox()
        Me.LabelSalt = New System.Windows.Forms.Label()
        Me.ComboAlgorithm = New System.Windows.Forms.ComboBox()
        Me.TextBoxSalt = New System.Windows.Forms.TextBox()
        Me.LabelOutput = New System.Windows.Forms.Label()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.TextBoxOutput = New System.Windows.Forms.TextBox()
        Me.LabelPrefix = New System.Windows.Forms.Label()
        Me.LabelCharset = New System.Windows.Forms.Label()
        Me.GridFunctions = New System.Windows.Forms.DataGridView()
        Me.colFunction = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colE = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colA = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colD = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LabelGridHint = New System.Windows.Forms.Label()
        Me.CheckUppercase = New System.Windows.Forms.CheckBox()
        Me.PanelGrid = New System.Windows.Forms.Panel()
        Me.cmdOK1 = New System.Windows.Forms.Button()
        Me.cmdEsc1 = New System.Windows.Forms.Button()
        Me.panAddTop1 = New System.Windows.Forms.Panel()
        Me.PanelToolbar = New System.Windows.Forms.Panel()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.ButtonMoveUp = New System.Windows.Forms.Button()
        Me.PanelList = New System.Windows.Forms.Panel()
        Me.ExistingList = New System.Windows.Forms.ListView()
        Me.colItem1 = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.PanelPreview.SuspendLayout
        Me.PanelCanvas.SuspendLayout
        Me.TabMain.SuspendLayout
        Me.TabPageSettings.SuspendLayout
        Me.DetailsPanel.SuspendLayout
        Me.BottomPanel.SuspendLayout
        CType(Me.FlagGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelStatus.SuspendLayout
        Me.panAddTop2.SuspendLayout
        Me.DragHandlePanel.SuspendLayout
        Me.SidePanel.SuspendLayout
        Me.TabPageFunctions.SuspendLayout
        Me.PanelFooter.SuspendLayout
        Me.panEditLeft1.SuspendLayout
        Me.PanelEditRight.SuspendLayout
        CType(Me.NumericKeySize,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GridFunctions,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelGrid.SuspendLayout
        Me.panAddTop1.SuspendLayout
        Me.PanelToolbar.SuspendLayout
        Me.PanelList.SuspendLayout
        Me.SuspendLayout
        '
        'PanelPreview
        '
        Me.PanelPreview.Controls.Add(Me.LabelStatus)
        Me.PanelPreview.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPreview.Location = New System.Drawing.Point(30, 30)
        Me.PanelPreview.Name = "PanelPreview"
        Me.PanelPreview.Size = New System.Drawing.Size(1267, 34)
        Me.PanelPreview.TabIndex = 55
        '
        'LabelStatus
        '
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(97, 0)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(993, 26)
        Me.LabelStatus.TabIndex = 0
        Me.LabelStatus.Text = "User Management"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelCanvas
        '
        Me.PanelCanvas.Controls.Add(Me.ButtonApply)
        Me.PanelCanvas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelCanvas.Location = New System.Drawing.Point(30, 776)
        Me.PanelCanvas.Name = "PanelCanvas"
        Me.PanelCanvas.Size = New System.Drawing.Size(1267, 48)
        Me.PanelCanvas.TabIndex = 56
        '
        'ButtonApply
        '
        Me.ButtonApply.BackColor = System.Drawing.Color.Transparent
        Me.ButtonApply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ButtonApply.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonApply.FlatAppearance.BorderSize = 0
        Me.ButtonApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonApply.Font = New System.Drawing.Font("Arial", 16!)
        Me.ButtonApply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ButtonApply.Location = New System.Drawing.Point(0, 0)
        Me.ButtonApply.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(61, 48)
        Me.ButtonApply.TabIndex = 53
        Me.ButtonApply.Text = "←"
        Me.ButtonApply.UseVisualStyleBackColor = false
        '
        'LabelSuffix
        '
        Me.LabelSuffix.BackColor = System.Drawing.Color.LightBlue
        Me.LabelSuffix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSuffix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSuffix.Location = New System.Drawing.Point(904, 124)
        Me.LabelSuffix.Name = "LabelSuffix"
        Me.LabelSuffix.Size = New System.Drawing.Size(66, 28)
        Me.LabelSuffix.TabIndex = 79
        Me.LabelSuffix.Text = "Write"
        Me.LabelSuffix.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.LabelSuffix, "Read/write permission for any official data (private data of other users excluded)")
        '
        'LabelPadding
        '
        Me.LabelPadding.BackColor = System.Drawing.Color.LightYellow
        Me.LabelPadding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPadding.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPadding.Location = New System.Drawing.Point(819, 124)
        Me.LabelPadding.Name = "LabelPadding"
        Me.LabelPadding.Size = New System.Drawing.Size(79, 28)
        Me.LabelPadding.TabIndex = 78
        Me.LabelPadding.Text = "Read"
        Me.LabelPadding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.LabelPadding, "Read permission for any official data (private data of other users excluded)")
        '
        'LabelMode
        '
        Me.LabelMode.BackColor = System.Drawing.Color.Aquamarine
        Me.LabelMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMode.Location = New System.Drawing.Point(629, 85)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.Size = New System.Drawing.Size(151, 40)
        Me.LabelMode.TabIndex = 73
        Me.LabelMode.Text = "Own Data"
        Me.LabelMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.LabelMode, "Read/write permissions for user's own data")
        '
        'LabelHelpLink
        '
        Me.LabelHelpLink.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelHelpLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelHelpLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHelpLink.Location = New System.Drawing.Point(872, 142)
        Me.LabelHelpLink.Name = "LabelHelpLink"
        Me.LabelHelpLink.Size = New System.Drawing.Size(66, 28)
        Me.LabelHelpLink.TabIndex = 61
        Me.LabelHelpLink.Text = "Write"
        Me.LabelHelpLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.LabelHelpLink, "Edit/Delete permission for any official data (private data of other users exclude"& _ 
        "d)")
        '
        'LabelDocsLink
        '
        Me.LabelDocsLink.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelDocsLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDocsLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDocsLink.Location = New System.Drawing.Point(787, 142)
        Me.LabelDocsLink.Name = "LabelDocsLink"
        Me.LabelDocsLink.Size = New System.Drawing.Size(79, 28)
        Me.LabelDocsLink.TabIndex = 60
        Me.LabelDocsLink.Text = "Read"
        Me.LabelDocsLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.LabelDocsLink, "Read permission for any official data (private data of other users excluded)")
        '
        'HeirLabel
        '
        Me.HeirLabel.BackColor = System.Drawing.Color.Aquamarine
        Me.HeirLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeirLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeirLabel.Location = New System.Drawing.Point(571, 96)
        Me.HeirLabel.Name = "HeirLabel"
        Me.HeirLabel.Size = New System.Drawing.Size(163, 42)
        Me.HeirLabel.TabIndex = 54
        Me.HeirLabel.Text = "Own Data"
        Me.HeirLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.HeirLabel, "Read/write permissions for user's own data")
        '
        'ValueLabel2
        '
        Me.ValueLabel2.BackColor = System.Drawing.Color.LightBlue
        Me.ValueLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ValueLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel2.Location = New System.Drawing.Point(715, 125)
        Me.ValueLabel2.Name = "ValueLabel2"
        Me.ValueLabel2.Size = New System.Drawing.Size(80, 32)
        Me.ValueLabel2.TabIndex = 82
        Me.ValueLabel2.Text = "Write"
        Me.ValueLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.ValueLabel2, "Read/write permission for any official data (private data of other users excluded"& _ 
        ")")
        '
        'ValueLabel1
        '
        Me.ValueLabel1.BackColor = System.Drawing.Color.LightYellow
        Me.ValueLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ValueLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel1.Location = New System.Drawing.Point(629, 124)
        Me.ValueLabel1.Name = "ValueLabel1"
        Me.ValueLabel1.Size = New System.Drawing.Size(80, 32)
        Me.ValueLabel1.TabIndex = 81
        Me.ValueLabel1.Text = "Read"
        Me.ValueLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.ValueLabel1, "Read permission for any official data (private data of other users excluded)")
        '
        'HiddenLabel2
        '
        Me.HiddenLabel2.BackColor = System.Drawing.Color.PaleTurquoise
        Me.HiddenLabel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenLabel2.Location = New System.Drawing.Point(670, 138)
        Me.HiddenLabel2.Name = "HiddenLabel2"
        Me.HiddenLabel2.Size = New System.Drawing.Size(64, 28)
        Me.HiddenLabel2.TabIndex = 63
        Me.HiddenLabel2.Text = "Write"
        Me.HiddenLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.HiddenLabel2, "Edit/Delete permission for any official data (private data of other users exclude"& _ 
        "d)")
        Me.HiddenLabel2.Visible = false
        '
        'HiddenLabel1
        '
        Me.HiddenLabel1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.HiddenLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenLabel1.Location = New System.Drawing.Point(585, 138)
        Me.HiddenLabel1.Name = "HiddenLabel1"
        Me.HiddenLabel1.Size = New System.Drawing.Size(77, 28)
        Me.HiddenLabel1.TabIndex = 62
        Me.HiddenLabel1.Text = "Read"
        Me.HiddenLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.HiddenLabel1, "Read permission for any official data (private data of other users excluded)")
        Me.HiddenLabel1.Visible = false
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPageSettings)
        Me.TabMain.Controls.Add(Me.TabPageFunctions)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabMain.Font = New System.Drawing.Font("Verdana", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabMain.Location = New System.Drawing.Point(30, 64)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(1267, 712)
        Me.TabMain.TabIndex = 62
        '
        'TabPageSettings
        '
        Me.TabPageSettings.BackColor = System.Drawing.Color.Turquoise
        Me.TabPageSettings.Controls.Add(Me.DetailsPanel)
        Me.TabPageSettings.Controls.Add(Me.PanelStatus)
        Me.TabPageSettings.Controls.Add(Me.panAddTop2)
        Me.TabPageSettings.Controls.Add(Me.SidePanel)
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 27)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSettings.Size = New System.Drawing.Size(1259, 681)
        Me.TabPageSettings.TabIndex = 1
        Me.TabPageSettings.Text = "User Categories"
        '
        'DetailsPanel
        '
        Me.DetailsPanel.Controls.Add(Me.BottomPanel)
        Me.DetailsPanel.Controls.Add(Me.HiddenLabel1)
        Me.DetailsPanel.Controls.Add(Me.HiddenLabel2)
        Me.DetailsPanel.Controls.Add(Me.LabelDocsLink)
        Me.DetailsPanel.Controls.Add(Me.LabelHelpLink)
        Me.DetailsPanel.Controls.Add(Me.LabelAboutLink)
        Me.DetailsPanel.Controls.Add(Me.CheckAutoSave)
        Me.DetailsPanel.Controls.Add(Me.LabelVersion)
        Me.DetailsPanel.Controls.Add(Me.HeirLabel)
        Me.DetailsPanel.Controls.Add(Me.FlagGrid)
        Me.DetailsPanel.Controls.Add(Me.HeaderLabel)
        Me.DetailsPanel.Controls.Add(Me.TextBoxName)
        Me.DetailsPanel.Controls.Add(Me.LabelNote)
        Me.DetailsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailsPanel.Location = New System.Drawing.Point(293, 52)
        Me.DetailsPanel.Name = "DetailsPanel"
        Me.DetailsPanel.Size = New System.Drawing.Size(963, 573)
        Me.DetailsPanel.TabIndex = 64
        Me.DetailsPanel.Visible = false
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.InputTextBox)
        Me.BottomPanel.Controls.Add(Me.ApplyButton)
        Me.BottomPanel.Controls.Add(Me.StatusLabel)
        Me.BottomPanel.Location = New System.Drawing.Point(34, 152)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(426, 62)
        Me.BottomPanel.TabIndex = 76
        Me.BottomPanel.Visible = false
        '
        'InputTextBox
        '
        Me.InputTextBox.Enabled = false
        Me.InputTextBox.Location = New System.Drawing.Point(31, 32)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(312, 27)
        Me.InputTextBox.TabIndex = 73
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.Transparent
        Me.ApplyButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ApplyButton.FlatAppearance.BorderSize = 0
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 20!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(358, 10)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(54, 49)
        Me.ApplyButton.TabIndex = 75
        Me.ApplyButton.Text = "🖉"
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ApplyButton.UseVisualStyleBackColor = false
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = true
        Me.StatusLabel.Location = New System.Drawing.Point(16, 9)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(174, 18)
        Me.StatusLabel.TabIndex = 74
        Me.StatusLabel.Text = "Password for heirs"
        '
        'LabelAboutLink
        '
        Me.LabelAboutLink.BackColor = System.Drawing.Color.Red
        Me.LabelAboutLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelAboutLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAboutLink.ForeColor = System.Drawing.Color.White
        Me.LabelAboutLink.Location = New System.Drawing.Point(439, 96)
        Me.LabelAboutLink.Name = "LabelAboutLink"
        Me.LabelAboutLink.Size = New System.Drawing.Size(81, 70)
        Me.LabelAboutLink.TabIndex = 59
        Me.LabelAboutLink.Text = "No Access"
        Me.LabelAboutLink.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckAutoSave
        '
        Me.CheckAutoSave.AutoSize = true
        Me.CheckAutoSave.Location = New System.Drawing.Point(48, 124)
        Me.CheckAutoSave.Name = "CheckAutoSave"
        Me.CheckAutoSave.Size = New System.Drawing.Size(270, 22)
        Me.CheckAutoSave.TabIndex = 56
        Me.CheckAutoSave.Text = "No access to sensitive data"
        Me.CheckAutoSave.UseVisualStyleBackColor = true
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(787, 109)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(151, 29)
        Me.LabelVersion.TabIndex = 55
        Me.LabelVersion.Text = "All data"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlagGrid
        '
        Me.FlagGrid.AllowUserToAddRows = false
        Me.FlagGrid.AllowUserToDeleteRows = false
        Me.FlagGrid.AllowUserToResizeColumns = false
        Me.FlagGrid.AllowUserToResizeRows = false
        Me.FlagGrid.BackgroundColor = System.Drawing.Color.Turquoise
        Me.FlagGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FlagGrid.ColumnHeadersVisible = false
        Me.FlagGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colN, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewCheckBoxColumn4})
        Me.FlagGrid.Location = New System.Drawing.Point(24, 173)
        Me.FlagGrid.MultiSelect = false
        Me.FlagGrid.Name = "FlagGrid"
        Me.FlagGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.FlagGrid.RowHeadersVisible = false
        Me.FlagGrid.RowTemplate.Height = 28
        Me.FlagGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.FlagGrid.Size = New System.Drawing.Size(922, 275)
        Me.FlagGrid.TabIndex = 53
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = "Function"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = true
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'colN
        '
        Me.colN.HeaderText = "None"
        Me.colN.Name = "colN"
        Me.colN.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "ReadOwnData"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheckBoxColumn1.Visible = false
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = "WriteOwnData"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "ReadAllData"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.HeaderText = "WriteAllData"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = true
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(581, 24)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(125, 20)
        Me.HeaderLabel.TabIndex = 52
        Me.HeaderLabel.Text = "Authorizations"
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName.Location = New System.Drawing.Point(59, 52)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(275, 26)
        Me.TextBoxName.TabIndex = 49
        '
        'LabelNote
        '
        Me.LabelNote.AutoSize = true
        Me.LabelNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNote.Location = New System.Drawing.Point(20, 24)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(59, 20)
        Me.LabelNote.TabIndex = 51
        Me.LabelNote.Text = "Group"
        '
        'PanelStatus
        '
        Me.PanelStatus.Controls.Add(Me.ButtonReset)
        Me.PanelStatus.Controls.Add(Me.CloseButton)
        Me.PanelStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelStatus.Location = New System.Drawing.Point(293, 625)
        Me.PanelStatus.Name = "PanelStatus"
        Me.PanelStatus.Size = New System.Drawing.Size(963, 53)
        Me.PanelStatus.TabIndex = 63
        Me.PanelStatus.Visible = false
        '
        'ButtonReset
        '
        Me.ButtonReset.BackColor = System.Drawing.Color.Transparent
        Me.ButtonReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonReset.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonReset.FlatAppearance.BorderSize = 0
        Me.ButtonReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonReset.Font = New System.Drawing.Font("Arial", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonReset.Location = New System.Drawing.Point(903, 0)
        Me.ButtonReset.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(60, 53)
        Me.ButtonReset.TabIndex = 4
        Me.ButtonReset.Text = "✓"
        Me.ButtonReset.UseVisualStyleBackColor = false
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(0, 0)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(62, 53)
        Me.CloseButton.TabIndex = 3
        Me.CloseButton.Text = "🞨"
        Me.CloseButton.UseVisualStyleBackColor = false
        '
        'panAddTop2
        '
        Me.panAddTop2.Controls.Add(Me.DeleteButton2)
        Me.panAddTop2.Controls.Add(Me.DragHandlePanel)
        Me.panAddTop2.Controls.Add(Me.CancelButton)
        Me.panAddTop2.Dock = System.Windows.Forms.DockStyle.Top
        Me.panAddTop2.Location = New System.Drawing.Point(293, 3)
        Me.panAddTop2.Name = "panAddTop2"
        Me.panAddTop2.Size = New System.Drawing.Size(963, 49)
        Me.panAddTop2.TabIndex = 62
        '
        'DeleteButton2
        '
        Me.DeleteButton2.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.DeleteButton2.FlatAppearance.BorderSize = 0
        Me.DeleteButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton2.Font = New System.Drawing.Font("Arial", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton2.Image = My.Resources.Resources._24users_alt
        Me.DeleteButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteButton2.Location = New System.Drawing.Point(237, 0)
        Me.DeleteButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.DeleteButton2.Name = "DeleteButton2"
        Me.DeleteButton2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.DeleteButton2.Size = New System.Drawing.Size(70, 49)
        Me.DeleteButton2.TabIndex = 13
        Me.DeleteButton2.Text = "  +"
        Me.DeleteButton2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.DeleteButton2.UseVisualStyleBackColor = false
        Me.DeleteButton2.Visible = false
        '
        'DragHandlePanel
        '
        Me.DragHandlePanel.Controls.Add(Me.CancelButton2)
        Me.DragHandlePanel.Controls.Add(Me.DeleteButton)
        Me.DragHandlePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.DragHandlePanel.Location = New System.Drawing.Point(0, 0)
        Me.DragHandlePanel.Name = "DragHandlePanel"
        Me.DragHandlePanel.Size = New System.Drawing.Size(237, 49)
        Me.DragHandlePanel.TabIndex = 12
        Me.DragHandlePanel.Visible = false
        '
        'CancelButton2
        '
        Me.CancelButton2.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton2.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton2.FlatAppearance.BorderSize = 0
        Me.CancelButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton2.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton2.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.CancelButton2.Name = "CancelButton2"
        Me.CancelButton2.Size = New System.Drawing.Size(62, 49)
        Me.CancelButton2.TabIndex = 9
        Me.CancelButton2.Text = "🗑"
        Me.CancelButton2.UseVisualStyleBackColor = false
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Arial", 20!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.Location = New System.Drawing.Point(183, 0)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(0)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(54, 49)
        Me.DeleteButton.TabIndex = 10
        Me.DeleteButton.Text = "🖉"
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DeleteButton.UseVisualStyleBackColor = false
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.Location = New System.Drawing.Point(903, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(60, 49)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = "🞡"
        Me.CancelButton.UseVisualStyleBackColor = false
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.EntryList)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.SidePanel.Location = New System.Drawing.Point(3, 3)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.SidePanel.Size = New System.Drawing.Size(290, 675)
        Me.SidePanel.TabIndex = 61
        '
        'EntryList
        '
        Me.EntryList.AutoArrange = false
        Me.EntryList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EntryList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem2})
        Me.EntryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntryList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryList.FullRowSelect = true
        Me.EntryList.GridLines = true
        Me.EntryList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.EntryList.HideSelection = false
        Me.EntryList.Location = New System.Drawing.Point(0, 0)
        Me.EntryList.MultiSelect = false
        Me.EntryList.Name = "EntryList"
        Me.EntryList.Size = New System.Drawing.Size(270, 675)
        Me.EntryList.SmallImageList = Me.IconList
        Me.EntryList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.EntryList.TabIndex = 42
        Me.EntryList.UseCompatibleStateImageBehavior = false
        Me.EntryList.View = System.Windows.Forms.View.List
        '
        'colItem2
        '
        Me.colItem2.Width = 250
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("IconList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.White
        Me.IconList.Images.SetKeyName(0, "eye_open_32.png")
        Me.IconList.Images.SetKeyName(1, "eye_closed_32_red.png")
        Me.IconList.Images.SetKeyName(2, "24crown.png")
        Me.IconList.Images.SetKeyName(3, "heirs3_T_32x32.png")
        Me.IconList.Images.SetKeyName(4, "lock2_32x32.png")
        Me.IconList.Images.SetKeyName(5, "24fontA.png")
        '
        'TabPageFunctions
        '
        Me.TabPageFunctions.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TabPageFunctions.Controls.Add(Me.PanelFooter)
        Me.TabPageFunctions.Controls.Add(Me.PanelGrid)
        Me.TabPageFunctions.Controls.Add(Me.panAddTop1)
        Me.TabPageFunctions.Controls.Add(Me.PanelList)
        Me.TabPageFunctions.Location = New System.Drawing.Point(4, 27)
        Me.TabPageFunctions.Name = "TabPageFunctions"
        Me.TabPageFunctions.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFunctions.Size = New System.Drawing.Size(1259, 681)
        Me.TabPageFunctions.TabIndex = 0
        Me.TabPageFunctions.Text = "Users"
        '
        'PanelFooter
        '
        Me.PanelFooter.Controls.Add(Me.ValueLabel1)
        Me.PanelFooter.Controls.Add(Me.ValueLabel2)
        Me.PanelFooter.Controls.Add(Me.LabelPadding)
        Me.PanelFooter.Controls.Add(Me.LabelSuffix)
        Me.PanelFooter.Controls.Add(Me.panEditLeft1)
        Me.PanelFooter.Controls.Add(Me.LabelCharset)
        Me.PanelFooter.Controls.Add(Me.LabelMode)
        Me.PanelFooter.Controls.Add(Me.GridFunctions)
        Me.PanelFooter.Controls.Add(Me.LabelGridHint)
        Me.PanelFooter.Controls.Add(Me.CheckUppercase)
        Me.PanelFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFooter.Location = New System.Drawing.Point(274, 52)
        Me.PanelFooter.Name = "PanelFooter"
        Me.PanelFooter.Size = New System.Drawing.Size(982, 573)
        Me.PanelFooter.TabIndex = 64
        Me.PanelFooter.Visible = false
        '
        'panEditLeft1
        '
        Me.panEditLeft1.Controls.Add(Me.PanelEditRight)
        Me.panEditLeft1.Controls.Add(Me.TextBoxKey)
        Me.panEditLeft1.Controls.Add(Me.LabelKey)
        Me.panEditLeft1.Controls.Add(Me.LabelIterations)
        Me.panEditLeft1.Controls.Add(Me.TextBoxIterations)
        Me.panEditLeft1.Controls.Add(Me.LabelSalt)
        Me.panEditLeft1.Controls.Add(Me.ComboAlgorithm)
        Me.panEditLeft1.Controls.Add(Me.TextBoxSalt)
        Me.panEditLeft1.Controls.Add(Me.LabelOutput)
        Me.panEditLeft1.Controls.Add(Me.ButtonBrowse)
        Me.panEditLeft1.Controls.Add(Me.TextBoxOutput)
        Me.panEditLeft1.Controls.Add(Me.LabelPrefix)
        Me.panEditLeft1.Dock = System.Windows.Forms.DockStyle.Left
        Me.panEditLeft1.Enabled = false
        Me.panEditLeft1.Location = New System.Drawing.Point(0, 0)
        Me.panEditLeft1.Name = "panEditLeft1"
        Me.panEditLeft1.Size = New System.Drawing.Size(351, 573)
        Me.panEditLeft1.TabIndex = 80
        '
        'PanelEditRight
        '
        Me.PanelEditRight.Controls.Add(Me.RadioOptionA)
        Me.PanelEditRight.Controls.Add(Me.LabelTitle)
        Me.PanelEditRight.Controls.Add(Me.DefaultRadio)
        Me.PanelEditRight.Controls.Add(Me.LabelHint)
        Me.PanelEditRight.Controls.Add(Me.RadioOptionC)
        Me.PanelEditRight.Controls.Add(Me.NumericKeySize)
        Me.PanelEditRight.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEditRight.Location = New System.Drawing.Point(0, 391)
        Me.PanelEditRight.Name = "PanelEditRight"
        Me.PanelEditRight.Size = New System.Drawing.Size(351, 182)
        Me.PanelEditRight.TabIndex = 80
        Me.PanelEditRight.Visible = false
        '
        'RadioOptionA
        '
        Me.RadioOptionA.AutoSize = true
        Me.RadioOptionA.Location = New System.Drawing.Point(18, 134)
        Me.RadioOptionA.Name = "RadioOptionA"
        Me.RadioOptionA.Size = New System.Drawing.Size(94, 22)
        Me.RadioOptionA.TabIndex = 85
        Me.RadioOptionA.Tag = "99"
        Me.RadioOptionA.Text = "always"
        Me.RadioOptionA.UseVisualStyleBackColor = true
        '
        'LabelTitle
        '
        Me.LabelTitle.Location = New System.Drawing.Point(169, 83)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(164, 58)
        Me.LabelTitle.TabIndex = 84
        Me.LabelTitle.Text = "offline accesses"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DefaultRadio
        '
        Me.DefaultRadio.AutoSize = true
        Me.DefaultRadio.Checked = true
        Me.DefaultRadio.Location = New System.Drawing.Point(18, 98)
        Me.DefaultRadio.Name = "DefaultRadio"
        Me.DefaultRadio.Size = New System.Drawing.Size(77, 22)
        Me.DefaultRadio.TabIndex = 83
        Me.DefaultRadio.TabStop = true
        Me.DefaultRadio.Tag = "3"
        Me.DefaultRadio.Text = "after"
        Me.DefaultRadio.UseVisualStyleBackColor = true
        '
        'LabelHint
        '
        Me.LabelHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHint.Location = New System.Drawing.Point(6, 11)
        Me.LabelHint.Name = "LabelHint"
        Me.LabelHint.Size = New System.Drawing.Size(327, 46)
        Me.LabelHint.TabIndex = 82
        Me.LabelHint.Tag = ""
        Me.LabelHint.Text = "Check permissions online:"
        Me.LabelHint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioOptionC
        '
        Me.RadioOptionC.AutoSize = true
        Me.RadioOptionC.Location = New System.Drawing.Point(18, 60)
        Me.RadioOptionC.Name = "RadioOptionC"
        Me.RadioOptionC.Size = New System.Drawing.Size(142, 22)
        Me.RadioOptionC.TabIndex = 81
        Me.RadioOptionC.Tag = "0"
        Me.RadioOptionC.Text = "not required"
        Me.RadioOptionC.UseVisualStyleBackColor = true
        '
        'NumericKeySize
        '
        Me.NumericKeySize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericKeySize.Location = New System.Drawing.Point(101, 98)
        Me.NumericKeySize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NumericKeySize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericKeySize.Name = "NumericKeySize"
        Me.NumericKeySize.Size = New System.Drawing.Size(62, 28)
        Me.NumericKeySize.TabIndex = 80
        Me.NumericKeySize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericKeySize.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxKey.Location = New System.Drawing.Point(29, 39)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(295, 26)
        Me.TextBoxKey.TabIndex = 49
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = true
        Me.LabelKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKey.Location = New System.Drawing.Point(13, 16)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(91, 20)
        Me.LabelKey.TabIndex = 51
        Me.LabelKey.Text = "Username"
        '
        'LabelIterations
        '
        Me.LabelIterations.AutoSize = true
        Me.LabelIterations.Location = New System.Drawing.Point(13, 286)
        Me.LabelIterations.Name = "LabelIterations"
        Me.LabelIterations.Size = New System.Drawing.Size(95, 18)
        Me.LabelIterations.TabIndex = 55
        Me.LabelIterations.Text = "Password"
        Me.LabelIterations.Visible = false
        '
        'TextBoxIterations
        '
        Me.TextBoxIterations.Enabled = false
        Me.TextBoxIterations.Location = New System.Drawing.Point(28, 309)
        Me.TextBoxIterations.Name = "TextBoxIterations"
        Me.TextBoxIterations.ReadOnly = true
        Me.TextBoxIterations.Size = New System.Drawing.Size(296, 27)
        Me.TextBoxIterations.TabIndex = 54
        Me.TextBoxIterations.Visible = false
        '
        'LabelSalt
        '
        Me.LabelSalt.AutoSize = true
        Me.LabelSalt.Location = New System.Drawing.Point(14, 74)
        Me.LabelSalt.Name = "LabelSalt"
        Me.LabelSalt.Size = New System.Drawing.Size(62, 18)
        Me.LabelSalt.TabIndex = 57
        Me.LabelSalt.Text = "Group"
        '
        'ComboAlgorithm
        '
        Me.ComboAlgorithm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.ComboAlgorithm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAlgorithm.FormattingEnabled = true
        Me.ComboAlgorithm.Location = New System.Drawing.Point(29, 97)
        Me.ComboAlgorithm.Name = "ComboAlgorithm"
        Me.ComboAlgorithm.Size = New System.Drawing.Size(295, 26)
        Me.ComboAlgorithm.TabIndex = 58
        '
        'TextBoxSalt
        '
        Me.TextBoxSalt.Location = New System.Drawing.Point(29, 248)
        Me.TextBoxSalt.Name = "TextBoxSalt"
        Me.TextBoxSalt.Size = New System.Drawing.Size(295, 27)
        Me.TextBoxSalt.TabIndex = 71
        '
        'LabelOutput
        '
        Me.LabelOutput.AutoSize = true
        Me.LabelOutput.Location = New System.Drawing.Point(14, 225)
        Me.LabelOutput.Name = "LabelOutput"
        Me.LabelOutput.Size = New System.Drawing.Size(139, 18)
        Me.LabelOutput.TabIndex = 72
        Me.LabelOutput.Text = "Phone Number"
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowse.Location = New System.Drawing.Point(28, 346)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(296, 34)
        Me.ButtonBrowse.TabIndex = 67
        Me.ButtonBrowse.Text = "Change"
        Me.ButtonBrowse.UseVisualStyleBackColor = true
        Me.ButtonBrowse.Visible = false
        '
        'TextBoxOutput
        '
        Me.TextBoxOutput.Location = New System.Drawing.Point(29, 194)
        Me.TextBoxOutput.Name = "TextBoxOutput"
        Me.TextBoxOutput.Size = New System.Drawing.Size(295, 27)
        Me.TextBoxOutput.TabIndex = 69
        '
        'LabelPrefix
        '
        Me.LabelPrefix.AutoSize = true
        Me.LabelPrefix.Location = New System.Drawing.Point(14, 171)
        Me.LabelPrefix.Name = "LabelPrefix"
        Me.LabelPrefix.Size = New System.Drawing.Size(137, 18)
        Me.LabelPrefix.TabIndex = 70
        Me.LabelPrefix.Text = "E-Mail Address"
        '
        'LabelCharset
        '
        Me.LabelCharset.BackColor = System.Drawing.Color.PaleTurquoise
        Me.LabelCharset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCharset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCharset.Location = New System.Drawing.Point(819, 85)
        Me.LabelCharset.Name = "LabelCharset"
        Me.LabelCharset.Size = New System.Drawing.Size(151, 39)
        Me.LabelCharset.TabIndex = 76
        Me.LabelCharset.Text = "All Data"
        Me.LabelCharset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridFunctions
        '
        Me.GridFunctions.AllowUserToAddRows = false
        Me.GridFunctions.AllowUserToDeleteRows = false
        Me.GridFunctions.AllowUserToResizeColumns = false
        Me.GridFunctions.AllowUserToResizeRows = false
        Me.GridFunctions.BackgroundColor = System.Drawing.Color.LightSkyBlue
        Me.GridFunctions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridFunctions.ColumnHeadersVisible = false
        Me.GridFunctions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFunction, Me.colR, Me.colE, Me.colA, Me.colD})
        Me.GridFunctions.Location = New System.Drawing.Point(362, 159)
        Me.GridFunctions.MultiSelect = false
        Me.GridFunctions.Name = "GridFunctions"
        Me.GridFunctions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GridFunctions.RowHeadersVisible = false
        Me.GridFunctions.RowTemplate.Height = 28
        Me.GridFunctions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridFunctions.Size = New System.Drawing.Size(608, 312)
        Me.GridFunctions.TabIndex = 60
        '
        'colFunction
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.colFunction.DefaultCellStyle = DataGridViewCellStyle2
        Me.colFunction.HeaderText = "Function"
        Me.colFunction.Name = "colFunction"
        Me.colFunction.ReadOnly = true
        Me.colFunction.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colFunction.Width = 250
        '
        'colR
        '
        Me.colR.HeaderText = "Read"
        Me.colR.Name = "colR"
        Me.colR.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colR.Width = 70
        '
        'colE
        '
        Me.colE.HeaderText = "Modify"
        Me.colE.Name = "colE"
        Me.colE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colE.Width = 70
        '
        'colA
        '
        Me.colA.HeaderText = "Read"
        Me.colA.Name = "colA"
        Me.colA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colA.Width = 70
        '
        'colD
        '
        Me.colD.HeaderText = "Modify"
        Me.colD.Name = "colD"
        Me.colD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colD.Width = 70
        '
        'LabelGridHint
        '
        Me.LabelGridHint.AutoSize = true
        Me.LabelGridHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGridHint.Location = New System.Drawing.Point(591, 16)
        Me.LabelGridHint.Name = "LabelGridHint"
        Me.LabelGridHint.Size = New System.Drawing.Size(111, 20)
        Me.LabelGridHint.TabIndex = 52
        Me.LabelGridHint.Text = "Data Access"
        '
        'CheckUppercase
        '
        Me.CheckUppercase.AutoSize = true
        Me.CheckUppercase.Enabled = false
        Me.CheckUppercase.Location = New System.Drawing.Point(362, 112)
        Me.CheckUppercase.Name = "CheckUppercase"
        Me.CheckUppercase.Size = New System.Drawing.Size(270, 22)
        Me.CheckUppercase.TabIndex = 68
        Me.CheckUppercase.Text = "No access to sensitive data"
        Me.CheckUppercase.UseVisualStyleBackColor = true
        '
        'PanelGrid
        '
        Me.PanelGrid.Controls.Add(Me.cmdOK1)
        Me.PanelGrid.Controls.Add(Me.cmdEsc1)
        Me.PanelGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelGrid.Location = New System.Drawing.Point(274, 625)
        Me.PanelGrid.Name = "PanelGrid"
        Me.PanelGrid.Size = New System.Drawing.Size(982, 53)
        Me.PanelGrid.TabIndex = 63
        Me.PanelGrid.Visible = false
        '
        'cmdOK1
        '
        Me.cmdOK1.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdOK1.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdOK1.FlatAppearance.BorderSize = 0
        Me.cmdOK1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK1.Font = New System.Drawing.Font("Arial", 16!)
        Me.cmdOK1.Location = New System.Drawing.Point(923, 0)
        Me.cmdOK1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdOK1.Name = "cmdOK1"
        Me.cmdOK1.Size = New System.Drawing.Size(59, 53)
        Me.cmdOK1.TabIndex = 4
        Me.cmdOK1.Text = "✓"
        Me.cmdOK1.UseVisualStyleBackColor = false
        '
        'cmdEsc1
        '
        Me.cmdEsc1.BackColor = System.Drawing.Color.Transparent
        Me.cmdEsc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdEsc1.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdEsc1.FlatAppearance.BorderSize = 0
        Me.cmdEsc1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEsc1.Font = New System.Drawing.Font("Arial", 18!)
        Me.cmdEsc1.Location = New System.Drawing.Point(0, 0)
        Me.cmdEsc1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdEsc1.Name = "cmdEsc1"
        Me.cmdEsc1.Size = New System.Drawing.Size(62, 53)
        Me.cmdEsc1.TabIndex = 3
        Me.cmdEsc1.Text = "🞨"
        Me.cmdEsc1.UseVisualStyleBackColor = false
        '
        'panAddTop1
        '
        Me.panAddTop1.Controls.Add(Me.PanelToolbar)
        Me.panAddTop1.Controls.Add(Me.ButtonMoveUp)
        Me.panAddTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.panAddTop1.Location = New System.Drawing.Point(274, 3)
        Me.panAddTop1.Name = "panAddTop1"
        Me.panAddTop1.Size = New System.Drawing.Size(982, 49)
        Me.panAddTop1.TabIndex = 62
        '
        'PanelToolbar
        '
        Me.PanelToolbar.Controls.Add(Me.ButtonAdd)
        Me.PanelToolbar.Controls.Add(Me.ButtonRemove)
        Me.PanelToolbar.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelToolbar.Location = New System.Drawing.Point(0, 0)
        Me.PanelToolbar.Name = "PanelToolbar"
        Me.PanelToolbar.Size = New System.Drawing.Size(237, 49)
        Me.PanelToolbar.TabIndex = 12
        Me.PanelToolbar.Visible = false
        '
        'ButtonAdd
        '
        Me.ButtonAdd.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonAdd.Enabled = false
        Me.ButtonAdd.FlatAppearance.BorderSize = 0
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdd.Font = New System.Drawing.Font("Arial", 18!)
        Me.ButtonAdd.Location = New System.Drawing.Point(0, 0)
        Me.ButtonAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(62, 49)
        Me.ButtonAdd.TabIndex = 9
        Me.ButtonAdd.Text = "🗑"
        Me.ButtonAdd.UseVisualStyleBackColor = false
        '
        'ButtonRemove
        '
        Me.ButtonRemove.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonRemove.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonRemove.Enabled = false
        Me.ButtonRemove.FlatAppearance.BorderSize = 0
        Me.ButtonRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRemove.Font = New System.Drawing.Font("Arial", 20!)
        Me.ButtonRemove.Location = New System.Drawing.Point(173, 0)
        Me.ButtonRemove.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(64, 49)
        Me.ButtonRemove.TabIndex = 10
        Me.ButtonRemove.Text = "🖉"
        Me.ButtonRemove.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonRemove.UseVisualStyleBackColor = false
        '
        'ButtonMoveUp
        '
        Me.ButtonMoveUp.BackColor = System.Drawing.Color.Transparent
        Me.ButtonMoveUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonMoveUp.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonMoveUp.FlatAppearance.BorderSize = 0
        Me.ButtonMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMoveUp.Font = New System.Drawing.Font("Arial", 16!)
        Me.ButtonMoveUp.Location = New System.Drawing.Point(923, 0)
        Me.ButtonMoveUp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonMoveUp.Name = "ButtonMoveUp"
        Me.ButtonMoveUp.Size = New System.Drawing.Size(59, 49)
        Me.ButtonMoveUp.TabIndex = 11
        Me.ButtonMoveUp.Text = "🞡"
        Me.ButtonMoveUp.UseVisualStyleBackColor = false
        '
        'PanelList
        '
        Me.PanelList.Controls.Add(Me.ExistingList)
        Me.PanelList.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelList.Location = New System.Drawing.Point(3, 3)
        Me.PanelList.Name = "PanelList"
        Me.PanelList.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.PanelList.Size = New System.Drawing.Size(271, 675)
        Me.PanelList.TabIndex = 61
        '
        'ExistingList
        '
        Me.ExistingList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExistingList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem1})
        Me.ExistingList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExistingList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExistingList.FullRowSelect = true
        Me.ExistingList.GridLines = true
        Me.ExistingList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ExistingList.HideSelection = false
        Me.ExistingList.Location = New System.Drawing.Point(0, 0)
        Me.ExistingList.MultiSelect = false
        Me.ExistingList.Name = "ExistingList"
        Me.ExistingList.Size = New System.Drawing.Size(251, 675)
        Me.ExistingList.SmallImageList = Me.IconList
        Me.ExistingList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ExistingList.TabIndex = 42
        Me.ExistingList.UseCompatibleStateImageBehavior = false
        Me.ExistingList.View = System.Windows.Forms.View.List
        '
        'colItem1
        '
        Me.colItem1.Width = 250
        '
        'AuthGroupsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9!, 20!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Turquoise
        Me.ClientSize = New System.Drawing.Size(1327, 854)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.PanelCanvas)
        Me.Controls.Add(Me.PanelPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AuthGroupsForm"
        Me.Padding = New System.Windows.Forms.Padding(30)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAuthGroups"
        Me.PanelPreview.ResumeLayout(false)
        Me.PanelCanvas.ResumeLayout(false)
        Me.TabMain.ResumeLayout(false)
        Me.TabPageSettings.ResumeLayout(false)
        Me.DetailsPanel.ResumeLayout(false)
        Me.DetailsPanel.PerformLayout
        Me.BottomPanel.ResumeLayout(false)
        Me.BottomPanel.PerformLayout
        CType(Me.FlagGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelStatus.ResumeLayout(false)
        Me.panAddTop2.ResumeLayout(false)
        Me.DragHandlePanel.ResumeLayout(false)
        Me.SidePanel.ResumeLayout(false)
        Me.TabPageFunctions.ResumeLayout(false)
        Me.PanelFooter.ResumeLayout(false)
        Me.PanelFooter.PerformLayout
        Me.panEditLeft1.ResumeLayout(false)
        Me.panEditLeft1.PerformLayout
        Me.PanelEditRight.ResumeLayout(false)
        Me.PanelEditRight.PerformLayout
        CType(Me.NumericKeySize,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GridFunctions,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelGrid.ResumeLayout(false)
        Me.panAddTop1.ResumeLayout(false)
        Me.PanelToolbar.ResumeLayout(false)
        Me.PanelList.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

End Class
