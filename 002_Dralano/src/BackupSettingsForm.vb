<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BackupSettingsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls through Handles clauses. Assigning a
    ''' different control to one of these fields detaches those handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents LayoutPanel As TableLayoutPanel
    ''' <summary>
    ''' TabControl.SelectedIndex defaults to the first page once pages exist. The
    ''' SelectedIndexChanged event raised through this field fires on every page switch, including
    ''' switches made from code.
    ''' </summary>
    Friend WithEvents OptionsTabs As TabControl
    Friend WithEvents FirstTabPage As TabPage
    Friend WithEvents SecondTabPage As TabPage
    Friend WithEvents ModeGroup As GroupBox
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 while nothing is selected, so any code that uses it to index a
    ''' list or array must handle that value first.
    ''' </summary>
    Friend WithEvents ProfileCombo As ComboBox
    ''' <summary>
    ''' RadioButtons with AutoCheck on that share one parent container uncheck each other, so
    ''' checking one clears the others. Which buttons form a group depends on the container each
    ''' sits in, not on the field names.
    ''' </summary>
    Friend WithEvents ModeRadioA As RadioButton
    Friend WithEvents ModeRadioB As RadioButton
    Friend WithEvents ModeRadioC As RadioButton
    Friend WithEvents RestrictedTab As TabPage
    Friend WithEvents OptionsPanel As Panel
    Friend WithEvents ApplyButton As Button
    ''' <summary>
    ''' This field shadows the CancelButton property inherited from Form, so inside this class the
    ''' name means the button field. The form's Escape-key button is reached through
    ''' MyBase.CancelButton.
    ''' </summary>
    Friend WithEvents CancelButton As Button
    Friend WithEvents ThemeCombo As ComboBox
    Friend WithEvents ThemeLabel As Label
    Friend WithEvents ThemeGroup As GroupBox
    ''' <summary>
    ''' CheckedItems and SelectedItems are separate collections, so checking a box does not select
    ''' it. ItemCheck fires before the state changes, so a handler reading CheckedItems there sees
    ''' the previous state.
    ''' </summary>
    Friend WithEvents ItemsCheckList As CheckedListBox
    Friend WithEvents ItemsPanel As Panel
    Friend WithEvents ResetButton2 As Button
    Friend WithEvents ScopeGroup As GroupBox
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents TimeoutGroup As GroupBox
    Friend WithEvents TimeoutLabel As Label
    Friend WithEvents ModeRadio As RadioButton
    Friend WithEvents RetryCaption As Label
    ''' <summary>
    ''' Value is a Decimal and must lie between Minimum and Maximum. Assigning a value outside that
    ''' range throws ArgumentOutOfRangeException, so a stored setting should be clamped before it is
    ''' loaded here.
    ''' </summary>
    Friend WithEvents IntervalMinutes As NumericUpDown
    Friend WithEvents RetryLabel As Label
    Friend WithEvents RetryRadioA As RadioButton
    Friend WithEvents RetryRadioB As RadioButton
    Friend WithEvents RetryRadioC As RadioButton
    Friend WithEvents AutoRunCheck As CheckBox
    Friend WithEvents CompressCheck As CheckBox
    Friend WithEvents VerboseLabel As Label
    Friend WithEvents ServerLabel As Label
    Friend WithEvents PortLabel As Label
    Friend WithEvents PortRadio As RadioButton
    Friend WithEvents HostLabel As Label
    Friend WithEvents HostRadio As RadioButton
    Friend WithEvents HostCombo As ComboBox
    Friend WithEvents ArchiveCombo As ComboBox
    Friend WithEvents CopyModeCombo As ComboBox
    Friend WithEvents FormatLabel As Label
    Friend WithEvents EncodingLabel As Label
    Friend WithEvents LogLabel As Label
    Friend WithEvents tabPageSync As TabPage
    Friend WithEvents SyncGroup As GroupBox
    Friend WithEvents SyncPanel As Panel
    Friend WithEvents ReportCheck As CheckBox
    Friend WithEvents NotifyCheck As CheckBox
    Friend WithEvents SyncCheck As CheckBox
    ''' <summary>
    ''' DomainUpDown holds arbitrary objects in Items and reports its choice through Text and
    ''' SelectedIndex. A numeric setting read from it has to be parsed from the text.
    ''' </summary>
    Friend WithEvents IntervalUpDown As DomainUpDown
    Friend WithEvents LimitUpDown As DomainUpDown
    Friend WithEvents DelayUpDown As DomainUpDown
    Friend WithEvents BatchCombo As ComboBox
    Friend WithEvents BatchLabel As Label
    Friend WithEvents BatchTabPage As TabPage
    Friend WithEvents UnitLabel9 As Label
    Friend WithEvents SourceCombo As ComboBox
    Friend WithEvents UnitLabel8 As Label
    Friend WithEvents DestCombo As ComboBox
    Friend WithEvents UnitLabel7 As Label
    Friend WithEvents TargetCombo As ComboBox
    Friend WithEvents UnitLabel6 As Label
    Friend WithEvents FilterCombo As ComboBox
    Friend WithEvents UnitLabel5 As Label
    Friend WithEvents SortCombo As ComboBox
    Friend WithEvents UnitLabel4 As Label
    Friend WithEvents LimitCombo As ComboBox
    Friend WithEvents UnitLabel3 As Label
    Friend WithEvents UnitCombo As ComboBox
    Friend WithEvents UnitLabel2 As Label
    Friend WithEvents PrimaryComboBox As ComboBox
    Friend WithEvents CancelButton2 As Button
    Friend WithEvents ApplyButton2 As Button
    Friend WithEvents ResetButton As Button
    Friend WithEvents CloseButton As Button
    Friend WithEvents labU_1 As Label
    Friend WithEvents ListCombo As ComboBox
    Friend WithEvents TimeoutLabel2 As Label
    Friend WithEvents EnableLoggingCheck As CheckBox
    Friend WithEvents EnableSoundCheck As CheckBox
    Friend WithEvents ItemEditorPanel As Panel
    Friend WithEvents PagesLabel As Label
    ''' <summary>
    ''' ToolTip is a component, not a control. Tips are attached to each control with SetToolTip
    ''' instead of placing the ToolTip on the form.
    ''' </summary>
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents DefaultsButton As Button
    Friend WithEvents ShowHintsCheck As CheckBox
    Friend WithEvents gpxGuestPw As GroupBox
    Friend WithEvents GuestPasswordBox As TextBox
    Friend WithEvents AutoLoginCheck As CheckBox
    Friend WithEvents BackupPathBox As TextBox
    Friend WithEvents cmdLocalBackupPath As Button
    Friend WithEvents TemplateComboBox As ComboBox
    Friend WithEvents SummaryLabel As Label
    Friend WithEvents ModulesTab As TabPage
    Friend WithEvents ModulesGroup As GroupBox
    ''' <summary>
    ''' With CheckOnClick at its default of False, the first click on an item selects it and a
    ''' second click toggles its check box.
    ''' </summary>
    Friend WithEvents ModulesListBox As CheckedListBox
    Friend WithEvents ConfirmCheckBox As CheckBox
    Friend WithEvents grxShowModules As GroupBox
    Friend WithEvents chklstShowModules As CheckedListBox
    Friend WithEvents BackupLabel As Label
    Friend WithEvents ReportButton As Button
    ''' <summary>
    ''' Text on a TextBox returns an empty string rather than Nothing when the box is empty, so a
    ''' length or emptiness check covers both the cleared and the never-filled case.
    ''' </summary>
    Friend WithEvents BackupFolderText As TextBox

    ''' <summary>
    ''' None of these have initializers. The strings start as Nothing and _configId starts at zero
    ''' until something assigns them, so code reading them first must allow for both.
    ''' </summary>
    Private _initialSnapshot As String, _currentText As String, _configId As ULong, _auxText As String
    ''' <summary>
    ''' _isDirty starts False. The constructor (BackupSettingsForm.Designer.vb) sets the lists and
    ''' the arrays; the dictionary starts as Nothing.
    ''' </summary>
    Private _isDirty As Boolean, _originalPath As String,
        _primaryItemIds As List(Of Integer),
        _itemCodes As List(Of Integer),
        _listComboNames As String(), _timescaleRadioNames As String(), _modeRadioNames As String(),
        _options As CipherHelper.BackupOptions, _indexMap As Dictionary(Of Integer, Integer)

End Class
