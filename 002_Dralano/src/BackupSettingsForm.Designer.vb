Partial Class BackupSettingsForm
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

    Public Sub New()
        InitializeComponent()
        ' The lists are found by the Name of their controls: list n of the p=9 q=11 record is
        ' cmbU_n, and OnDeleteListClick reads n from the sixth character on.
        _primaryItemIds = New List(Of Integer)
        _itemCodes = New List(Of Integer)
        _listComboNames = {"cmbU_1", "cmbU_2", "cmbU_3", "cmbU_4", "cmbU_5", "cmbU_6", "cmbU_7", "cmbU_8", "cmbU_9"}
        _timescaleRadioNames = {"ModeRadioB", "ModeRadioC", "ModeRadioA"}
        _modeRadioNames = {"RetryRadioB", "ModeRadio", "RetryRadioC", "RetryRadioA"}
    End Sub

    ''' <summary>True while HandleFormLoad fills the time lists.</summary>
    Private c1696 As Boolean

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OptionsTabs = New System.Windows.Forms.TabControl()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.BatchTabPage = New System.Windows.Forms.TabPage()
        Me.RestrictedTab = New System.Windows.Forms.TabPage()
        Me.ModulesTab = New System.Windows.Forms.TabPage()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.ModeRadioB = New System.Windows.Forms.RadioButton()
        Me.ModeRadioC = New System.Windows.Forms.RadioButton()
        Me.ModeRadioA = New System.Windows.Forms.RadioButton()
        Me.ProfileCombo = New System.Windows.Forms.ComboBox()
        Me.ScopeGroup = New System.Windows.Forms.GroupBox()
        Me.CompressCheck = New System.Windows.Forms.CheckBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.AutoLoginCheck = New System.Windows.Forms.CheckBox()
        Me.AutoRunCheck = New System.Windows.Forms.CheckBox()
        Me.ShowHintsCheck = New System.Windows.Forms.CheckBox()
        Me.ThemeGroup = New System.Windows.Forms.GroupBox()
        Me.TemplateComboBox = New System.Windows.Forms.ComboBox()
        Me.TimeoutGroup = New System.Windows.Forms.GroupBox()
        Me.RetryRadioB = New System.Windows.Forms.RadioButton()
        Me.ModeRadio = New System.Windows.Forms.RadioButton()
        Me.RetryRadioC = New System.Windows.Forms.RadioButton()
        Me.RetryRadioA = New System.Windows.Forms.RadioButton()
        Me.ThemeLabel = New System.Windows.Forms.Label()
        Me.IntervalMinutes = New System.Windows.Forms.NumericUpDown()
        Me.RetryCaption = New System.Windows.Forms.Label()
        Me.SyncGroup = New System.Windows.Forms.GroupBox()
        Me.SyncCheck = New System.Windows.Forms.CheckBox()
        Me.ReportCheck = New System.Windows.Forms.CheckBox()
        Me.NotifyCheck = New System.Windows.Forms.CheckBox()
        Me.TimeoutLabel = New System.Windows.Forms.Label()
        Me.ServerLabel = New System.Windows.Forms.Label()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.HostRadio = New System.Windows.Forms.RadioButton()
        Me.PortRadio = New System.Windows.Forms.RadioButton()
        Me.EnableLoggingCheck = New System.Windows.Forms.CheckBox()
        Me.EnableSoundCheck = New System.Windows.Forms.CheckBox()
        Me.TimeoutLabel2 = New System.Windows.Forms.Label()
        Me.CopyModeCombo = New System.Windows.Forms.ComboBox()
        Me.FormatLabel = New System.Windows.Forms.Label()
        Me.ArchiveCombo = New System.Windows.Forms.ComboBox()
        Me.BatchLabel = New System.Windows.Forms.Label()
        Me.BatchCombo = New System.Windows.Forms.ComboBox()
        Me.HostLabel = New System.Windows.Forms.Label()
        Me.HostCombo = New System.Windows.Forms.ComboBox()
        Me.VerboseLabel = New System.Windows.Forms.Label()
        Me.IntervalUpDown = New System.Windows.Forms.DomainUpDown()
        Me.LogLabel = New System.Windows.Forms.Label()
        Me.DelayUpDown = New System.Windows.Forms.DomainUpDown()
        Me.EncodingLabel = New System.Windows.Forms.Label()
        Me.LimitUpDown = New System.Windows.Forms.DomainUpDown()
        Me.PagesLabel = New System.Windows.Forms.Label()
        Me.labU_1 = New System.Windows.Forms.Label()
        Me.ListCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel2 = New System.Windows.Forms.Label()
        Me.PrimaryComboBox = New System.Windows.Forms.ComboBox()
        Me.UnitLabel3 = New System.Windows.Forms.Label()
        Me.UnitCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel4 = New System.Windows.Forms.Label()
        Me.LimitCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel5 = New System.Windows.Forms.Label()
        Me.SortCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel6 = New System.Windows.Forms.Label()
        Me.FilterCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel7 = New System.Windows.Forms.Label()
        Me.TargetCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel8 = New System.Windows.Forms.Label()
        Me.DestCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel9 = New System.Windows.Forms.Label()
        Me.SourceCombo = New System.Windows.Forms.ComboBox()
        Me.ItemEditorPanel = New System.Windows.Forms.Panel()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.ApplyButton2 = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.ItemsPanel = New System.Windows.Forms.Panel()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.DefaultsButton = New System.Windows.Forms.Button()
        Me.BackupLabel = New System.Windows.Forms.Label()
        Me.BackupFolderText = New System.Windows.Forms.TextBox()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.BackupPathBox = New System.Windows.Forms.TextBox()
        Me.cmdLocalBackupPath = New System.Windows.Forms.Button()
        Me.RetryLabel = New System.Windows.Forms.Label()
        Me.ItemsCheckList = New System.Windows.Forms.CheckedListBox()
        Me.ModulesGroup = New System.Windows.Forms.GroupBox()
        Me.ModulesListBox = New System.Windows.Forms.CheckedListBox()
        Me.ConfirmCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.OptionsTabs.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        Me.SecondTabPage.SuspendLayout()
        Me.BatchTabPage.SuspendLayout()
        Me.RestrictedTab.SuspendLayout()
        Me.ModulesTab.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.ScopeGroup.SuspendLayout()
        Me.ThemeGroup.SuspendLayout()
        Me.TimeoutGroup.SuspendLayout()
        Me.SyncGroup.SuspendLayout()
        Me.ItemEditorPanel.SuspendLayout()
        Me.ItemsPanel.SuspendLayout()
        Me.ModulesGroup.SuspendLayout()
        CType(Me.IntervalMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'OptionsTabs
        Me.OptionsTabs.Controls.Add(Me.FirstTabPage)
        Me.OptionsTabs.Controls.Add(Me.SecondTabPage)
        Me.OptionsTabs.Controls.Add(Me.BatchTabPage)
        Me.OptionsTabs.Controls.Add(Me.RestrictedTab)
        Me.OptionsTabs.Controls.Add(Me.ModulesTab)
        Me.OptionsTabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.OptionsTabs.Location = New System.Drawing.Point(8, 8)
        Me.OptionsTabs.Name = "OptionsTabs"
        Me.OptionsTabs.SelectedIndex = 0
        Me.OptionsTabs.Size = New System.Drawing.Size(624, 424)
        Me.OptionsTabs.TabIndex = 0
        'CancelButton
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(452, 440)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(86, 28)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "OK"
        Me.CancelButton.UseVisualStyleBackColor = True
        'ApplyButton
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.Location = New System.Drawing.Point(546, 440)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(86, 28)
        Me.ApplyButton.TabIndex = 2
        Me.ApplyButton.Text = "Cancel"
        Me.ApplyButton.UseVisualStyleBackColor = True
        'FirstTabPage
        Me.FirstTabPage.Controls.Add(Me.ModeGroup)
        Me.FirstTabPage.Controls.Add(Me.ScopeGroup)
        Me.FirstTabPage.Controls.Add(Me.ThemeGroup)
        Me.FirstTabPage.Controls.Add(Me.TimeoutGroup)
        Me.FirstTabPage.Controls.Add(Me.SyncGroup)
        Me.FirstTabPage.Controls.Add(Me.TimeoutLabel)
        Me.FirstTabPage.Controls.Add(Me.ServerLabel)
        Me.FirstTabPage.Controls.Add(Me.PortLabel)
        Me.FirstTabPage.Controls.Add(Me.HostRadio)
        Me.FirstTabPage.Controls.Add(Me.PortRadio)
        Me.FirstTabPage.Controls.Add(Me.EnableLoggingCheck)
        Me.FirstTabPage.Controls.Add(Me.EnableSoundCheck)
        Me.FirstTabPage.Name = "FirstTabPage"
        Me.FirstTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTabPage.Size = New System.Drawing.Size(616, 398)
        Me.FirstTabPage.TabIndex = 0
        Me.FirstTabPage.Text = "General"
        Me.FirstTabPage.UseVisualStyleBackColor = True
        'SecondTabPage
        Me.SecondTabPage.Controls.Add(Me.TimeoutLabel2)
        Me.SecondTabPage.Controls.Add(Me.CopyModeCombo)
        Me.SecondTabPage.Controls.Add(Me.FormatLabel)
        Me.SecondTabPage.Controls.Add(Me.ArchiveCombo)
        Me.SecondTabPage.Controls.Add(Me.BatchLabel)
        Me.SecondTabPage.Controls.Add(Me.BatchCombo)
        Me.SecondTabPage.Controls.Add(Me.HostLabel)
        Me.SecondTabPage.Controls.Add(Me.HostCombo)
        Me.SecondTabPage.Controls.Add(Me.VerboseLabel)
        Me.SecondTabPage.Controls.Add(Me.IntervalUpDown)
        Me.SecondTabPage.Controls.Add(Me.LogLabel)
        Me.SecondTabPage.Controls.Add(Me.DelayUpDown)
        Me.SecondTabPage.Controls.Add(Me.EncodingLabel)
        Me.SecondTabPage.Controls.Add(Me.LimitUpDown)
        Me.SecondTabPage.Name = "SecondTabPage"
        Me.SecondTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTabPage.Size = New System.Drawing.Size(616, 398)
        Me.SecondTabPage.TabIndex = 1
        Me.SecondTabPage.Text = "Calendar"
        Me.SecondTabPage.UseVisualStyleBackColor = True
        'BatchTabPage
        Me.BatchTabPage.Controls.Add(Me.PagesLabel)
        Me.BatchTabPage.Controls.Add(Me.labU_1)
        Me.BatchTabPage.Controls.Add(Me.ListCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel2)
        Me.BatchTabPage.Controls.Add(Me.PrimaryComboBox)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel3)
        Me.BatchTabPage.Controls.Add(Me.UnitCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel4)
        Me.BatchTabPage.Controls.Add(Me.LimitCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel5)
        Me.BatchTabPage.Controls.Add(Me.SortCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel6)
        Me.BatchTabPage.Controls.Add(Me.FilterCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel7)
        Me.BatchTabPage.Controls.Add(Me.TargetCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel8)
        Me.BatchTabPage.Controls.Add(Me.DestCombo)
        Me.BatchTabPage.Controls.Add(Me.UnitLabel9)
        Me.BatchTabPage.Controls.Add(Me.SourceCombo)
        Me.BatchTabPage.Controls.Add(Me.ItemEditorPanel)
        Me.BatchTabPage.Name = "BatchTabPage"
        Me.BatchTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.BatchTabPage.Size = New System.Drawing.Size(616, 398)
        Me.BatchTabPage.TabIndex = 2
        Me.BatchTabPage.Text = "Contacts"
        Me.BatchTabPage.UseVisualStyleBackColor = True
        'RestrictedTab
        Me.RestrictedTab.Controls.Add(Me.ItemsPanel)
        Me.RestrictedTab.Name = "RestrictedTab"
        Me.RestrictedTab.Padding = New System.Windows.Forms.Padding(3)
        Me.RestrictedTab.Size = New System.Drawing.Size(616, 398)
        Me.RestrictedTab.TabIndex = 3
        Me.RestrictedTab.Text = "Protected"
        Me.RestrictedTab.UseVisualStyleBackColor = True
        'ModulesTab
        Me.ModulesTab.Controls.Add(Me.ModulesGroup)
        Me.ModulesTab.Name = "ModulesTab"
        Me.ModulesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ModulesTab.Size = New System.Drawing.Size(616, 398)
        Me.ModulesTab.TabIndex = 4
        Me.ModulesTab.Text = "Modules"
        Me.ModulesTab.UseVisualStyleBackColor = True
        'ModeGroup
        Me.ModeGroup.Controls.Add(Me.ModeRadioB)
        Me.ModeGroup.Controls.Add(Me.ModeRadioC)
        Me.ModeGroup.Controls.Add(Me.ModeRadioA)
        Me.ModeGroup.Controls.Add(Me.ProfileCombo)
        Me.ModeGroup.Location = New System.Drawing.Point(8, 8)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Size = New System.Drawing.Size(296, 128)
        Me.ModeGroup.TabIndex = 0
        Me.ModeGroup.Text = "Start with"
        'ModeRadioB
        Me.ModeRadioB.Location = New System.Drawing.Point(12, 20)
        Me.ModeRadioB.Name = "ModeRadioB"
        Me.ModeRadioB.Size = New System.Drawing.Size(270, 20)
        Me.ModeRadioB.TabIndex = 0
        Me.ModeRadioB.Text = "Start screen"
        Me.ModeRadioB.UseVisualStyleBackColor = True
        'ModeRadioC
        Me.ModeRadioC.Location = New System.Drawing.Point(12, 42)
        Me.ModeRadioC.Name = "ModeRadioC"
        Me.ModeRadioC.Size = New System.Drawing.Size(270, 20)
        Me.ModeRadioC.TabIndex = 1
        Me.ModeRadioC.Text = "Selected view"
        Me.ModeRadioC.UseVisualStyleBackColor = True
        'ModeRadioA
        Me.ModeRadioA.Location = New System.Drawing.Point(12, 64)
        Me.ModeRadioA.Name = "ModeRadioA"
        Me.ModeRadioA.Size = New System.Drawing.Size(270, 20)
        Me.ModeRadioA.TabIndex = 2
        Me.ModeRadioA.Text = "Last used view"
        Me.ModeRadioA.UseVisualStyleBackColor = True
        'ProfileCombo
        Me.ProfileCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProfileCombo.FormattingEnabled = True
        Me.ProfileCombo.Location = New System.Drawing.Point(28, 92)
        Me.ProfileCombo.Name = "ProfileCombo"
        Me.ProfileCombo.Size = New System.Drawing.Size(250, 21)
        Me.ProfileCombo.TabIndex = 3
        'ScopeGroup
        Me.ScopeGroup.Controls.Add(Me.CompressCheck)
        Me.ScopeGroup.Controls.Add(Me.NameLabel)
        Me.ScopeGroup.Controls.Add(Me.NameTextBox)
        Me.ScopeGroup.Controls.Add(Me.AutoLoginCheck)
        Me.ScopeGroup.Controls.Add(Me.AutoRunCheck)
        Me.ScopeGroup.Controls.Add(Me.ShowHintsCheck)
        Me.ScopeGroup.Location = New System.Drawing.Point(8, 142)
        Me.ScopeGroup.Name = "ScopeGroup"
        Me.ScopeGroup.Size = New System.Drawing.Size(296, 150)
        Me.ScopeGroup.TabIndex = 1
        Me.ScopeGroup.Text = "Access"
        'CompressCheck
        Me.CompressCheck.Location = New System.Drawing.Point(12, 20)
        Me.CompressCheck.Name = "CompressCheck"
        Me.CompressCheck.Size = New System.Drawing.Size(270, 20)
        Me.CompressCheck.TabIndex = 0
        Me.CompressCheck.Text = "Ask for the PIN"
        Me.CompressCheck.UseVisualStyleBackColor = True
        'NameLabel
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(28, 46)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(60, 13)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Text = "PIN"
        'NameTextBox
        Me.NameTextBox.Location = New System.Drawing.Point(96, 43)
        Me.NameTextBox.MaxLength = 8
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(100, 20)
        Me.NameTextBox.TabIndex = 2
        'AutoLoginCheck
        Me.AutoLoginCheck.Location = New System.Drawing.Point(12, 72)
        Me.AutoLoginCheck.Name = "AutoLoginCheck"
        Me.AutoLoginCheck.Size = New System.Drawing.Size(270, 20)
        Me.AutoLoginCheck.TabIndex = 3
        Me.AutoLoginCheck.Text = "Read only"
        Me.AutoLoginCheck.UseVisualStyleBackColor = True
        'AutoRunCheck
        Me.AutoRunCheck.Location = New System.Drawing.Point(12, 96)
        Me.AutoRunCheck.Name = "AutoRunCheck"
        Me.AutoRunCheck.Size = New System.Drawing.Size(270, 20)
        Me.AutoRunCheck.TabIndex = 4
        Me.AutoRunCheck.Text = "Full menu"
        Me.AutoRunCheck.UseVisualStyleBackColor = True
        'ShowHintsCheck
        Me.ShowHintsCheck.Location = New System.Drawing.Point(12, 120)
        Me.ShowHintsCheck.Name = "ShowHintsCheck"
        Me.ShowHintsCheck.Size = New System.Drawing.Size(270, 20)
        Me.ShowHintsCheck.TabIndex = 5
        Me.ShowHintsCheck.Text = "Show hints"
        Me.ShowHintsCheck.UseVisualStyleBackColor = True
        'ThemeGroup
        Me.ThemeGroup.Controls.Add(Me.TemplateComboBox)
        Me.ThemeGroup.Location = New System.Drawing.Point(8, 298)
        Me.ThemeGroup.Name = "ThemeGroup"
        Me.ThemeGroup.Size = New System.Drawing.Size(296, 56)
        Me.ThemeGroup.TabIndex = 2
        Me.ThemeGroup.Text = "Currency"
        'TemplateComboBox
        Me.TemplateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateComboBox.FormattingEnabled = True
        Me.TemplateComboBox.Location = New System.Drawing.Point(12, 22)
        Me.TemplateComboBox.Name = "TemplateComboBox"
        Me.TemplateComboBox.Size = New System.Drawing.Size(270, 21)
        Me.TemplateComboBox.TabIndex = 0
        'TimeoutGroup
        Me.TimeoutGroup.Controls.Add(Me.RetryRadioB)
        Me.TimeoutGroup.Controls.Add(Me.ModeRadio)
        Me.TimeoutGroup.Controls.Add(Me.RetryRadioC)
        Me.TimeoutGroup.Controls.Add(Me.RetryRadioA)
        Me.TimeoutGroup.Controls.Add(Me.ThemeLabel)
        Me.TimeoutGroup.Controls.Add(Me.IntervalMinutes)
        Me.TimeoutGroup.Controls.Add(Me.RetryCaption)
        Me.TimeoutGroup.Location = New System.Drawing.Point(312, 8)
        Me.TimeoutGroup.Name = "TimeoutGroup"
        Me.TimeoutGroup.Size = New System.Drawing.Size(296, 150)
        Me.TimeoutGroup.TabIndex = 3
        Me.TimeoutGroup.Text = "Automatic lock"
        'RetryRadioB
        Me.RetryRadioB.Location = New System.Drawing.Point(12, 20)
        Me.RetryRadioB.Name = "RetryRadioB"
        Me.RetryRadioB.Size = New System.Drawing.Size(270, 20)
        Me.RetryRadioB.TabIndex = 0
        Me.RetryRadioB.Text = "Off"
        Me.RetryRadioB.UseVisualStyleBackColor = True
        'ModeRadio
        Me.ModeRadio.Location = New System.Drawing.Point(12, 42)
        Me.ModeRadio.Name = "ModeRadio"
        Me.ModeRadio.Size = New System.Drawing.Size(270, 20)
        Me.ModeRadio.TabIndex = 1
        Me.ModeRadio.Text = "Lock"
        Me.ModeRadio.UseVisualStyleBackColor = True
        'RetryRadioC
        Me.RetryRadioC.Location = New System.Drawing.Point(12, 64)
        Me.RetryRadioC.Name = "RetryRadioC"
        Me.RetryRadioC.Size = New System.Drawing.Size(270, 20)
        Me.RetryRadioC.TabIndex = 2
        Me.RetryRadioC.Text = "Log off"
        Me.RetryRadioC.UseVisualStyleBackColor = True
        'RetryRadioA
        Me.RetryRadioA.Location = New System.Drawing.Point(12, 86)
        Me.RetryRadioA.Name = "RetryRadioA"
        Me.RetryRadioA.Size = New System.Drawing.Size(270, 20)
        Me.RetryRadioA.TabIndex = 3
        Me.RetryRadioA.Text = "Close"
        Me.RetryRadioA.UseVisualStyleBackColor = True
        'ThemeLabel
        Me.ThemeLabel.AutoSize = True
        Me.ThemeLabel.Location = New System.Drawing.Point(12, 118)
        Me.ThemeLabel.Name = "ThemeLabel"
        Me.ThemeLabel.Size = New System.Drawing.Size(80, 13)
        Me.ThemeLabel.TabIndex = 4
        Me.ThemeLabel.Text = "after"
        'IntervalMinutes
        Me.IntervalMinutes.Location = New System.Drawing.Point(100, 115)
        Me.IntervalMinutes.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.IntervalMinutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IntervalMinutes.Name = "IntervalMinutes"
        Me.IntervalMinutes.Size = New System.Drawing.Size(56, 20)
        Me.IntervalMinutes.TabIndex = 5
        'RetryCaption
        Me.RetryCaption.AutoSize = True
        Me.RetryCaption.Location = New System.Drawing.Point(162, 118)
        Me.RetryCaption.Name = "RetryCaption"
        Me.RetryCaption.Size = New System.Drawing.Size(60, 13)
        Me.RetryCaption.TabIndex = 6
        Me.RetryCaption.Text = "minutes"
        'SyncGroup
        Me.SyncGroup.Controls.Add(Me.SyncCheck)
        Me.SyncGroup.Controls.Add(Me.ReportCheck)
        Me.SyncGroup.Controls.Add(Me.NotifyCheck)
        Me.SyncGroup.Location = New System.Drawing.Point(312, 164)
        Me.SyncGroup.Name = "SyncGroup"
        Me.SyncGroup.Size = New System.Drawing.Size(296, 100)
        Me.SyncGroup.TabIndex = 4
        Me.SyncGroup.Text = "Cloud"
        'SyncCheck
        Me.SyncCheck.Location = New System.Drawing.Point(12, 20)
        Me.SyncCheck.Name = "SyncCheck"
        Me.SyncCheck.Size = New System.Drawing.Size(270, 20)
        Me.SyncCheck.TabIndex = 0
        Me.SyncCheck.Text = "Synchronise"
        Me.SyncCheck.UseVisualStyleBackColor = True
        'ReportCheck
        Me.ReportCheck.Location = New System.Drawing.Point(12, 44)
        Me.ReportCheck.Name = "ReportCheck"
        Me.ReportCheck.Size = New System.Drawing.Size(270, 20)
        Me.ReportCheck.TabIndex = 1
        Me.ReportCheck.Text = "Report"
        Me.ReportCheck.UseVisualStyleBackColor = True
        'NotifyCheck
        Me.NotifyCheck.Location = New System.Drawing.Point(12, 68)
        Me.NotifyCheck.Name = "NotifyCheck"
        Me.NotifyCheck.Size = New System.Drawing.Size(270, 20)
        Me.NotifyCheck.TabIndex = 2
        Me.NotifyCheck.Text = "Notify"
        Me.NotifyCheck.UseVisualStyleBackColor = True
        'TimeoutLabel
        Me.TimeoutLabel.AutoSize = True
        Me.TimeoutLabel.Location = New System.Drawing.Point(312, 272)
        Me.TimeoutLabel.Name = "TimeoutLabel"
        Me.TimeoutLabel.Size = New System.Drawing.Size(60, 13)
        Me.TimeoutLabel.TabIndex = 5
        Me.TimeoutLabel.Visible = False
        'ServerLabel
        Me.ServerLabel.AutoSize = True
        Me.ServerLabel.Location = New System.Drawing.Point(312, 290)
        Me.ServerLabel.Name = "ServerLabel"
        Me.ServerLabel.Size = New System.Drawing.Size(60, 13)
        Me.ServerLabel.TabIndex = 6
        Me.ServerLabel.Visible = False
        'PortLabel
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Location = New System.Drawing.Point(312, 308)
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.Size = New System.Drawing.Size(60, 13)
        Me.PortLabel.TabIndex = 7
        Me.PortLabel.Visible = False
        'HostRadio
        Me.HostRadio.Location = New System.Drawing.Point(312, 326)
        Me.HostRadio.Name = "HostRadio"
        Me.HostRadio.Size = New System.Drawing.Size(120, 20)
        Me.HostRadio.TabIndex = 8
        Me.HostRadio.UseVisualStyleBackColor = True
        Me.HostRadio.Visible = False
        'PortRadio
        Me.PortRadio.Location = New System.Drawing.Point(440, 326)
        Me.PortRadio.Name = "PortRadio"
        Me.PortRadio.Size = New System.Drawing.Size(120, 20)
        Me.PortRadio.TabIndex = 9
        Me.PortRadio.UseVisualStyleBackColor = True
        Me.PortRadio.Visible = False
        'EnableLoggingCheck
        Me.EnableLoggingCheck.Location = New System.Drawing.Point(312, 350)
        Me.EnableLoggingCheck.Name = "EnableLoggingCheck"
        Me.EnableLoggingCheck.Size = New System.Drawing.Size(120, 20)
        Me.EnableLoggingCheck.TabIndex = 10
        Me.EnableLoggingCheck.UseVisualStyleBackColor = True
        Me.EnableLoggingCheck.Visible = False
        'EnableSoundCheck
        Me.EnableSoundCheck.Location = New System.Drawing.Point(440, 350)
        Me.EnableSoundCheck.Name = "EnableSoundCheck"
        Me.EnableSoundCheck.Size = New System.Drawing.Size(120, 20)
        Me.EnableSoundCheck.TabIndex = 11
        Me.EnableSoundCheck.UseVisualStyleBackColor = True
        Me.EnableSoundCheck.Visible = False
        'TimeoutLabel2
        Me.TimeoutLabel2.AutoSize = True
        Me.TimeoutLabel2.Location = New System.Drawing.Point(12, 19)
        Me.TimeoutLabel2.Name = "TimeoutLabel2"
        Me.TimeoutLabel2.Size = New System.Drawing.Size(200, 13)
        Me.TimeoutLabel2.TabIndex = 0
        Me.TimeoutLabel2.Text = "First day of the week"
        'CopyModeCombo
        Me.CopyModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CopyModeCombo.FormattingEnabled = True
        Me.CopyModeCombo.Location = New System.Drawing.Point(220, 16)
        Me.CopyModeCombo.Name = "CopyModeCombo"
        Me.CopyModeCombo.Size = New System.Drawing.Size(200, 21)
        Me.CopyModeCombo.TabIndex = 1
        'FormatLabel
        Me.FormatLabel.AutoSize = True
        Me.FormatLabel.Location = New System.Drawing.Point(12, 51)
        Me.FormatLabel.Name = "FormatLabel"
        Me.FormatLabel.Size = New System.Drawing.Size(200, 13)
        Me.FormatLabel.TabIndex = 2
        Me.FormatLabel.Text = "Default view"
        'ArchiveCombo
        Me.ArchiveCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ArchiveCombo.FormattingEnabled = True
        Me.ArchiveCombo.Location = New System.Drawing.Point(220, 48)
        Me.ArchiveCombo.Name = "ArchiveCombo"
        Me.ArchiveCombo.Size = New System.Drawing.Size(200, 21)
        Me.ArchiveCombo.TabIndex = 3
        'BatchLabel
        Me.BatchLabel.AutoSize = True
        Me.BatchLabel.Location = New System.Drawing.Point(12, 83)
        Me.BatchLabel.Name = "BatchLabel"
        Me.BatchLabel.Size = New System.Drawing.Size(200, 13)
        Me.BatchLabel.TabIndex = 4
        Me.BatchLabel.Text = "Time scale"
        'BatchCombo
        Me.BatchCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BatchCombo.FormattingEnabled = True
        Me.BatchCombo.Location = New System.Drawing.Point(220, 80)
        Me.BatchCombo.Name = "BatchCombo"
        Me.BatchCombo.Size = New System.Drawing.Size(200, 21)
        Me.BatchCombo.TabIndex = 5
        'HostLabel
        Me.HostLabel.AutoSize = True
        Me.HostLabel.Location = New System.Drawing.Point(12, 115)
        Me.HostLabel.Name = "HostLabel"
        Me.HostLabel.Size = New System.Drawing.Size(200, 13)
        Me.HostLabel.TabIndex = 6
        Me.HostLabel.Text = "Default duration"
        'HostCombo
        Me.HostCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HostCombo.FormattingEnabled = True
        Me.HostCombo.Location = New System.Drawing.Point(220, 112)
        Me.HostCombo.Name = "HostCombo"
        Me.HostCombo.Size = New System.Drawing.Size(200, 21)
        Me.HostCombo.TabIndex = 7
        'VerboseLabel
        Me.VerboseLabel.AutoSize = True
        Me.VerboseLabel.Location = New System.Drawing.Point(12, 147)
        Me.VerboseLabel.Name = "VerboseLabel"
        Me.VerboseLabel.Size = New System.Drawing.Size(200, 13)
        Me.VerboseLabel.TabIndex = 8
        Me.VerboseLabel.Text = "Working day starts"
        'IntervalUpDown
        Me.IntervalUpDown.Location = New System.Drawing.Point(220, 144)
        Me.IntervalUpDown.Name = "IntervalUpDown"
        Me.IntervalUpDown.ReadOnly = True
        Me.IntervalUpDown.Size = New System.Drawing.Size(80, 20)
        Me.IntervalUpDown.TabIndex = 9
        'LogLabel
        Me.LogLabel.AutoSize = True
        Me.LogLabel.Location = New System.Drawing.Point(12, 179)
        Me.LogLabel.Name = "LogLabel"
        Me.LogLabel.Size = New System.Drawing.Size(200, 13)
        Me.LogLabel.TabIndex = 10
        Me.LogLabel.Text = "Working day ends"
        'DelayUpDown
        Me.DelayUpDown.Location = New System.Drawing.Point(220, 176)
        Me.DelayUpDown.Name = "DelayUpDown"
        Me.DelayUpDown.ReadOnly = True
        Me.DelayUpDown.Size = New System.Drawing.Size(80, 20)
        Me.DelayUpDown.TabIndex = 11
        'EncodingLabel
        Me.EncodingLabel.AutoSize = True
        Me.EncodingLabel.Location = New System.Drawing.Point(12, 211)
        Me.EncodingLabel.Name = "EncodingLabel"
        Me.EncodingLabel.Size = New System.Drawing.Size(200, 13)
        Me.EncodingLabel.TabIndex = 12
        Me.EncodingLabel.Text = "Scroll to"
        'LimitUpDown
        Me.LimitUpDown.Location = New System.Drawing.Point(220, 208)
        Me.LimitUpDown.Name = "LimitUpDown"
        Me.LimitUpDown.ReadOnly = True
        Me.LimitUpDown.Size = New System.Drawing.Size(80, 20)
        Me.LimitUpDown.TabIndex = 13
        'PagesLabel
        Me.PagesLabel.AutoSize = True
        Me.PagesLabel.Location = New System.Drawing.Point(12, 10)
        Me.PagesLabel.Name = "PagesLabel"
        Me.PagesLabel.Size = New System.Drawing.Size(300, 13)
        Me.PagesLabel.TabIndex = 0
        Me.PagesLabel.Text = "Selection lists of the contact fields"
        'labU_1
        Me.labU_1.AutoSize = True
        Me.labU_1.Location = New System.Drawing.Point(12, 39)
        Me.labU_1.Name = "labU_1"
        Me.labU_1.Size = New System.Drawing.Size(150, 13)
        Me.labU_1.TabIndex = 1
        Me.labU_1.Text = "Phone"
        'ListCombo
        Me.ListCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListCombo.FormattingEnabled = True
        Me.ListCombo.Location = New System.Drawing.Point(170, 36)
        Me.ListCombo.Name = "cmbU_1"
        Me.ListCombo.Size = New System.Drawing.Size(220, 21)
        Me.ListCombo.TabIndex = 2
        'UnitLabel2
        Me.UnitLabel2.AutoSize = True
        Me.UnitLabel2.Location = New System.Drawing.Point(12, 71)
        Me.UnitLabel2.Name = "labU_2"
        Me.UnitLabel2.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel2.TabIndex = 3
        Me.UnitLabel2.Text = "VOIP"
        'PrimaryComboBox
        Me.PrimaryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryComboBox.FormattingEnabled = True
        Me.PrimaryComboBox.Location = New System.Drawing.Point(170, 68)
        Me.PrimaryComboBox.Name = "cmbU_2"
        Me.PrimaryComboBox.Size = New System.Drawing.Size(220, 21)
        Me.PrimaryComboBox.TabIndex = 4
        'UnitLabel3
        Me.UnitLabel3.AutoSize = True
        Me.UnitLabel3.Location = New System.Drawing.Point(12, 103)
        Me.UnitLabel3.Name = "labU_3"
        Me.UnitLabel3.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel3.TabIndex = 5
        Me.UnitLabel3.Text = "IM + Internet Phone"
        'UnitCombo
        Me.UnitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnitCombo.FormattingEnabled = True
        Me.UnitCombo.Location = New System.Drawing.Point(170, 100)
        Me.UnitCombo.Name = "cmbU_3"
        Me.UnitCombo.Size = New System.Drawing.Size(220, 21)
        Me.UnitCombo.TabIndex = 6
        'UnitLabel4
        Me.UnitLabel4.AutoSize = True
        Me.UnitLabel4.Location = New System.Drawing.Point(12, 135)
        Me.UnitLabel4.Name = "labU_4"
        Me.UnitLabel4.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel4.TabIndex = 7
        Me.UnitLabel4.Text = "E-mail"
        'LimitCombo
        Me.LimitCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LimitCombo.FormattingEnabled = True
        Me.LimitCombo.Location = New System.Drawing.Point(170, 132)
        Me.LimitCombo.Name = "cmbU_4"
        Me.LimitCombo.Size = New System.Drawing.Size(220, 21)
        Me.LimitCombo.TabIndex = 8
        'UnitLabel5
        Me.UnitLabel5.AutoSize = True
        Me.UnitLabel5.Location = New System.Drawing.Point(12, 167)
        Me.UnitLabel5.Name = "labU_5"
        Me.UnitLabel5.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel5.TabIndex = 9
        Me.UnitLabel5.Text = "Websites"
        'SortCombo
        Me.SortCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortCombo.FormattingEnabled = True
        Me.SortCombo.Location = New System.Drawing.Point(170, 164)
        Me.SortCombo.Name = "cmbU_5"
        Me.SortCombo.Size = New System.Drawing.Size(220, 21)
        Me.SortCombo.TabIndex = 10
        'UnitLabel6
        Me.UnitLabel6.AutoSize = True
        Me.UnitLabel6.Location = New System.Drawing.Point(12, 199)
        Me.UnitLabel6.Name = "labU_6"
        Me.UnitLabel6.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel6.TabIndex = 11
        Me.UnitLabel6.Text = "Messenger"
        'FilterCombo
        Me.FilterCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterCombo.FormattingEnabled = True
        Me.FilterCombo.Location = New System.Drawing.Point(170, 196)
        Me.FilterCombo.Name = "cmbU_6"
        Me.FilterCombo.Size = New System.Drawing.Size(220, 21)
        Me.FilterCombo.TabIndex = 12
        'UnitLabel7
        Me.UnitLabel7.AutoSize = True
        Me.UnitLabel7.Location = New System.Drawing.Point(12, 231)
        Me.UnitLabel7.Name = "labU_7"
        Me.UnitLabel7.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel7.TabIndex = 13
        Me.UnitLabel7.Text = "Relations"
        'TargetCombo
        Me.TargetCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TargetCombo.FormattingEnabled = True
        Me.TargetCombo.Location = New System.Drawing.Point(170, 228)
        Me.TargetCombo.Name = "cmbU_7"
        Me.TargetCombo.Size = New System.Drawing.Size(220, 21)
        Me.TargetCombo.TabIndex = 14
        'UnitLabel8
        Me.UnitLabel8.AutoSize = True
        Me.UnitLabel8.Location = New System.Drawing.Point(12, 263)
        Me.UnitLabel8.Name = "labU_8"
        Me.UnitLabel8.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel8.TabIndex = 15
        Me.UnitLabel8.Text = "Addresses"
        'DestCombo
        Me.DestCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DestCombo.FormattingEnabled = True
        Me.DestCombo.Location = New System.Drawing.Point(170, 260)
        Me.DestCombo.Name = "cmbU_8"
        Me.DestCombo.Size = New System.Drawing.Size(220, 21)
        Me.DestCombo.TabIndex = 16
        'UnitLabel9
        Me.UnitLabel9.AutoSize = True
        Me.UnitLabel9.Location = New System.Drawing.Point(12, 295)
        Me.UnitLabel9.Name = "labU_9"
        Me.UnitLabel9.Size = New System.Drawing.Size(150, 13)
        Me.UnitLabel9.TabIndex = 17
        Me.UnitLabel9.Text = "Dates"
        'SourceCombo
        Me.SourceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourceCombo.FormattingEnabled = True
        Me.SourceCombo.Location = New System.Drawing.Point(170, 292)
        Me.SourceCombo.Name = "cmbU_9"
        Me.SourceCombo.Size = New System.Drawing.Size(220, 21)
        Me.SourceCombo.TabIndex = 18
        'ItemEditorPanel
        Me.ItemEditorPanel.Controls.Add(Me.ResetButton)
        Me.ItemEditorPanel.Controls.Add(Me.ApplyButton2)
        Me.ItemEditorPanel.Controls.Add(Me.CloseButton)
        Me.ItemEditorPanel.Controls.Add(Me.CancelButton2)
        Me.ItemEditorPanel.Location = New System.Drawing.Point(396, 34)
        Me.ItemEditorPanel.Name = "ItemEditorPanel"
        Me.ItemEditorPanel.Size = New System.Drawing.Size(208, 26)
        Me.ItemEditorPanel.TabIndex = 19
        Me.ItemEditorPanel.Visible = False
        'ResetButton
        Me.ResetButton.Location = New System.Drawing.Point(0, 0)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(50, 25)
        Me.ResetButton.TabIndex = 0
        Me.ResetButton.Text = "+"
        Me.ResetButton.UseVisualStyleBackColor = True
        'ApplyButton2
        Me.ApplyButton2.Location = New System.Drawing.Point(52, 0)
        Me.ApplyButton2.Name = "ApplyButton2"
        Me.ApplyButton2.Size = New System.Drawing.Size(50, 25)
        Me.ApplyButton2.TabIndex = 1
        Me.ApplyButton2.Text = "Edit"
        Me.ApplyButton2.UseVisualStyleBackColor = True
        'CloseButton
        Me.CloseButton.Location = New System.Drawing.Point(104, 0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(50, 25)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Delete"
        Me.CloseButton.UseVisualStyleBackColor = True
        'CancelButton2
        Me.CancelButton2.Location = New System.Drawing.Point(156, 0)
        Me.CancelButton2.Name = "CancelButton2"
        Me.CancelButton2.Size = New System.Drawing.Size(50, 25)
        Me.CancelButton2.TabIndex = 3
        Me.CancelButton2.Text = "Reset"
        Me.CancelButton2.UseVisualStyleBackColor = True
        'ItemsPanel
        Me.ItemsPanel.Controls.Add(Me.ResetButton2)
        Me.ItemsPanel.Controls.Add(Me.DefaultsButton)
        Me.ItemsPanel.Controls.Add(Me.BackupLabel)
        Me.ItemsPanel.Controls.Add(Me.BackupFolderText)
        Me.ItemsPanel.Controls.Add(Me.ReportButton)
        Me.ItemsPanel.Controls.Add(Me.SummaryLabel)
        Me.ItemsPanel.Controls.Add(Me.BackupPathBox)
        Me.ItemsPanel.Controls.Add(Me.cmdLocalBackupPath)
        Me.ItemsPanel.Controls.Add(Me.RetryLabel)
        Me.ItemsPanel.Controls.Add(Me.ItemsCheckList)
        Me.ItemsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsPanel.Location = New System.Drawing.Point(3, 3)
        Me.ItemsPanel.Name = "ItemsPanel"
        Me.ItemsPanel.Size = New System.Drawing.Size(610, 392)
        Me.ItemsPanel.TabIndex = 0
        Me.ItemsPanel.Visible = False
        'ResetButton2
        Me.ResetButton2.Location = New System.Drawing.Point(12, 12)
        Me.ResetButton2.Name = "ResetButton2"
        Me.ResetButton2.Size = New System.Drawing.Size(220, 26)
        Me.ResetButton2.TabIndex = 0
        Me.ResetButton2.Text = "Change passphrase"
        Me.ResetButton2.UseVisualStyleBackColor = True
        'DefaultsButton
        Me.DefaultsButton.Location = New System.Drawing.Point(240, 12)
        Me.DefaultsButton.Name = "DefaultsButton"
        Me.DefaultsButton.Size = New System.Drawing.Size(220, 26)
        Me.DefaultsButton.TabIndex = 1
        Me.DefaultsButton.Text = "Re-encrypt the database"
        Me.DefaultsButton.UseVisualStyleBackColor = True
        'BackupLabel
        Me.BackupLabel.AutoSize = True
        Me.BackupLabel.Location = New System.Drawing.Point(12, 52)
        Me.BackupLabel.Name = "BackupLabel"
        Me.BackupLabel.Size = New System.Drawing.Size(300, 13)
        Me.BackupLabel.TabIndex = 2
        Me.BackupLabel.Text = "Folder of the encrypted files"
        'BackupFolderText
        Me.BackupFolderText.Location = New System.Drawing.Point(12, 70)
        Me.BackupFolderText.Name = "BackupFolderText"
        Me.BackupFolderText.ReadOnly = True
        Me.BackupFolderText.Size = New System.Drawing.Size(540, 20)
        Me.BackupFolderText.TabIndex = 3
        'ReportButton
        Me.ReportButton.Location = New System.Drawing.Point(558, 68)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(40, 24)
        Me.ReportButton.TabIndex = 4
        Me.ReportButton.Text = "..."
        Me.ReportButton.UseVisualStyleBackColor = True
        'SummaryLabel
        Me.SummaryLabel.AutoSize = True
        Me.SummaryLabel.Location = New System.Drawing.Point(12, 102)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(300, 13)
        Me.SummaryLabel.TabIndex = 5
        Me.SummaryLabel.Text = "Local backup folder"
        'BackupPathBox
        Me.BackupPathBox.Location = New System.Drawing.Point(12, 120)
        Me.BackupPathBox.Name = "BackupPathBox"
        Me.BackupPathBox.ReadOnly = True
        Me.BackupPathBox.Size = New System.Drawing.Size(540, 20)
        Me.BackupPathBox.TabIndex = 6
        'cmdLocalBackupPath
        Me.cmdLocalBackupPath.Location = New System.Drawing.Point(558, 118)
        Me.cmdLocalBackupPath.Name = "cmdLocalBackupPath"
        Me.cmdLocalBackupPath.Size = New System.Drawing.Size(40, 24)
        Me.cmdLocalBackupPath.TabIndex = 7
        Me.cmdLocalBackupPath.Text = "..."
        Me.cmdLocalBackupPath.UseVisualStyleBackColor = True
        'RetryLabel
        Me.RetryLabel.AutoSize = True
        Me.RetryLabel.Location = New System.Drawing.Point(12, 152)
        Me.RetryLabel.Name = "RetryLabel"
        Me.RetryLabel.Size = New System.Drawing.Size(300, 13)
        Me.RetryLabel.TabIndex = 8
        Me.RetryLabel.Text = "Search in"
        'ItemsCheckList
        Me.ItemsCheckList.CheckOnClick = True
        Me.ItemsCheckList.FormattingEnabled = True
        Me.ItemsCheckList.Location = New System.Drawing.Point(12, 170)
        Me.ItemsCheckList.MultiColumn = True
        Me.ItemsCheckList.Name = "ItemsCheckList"
        Me.ItemsCheckList.Size = New System.Drawing.Size(586, 184)
        Me.ItemsCheckList.TabIndex = 9
        'ModulesGroup
        Me.ModulesGroup.Controls.Add(Me.ModulesListBox)
        Me.ModulesGroup.Controls.Add(Me.ConfirmCheckBox)
        Me.ModulesGroup.Location = New System.Drawing.Point(8, 8)
        Me.ModulesGroup.Name = "ModulesGroup"
        Me.ModulesGroup.Size = New System.Drawing.Size(600, 330)
        Me.ModulesGroup.TabIndex = 0
        Me.ModulesGroup.Text = "Modules in the toolbar"
        'ModulesListBox
        Me.ModulesListBox.CheckOnClick = True
        Me.ModulesListBox.FormattingEnabled = True
        Me.ModulesListBox.Location = New System.Drawing.Point(12, 20)
        Me.ModulesListBox.Name = "ModulesListBox"
        Me.ModulesListBox.Size = New System.Drawing.Size(576, 274)
        Me.ModulesListBox.TabIndex = 0
        'ConfirmCheckBox
        Me.ConfirmCheckBox.Location = New System.Drawing.Point(12, 300)
        Me.ConfirmCheckBox.Name = "ConfirmCheckBox"
        Me.ConfirmCheckBox.Size = New System.Drawing.Size(300, 20)
        Me.ConfirmCheckBox.TabIndex = 1
        Me.ConfirmCheckBox.UseVisualStyleBackColor = True
        Me.ConfirmCheckBox.Visible = False
        'BackupSettingsForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OptionsTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BackupSettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        CType(Me.IntervalMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ModulesGroup.ResumeLayout(False)
        Me.ModulesGroup.PerformLayout()
        Me.ItemsPanel.ResumeLayout(False)
        Me.ItemsPanel.PerformLayout()
        Me.ItemEditorPanel.ResumeLayout(False)
        Me.ItemEditorPanel.PerformLayout()
        Me.SyncGroup.ResumeLayout(False)
        Me.SyncGroup.PerformLayout()
        Me.TimeoutGroup.ResumeLayout(False)
        Me.TimeoutGroup.PerformLayout()
        Me.ThemeGroup.ResumeLayout(False)
        Me.ThemeGroup.PerformLayout()
        Me.ScopeGroup.ResumeLayout(False)
        Me.ScopeGroup.PerformLayout()
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        Me.ModulesTab.ResumeLayout(False)
        Me.ModulesTab.PerformLayout()
        Me.RestrictedTab.ResumeLayout(False)
        Me.RestrictedTab.PerformLayout()
        Me.BatchTabPage.ResumeLayout(False)
        Me.BatchTabPage.PerformLayout()
        Me.SecondTabPage.ResumeLayout(False)
        Me.SecondTabPage.PerformLayout()
        Me.FirstTabPage.ResumeLayout(False)
        Me.FirstTabPage.PerformLayout()
        Me.OptionsTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
