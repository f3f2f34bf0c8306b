Partial Class BudgetForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BudgetForm))
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.GeneralTabPage = New System.Windows.Forms.TabPage()
        Me.panB_middle = New System.Windows.Forms.Panel()
        Me.LeftListBox = New System.Windows.Forms.ListBox()
        Me.RightListBox = New System.Windows.Forms.ListBox()
        Me.FileListView = New System.Windows.Forms.ListView()
        Me.id = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SizeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TypeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DateColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PathColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NotesColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OwnerColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SourceColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TargetColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panA_down = New System.Windows.Forms.Panel()
        Me.CsvSaveButton = New System.Windows.Forms.Button()
        Me.ButtonTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.panA_up = New System.Windows.Forms.Panel()
        Me.CheckShowDetails = New System.Windows.Forms.CheckBox()
        Me.LabelHint = New System.Windows.Forms.Label()
        Me.CheckIncludeHeader = New System.Windows.Forms.CheckBox()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CurrencySource = New System.Windows.Forms.ComboBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LabelSubtitle = New System.Windows.Forms.Label()
        Me.ComboFrom = New System.Windows.Forms.ComboBox()
        Me.CheckAutoOpen = New System.Windows.Forms.CheckBox()
        Me.CheckAutoClose = New System.Windows.Forms.CheckBox()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.VerboseCheckBox = New System.Windows.Forms.CheckBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.AdvancedTabPage = New System.Windows.Forms.TabPage()
        Me.panB_down = New System.Windows.Forms.Panel()
        Me.CsvLoadButton = New System.Windows.Forms.Button()
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.AllNetLabel = New System.Windows.Forms.Label()
        Me.LabelHeader = New System.Windows.Forms.Label()
        Me.LabelFileName = New System.Windows.Forms.Label()
        Me.InTotalLabel = New System.Windows.Forms.Label()
        Me.AllOutLabel = New System.Windows.Forms.Label()
        Me.InSubtotalLabel = New System.Windows.Forms.Label()
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.AllInLabel = New System.Windows.Forms.Label()
        Me.LabelUnit = New System.Windows.Forms.Label()
        Me.HistoryListView = New System.Windows.Forms.ListView()
        Me.HashColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ChecksumColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LengthColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OffsetColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ModeColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FlagsColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CountColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ValueColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.KeyColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LabelColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panB_up = New System.Windows.Forms.Panel()
        Me.LabelDescription = New System.Windows.Forms.Label()
        Me.ChannelBox = New System.Windows.Forms.ComboBox()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.HeaderPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.CheckSelectAll = New System.Windows.Forms.CheckBox()
        Me.CurrencyCaption = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.CategoryBox = New System.Windows.Forms.ComboBox()
        Me.ComboTo = New System.Windows.Forms.ComboBox()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.ClearAllButton = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.optP0 = New System.Windows.Forms.RadioButton()
        Me.FastRadioButton = New System.Windows.Forms.RadioButton()
        Me.BalancedRadioButton = New System.Windows.Forms.RadioButton()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.MinimalRadioButton = New System.Windows.Forms.RadioButton()
        Me.optP12 = New System.Windows.Forms.RadioButton()
        Me.optP11 = New System.Windows.Forms.RadioButton()
        Me.optP10 = New System.Windows.Forms.RadioButton()
        Me.optP9 = New System.Windows.Forms.RadioButton()
        Me.optP34 = New System.Windows.Forms.RadioButton()
        Me.optP33 = New System.Windows.Forms.RadioButton()
        Me.MaximalRadioButton = New System.Windows.Forms.RadioButton()
        Me.optP32 = New System.Windows.Forms.RadioButton()
        Me.optP31 = New System.Windows.Forms.RadioButton()
        Me.OptionP9 = New System.Windows.Forms.RadioButton()
        Me.optP8 = New System.Windows.Forms.RadioButton()
        Me.optP7 = New System.Windows.Forms.RadioButton()
        Me.optP6 = New System.Windows.Forms.RadioButton()
        Me.optP5 = New System.Windows.Forms.RadioButton()
        Me.optP4 = New System.Windows.Forms.RadioButton()
        Me.optP3 = New System.Windows.Forms.RadioButton()
        Me.optP2 = New System.Windows.Forms.RadioButton()
        Me.optP1 = New System.Windows.Forms.RadioButton()
        Me.OptionDefault = New System.Windows.Forms.RadioButton()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.LabelFrom = New System.Windows.Forms.Label()
        Me.LabelTo = New System.Windows.Forms.Label()
        Me.ComboPeriod = New System.Windows.Forms.ComboBox()
        Me.labFromTo = New System.Windows.Forms.Label()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoSaveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.MainTabControl.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        Me.panB_middle.SuspendLayout()
        Me.panA_down.SuspendLayout()
        Me.ButtonTableLayout.SuspendLayout()
        Me.panA_up.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancedTabPage.SuspendLayout()
        Me.panB_down.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.panB_up.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.GeneralTabPage)
        Me.MainTabControl.Controls.Add(Me.AdvancedTabPage)
        resources.ApplyResources(Me.MainTabControl, "c1125")
        Me.MainTabControl.Name = "c1125"
        Me.MainTabControl.SelectedIndex = 0
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.Controls.Add(Me.panB_middle)
        Me.GeneralTabPage.Controls.Add(Me.panA_down)
        Me.GeneralTabPage.Controls.Add(Me.panA_up)
        Me.GeneralTabPage.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GeneralTabPage, "c2466")
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.UseVisualStyleBackColor = True
        '
        'panB_middle
        '
        resources.ApplyResources(Me.panB_middle, "panB_middle")
        Me.panB_middle.Controls.Add(Me.LeftListBox)
        Me.panB_middle.Controls.Add(Me.RightListBox)
        Me.panB_middle.Controls.Add(Me.FileListView)
        Me.panB_middle.Name = "panB_middle"
        '
        'LeftListBox
        '
        resources.ApplyResources(Me.LeftListBox, "c3539")
        Me.LeftListBox.FormattingEnabled = True
        Me.LeftListBox.Name = "c3539"
        Me.LeftListBox.Sorted = True
        '
        'RightListBox
        '
        resources.ApplyResources(Me.RightListBox, "c1324")
        Me.RightListBox.FormattingEnabled = True
        Me.RightListBox.Name = "c1324"
        '
        'FileListView
        '
        Me.FileListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileListView.CheckBoxes = True
        Me.FileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.id, Me.SizeColumnHeader, Me.TypeColumnHeader, Me.ColumnName, Me.DateColumnHeader, Me.StatusColumnHeader, Me.PathColumnHeader, Me.NotesColumnHeader, Me.OwnerColumnHeader, Me.SourceColumnHeader, Me.TargetColumnHeader})
        resources.ApplyResources(Me.FileListView, "c2885")
        Me.FileListView.FullRowSelect = True
        Me.FileListView.GridLines = True
        Me.FileListView.HideSelection = False
        Me.FileListView.MultiSelect = False
        Me.FileListView.Name = "c2885"
        Me.FileListView.OwnerDraw = True
        Me.FileListView.UseCompatibleStateImageBehavior = False
        Me.FileListView.View = System.Windows.Forms.View.Details
        '
        'id
        '
        resources.ApplyResources(Me.id, "id")
        '
        'SizeColumnHeader
        '
        resources.ApplyResources(Me.SizeColumnHeader, "c0801")
        '
        'TypeColumnHeader
        '
        resources.ApplyResources(Me.TypeColumnHeader, "c0552")
        '
        'ColumnName
        '
        resources.ApplyResources(Me.ColumnName, "c4324")
        '
        'DateColumnHeader
        '
        resources.ApplyResources(Me.DateColumnHeader, "c3541")
        '
        'StatusColumnHeader
        '
        resources.ApplyResources(Me.StatusColumnHeader, "c1608")
        '
        'PathColumnHeader
        '
        resources.ApplyResources(Me.PathColumnHeader, "c1857")
        '
        'NotesColumnHeader
        '
        resources.ApplyResources(Me.NotesColumnHeader, "c0000")
        '
        'OwnerColumnHeader
        '
        resources.ApplyResources(Me.OwnerColumnHeader, "c1982")
        '
        'SourceColumnHeader
        '
        resources.ApplyResources(Me.SourceColumnHeader, "c0218")
        '
        'TargetColumnHeader
        '
        resources.ApplyResources(Me.TargetColumnHeader, "c2065")
        '
        'panA_down
        '
        resources.ApplyResources(Me.panA_down, "panA_down")
        Me.panA_down.Controls.Add(Me.CsvSaveButton)
        Me.panA_down.Controls.Add(Me.ButtonTableLayout)
        Me.panA_down.Name = "panA_down"
        '
        'CsvSaveButton
        '
        resources.ApplyResources(Me.CsvSaveButton, "cmdCSVa")
        Me.CsvSaveButton.Name = "cmdCSVa"
        Me.CsvSaveButton.UseVisualStyleBackColor = True
        '
        'ButtonTableLayout
        '
        resources.ApplyResources(Me.ButtonTableLayout, "c1670")
        Me.ButtonTableLayout.BackColor = System.Drawing.Color.Transparent
        Me.ButtonTableLayout.Controls.Add(Me.TitleLabel, 0, 0)
        Me.ButtonTableLayout.Controls.Add(Me.HintLabel, 0, 0)
        Me.ButtonTableLayout.Name = "c1670"
        '
        'TitleLabel
        '
        resources.ApplyResources(Me.TitleLabel, "c1311")
        Me.TitleLabel.BackColor = System.Drawing.Color.Red
        Me.TitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Name = "c1311"
        '
        'HintLabel
        '
        resources.ApplyResources(Me.HintLabel, "c1557")
        Me.HintLabel.BackColor = System.Drawing.Color.LimeGreen
        Me.HintLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HintLabel.Name = "c1557"
        '
        'panA_up
        '
        resources.ApplyResources(Me.panA_up, "panA_up")
        Me.panA_up.Controls.Add(Me.CheckShowDetails)
        Me.panA_up.Controls.Add(Me.LabelHint)
        Me.panA_up.Controls.Add(Me.CheckIncludeHeader)
        Me.panA_up.Controls.Add(Me.OptionsLayout)
        Me.panA_up.Controls.Add(Me.HeaderLabel)
        Me.panA_up.Controls.Add(Me.FooterLabel)
        Me.panA_up.Controls.Add(Me.ApplyButton)
        Me.panA_up.Controls.Add(Me.CancelButton2)
        Me.panA_up.Controls.Add(Me.OkButton)
        Me.panA_up.Controls.Add(Me.CurrencySource)
        Me.panA_up.Controls.Add(Me.OptionsGroupBox)
        Me.panA_up.Controls.Add(Me.LogoPictureBox)
        Me.panA_up.Name = "panA_up"
        '
        'CheckShowDetails
        '
        resources.ApplyResources(Me.CheckShowDetails, "c1357")
        Me.CheckShowDetails.Name = "c1357"
        Me.CheckShowDetails.UseVisualStyleBackColor = True
        '
        'LabelHint
        '
        resources.ApplyResources(Me.LabelHint, "c2505")
        Me.LabelHint.Name = "c2505"
        '
        'CheckIncludeHeader
        '
        resources.ApplyResources(Me.CheckIncludeHeader, "c2103")
        Me.CheckIncludeHeader.Name = "c2103"
        Me.CheckIncludeHeader.Tag = "0"
        Me.CheckIncludeHeader.UseVisualStyleBackColor = True
        '
        'OptionsLayout
        '
        resources.ApplyResources(Me.OptionsLayout, "c2793")
        Me.OptionsLayout.Controls.Add(Me.ExportButton, 0, 0)
        Me.OptionsLayout.Controls.Add(Me.CloseButton, 0, 0)
        Me.OptionsLayout.Controls.Add(Me.BrowseButton, 3, 0)
        Me.OptionsLayout.Controls.Add(Me.CancelButton, 2, 0)
        Me.OptionsLayout.Name = "c2793"
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.Transparent
        Me.ExportButton.BackgroundImage = My.Resources.Resources.edit20
        resources.ApplyResources(Me.ExportButton, "c3220")
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.FlatAppearance.BorderSize = 0
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Name = "c3220"
        Me.HelpToolTip.SetToolTip(Me.ExportButton, resources.GetString("c3220.ToolTip"))
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImage = My.Resources.Resources.garbage20
        resources.ApplyResources(Me.CloseButton, "c3865")
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Name = "c3865"
        Me.HelpToolTip.SetToolTip(Me.CloseButton, resources.GetString("c3865.ToolTip"))
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.BrowseButton, "c1556")
        Me.BrowseButton.FlatAppearance.BorderSize = 0
        Me.BrowseButton.Image = My.Resources.Resources.smile_sad_red_48
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Tag = "1"
        Me.HelpToolTip.SetToolTip(Me.BrowseButton, resources.GetString("c1556.ToolTip"))
        Me.BrowseButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.CancelButton, "c2769")
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.Image = My.Resources.Resources.smile_happy_green_48
        Me.CancelButton.Name = "c2769"
        Me.CancelButton.Tag = "0"
        Me.HelpToolTip.SetToolTip(Me.CancelButton, resources.GetString("c2769.ToolTip"))
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'HeaderLabel
        '
        resources.ApplyResources(Me.HeaderLabel, "c3809")
        Me.HeaderLabel.BackColor = System.Drawing.Color.Yellow
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Name = "c3809"
        '
        'FooterLabel
        '
        resources.ApplyResources(Me.FooterLabel, "c2000")
        Me.FooterLabel.BackColor = System.Drawing.Color.Yellow
        Me.FooterLabel.ForeColor = System.Drawing.Color.Black
        Me.FooterLabel.Name = "c2000"
        '
        'ApplyButton
        '
        Me.ApplyButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.ApplyButton, "c2882")
        Me.ApplyButton.Name = "c2882"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CancelButton2
        '
        resources.ApplyResources(Me.CancelButton2, "c4599")
        Me.CancelButton2.Name = "c4599"
        Me.CancelButton2.Tag = "-1"
        Me.CancelButton2.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        resources.ApplyResources(Me.OkButton, "c3766")
        Me.OkButton.Name = "c3766"
        Me.OkButton.Tag = "1"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CurrencySource
        '
        Me.CurrencySource.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CurrencySource, "c4414")
        Me.CurrencySource.FormattingEnabled = True
        Me.CurrencySource.Items.AddRange(New Object() {resources.GetString("c4414.Items"), resources.GetString("c4414.Items1")})
        Me.CurrencySource.Name = "c4414"
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.LabelSubtitle)
        Me.OptionsGroupBox.Controls.Add(Me.ComboFrom)
        Me.OptionsGroupBox.Controls.Add(Me.CheckAutoOpen)
        Me.OptionsGroupBox.Controls.Add(Me.CheckAutoClose)
        Me.OptionsGroupBox.Controls.Add(Me.EnableCheckBox)
        Me.OptionsGroupBox.Controls.Add(Me.VerboseCheckBox)
        Me.OptionsGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.OptionsGroupBox, "c4398")
        Me.OptionsGroupBox.Name = "c4398"
        Me.OptionsGroupBox.TabStop = False
        '
        'LabelSubtitle
        '
        resources.ApplyResources(Me.LabelSubtitle, "c2538")
        Me.LabelSubtitle.Name = "c2538"
        '
        'ComboFrom
        '
        Me.ComboFrom.BackColor = System.Drawing.SystemColors.Window
        Me.ComboFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboFrom, "c3724")
        Me.ComboFrom.FormattingEnabled = True
        Me.ComboFrom.Items.AddRange(New Object() {resources.GetString("c3724.Items")})
        Me.ComboFrom.Name = "c3724"
        '
        'CheckAutoOpen
        '
        resources.ApplyResources(Me.CheckAutoOpen, "c2006")
        Me.CheckAutoOpen.Checked = True
        Me.CheckAutoOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAutoOpen.Name = "c2006"
        Me.CheckAutoOpen.Tag = "2"
        Me.CheckAutoOpen.UseVisualStyleBackColor = True
        '
        'CheckAutoClose
        '
        resources.ApplyResources(Me.CheckAutoClose, "c0234")
        Me.CheckAutoClose.Checked = True
        Me.CheckAutoClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAutoClose.Name = "c0234"
        Me.CheckAutoClose.Tag = "0"
        Me.CheckAutoClose.UseVisualStyleBackColor = True
        '
        'EnableCheckBox
        '
        resources.ApplyResources(Me.EnableCheckBox, "c4260")
        Me.EnableCheckBox.Checked = True
        Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableCheckBox.Name = "c4260"
        Me.EnableCheckBox.Tag = "1"
        Me.EnableCheckBox.UseVisualStyleBackColor = True
        '
        'VerboseCheckBox
        '
        resources.ApplyResources(Me.VerboseCheckBox, "c3659")
        Me.VerboseCheckBox.Checked = True
        Me.VerboseCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VerboseCheckBox.Name = "c3659"
        Me.VerboseCheckBox.Tag = "0"
        Me.VerboseCheckBox.UseVisualStyleBackColor = True
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Yellow
        Me.LogoPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LogoPictureBox, "c1780")
        Me.LogoPictureBox.Name = "c1780"
        Me.LogoPictureBox.TabStop = False
        '
        'AdvancedTabPage
        '
        Me.AdvancedTabPage.Controls.Add(Me.panB_down)
        Me.AdvancedTabPage.Controls.Add(Me.HistoryListView)
        Me.AdvancedTabPage.Controls.Add(Me.panB_up)
        resources.ApplyResources(Me.AdvancedTabPage, "c1911")
        Me.AdvancedTabPage.Name = "AdvancedTabPage"
        Me.AdvancedTabPage.UseVisualStyleBackColor = True
        '
        'panB_down
        '
        resources.ApplyResources(Me.panB_down, "panB_down")
        Me.panB_down.Controls.Add(Me.CsvLoadButton)
        Me.panB_down.Controls.Add(Me.ButtonsLayout)
        Me.panB_down.Name = "panB_down"
        '
        'CsvLoadButton
        '
        resources.ApplyResources(Me.CsvLoadButton, "cmdCSVb")
        Me.CsvLoadButton.Name = "cmdCSVb"
        Me.CsvLoadButton.UseVisualStyleBackColor = True
        '
        'ButtonsLayout
        '
        resources.ApplyResources(Me.ButtonsLayout, "c1550")
        Me.ButtonsLayout.Controls.Add(Me.AllNetLabel, 8, 0)
        Me.ButtonsLayout.Controls.Add(Me.LabelHeader, 4, 0)
        Me.ButtonsLayout.Controls.Add(Me.LabelFileName, 6, 0)
        Me.ButtonsLayout.Controls.Add(Me.InTotalLabel, 0, 0)
        Me.ButtonsLayout.Controls.Add(Me.AllOutLabel, 5, 0)
        Me.ButtonsLayout.Controls.Add(Me.InSubtotalLabel, 1, 0)
        Me.ButtonsLayout.Controls.Add(Me.LabelNote, 3, 0)
        Me.ButtonsLayout.Controls.Add(Me.AllInLabel, 2, 0)
        Me.ButtonsLayout.Controls.Add(Me.LabelUnit, 7, 0)
        Me.ButtonsLayout.Name = "c1550"
        '
        'AllNetLabel
        '
        Me.AllNetLabel.BackColor = System.Drawing.Color.Yellow
        Me.AllNetLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AllNetLabel, "c1703")
        Me.AllNetLabel.Name = "c1703"
        '
        'LabelHeader
        '
        Me.LabelHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelHeader, "c0443")
        Me.LabelHeader.Name = "c0443"
        '
        'LabelFileName
        '
        Me.LabelFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelFileName, "c0047")
        Me.LabelFileName.Name = "c0047"
        '
        'InTotalLabel
        '
        Me.InTotalLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.InTotalLabel, "c1753")
        Me.InTotalLabel.Name = "c1753"
        '
        'AllOutLabel
        '
        Me.AllOutLabel.BackColor = System.Drawing.Color.Red
        Me.AllOutLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AllOutLabel, "c0705")
        Me.AllOutLabel.Name = "c0705"
        '
        'InSubtotalLabel
        '
        Me.InSubtotalLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.InSubtotalLabel, "c0490")
        Me.InSubtotalLabel.Name = "c0490"
        '
        'LabelNote
        '
        Me.LabelNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelNote, "c2391")
        Me.LabelNote.Name = "c2391"
        '
        'AllInLabel
        '
        Me.AllInLabel.BackColor = System.Drawing.Color.LightGreen
        Me.AllInLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AllInLabel, "c2060")
        Me.AllInLabel.Name = "c2060"
        '
        'LabelUnit
        '
        Me.LabelUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelUnit, "c1801")
        Me.LabelUnit.Name = "c1801"
        '
        'HistoryListView
        '
        Me.HistoryListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HistoryListView.CheckBoxes = True
        Me.HistoryListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HashColumnHeader, Me.ChecksumColumnHeader, Me.LengthColumnHeader, Me.OffsetColumnHeader, Me.ModeColumnHeader, Me.FlagsColumnHeader, Me.CountColumnHeader, Me.ValueColumnHeader, Me.KeyColumnHeader, Me.LabelColumnHeader})
        resources.ApplyResources(Me.HistoryListView, "c1103")
        Me.HistoryListView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HistoryListView.FullRowSelect = True
        Me.HistoryListView.GridLines = True
        Me.HistoryListView.HideSelection = False
        Me.HistoryListView.Name = "c1103"
        Me.HistoryListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.HistoryListView.UseCompatibleStateImageBehavior = False
        Me.HistoryListView.View = System.Windows.Forms.View.Details
        '
        'HashColumnHeader
        '
        resources.ApplyResources(Me.HashColumnHeader, "c2553")
        '
        'ChecksumColumnHeader
        '
        resources.ApplyResources(Me.ChecksumColumnHeader, "c2654")
        '
        'LengthColumnHeader
        '
        resources.ApplyResources(Me.LengthColumnHeader, "c2228")
        '
        'OffsetColumnHeader
        '
        resources.ApplyResources(Me.OffsetColumnHeader, "c1267")
        '
        'ModeColumnHeader
        '
        resources.ApplyResources(Me.ModeColumnHeader, "c2030")
        '
        'FlagsColumnHeader
        '
        resources.ApplyResources(Me.FlagsColumnHeader, "c2914")
        '
        'CountColumnHeader
        '
        resources.ApplyResources(Me.CountColumnHeader, "c3919")
        '
        'ValueColumnHeader
        '
        resources.ApplyResources(Me.ValueColumnHeader, "c1364")
        '
        'KeyColumnHeader
        '
        resources.ApplyResources(Me.KeyColumnHeader, "c2570")
        '
        'LabelColumnHeader
        '
        resources.ApplyResources(Me.LabelColumnHeader, "c0706")
        '
        'panB_up
        '
        resources.ApplyResources(Me.panB_up, "panB_up")
        Me.panB_up.Controls.Add(Me.LabelDescription)
        Me.panB_up.Controls.Add(Me.ChannelBox)
        Me.panB_up.Controls.Add(Me.HelpButton)
        Me.panB_up.Controls.Add(Me.HeaderPanel)
        Me.panB_up.Controls.Add(Me.ContentPanel)
        Me.panB_up.Controls.Add(Me.EndDatePicker)
        Me.panB_up.Controls.Add(Me.StartDatePicker)
        Me.panB_up.Controls.Add(Me.LabelFrom)
        Me.panB_up.Controls.Add(Me.LabelTo)
        Me.panB_up.Controls.Add(Me.ComboPeriod)
        Me.panB_up.Controls.Add(Me.labFromTo)
        Me.panB_up.ForeColor = System.Drawing.Color.Blue
        Me.panB_up.Name = "panB_up"
        '
        'LabelDescription
        '
        resources.ApplyResources(Me.LabelDescription, "c3658")
        Me.LabelDescription.ForeColor = System.Drawing.Color.Black
        Me.LabelDescription.Name = "c3658"
        '
        'ChannelBox
        '
        Me.ChannelBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChannelBox.FormattingEnabled = True
        resources.ApplyResources(Me.ChannelBox, "c0001")
        Me.ChannelBox.Name = "c0001"
        '
        'HelpButton
        '
        Me.HelpButton.BackgroundImage = My.Resources.Resources.calculator32
        resources.ApplyResources(Me.HelpButton, "c4452")
        Me.HelpButton.FlatAppearance.BorderSize = 0
        Me.HelpButton.Name = "c4452"
        Me.HelpButton.Tag = "1"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'HeaderPanel
        '
        resources.ApplyResources(Me.HeaderPanel, "c0226")
        Me.HeaderPanel.Controls.Add(Me.StatusLabel, 0, 0)
        Me.HeaderPanel.Controls.Add(Me.DescriptionLabel, 0, 0)
        Me.HeaderPanel.Controls.Add(Me.ValueLabel, 0, 0)
        Me.HeaderPanel.Name = "c0226"
        '
        'StatusLabel
        '
        resources.ApplyResources(Me.StatusLabel, "c0623")
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatusLabel.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel.Name = "c0623"
        '
        'DescriptionLabel
        '
        resources.ApplyResources(Me.DescriptionLabel, "c3484")
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Red
        Me.DescriptionLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.White
        Me.DescriptionLabel.Name = "c3484"
        '
        'ValueLabel
        '
        resources.ApplyResources(Me.ValueLabel, "c3195")
        Me.ValueLabel.BackColor = System.Drawing.Color.LimeGreen
        Me.ValueLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ValueLabel.ForeColor = System.Drawing.Color.White
        Me.ValueLabel.Name = "c3195"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.CheckSelectAll)
        Me.ContentPanel.Controls.Add(Me.CurrencyCaption)
        Me.ContentPanel.Controls.Add(Me.CurrencyLabel)
        Me.ContentPanel.Controls.Add(Me.CategoryBox)
        Me.ContentPanel.Controls.Add(Me.ComboTo)
        Me.ContentPanel.Controls.Add(Me.MoveUpButton)
        Me.ContentPanel.Controls.Add(Me.SelectAllButton)
        Me.ContentPanel.Controls.Add(Me.MoveDownButton)
        Me.ContentPanel.Controls.Add(Me.ClearAllButton)
        Me.ContentPanel.Controls.Add(Me.PreviewButton)
        Me.ContentPanel.Controls.Add(Me.PrintButton)
        Me.ContentPanel.Controls.Add(Me.optP0)
        Me.ContentPanel.Controls.Add(Me.FastRadioButton)
        Me.ContentPanel.Controls.Add(Me.BalancedRadioButton)
        Me.ContentPanel.Controls.Add(Me.FirstRadio)
        Me.ContentPanel.Controls.Add(Me.MinimalRadioButton)
        Me.ContentPanel.Controls.Add(Me.optP12)
        Me.ContentPanel.Controls.Add(Me.optP11)
        Me.ContentPanel.Controls.Add(Me.optP10)
        Me.ContentPanel.Controls.Add(Me.optP9)
        Me.ContentPanel.Controls.Add(Me.optP34)
        Me.ContentPanel.Controls.Add(Me.optP33)
        Me.ContentPanel.Controls.Add(Me.MaximalRadioButton)
        Me.ContentPanel.Controls.Add(Me.optP32)
        Me.ContentPanel.Controls.Add(Me.optP31)
        Me.ContentPanel.Controls.Add(Me.OptionP9)
        Me.ContentPanel.Controls.Add(Me.optP8)
        Me.ContentPanel.Controls.Add(Me.optP7)
        Me.ContentPanel.Controls.Add(Me.optP6)
        Me.ContentPanel.Controls.Add(Me.optP5)
        Me.ContentPanel.Controls.Add(Me.optP4)
        Me.ContentPanel.Controls.Add(Me.optP3)
        Me.ContentPanel.Controls.Add(Me.optP2)
        Me.ContentPanel.Controls.Add(Me.optP1)
        Me.ContentPanel.Controls.Add(Me.OptionDefault)
        Me.ContentPanel.Controls.Add(Me.LabelInfo)
        resources.ApplyResources(Me.ContentPanel, "c0257")
        Me.ContentPanel.Name = "c0257"
        '
        'CheckSelectAll
        '
        resources.ApplyResources(Me.CheckSelectAll, "c2131")
        Me.CheckSelectAll.ForeColor = System.Drawing.Color.Gray
        Me.CheckSelectAll.Name = "c2131"
        Me.CheckSelectAll.UseVisualStyleBackColor = True
        '
        'CurrencyCaption
        '
        resources.ApplyResources(Me.CurrencyCaption, "c0509")
        Me.CurrencyCaption.ForeColor = System.Drawing.Color.Gray
        Me.CurrencyCaption.Name = "c0509"
        '
        'CurrencyLabel
        '
        resources.ApplyResources(Me.CurrencyLabel, "c4356")
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.Black
        Me.CurrencyLabel.Name = "c4356"
        '
        'CategoryBox
        '
        Me.CategoryBox.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CategoryBox, "c4175")
        Me.CategoryBox.FormattingEnabled = True
        Me.CategoryBox.Items.AddRange(New Object() {resources.GetString("c4175.Items")})
        Me.CategoryBox.Name = "c4175"
        '
        'ComboTo
        '
        Me.ComboTo.BackColor = System.Drawing.SystemColors.Window
        Me.ComboTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboTo, "c2859")
        Me.ComboTo.FormattingEnabled = True
        Me.ComboTo.Items.AddRange(New Object() {resources.GetString("c2859.Items")})
        Me.ComboTo.Name = "c2859"
        '
        'MoveUpButton
        '
        Me.MoveUpButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.MoveUpButton, "c2414")
        Me.MoveUpButton.ForeColor = System.Drawing.Color.DarkGray
        Me.MoveUpButton.Name = "c2414"
        Me.MoveUpButton.Tag = "1"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'SelectAllButton
        '
        Me.SelectAllButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.SelectAllButton, "c2219")
        Me.SelectAllButton.ForeColor = System.Drawing.Color.DarkGray
        Me.SelectAllButton.Name = "c2219"
        Me.SelectAllButton.Tag = "1"
        Me.SelectAllButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.MoveDownButton, "c2235")
        Me.MoveDownButton.ForeColor = System.Drawing.Color.DarkGray
        Me.MoveDownButton.Name = "c2235"
        Me.MoveDownButton.Tag = "-1"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'ClearAllButton
        '
        Me.ClearAllButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.ClearAllButton, "c2517")
        Me.ClearAllButton.ForeColor = System.Drawing.Color.DarkGray
        Me.ClearAllButton.Name = "c2517"
        Me.ClearAllButton.Tag = "-1"
        Me.ClearAllButton.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.PreviewButton, "c1057")
        Me.PreviewButton.ForeColor = System.Drawing.Color.DarkGray
        Me.PreviewButton.Name = "c1057"
        Me.PreviewButton.Tag = "1"
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.PrintButton, "c4315")
        Me.PrintButton.ForeColor = System.Drawing.Color.DarkGray
        Me.PrintButton.Name = "c4315"
        Me.PrintButton.Tag = "-1"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'optP0
        '
        resources.ApplyResources(Me.optP0, "optP0")
        Me.optP0.ForeColor = System.Drawing.Color.Black
        Me.optP0.Name = "optP0"
        Me.optP0.TabStop = True
        Me.optP0.Tag = "0"
        Me.optP0.UseVisualStyleBackColor = True
        '
        'FastRadioButton
        '
        resources.ApplyResources(Me.FastRadioButton, "c2195")
        Me.FastRadioButton.Name = "c2195"
        Me.FastRadioButton.TabStop = True
        Me.FastRadioButton.Tag = "99"
        Me.FastRadioButton.UseVisualStyleBackColor = True
        '
        'BalancedRadioButton
        '
        resources.ApplyResources(Me.BalancedRadioButton, "c2795")
        Me.BalancedRadioButton.Name = "c2795"
        Me.BalancedRadioButton.TabStop = True
        Me.BalancedRadioButton.Tag = "77"
        Me.BalancedRadioButton.UseVisualStyleBackColor = True
        '
        'FirstRadio
        '
        resources.ApplyResources(Me.FirstRadio, "c1811")
        Me.FirstRadio.Name = "c1811"
        Me.FirstRadio.TabStop = True
        Me.FirstRadio.Tag = "13"
        Me.FirstRadio.UseVisualStyleBackColor = True
        '
        'MinimalRadioButton
        '
        resources.ApplyResources(Me.MinimalRadioButton, "c3505")
        Me.MinimalRadioButton.Name = "c3505"
        Me.MinimalRadioButton.TabStop = True
        Me.MinimalRadioButton.Tag = "69"
        Me.MinimalRadioButton.UseVisualStyleBackColor = True
        '
        'optP12
        '
        resources.ApplyResources(Me.optP12, "optP12")
        Me.optP12.Name = "optP12"
        Me.optP12.TabStop = True
        Me.optP12.Tag = "12"
        Me.optP12.UseVisualStyleBackColor = True
        '
        'optP11
        '
        resources.ApplyResources(Me.optP11, "optP11")
        Me.optP11.Name = "optP11"
        Me.optP11.TabStop = True
        Me.optP11.Tag = "11"
        Me.optP11.UseVisualStyleBackColor = True
        '
        'optP10
        '
        resources.ApplyResources(Me.optP10, "optP10")
        Me.optP10.Name = "optP10"
        Me.optP10.TabStop = True
        Me.optP10.Tag = "10"
        Me.optP10.UseVisualStyleBackColor = True
        '
        'optP9
        '
        resources.ApplyResources(Me.optP9, "optP9")
        Me.optP9.Name = "optP9"
        Me.optP9.TabStop = True
        Me.optP9.Tag = "9"
        Me.optP9.UseVisualStyleBackColor = True
        '
        'optP34
        '
        resources.ApplyResources(Me.optP34, "optP34")
        Me.optP34.Name = "optP34"
        Me.optP34.TabStop = True
        Me.optP34.Tag = "34"
        Me.optP34.UseVisualStyleBackColor = True
        '
        'optP33
        '
        resources.ApplyResources(Me.optP33, "optP33")
        Me.optP33.Name = "optP33"
        Me.optP33.TabStop = True
        Me.optP33.Tag = "33"
        Me.optP33.UseVisualStyleBackColor = True
        '
        'MaximalRadioButton
        '
        resources.ApplyResources(Me.MaximalRadioButton, "c0676")
        Me.MaximalRadioButton.Name = "c0676"
        Me.MaximalRadioButton.TabStop = True
        Me.MaximalRadioButton.Tag = "62"
        Me.MaximalRadioButton.UseVisualStyleBackColor = True
        '
        'optP32
        '
        resources.ApplyResources(Me.optP32, "optP32")
        Me.optP32.Name = "optP32"
        Me.optP32.TabStop = True
        Me.optP32.Tag = "32"
        Me.optP32.UseVisualStyleBackColor = True
        '
        'optP31
        '
        resources.ApplyResources(Me.optP31, "optP31")
        Me.optP31.Name = "optP31"
        Me.optP31.TabStop = True
        Me.optP31.Tag = "31"
        Me.optP31.UseVisualStyleBackColor = True
        '
        'OptionP9
        '
        resources.ApplyResources(Me.OptionP9, "c3397")
        Me.OptionP9.Name = "c3397"
        Me.OptionP9.TabStop = True
        Me.OptionP9.Tag = "61"
        Me.OptionP9.UseVisualStyleBackColor = True
        '
        'optP8
        '
        resources.ApplyResources(Me.optP8, "optP8")
        Me.optP8.Name = "optP8"
        Me.optP8.TabStop = True
        Me.optP8.Tag = "8"
        Me.optP8.UseVisualStyleBackColor = True
        '
        'optP7
        '
        resources.ApplyResources(Me.optP7, "optP7")
        Me.optP7.Name = "optP7"
        Me.optP7.TabStop = True
        Me.optP7.Tag = "7"
        Me.optP7.UseVisualStyleBackColor = True
        '
        'optP6
        '
        resources.ApplyResources(Me.optP6, "optP6")
        Me.optP6.Name = "optP6"
        Me.optP6.TabStop = True
        Me.optP6.Tag = "6"
        Me.optP6.UseVisualStyleBackColor = True
        '
        'optP5
        '
        resources.ApplyResources(Me.optP5, "optP5")
        Me.optP5.Name = "optP5"
        Me.optP5.TabStop = True
        Me.optP5.Tag = "5"
        Me.optP5.UseVisualStyleBackColor = True
        '
        'optP4
        '
        resources.ApplyResources(Me.optP4, "optP4")
        Me.optP4.Name = "optP4"
        Me.optP4.TabStop = True
        Me.optP4.Tag = "4"
        Me.optP4.UseVisualStyleBackColor = True
        '
        'optP3
        '
        resources.ApplyResources(Me.optP3, "optP3")
        Me.optP3.Name = "optP3"
        Me.optP3.TabStop = True
        Me.optP3.Tag = "3"
        Me.optP3.UseVisualStyleBackColor = True
        '
        'optP2
        '
        resources.ApplyResources(Me.optP2, "optP2")
        Me.optP2.Name = "optP2"
        Me.optP2.TabStop = True
        Me.optP2.Tag = "2"
        Me.optP2.UseVisualStyleBackColor = True
        '
        'optP1
        '
        resources.ApplyResources(Me.optP1, "optP1")
        Me.optP1.Name = "optP1"
        Me.optP1.TabStop = True
        Me.optP1.Tag = "1"
        Me.optP1.UseVisualStyleBackColor = True
        '
        'OptionDefault
        '
        resources.ApplyResources(Me.OptionDefault, "c1942")
        Me.OptionDefault.Name = "c1942"
        Me.OptionDefault.TabStop = True
        Me.OptionDefault.Tag = "66"
        Me.OptionDefault.UseVisualStyleBackColor = True
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.LabelInfo, "c0474")
        Me.LabelInfo.Name = "c0474"
        '
        'EndDatePicker
        '
        resources.ApplyResources(Me.EndDatePicker, "c0451")
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndDatePicker.Name = "c0451"
        '
        'StartDatePicker
        '
        resources.ApplyResources(Me.StartDatePicker, "c4112")
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.StartDatePicker.Name = "c4112"
        '
        'LabelFrom
        '
        resources.ApplyResources(Me.LabelFrom, "c1901")
        Me.LabelFrom.ForeColor = System.Drawing.Color.Black
        Me.LabelFrom.Name = "c1901"
        '
        'LabelTo
        '
        resources.ApplyResources(Me.LabelTo, "c3073")
        Me.LabelTo.ForeColor = System.Drawing.Color.Black
        Me.LabelTo.Name = "c3073"
        '
        'ComboPeriod
        '
        Me.ComboPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPeriod.FormattingEnabled = True
        Me.ComboPeriod.Items.AddRange(New Object() {resources.GetString("c2424.Items"), resources.GetString("c2424.Items1"), resources.GetString("c2424.Items2"), resources.GetString("c2424.Items3"), resources.GetString("c2424.Items4"), resources.GetString("c2424.Items5"), resources.GetString("c2424.Items6"), resources.GetString("c2424.Items7"), resources.GetString("c2424.Items8"), resources.GetString("c2424.Items9"), resources.GetString("c2424.Items10")})
        resources.ApplyResources(Me.ComboPeriod, "c2424")
        Me.ComboPeriod.Name = "c2424"
        '
        'labFromTo
        '
        resources.ApplyResources(Me.labFromTo, "labFromTo")
        Me.labFromTo.ForeColor = System.Drawing.Color.Black
        Me.labFromTo.Name = "labFromTo"
        '
        'BudgetForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.MainTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        MyBase.HelpButton = True
        Me.KeyPreview = True
        Me.Name = "BudgetForm"
        Me.Tag = "BUDGET"
        Me.MainTabControl.ResumeLayout(False)
        Me.GeneralTabPage.ResumeLayout(False)
        Me.GeneralTabPage.PerformLayout()
        Me.panB_middle.ResumeLayout(False)
        Me.panA_down.ResumeLayout(False)
        Me.ButtonTableLayout.ResumeLayout(False)
        Me.ButtonTableLayout.PerformLayout()
        Me.panA_up.ResumeLayout(False)
        Me.panA_up.PerformLayout()
        Me.OptionsLayout.ResumeLayout(False)
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancedTabPage.ResumeLayout(False)
        Me.panB_down.ResumeLayout(False)
        Me.ButtonsLayout.ResumeLayout(False)
        Me.panB_up.ResumeLayout(False)
        Me.panB_up.PerformLayout()
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
