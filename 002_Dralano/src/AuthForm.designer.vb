Partial Class AuthForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthForm))
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.EntryList = New System.Windows.Forms.ListView()
        Me.NameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.panLeftHeader = New System.Windows.Forms.Panel()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.CategoryComboBox2 = New System.Windows.Forms.ComboBox()
        Me.AnchorPanel = New System.Windows.Forms.Panel()
        Me.CellGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.UserTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.KeyTextBox = New System.Windows.Forms.TextBox()
        Me.SaltTextBox = New System.Windows.Forms.TextBox()
        Me.IterationsTextBox = New System.Windows.Forms.TextBox()
        Me.OutputTextBox = New System.Windows.Forms.TextBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.FilterBox = New System.Windows.Forms.TextBox()
        Me.CountTextBox = New System.Windows.Forms.TextBox()
        Me.WidthTextBox = New System.Windows.Forms.TextBox()
        Me.HeightTextBox = New System.Windows.Forms.TextBox()
        Me.OffsetTextBox = New System.Windows.Forms.TextBox()
        Me.PrefixTextBox = New System.Windows.Forms.TextBox()
        Me.SuffixTextBox = New System.Windows.Forms.TextBox()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.LabelTextBox = New System.Windows.Forms.TextBox()
        Me.TagTextBox = New System.Windows.Forms.TextBox()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.KeyFileTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.LookupComboBox = New System.Windows.Forms.ComboBox()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.DisconnectButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DeleteButton2 = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.ImportButton2 = New System.Windows.Forms.Button()
        Me.ExportButton2 = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.AddButton2 = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.LastButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.PasteButton = New System.Windows.Forms.Button()
        Me.ShowPasswordButton = New System.Windows.Forms.Button()
        Me.HidePasswordButton = New System.Windows.Forms.Button()
        Me.TestButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.PreviousButton = New System.Windows.Forms.Button()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ScanButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.panAuth = New System.Windows.Forms.Panel()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ProfileSetting = New Dralano.SensitivityPicker()
        Me.StatusPanel = New System.Windows.Forms.Panel()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AlgorithmComboBox = New System.Windows.Forms.ComboBox()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.GeneralTabPage = New System.Windows.Forms.TabPage()
        Me.SecurityTabPage = New System.Windows.Forms.TabPage()
        Me.ActiveSection = New Dralano.FileManagerPanel()
        Me.ContentPanel.SuspendLayout()
        Me.panLeftHeader.SuspendLayout()
        Me.AnchorPanel.SuspendLayout()
        Me.CellGrid.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.panAuth.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        Me.SecurityTabPage.SuspendLayout()
        Me.SuspendLayout()
        'ContentPanel
        Me.ContentPanel.Controls.Add(Me.EntryList)
        Me.ContentPanel.Controls.Add(Me.panLeftHeader)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(341, 740)
        Me.ContentPanel.TabIndex = 0
        'EntryList
        Me.EntryList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumnHeader})
        Me.EntryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntryList.FullRowSelect = True
        Me.EntryList.HideSelection = False
        Me.EntryList.Location = New System.Drawing.Point(0, 42)
        Me.EntryList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EntryList.MultiSelect = False
        Me.EntryList.Name = "EntryList"
        Me.EntryList.Size = New System.Drawing.Size(341, 698)
        Me.EntryList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.EntryList.TabIndex = 41
        Me.EntryList.UseCompatibleStateImageBehavior = False
        Me.EntryList.View = System.Windows.Forms.View.Details
        'NameColumnHeader
        Me.NameColumnHeader.Text = "Title"
        Me.NameColumnHeader.Width = 310
        'panLeftHeader
        Me.panLeftHeader.Controls.Add(Me.ResetButton)
        Me.panLeftHeader.Controls.Add(Me.CategoryComboBox2)
        Me.panLeftHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.panLeftHeader.Location = New System.Drawing.Point(0, 0)
        Me.panLeftHeader.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panLeftHeader.Name = "panLeftHeader"
        Me.panLeftHeader.Size = New System.Drawing.Size(341, 42)
        Me.panLeftHeader.TabIndex = 39
        'ResetButton
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.Location = New System.Drawing.Point(297, 4)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(40, 32)
        Me.ResetButton.TabIndex = 6
        Me.ResetButton.Text = "..."
        Me.ResetButton.UseVisualStyleBackColor = True
        'CategoryComboBox2
        Me.CategoryComboBox2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CategoryComboBox2.BackColor = System.Drawing.Color.White
        Me.CategoryComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CategoryComboBox2.FormattingEnabled = True
        Me.CategoryComboBox2.Items.AddRange(New Object() {"< All Categories >", "< Unfiled >"})
        Me.CategoryComboBox2.Location = New System.Drawing.Point(4, 5)
        Me.CategoryComboBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CategoryComboBox2.Name = "CategoryComboBox2"
        Me.CategoryComboBox2.Size = New System.Drawing.Size(291, 28)
        Me.CategoryComboBox2.TabIndex = 5
        'AnchorPanel
        Me.AnchorPanel.Controls.Add(Me.CellGrid)
        Me.AnchorPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AnchorPanel.Location = New System.Drawing.Point(3, 45)
        Me.AnchorPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AnchorPanel.Name = "AnchorPanel"
        Me.AnchorPanel.Size = New System.Drawing.Size(865, 659)
        Me.AnchorPanel.TabIndex = 3
        Me.AnchorPanel.Visible = False
        'CellGrid
        Me.CellGrid.BackColor = System.Drawing.Color.White
        Me.CellGrid.ColumnCount = 5
        Me.CellGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.3871!))
        Me.CellGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 71.6129!))
        Me.CellGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.CellGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.CellGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.CellGrid.Controls.Add(Me.SearchTextBox, 0, 12)
        Me.CellGrid.Controls.Add(Me.PathTextBox, 0, 11)
        Me.CellGrid.Controls.Add(Me.UserTextBox, 0, 10)
        Me.CellGrid.Controls.Add(Me.PasswordTextBox, 0, 9)
        Me.CellGrid.Controls.Add(Me.KeyTextBox, 0, 8)
        Me.CellGrid.Controls.Add(Me.SaltTextBox, 0, 7)
        Me.CellGrid.Controls.Add(Me.IterationsTextBox, 0, 6)
        Me.CellGrid.Controls.Add(Me.OutputTextBox, 0, 5)
        Me.CellGrid.Controls.Add(Me.InputTextBox, 0, 4)
        Me.CellGrid.Controls.Add(Me.TitleLabel, 0, 13)
        Me.CellGrid.Controls.Add(Me.HintLabel, 1, 14)
        Me.CellGrid.Controls.Add(Me.FilterBox, 1, 3)
        Me.CellGrid.Controls.Add(Me.CountTextBox, 1, 4)
        Me.CellGrid.Controls.Add(Me.WidthTextBox, 1, 5)
        Me.CellGrid.Controls.Add(Me.HeightTextBox, 1, 6)
        Me.CellGrid.Controls.Add(Me.OffsetTextBox, 1, 7)
        Me.CellGrid.Controls.Add(Me.PrefixTextBox, 1, 8)
        Me.CellGrid.Controls.Add(Me.SuffixTextBox, 1, 9)
        Me.CellGrid.Controls.Add(Me.NoteTextBox, 1, 10)
        Me.CellGrid.Controls.Add(Me.CommentTextBox, 1, 13)
        Me.CellGrid.Controls.Add(Me.LabelTextBox, 1, 11)
        Me.CellGrid.Controls.Add(Me.TagTextBox, 1, 12)
        Me.CellGrid.Controls.Add(Me.EnableCheckBox, 0, 14)
        Me.CellGrid.Controls.Add(Me.OptionCheckBox, 0, 2)
        Me.CellGrid.Controls.Add(Me.KeyFileTextBox, 0, 3)
        Me.CellGrid.Controls.Add(Me.ButtonLayout, 0, 0)
        Me.CellGrid.Controls.Add(Me.ConnectButton, 2, 3)
        Me.CellGrid.Controls.Add(Me.DisconnectButton, 2, 4)
        Me.CellGrid.Controls.Add(Me.SaveButton, 2, 5)
        Me.CellGrid.Controls.Add(Me.DeleteButton2, 2, 6)
        Me.CellGrid.Controls.Add(Me.RefreshButton, 2, 7)
        Me.CellGrid.Controls.Add(Me.ImportButton2, 2, 8)
        Me.CellGrid.Controls.Add(Me.ExportButton2, 2, 9)
        Me.CellGrid.Controls.Add(Me.BrowseButton, 2, 10)
        Me.CellGrid.Controls.Add(Me.AddButton2, 2, 11)
        Me.CellGrid.Controls.Add(Me.RemoveButton, 2, 12)
        Me.CellGrid.Controls.Add(Me.ApplyButton, 3, 4)
        Me.CellGrid.Controls.Add(Me.ResetButton2, 4, 4)
        Me.CellGrid.Controls.Add(Me.UpButton, 3, 5)
        Me.CellGrid.Controls.Add(Me.DownButton, 4, 5)
        Me.CellGrid.Controls.Add(Me.FirstButton, 3, 6)
        Me.CellGrid.Controls.Add(Me.LastButton, 4, 6)
        Me.CellGrid.Controls.Add(Me.EditButton, 3, 7)
        Me.CellGrid.Controls.Add(Me.CopyButton, 4, 7)
        Me.CellGrid.Controls.Add(Me.PasteButton, 3, 8)
        Me.CellGrid.Controls.Add(Me.ShowPasswordButton, 4, 8)
        Me.CellGrid.Controls.Add(Me.HidePasswordButton, 3, 9)
        Me.CellGrid.Controls.Add(Me.TestButton, 4, 9)
        Me.CellGrid.Controls.Add(Me.NextButton, 3, 10)
        Me.CellGrid.Controls.Add(Me.PreviousButton, 4, 10)
        Me.CellGrid.Controls.Add(Me.OpenButton, 3, 11)
        Me.CellGrid.Controls.Add(Me.CloseButton, 4, 11)
        Me.CellGrid.Controls.Add(Me.ScanButton, 3, 12)
        Me.CellGrid.Controls.Add(Me.ClearButton, 4, 3)
        Me.CellGrid.Controls.Add(Me.HelpButton, 2, 2)
        Me.CellGrid.Controls.Add(Me.panAuth, 1, 2)
        Me.CellGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CellGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CellGrid.Location = New System.Drawing.Point(0, 0)
        Me.CellGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.CellGrid.Name = "CellGrid"
        Me.CellGrid.RowCount = 15
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CellGrid.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.CellGrid.Size = New System.Drawing.Size(865, 659)
        Me.CellGrid.TabIndex = 0
        'SearchTextBox
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox.Location = New System.Drawing.Point(6, 427)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(179, 29)
        Me.SearchTextBox.TabIndex = 18
        Me.SearchTextBox.Tag = "9"
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'PathTextBox
        Me.PathTextBox.BackColor = System.Drawing.Color.White
        Me.PathTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PathTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PathTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.Location = New System.Drawing.Point(6, 392)
        Me.PathTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.PathTextBox.Name = "PathTextBox"
        Me.PathTextBox.Size = New System.Drawing.Size(179, 29)
        Me.PathTextBox.TabIndex = 16
        Me.PathTextBox.Tag = "8"
        Me.PathTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'UserTextBox
        Me.UserTextBox.BackColor = System.Drawing.Color.White
        Me.UserTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserTextBox.Location = New System.Drawing.Point(6, 357)
        Me.UserTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.UserTextBox.Name = "UserTextBox"
        Me.UserTextBox.Size = New System.Drawing.Size(179, 29)
        Me.UserTextBox.TabIndex = 14
        Me.UserTextBox.Tag = "7"
        Me.UserTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'PasswordTextBox
        Me.PasswordTextBox.BackColor = System.Drawing.Color.White
        Me.PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTextBox.Location = New System.Drawing.Point(6, 322)
        Me.PasswordTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(179, 29)
        Me.PasswordTextBox.TabIndex = 12
        Me.PasswordTextBox.Tag = "6"
        Me.PasswordTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'KeyTextBox
        Me.KeyTextBox.BackColor = System.Drawing.Color.White
        Me.KeyTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyTextBox.Location = New System.Drawing.Point(6, 287)
        Me.KeyTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.KeyTextBox.Name = "KeyTextBox"
        Me.KeyTextBox.Size = New System.Drawing.Size(179, 29)
        Me.KeyTextBox.TabIndex = 10
        Me.KeyTextBox.Tag = "5"
        Me.KeyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'SaltTextBox
        Me.SaltTextBox.BackColor = System.Drawing.Color.White
        Me.SaltTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaltTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SaltTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaltTextBox.Location = New System.Drawing.Point(6, 252)
        Me.SaltTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.SaltTextBox.Name = "SaltTextBox"
        Me.SaltTextBox.Size = New System.Drawing.Size(179, 29)
        Me.SaltTextBox.TabIndex = 8
        Me.SaltTextBox.Tag = "4"
        Me.SaltTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'IterationsTextBox
        Me.IterationsTextBox.BackColor = System.Drawing.Color.White
        Me.IterationsTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IterationsTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IterationsTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IterationsTextBox.Location = New System.Drawing.Point(6, 217)
        Me.IterationsTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.IterationsTextBox.Name = "IterationsTextBox"
        Me.IterationsTextBox.Size = New System.Drawing.Size(179, 29)
        Me.IterationsTextBox.TabIndex = 6
        Me.IterationsTextBox.Tag = "3"
        Me.IterationsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'OutputTextBox
        Me.OutputTextBox.BackColor = System.Drawing.Color.White
        Me.OutputTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OutputTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutputTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputTextBox.Location = New System.Drawing.Point(6, 183)
        Me.OutputTextBox.Margin = New System.Windows.Forms.Padding(6, 2, 11, 2)
        Me.OutputTextBox.Name = "OutputTextBox"
        Me.OutputTextBox.Size = New System.Drawing.Size(179, 29)
        Me.OutputTextBox.TabIndex = 4
        Me.OutputTextBox.Tag = "2"
        Me.OutputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'InputTextBox
        Me.InputTextBox.BackColor = System.Drawing.Color.White
        Me.InputTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InputTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InputTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputTextBox.Location = New System.Drawing.Point(6, 147)
        Me.InputTextBox.Margin = New System.Windows.Forms.Padding(6, 1, 11, 1)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(179, 29)
        Me.InputTextBox.TabIndex = 2
        Me.InputTextBox.Tag = "1"
        Me.InputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TitleLabel
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Blue
        Me.TitleLabel.Location = New System.Drawing.Point(133, 467)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(60, 22)
        Me.TitleLabel.TabIndex = 24
        Me.TitleLabel.Tag = "txt_note_c"
        Me.TitleLabel.Text = "Note:"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        'HintLabel
        Me.HintLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HintLabel.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.Location = New System.Drawing.Point(199, 630)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Padding = New System.Windows.Forms.Padding(0, 0, 11, 0)
        Me.HintLabel.Size = New System.Drawing.Size(490, 23)
        Me.HintLabel.TabIndex = 4
        Me.HintLabel.Tag = "txt_last_modified"
        Me.HintLabel.Text = "Last modified: "
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'FilterBox
        Me.FilterBox.BackColor = System.Drawing.Color.LightYellow
        Me.FilterBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterBox.Location = New System.Drawing.Point(207, 113)
        Me.FilterBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.FilterBox.Name = "FilterBox"
        Me.FilterBox.ReadOnly = True
        Me.FilterBox.Size = New System.Drawing.Size(474, 34)
        Me.FilterBox.TabIndex = 1
        Me.FilterBox.Tag = "0"
        'CountTextBox
        Me.CountTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.CountTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CountTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CountTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountTextBox.Location = New System.Drawing.Point(207, 148)
        Me.CountTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.CountTextBox.Name = "CountTextBox"
        Me.CountTextBox.ReadOnly = True
        Me.CountTextBox.Size = New System.Drawing.Size(474, 34)
        Me.CountTextBox.TabIndex = 3
        Me.CountTextBox.Tag = "1"
        'WidthTextBox
        Me.WidthTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.WidthTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WidthTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WidthTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthTextBox.Location = New System.Drawing.Point(207, 183)
        Me.WidthTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.WidthTextBox.Name = "WidthTextBox"
        Me.WidthTextBox.ReadOnly = True
        Me.WidthTextBox.Size = New System.Drawing.Size(474, 34)
        Me.WidthTextBox.TabIndex = 5
        Me.WidthTextBox.Tag = "2"
        'HeightTextBox
        Me.HeightTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.HeightTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HeightTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeightTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeightTextBox.Location = New System.Drawing.Point(207, 218)
        Me.HeightTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.HeightTextBox.Name = "HeightTextBox"
        Me.HeightTextBox.ReadOnly = True
        Me.HeightTextBox.Size = New System.Drawing.Size(474, 34)
        Me.HeightTextBox.TabIndex = 7
        Me.HeightTextBox.Tag = "3"
        'OffsetTextBox
        Me.OffsetTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.OffsetTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OffsetTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OffsetTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffsetTextBox.Location = New System.Drawing.Point(207, 253)
        Me.OffsetTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.OffsetTextBox.Name = "OffsetTextBox"
        Me.OffsetTextBox.ReadOnly = True
        Me.OffsetTextBox.Size = New System.Drawing.Size(474, 34)
        Me.OffsetTextBox.TabIndex = 9
        Me.OffsetTextBox.Tag = "4"
        'PrefixTextBox
        Me.PrefixTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.PrefixTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrefixTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrefixTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrefixTextBox.Location = New System.Drawing.Point(207, 288)
        Me.PrefixTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.PrefixTextBox.Name = "PrefixTextBox"
        Me.PrefixTextBox.ReadOnly = True
        Me.PrefixTextBox.Size = New System.Drawing.Size(474, 34)
        Me.PrefixTextBox.TabIndex = 11
        Me.PrefixTextBox.Tag = "5"
        'SuffixTextBox
        Me.SuffixTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.SuffixTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SuffixTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuffixTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuffixTextBox.Location = New System.Drawing.Point(207, 323)
        Me.SuffixTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.SuffixTextBox.Name = "SuffixTextBox"
        Me.SuffixTextBox.ReadOnly = True
        Me.SuffixTextBox.Size = New System.Drawing.Size(474, 34)
        Me.SuffixTextBox.TabIndex = 13
        Me.SuffixTextBox.Tag = "6"
        'NoteTextBox
        Me.NoteTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.NoteTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoteTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(207, 358)
        Me.NoteTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.ReadOnly = True
        Me.NoteTextBox.Size = New System.Drawing.Size(474, 34)
        Me.NoteTextBox.TabIndex = 15
        Me.NoteTextBox.Tag = "7"
        'CommentTextBox
        Me.CommentTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.CommentTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommentTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentTextBox.Location = New System.Drawing.Point(207, 463)
        Me.CommentTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.ReadOnly = True
        Me.CommentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CommentTextBox.Size = New System.Drawing.Size(474, 159)
        Me.CommentTextBox.TabIndex = 20
        'LabelTextBox
        Me.LabelTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.LabelTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTextBox.Location = New System.Drawing.Point(207, 393)
        Me.LabelTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.LabelTextBox.Name = "LabelTextBox"
        Me.LabelTextBox.ReadOnly = True
        Me.LabelTextBox.Size = New System.Drawing.Size(474, 34)
        Me.LabelTextBox.TabIndex = 17
        Me.LabelTextBox.Tag = "8"
        'TagTextBox
        Me.TagTextBox.BackColor = System.Drawing.Color.LightYellow
        Me.TagTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TagTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TagTextBox.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagTextBox.Location = New System.Drawing.Point(207, 428)
        Me.TagTextBox.Margin = New System.Windows.Forms.Padding(11, 2, 11, 2)
        Me.TagTextBox.Name = "TagTextBox"
        Me.TagTextBox.ReadOnly = True
        Me.TagTextBox.Size = New System.Drawing.Size(474, 34)
        Me.TagTextBox.TabIndex = 19
        Me.TagTextBox.Tag = "9"
        'EnableCheckBox
        Me.EnableCheckBox.AutoSize = True
        Me.EnableCheckBox.Checked = True
        Me.EnableCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableCheckBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.EnableCheckBox.Location = New System.Drawing.Point(3, 628)
        Me.EnableCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EnableCheckBox.Name = "EnableCheckBox"
        Me.EnableCheckBox.Size = New System.Drawing.Size(190, 27)
        Me.EnableCheckBox.TabIndex = 12
        Me.EnableCheckBox.Tag = "txt_show_plain_password"
        Me.EnableCheckBox.Text = "Show plain password"
        Me.EnableCheckBox.UseVisualStyleBackColor = True
        'OptionCheckBox
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.Enabled = False
        Me.OptionCheckBox.Location = New System.Drawing.Point(3, 79)
        Me.OptionCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OptionCheckBox.Name = "OptionCheckBox"
        Me.OptionCheckBox.Size = New System.Drawing.Size(106, 26)
        Me.OptionCheckBox.TabIndex = 36
        Me.OptionCheckBox.Tag = "txt_private"
        Me.OptionCheckBox.Text = "Archived"
        Me.HelpToolTip.SetToolTip(Me.OptionCheckBox, "Archive item")
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        'KeyFileTextBox
        Me.KeyFileTextBox.BackColor = System.Drawing.Color.White
        Me.KeyFileTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyFileTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyFileTextBox.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyFileTextBox.Location = New System.Drawing.Point(6, 113)
        Me.KeyFileTextBox.Margin = New System.Windows.Forms.Padding(6, 2, 11, 2)
        Me.KeyFileTextBox.Name = "KeyFileTextBox"
        Me.KeyFileTextBox.Size = New System.Drawing.Size(179, 29)
        Me.KeyFileTextBox.TabIndex = 0
        Me.KeyFileTextBox.Tag = "0"
        Me.KeyFileTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ButtonLayout
        Me.ButtonLayout.ColumnCount = 5
        Me.CellGrid.SetColumnSpan(Me.ButtonLayout, 2)
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.70968!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.22581!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.93548!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.ButtonLayout.Controls.Add(Me.CategoryComboBox, 1, 0)
        Me.ButtonLayout.Controls.Add(Me.ExportButton, 4, 0)
        Me.ButtonLayout.Controls.Add(Me.ImportButton, 3, 0)
        Me.ButtonLayout.Controls.Add(Me.LookupComboBox, 1, 1)
        Me.ButtonLayout.Controls.Add(Me.StatusLabel2, 0, 1)
        Me.ButtonLayout.Controls.Add(Me.ValueLabel, 0, 0)
        Me.ButtonLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonLayout.Location = New System.Drawing.Point(3, 4)
        Me.ButtonLayout.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonLayout.Name = "ButtonLayout"
        Me.ButtonLayout.RowCount = 2
        Me.CellGrid.SetRowSpan(Me.ButtonLayout, 2)
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.85185!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.14815!))
        Me.ButtonLayout.Size = New System.Drawing.Size(686, 67)
        Me.ButtonLayout.TabIndex = 25
        'CategoryComboBox
        Me.CategoryComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryComboBox.FormattingEnabled = True
        Me.CategoryComboBox.Location = New System.Drawing.Point(104, 2)
        Me.CategoryComboBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.Size = New System.Drawing.Size(208, 25)
        Me.CategoryComboBox.TabIndex = 39
        'ExportButton
        Me.ExportButton.BackColor = System.Drawing.Color.Transparent
        Me.ExportButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ExportButton.FlatAppearance.BorderSize = 0
        Me.ExportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportButton.Font = New System.Drawing.Font("Arial", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.Color.Green
        Me.ExportButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ExportButton.Location = New System.Drawing.Point(604, 5)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonLayout.SetRowSpan(Me.ExportButton, 2)
        Me.ExportButton.Size = New System.Drawing.Size(73, 57)
        Me.ExportButton.TabIndex = 37
        Me.ExportButton.Tag = "btn_ok"
        Me.ExportButton.Text = "✓"
        Me.HelpToolTip.SetToolTip(Me.ExportButton, "Save")
        Me.ExportButton.UseVisualStyleBackColor = False
        'ImportButton
        Me.ImportButton.BackColor = System.Drawing.Color.Transparent
        Me.ImportButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImportButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ImportButton.FlatAppearance.BorderSize = 0
        Me.ImportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImportButton.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.ImportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImportButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ImportButton.Location = New System.Drawing.Point(516, 5)
        Me.ImportButton.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonLayout.SetRowSpan(Me.ImportButton, 2)
        Me.ImportButton.Size = New System.Drawing.Size(64, 57)
        Me.ImportButton.TabIndex = 38
        Me.ImportButton.Tag = "btn_cancel"
        Me.ImportButton.Text = "🞨"
        Me.HelpToolTip.SetToolTip(Me.ImportButton, "Cancel")
        Me.ImportButton.UseVisualStyleBackColor = False
        'LookupComboBox
        Me.LookupComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.LookupComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LookupComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LookupComboBox.FormattingEnabled = True
        Me.LookupComboBox.Location = New System.Drawing.Point(104, 36)
        Me.LookupComboBox.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LookupComboBox.Name = "LookupComboBox"
        Me.LookupComboBox.Size = New System.Drawing.Size(208, 25)
        Me.LookupComboBox.TabIndex = 35
        'StatusLabel2
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel2.ForeColor = System.Drawing.Color.Blue
        Me.StatusLabel2.Location = New System.Drawing.Point(3, 34)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(95, 33)
        Me.StatusLabel2.TabIndex = 33
        Me.StatusLabel2.Tag = "txt_category"
        Me.StatusLabel2.Text = "Category"
        Me.StatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ValueLabel
        Me.ValueLabel.AutoSize = True
        Me.ValueLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueLabel.ForeColor = System.Drawing.Color.Blue
        Me.ValueLabel.Location = New System.Drawing.Point(3, 0)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.Size = New System.Drawing.Size(95, 34)
        Me.ValueLabel.TabIndex = 28
        Me.ValueLabel.Tag = "txt_group"
        Me.ValueLabel.Text = "Group"
        Me.ValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ConnectButton
        Me.ConnectButton.BackColor = System.Drawing.Color.Transparent
        Me.ConnectButton.BackgroundImage = CType(resources.GetObject("c2672.BackgroundImage"), System.Drawing.Image)
        Me.ConnectButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConnectButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConnectButton.FlatAppearance.BorderSize = 0
        Me.ConnectButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConnectButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ConnectButton.Location = New System.Drawing.Point(697, 116)
        Me.ConnectButton.Margin = New System.Windows.Forms.Padding(5)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(31, 25)
        Me.ConnectButton.TabIndex = 38
        Me.ConnectButton.Tag = "0"
        Me.ConnectButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.ConnectButton, "Copy")
        Me.ConnectButton.UseVisualStyleBackColor = False
        'DisconnectButton
        Me.DisconnectButton.BackColor = System.Drawing.Color.Transparent
        Me.DisconnectButton.BackgroundImage = Global.Dralano.My.Resources.Resources.clone_20
        Me.DisconnectButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DisconnectButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DisconnectButton.FlatAppearance.BorderSize = 0
        Me.DisconnectButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DisconnectButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisconnectButton.Location = New System.Drawing.Point(697, 151)
        Me.DisconnectButton.Margin = New System.Windows.Forms.Padding(5)
        Me.DisconnectButton.Name = "DisconnectButton"
        Me.DisconnectButton.Size = New System.Drawing.Size(31, 25)
        Me.DisconnectButton.TabIndex = 38
        Me.DisconnectButton.Tag = "1"
        Me.DisconnectButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.DisconnectButton, "Copy")
        Me.DisconnectButton.UseVisualStyleBackColor = False
        'SaveButton
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImage = Global.Dralano.My.Resources.Resources.clone_20
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.SaveButton.Location = New System.Drawing.Point(697, 186)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(5)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(31, 25)
        Me.SaveButton.TabIndex = 38
        Me.SaveButton.Tag = "2"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.SaveButton, "Copy")
        Me.SaveButton.UseVisualStyleBackColor = False
        'DeleteButton2
        Me.DeleteButton2.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton2.BackgroundImage = CType(resources.GetObject("c4258.BackgroundImage"), System.Drawing.Image)
        Me.DeleteButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DeleteButton2.FlatAppearance.BorderSize = 0
        Me.DeleteButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DeleteButton2.Location = New System.Drawing.Point(697, 221)
        Me.DeleteButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.DeleteButton2.Name = "DeleteButton2"
        Me.DeleteButton2.Size = New System.Drawing.Size(31, 25)
        Me.DeleteButton2.TabIndex = 38
        Me.DeleteButton2.Tag = "3"
        Me.DeleteButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.DeleteButton2, "Copy")
        Me.DeleteButton2.UseVisualStyleBackColor = False
        'RefreshButton
        Me.RefreshButton.BackColor = System.Drawing.Color.Transparent
        Me.RefreshButton.BackgroundImage = CType(resources.GetObject("c1032.BackgroundImage"), System.Drawing.Image)
        Me.RefreshButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RefreshButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RefreshButton.FlatAppearance.BorderSize = 0
        Me.RefreshButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RefreshButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.RefreshButton.Location = New System.Drawing.Point(697, 256)
        Me.RefreshButton.Margin = New System.Windows.Forms.Padding(5)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(31, 25)
        Me.RefreshButton.TabIndex = 38
        Me.RefreshButton.Tag = "4"
        Me.RefreshButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.RefreshButton, "Copy")
        Me.RefreshButton.UseVisualStyleBackColor = False
        'ImportButton2
        Me.ImportButton2.BackColor = System.Drawing.Color.Transparent
        Me.ImportButton2.BackgroundImage = CType(resources.GetObject("c4450.BackgroundImage"), System.Drawing.Image)
        Me.ImportButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImportButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImportButton2.FlatAppearance.BorderSize = 0
        Me.ImportButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImportButton2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ImportButton2.Location = New System.Drawing.Point(697, 291)
        Me.ImportButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.ImportButton2.Name = "ImportButton2"
        Me.ImportButton2.Size = New System.Drawing.Size(31, 25)
        Me.ImportButton2.TabIndex = 38
        Me.ImportButton2.Tag = "5"
        Me.ImportButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.ImportButton2, "Copy")
        Me.ImportButton2.UseVisualStyleBackColor = False
        'ExportButton2
        Me.ExportButton2.BackColor = System.Drawing.Color.Transparent
        Me.ExportButton2.BackgroundImage = CType(resources.GetObject("c4293.BackgroundImage"), System.Drawing.Image)
        Me.ExportButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ExportButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButton2.FlatAppearance.BorderSize = 0
        Me.ExportButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportButton2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ExportButton2.Location = New System.Drawing.Point(697, 326)
        Me.ExportButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.ExportButton2.Name = "ExportButton2"
        Me.ExportButton2.Size = New System.Drawing.Size(31, 25)
        Me.ExportButton2.TabIndex = 38
        Me.ExportButton2.Tag = "6"
        Me.ExportButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.ExportButton2, "Copy")
        Me.ExportButton2.UseVisualStyleBackColor = False
        'BrowseButton
        Me.BrowseButton.BackColor = System.Drawing.Color.Transparent
        Me.BrowseButton.BackgroundImage = CType(resources.GetObject("c2909.BackgroundImage"), System.Drawing.Image)
        Me.BrowseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BrowseButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowseButton.FlatAppearance.BorderSize = 0
        Me.BrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BrowseButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.BrowseButton.Location = New System.Drawing.Point(697, 361)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(5)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(31, 25)
        Me.BrowseButton.TabIndex = 38
        Me.BrowseButton.Tag = "7"
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.BrowseButton, "Copy")
        Me.BrowseButton.UseVisualStyleBackColor = False
        'AddButton2
        Me.AddButton2.BackColor = System.Drawing.Color.Transparent
        Me.AddButton2.BackgroundImage = CType(resources.GetObject("c3911.BackgroundImage"), System.Drawing.Image)
        Me.AddButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AddButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddButton2.FlatAppearance.BorderSize = 0
        Me.AddButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.AddButton2.Location = New System.Drawing.Point(697, 396)
        Me.AddButton2.Margin = New System.Windows.Forms.Padding(5)
        Me.AddButton2.Name = "AddButton2"
        Me.AddButton2.Size = New System.Drawing.Size(31, 25)
        Me.AddButton2.TabIndex = 38
        Me.AddButton2.Tag = "8"
        Me.AddButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.AddButton2, "Copy")
        Me.AddButton2.UseVisualStyleBackColor = False
        'RemoveButton
        Me.RemoveButton.BackColor = System.Drawing.Color.Transparent
        Me.RemoveButton.BackgroundImage = CType(resources.GetObject("c2165.BackgroundImage"), System.Drawing.Image)
        Me.RemoveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RemoveButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RemoveButton.FlatAppearance.BorderSize = 0
        Me.RemoveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.RemoveButton.Location = New System.Drawing.Point(697, 431)
        Me.RemoveButton.Margin = New System.Windows.Forms.Padding(5)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(31, 25)
        Me.RemoveButton.TabIndex = 38
        Me.RemoveButton.Tag = "9"
        Me.RemoveButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HelpToolTip.SetToolTip(Me.RemoveButton, "Copy")
        Me.RemoveButton.UseVisualStyleBackColor = False
        'ApplyButton
        Me.ApplyButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ApplyButton.FlatAppearance.BorderSize = 0
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(736, 149)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(18, 29)
        Me.ApplyButton.TabIndex = 40
        Me.ApplyButton.Tag = "1"
        Me.ApplyButton.Text = "▲"
        Me.ApplyButton.UseVisualStyleBackColor = True
        'ResetButton2
        Me.ResetButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResetButton2.FlatAppearance.BorderSize = 0
        Me.ResetButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton2.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.ResetButton2.Location = New System.Drawing.Point(760, 149)
        Me.ResetButton2.Name = "ResetButton2"
        Me.ResetButton2.Size = New System.Drawing.Size(102, 29)
        Me.ResetButton2.TabIndex = 41
        Me.ResetButton2.Tag = "1"
        Me.ResetButton2.Text = "▼"
        Me.ResetButton2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton2.UseVisualStyleBackColor = True
        'UpButton
        Me.UpButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UpButton.FlatAppearance.BorderSize = 0
        Me.UpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpButton.Location = New System.Drawing.Point(736, 184)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(18, 29)
        Me.UpButton.TabIndex = 42
        Me.UpButton.Tag = "2"
        Me.UpButton.Text = "▲"
        Me.UpButton.UseVisualStyleBackColor = True
        'DownButton
        Me.DownButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DownButton.FlatAppearance.BorderSize = 0
        Me.DownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DownButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.DownButton.Location = New System.Drawing.Point(760, 184)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(102, 29)
        Me.DownButton.TabIndex = 43
        Me.DownButton.Tag = "2"
        Me.DownButton.Text = "▼"
        Me.DownButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DownButton.UseVisualStyleBackColor = True
        'FirstButton
        Me.FirstButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FirstButton.FlatAppearance.BorderSize = 0
        Me.FirstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FirstButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstButton.Location = New System.Drawing.Point(736, 219)
        Me.FirstButton.Name = "FirstButton"
        Me.FirstButton.Size = New System.Drawing.Size(18, 29)
        Me.FirstButton.TabIndex = 44
        Me.FirstButton.Tag = "3"
        Me.FirstButton.Text = "▲"
        Me.FirstButton.UseVisualStyleBackColor = True
        'LastButton
        Me.LastButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LastButton.FlatAppearance.BorderSize = 0
        Me.LastButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LastButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.LastButton.Location = New System.Drawing.Point(760, 219)
        Me.LastButton.Name = "LastButton"
        Me.LastButton.Size = New System.Drawing.Size(102, 29)
        Me.LastButton.TabIndex = 45
        Me.LastButton.Tag = "3"
        Me.LastButton.Text = "▼"
        Me.LastButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LastButton.UseVisualStyleBackColor = True
        'EditButton
        Me.EditButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EditButton.FlatAppearance.BorderSize = 0
        Me.EditButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditButton.Location = New System.Drawing.Point(736, 254)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(18, 29)
        Me.EditButton.TabIndex = 46
        Me.EditButton.Tag = "4"
        Me.EditButton.Text = "▲"
        Me.EditButton.UseVisualStyleBackColor = True
        'CopyButton
        Me.CopyButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CopyButton.FlatAppearance.BorderSize = 0
        Me.CopyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CopyButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.CopyButton.Location = New System.Drawing.Point(760, 254)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(102, 29)
        Me.CopyButton.TabIndex = 47
        Me.CopyButton.Tag = "4"
        Me.CopyButton.Text = "▼"
        Me.CopyButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopyButton.UseVisualStyleBackColor = True
        'PasteButton
        Me.PasteButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasteButton.FlatAppearance.BorderSize = 0
        Me.PasteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PasteButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasteButton.Location = New System.Drawing.Point(736, 289)
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Size = New System.Drawing.Size(18, 29)
        Me.PasteButton.TabIndex = 48
        Me.PasteButton.Tag = "5"
        Me.PasteButton.Text = "▲"
        Me.PasteButton.UseVisualStyleBackColor = True
        'ShowPasswordButton
        Me.ShowPasswordButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShowPasswordButton.FlatAppearance.BorderSize = 0
        Me.ShowPasswordButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShowPasswordButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.ShowPasswordButton.Location = New System.Drawing.Point(760, 289)
        Me.ShowPasswordButton.Name = "ShowPasswordButton"
        Me.ShowPasswordButton.Size = New System.Drawing.Size(102, 29)
        Me.ShowPasswordButton.TabIndex = 49
        Me.ShowPasswordButton.Tag = "5"
        Me.ShowPasswordButton.Text = "▼"
        Me.ShowPasswordButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShowPasswordButton.UseVisualStyleBackColor = True
        'HidePasswordButton
        Me.HidePasswordButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HidePasswordButton.FlatAppearance.BorderSize = 0
        Me.HidePasswordButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HidePasswordButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HidePasswordButton.Location = New System.Drawing.Point(736, 324)
        Me.HidePasswordButton.Name = "HidePasswordButton"
        Me.HidePasswordButton.Size = New System.Drawing.Size(18, 29)
        Me.HidePasswordButton.TabIndex = 50
        Me.HidePasswordButton.Tag = "6"
        Me.HidePasswordButton.Text = "▲"
        Me.HidePasswordButton.UseVisualStyleBackColor = True
        'TestButton
        Me.TestButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TestButton.FlatAppearance.BorderSize = 0
        Me.TestButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TestButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.TestButton.Location = New System.Drawing.Point(760, 324)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(102, 29)
        Me.TestButton.TabIndex = 51
        Me.TestButton.Tag = "6"
        Me.TestButton.Text = "▼"
        Me.TestButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TestButton.UseVisualStyleBackColor = True
        'NextButton
        Me.NextButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NextButton.FlatAppearance.BorderSize = 0
        Me.NextButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.Location = New System.Drawing.Point(736, 359)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(18, 29)
        Me.NextButton.TabIndex = 52
        Me.NextButton.Tag = "7"
        Me.NextButton.Text = "▲"
        Me.NextButton.UseVisualStyleBackColor = True
        'PreviousButton
        Me.PreviousButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviousButton.FlatAppearance.BorderSize = 0
        Me.PreviousButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PreviousButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.PreviousButton.Location = New System.Drawing.Point(760, 359)
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Size = New System.Drawing.Size(102, 29)
        Me.PreviousButton.TabIndex = 53
        Me.PreviousButton.Tag = "7"
        Me.PreviousButton.Text = "▼"
        Me.PreviousButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PreviousButton.UseVisualStyleBackColor = True
        'OpenButton
        Me.OpenButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpenButton.FlatAppearance.BorderSize = 0
        Me.OpenButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpenButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenButton.Location = New System.Drawing.Point(736, 394)
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(18, 29)
        Me.OpenButton.TabIndex = 54
        Me.OpenButton.Tag = "8"
        Me.OpenButton.Text = "▲"
        Me.OpenButton.UseVisualStyleBackColor = True
        'CloseButton
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.CloseButton.Location = New System.Drawing.Point(760, 394)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(102, 29)
        Me.CloseButton.TabIndex = 55
        Me.CloseButton.Tag = "8"
        Me.CloseButton.Text = "▼"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.UseVisualStyleBackColor = True
        'ScanButton
        Me.ScanButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScanButton.FlatAppearance.BorderSize = 0
        Me.ScanButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ScanButton.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanButton.Location = New System.Drawing.Point(736, 429)
        Me.ScanButton.Name = "ScanButton"
        Me.ScanButton.Size = New System.Drawing.Size(18, 29)
        Me.ScanButton.TabIndex = 56
        Me.ScanButton.Tag = "9"
        Me.ScanButton.Text = "▲"
        Me.ScanButton.UseVisualStyleBackColor = True
        'ClearButton
        Me.ClearButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClearButton.FlatAppearance.BorderSize = 0
        Me.ClearButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearButton.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.ClearButton.Location = New System.Drawing.Point(760, 114)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(102, 29)
        Me.ClearButton.TabIndex = 57
        Me.ClearButton.Tag = "0"
        Me.ClearButton.Text = "▼"
        Me.ClearButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ClearButton.UseVisualStyleBackColor = True
        'HelpButton
        Me.HelpButton.BackColor = System.Drawing.Color.Transparent
        Me.HelpButton.BackgroundImage = Global.Dralano.My.Resources.Resources.Password_20
        Me.HelpButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpButton.FlatAppearance.BorderSize = 0
        Me.HelpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HelpButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.HelpButton.Location = New System.Drawing.Point(701, 77)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(23, 32)
        Me.HelpButton.TabIndex = 39
        Me.HelpButton.Tag = ""
        Me.HelpToolTip.SetToolTip(Me.HelpButton, "Create Password")
        Me.HelpButton.UseVisualStyleBackColor = False
        Me.HelpButton.Visible = False
        'panAuth
        Me.panAuth.Controls.Add(Me.StatusLabel)
        Me.panAuth.Controls.Add(Me.ProfileSetting)
        Me.panAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panAuth.Location = New System.Drawing.Point(199, 78)
        Me.panAuth.Name = "panAuth"
        Me.panAuth.Size = New System.Drawing.Size(490, 30)
        Me.panAuth.TabIndex = 58
        'StatusLabel
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Dock = System.Windows.Forms.DockStyle.Left
        Me.StatusLabel.Location = New System.Drawing.Point(278, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(97, 22)
        Me.StatusLabel.TabIndex = 60
        Me.StatusLabel.Text = "Data type: "
        'ProfileSetting
        Me.ProfileSetting.Dock = System.Windows.Forms.DockStyle.Left
        Me.ProfileSetting.Enabled = False
        Me.ProfileSetting.Location = New System.Drawing.Point(0, 0)
        Me.ProfileSetting.Name = "ProfileSetting"
        Me.ProfileSetting.Size = New System.Drawing.Size(278, 30)
        Me.ProfileSetting.TabIndex = 59
        Me.ProfileSetting.Visible = False
        'StatusPanel
        Me.StatusPanel.BackColor = System.Drawing.SystemColors.Control
        Me.StatusPanel.Controls.Add(Me.MainLayout)
        Me.StatusPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusPanel.Location = New System.Drawing.Point(3, 3)
        Me.StatusPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StatusPanel.Name = "StatusPanel"
        Me.StatusPanel.Size = New System.Drawing.Size(865, 42)
        Me.StatusPanel.TabIndex = 1
        'MainLayout
        Me.MainLayout.AccessibleName = ""
        Me.MainLayout.BackColor = System.Drawing.Color.Transparent
        Me.MainLayout.ColumnCount = 4
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.MainLayout.Controls.Add(Me.ActionButton, 0, 0)
        Me.MainLayout.Controls.Add(Me.CancelButton, 2, 0)
        Me.MainLayout.Controls.Add(Me.AddButton, 3, 0)
        Me.MainLayout.Controls.Add(Me.DeleteButton, 0, 0)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.MainLayout.Name = "MainLayout"
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Size = New System.Drawing.Size(865, 42)
        Me.MainLayout.TabIndex = 5
        'ActionButton
        Me.ActionButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ActionButton.BackColor = System.Drawing.Color.Transparent
        Me.ActionButton.BackgroundImage = Global.Dralano.My.Resources.Resources.archive20
        Me.ActionButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ActionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ActionButton.FlatAppearance.BorderSize = 0
        Me.ActionButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ActionButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ActionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActionButton.Location = New System.Drawing.Point(59, 5)
        Me.ActionButton.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionButton.Size = New System.Drawing.Size(32, 32)
        Me.ActionButton.TabIndex = 9
        Me.ActionButton.Tag = "btn_archive"
        Me.HelpToolTip.SetToolTip(Me.ActionButton, "Archive")
        Me.ActionButton.UseVisualStyleBackColor = False
        'CancelButton
        Me.CancelButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImage = CType(resources.GetObject("c3220.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancelButton.Location = New System.Drawing.Point(753, 5)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(32, 32)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Tag = "btn_edit"
        Me.HelpToolTip.SetToolTip(Me.CancelButton, "Edit")
        Me.CancelButton.UseVisualStyleBackColor = False
        'AddButton
        Me.AddButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.BackgroundImage = CType(resources.GetObject("c0404.BackgroundImage"), System.Drawing.Image)
        Me.AddButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AddButton.Location = New System.Drawing.Point(824, 5)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(32, 32)
        Me.AddButton.TabIndex = 2
        Me.AddButton.Tag = "btn_new"
        Me.HelpToolTip.SetToolTip(Me.AddButton, "Add new")
        Me.AddButton.UseVisualStyleBackColor = False
        'DeleteButton
        Me.DeleteButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.BackgroundImage = CType(resources.GetObject("c3865.BackgroundImage"), System.Drawing.Image)
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DeleteButton.Location = New System.Drawing.Point(9, 5)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(32, 32)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Tag = "btn_delete"
        Me.HelpToolTip.SetToolTip(Me.DeleteButton, "Delete")
        Me.DeleteButton.UseVisualStyleBackColor = False
        'AlgorithmComboBox
        Me.AlgorithmComboBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AlgorithmComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlgorithmComboBox.FormattingEnabled = True
        Me.AlgorithmComboBox.Location = New System.Drawing.Point(530, 356)
        Me.AlgorithmComboBox.Name = "AlgorithmComboBox"
        Me.AlgorithmComboBox.Size = New System.Drawing.Size(160, 28)
        Me.AlgorithmComboBox.TabIndex = 38
        Me.AlgorithmComboBox.Visible = False
        'MainTabControl
        Me.MainTabControl.Controls.Add(Me.GeneralTabPage)
        Me.MainTabControl.Controls.Add(Me.SecurityTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.MainTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.Location = New System.Drawing.Point(341, 0)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(879, 740)
        Me.MainTabControl.TabIndex = 39
        'GeneralTabPage
        Me.GeneralTabPage.BackColor = System.Drawing.Color.White
        Me.GeneralTabPage.Controls.Add(Me.AnchorPanel)
        Me.GeneralTabPage.Controls.Add(Me.StatusPanel)
        Me.GeneralTabPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GeneralTabPage.Location = New System.Drawing.Point(4, 29)
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTabPage.Size = New System.Drawing.Size(871, 707)
        Me.GeneralTabPage.TabIndex = 0
        Me.GeneralTabPage.Text = "Details"
        'SecurityTabPage
        Me.SecurityTabPage.Controls.Add(Me.ActiveSection)
        Me.SecurityTabPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecurityTabPage.Location = New System.Drawing.Point(4, 29)
        Me.SecurityTabPage.Name = "SecurityTabPage"
        Me.SecurityTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SecurityTabPage.Size = New System.Drawing.Size(871, 707)
        Me.SecurityTabPage.TabIndex = 1
        Me.SecurityTabPage.Text = "Files"
        Me.SecurityTabPage.UseVisualStyleBackColor = True
        'ActiveSection
        Me.ActiveSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActiveSection.Location = New System.Drawing.Point(3, 3)
        Me.ActiveSection.Name = "ActiveSection"
        Me.ActiveSection.Size = New System.Drawing.Size(865, 701)
        Me.ActiveSection.TabIndex = 0
        'AuthForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1220, 740)
        Me.Controls.Add(Me.AlgorithmComboBox)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.ContentPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1188, 720)
        Me.Name = "AuthForm"
        Me.Tag = "CONFIDENTIAL"
        Me.ContentPanel.ResumeLayout(False)
        Me.panLeftHeader.ResumeLayout(False)
        Me.AnchorPanel.ResumeLayout(False)
        Me.CellGrid.ResumeLayout(False)
        Me.CellGrid.PerformLayout()
        Me.ButtonLayout.ResumeLayout(False)
        Me.ButtonLayout.PerformLayout()
        Me.panAuth.ResumeLayout(False)
        Me.panAuth.PerformLayout()
        Me.StatusPanel.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.GeneralTabPage.ResumeLayout(False)
        Me.SecurityTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
