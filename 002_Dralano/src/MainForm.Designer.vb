Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.SelectAllMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReplaceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FooterSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.UndoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.WindowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTopicsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFilesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeatureMenuItem70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuToggle = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewLogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdminMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_Language = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.PrintPreviewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalendarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecentFilesMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MergeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactsMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfirmMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForwardMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuContacts_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContacts_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteEntryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullScreenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindContactMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BudgetMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshContactsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortcutsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BulletButton = New System.Windows.Forms.ToolStripButton()
        Me.NextToolButton = New System.Windows.Forms.ToolStripButton()
        Me.PreviousToolButton = New System.Windows.Forms.ToolStripButton()
        Me.AlignCenterButton = New System.Windows.Forms.ToolStripButton()
        Me.AlignRightButton = New System.Windows.Forms.ToolStripButton()
        Me.StopButton = New System.Windows.Forms.ToolStripButton()
        Me.FontLabel = New System.Windows.Forms.ToolStripLabel()
        Me.StatusLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.CategoryCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusMessageLabel = New System.Windows.Forms.ToolStripLabel()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.tsbSyncOn = New System.Windows.Forms.ToolStripButton()
        Me.LockButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintButton = New System.Windows.Forms.ToolStripButton()
        Me.OptionalButton = New System.Windows.Forms.ToolStripButton()
        Me.ModeButtonA = New System.Windows.Forms.ToolStripButton()
        Me.ModeButtonB = New System.Windows.Forms.ToolStripButton()
        Me.ModeButtonC = New System.Windows.Forms.ToolStripButton()
        Me.CloseButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModeButtonE = New System.Windows.Forms.ToolStripButton()
        Me.ModeButtonF = New System.Windows.Forms.ToolStripButton()
        Me.HelpButton = New System.Windows.Forms.ToolStripButton()
        Me.ContactButton = New System.Windows.Forms.ToolStripButton()
        Me.tsblExplode = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.FeatureToolButton30 = New System.Windows.Forms.ToolStripButton()
        Me.FeatureToolButton12 = New System.Windows.Forms.ToolStripButton()
        Me.FeatureToolButton15 = New System.Windows.Forms.ToolStripButton()
        Me.HighlightToggleButton = New System.Windows.Forms.ToolStripButton()
        Me.BoldButton = New System.Windows.Forms.ToolStripButton()
        Me.FeatureToolButton13 = New System.Windows.Forms.ToolStripButton()
        Me.FeatureToolButton16 = New System.Windows.Forms.ToolStripButton()
        Me.AlignLeftButton = New System.Windows.Forms.ToolStripButton()
        Me.FeatureToolButton70 = New System.Windows.Forms.ToolStripButton()
        Me.ExtraToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SyncButton = New System.Windows.Forms.ToolStripButton()
        Me.ConnectButton = New System.Windows.Forms.ToolStripButton()
        Me.AutoLockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DelayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RefreshTimer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundLoader = New System.ComponentModel.BackgroundWorker()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenuStrip.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.MainToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenuStrip
        '
        Me.MainMenuStrip.BackColor = System.Drawing.SystemColors.Window
        Me.MainMenuStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllMenuItem2, Me.ViewMenu, Me.RecentFilesMenuItem, Me.ExportMenuItem, Me.CalendarMenuItem, Me.ContactsMenuItem2, Me.ArchiveMenuItem, Me.ExportAllMenuItem, Me.ClassMenuItem, Me.BudgetMenuItem, Me.SaveMenuItem, Me.LanguageMenuItem, Me.ThemeMenuItem, Me.ShortcutsMenuItem, Me.LogMenuItem})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = "MainMenuStrip"
        Me.MainMenuStrip.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MainMenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainMenuStrip.Size = New System.Drawing.Size(1321, 33)
        Me.MainMenuStrip.TabIndex = 5
        Me.MainMenuStrip.Text = "MenuStrip"
        '
        'SelectAllMenuItem2
        '
        Me.SelectAllMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteMenuItem, Me.FindMenuItem, Me.ToolStripSeparator3, Me.ReplaceMenuItem, Me.CopyMenuItem, Me.ToolStripSeparator4, Me.EditMenu, Me.FileMenu, Me.CutMenuItem2, Me.ToolStripSeparator9, Me.AboutMenuItem, Me.FooterSeparator, Me.ContentsMenuItem, Me.IndexMenuItem, Me.ToolStripSeparator5, Me.UndoMenuItem})
        Me.SelectAllMenuItem2.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.SelectAllMenuItem2.Name = "SelectAllMenuItem2"
        Me.SelectAllMenuItem2.Size = New System.Drawing.Size(50, 29)
        Me.SelectAllMenuItem2.Text = "&File"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Image = CType(resources.GetObject("c2486.Image"), System.Drawing.Image)
        Me.PasteMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.PasteMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.PasteMenuItem.Text = "&New"
        '
        'FindMenuItem
        '
        Me.FindMenuItem.Image = CType(resources.GetObject("c1734.Image"), System.Drawing.Image)
        Me.FindMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.FindMenuItem.Name = "FindMenuItem"
        Me.FindMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.FindMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.FindMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(231, 6)
        '
        'ReplaceMenuItem
        '
        Me.ReplaceMenuItem.Image = CType(resources.GetObject("c1824.Image"), System.Drawing.Image)
        Me.ReplaceMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.ReplaceMenuItem.Name = "ReplaceMenuItem"
        Me.ReplaceMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ReplaceMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.ReplaceMenuItem.Text = "&Save"
        Me.ReplaceMenuItem.Visible = False
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.CopyMenuItem.Text = "Save &As"
        Me.CopyMenuItem.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'EditMenu
        '
        Me.EditMenu.Image = CType(resources.GetObject("c1651.Image"), System.Drawing.Image)
        Me.EditMenu.ImageTransparentColor = System.Drawing.Color.Black
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.EditMenu.Size = New System.Drawing.Size(234, 30)
        Me.EditMenu.Text = "&Print"
        Me.EditMenu.Visible = False
        '
        'FileMenu
        '
        Me.FileMenu.Image = CType(resources.GetObject("c4474.Image"), System.Drawing.Image)
        Me.FileMenu.ImageTransparentColor = System.Drawing.Color.Black
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(234, 30)
        Me.FileMenu.Text = "Print Pre&view"
        Me.FileMenu.Visible = False
        '
        'CutMenuItem2
        '
        Me.CutMenuItem2.Name = "CutMenuItem2"
        Me.CutMenuItem2.Size = New System.Drawing.Size(234, 30)
        Me.CutMenuItem2.Text = "Print Setup"
        Me.CutMenuItem2.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(231, 6)
        Me.ToolStripSeparator9.Visible = False
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsMenuItem2, Me.OptionsMenuItem2})
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.AboutMenuItem.Text = "Restore Database"
        '
        'ContentsMenuItem2
        '
        Me.ContentsMenuItem2.Name = "ContentsMenuItem2"
        Me.ContentsMenuItem2.Size = New System.Drawing.Size(226, 30)
        Me.ContentsMenuItem2.Text = "from Local Drive"
        '
        'OptionsMenuItem2
        '
        Me.OptionsMenuItem2.Name = "OptionsMenuItem2"
        Me.OptionsMenuItem2.Size = New System.Drawing.Size(226, 30)
        Me.OptionsMenuItem2.Text = "from Cloud"
        '
        'FooterSeparator
        '
        Me.FooterSeparator.Name = "FooterSeparator"
        Me.FooterSeparator.Size = New System.Drawing.Size(231, 6)
        '
        'ContentsMenuItem
        '
        Me.ContentsMenuItem.Name = "ContentsMenuItem"
        Me.ContentsMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.ContentsMenuItem.Text = "Close Form"
        '
        'IndexMenuItem
        '
        Me.IndexMenuItem.Name = "IndexMenuItem"
        Me.IndexMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.IndexMenuItem.Text = "Close Database"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(231, 6)
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Name = "UndoMenuItem"
        Me.UndoMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.UndoMenuItem.Text = "E&xit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsMenu, Me.OptionsMenuItem3, Me.ToolStripSeparator6, Me.WindowMenuItem, Me.HelpTopicsMenuItem, Me.CheckForUpdatesMenuItem, Me.ToolStripSeparator7, Me.ExitMenuItem, Me.HelpMenuItem2})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(54, 29)
        Me.ViewMenu.Text = "&Edit"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.Image = CType(resources.GetObject("c1968.Image"), System.Drawing.Image)
        Me.ToolsMenu.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolsMenu.Size = New System.Drawing.Size(230, 30)
        Me.ToolsMenu.Text = "&Undo"
        Me.ToolsMenu.Visible = False
        '
        'OptionsMenuItem3
        '
        Me.OptionsMenuItem3.Image = CType(resources.GetObject("c4246.Image"), System.Drawing.Image)
        Me.OptionsMenuItem3.ImageTransparentColor = System.Drawing.Color.Black
        Me.OptionsMenuItem3.Name = "OptionsMenuItem3"
        Me.OptionsMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.OptionsMenuItem3.Size = New System.Drawing.Size(230, 30)
        Me.OptionsMenuItem3.Text = "&Redo"
        Me.OptionsMenuItem3.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripSeparator6.Visible = False
        '
        'WindowMenuItem
        '
        Me.WindowMenuItem.Image = CType(resources.GetObject("c0791.Image"), System.Drawing.Image)
        Me.WindowMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.WindowMenuItem.Name = "WindowMenuItem"
        Me.WindowMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.WindowMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.WindowMenuItem.Text = "Cu&t"
        Me.WindowMenuItem.Visible = False
        '
        'HelpTopicsMenuItem
        '
        Me.HelpTopicsMenuItem.Image = CType(resources.GetObject("c1404.Image"), System.Drawing.Image)
        Me.HelpTopicsMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpTopicsMenuItem.Name = "HelpTopicsMenuItem"
        Me.HelpTopicsMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.HelpTopicsMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.HelpTopicsMenuItem.Text = "&Copy"
        '
        'CheckForUpdatesMenuItem
        '
        Me.CheckForUpdatesMenuItem.Image = CType(resources.GetObject("c2294.Image"), System.Drawing.Image)
        Me.CheckForUpdatesMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CheckForUpdatesMenuItem.Name = "CheckForUpdatesMenuItem"
        Me.CheckForUpdatesMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CheckForUpdatesMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.CheckForUpdatesMenuItem.Text = "&Paste"
        Me.CheckForUpdatesMenuItem.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(227, 6)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ExitMenuItem.Size = New System.Drawing.Size(230, 30)
        Me.ExitMenuItem.Text = "Select &All"
        '
        'HelpMenuItem2
        '
        Me.HelpMenuItem2.Name = "HelpMenuItem2"
        Me.HelpMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.HelpMenuItem2.Size = New System.Drawing.Size(230, 30)
        Me.HelpMenuItem2.Text = "Find"
        '
        'RecentFilesMenuItem
        '
        Me.RecentFilesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem3, Me.FeatureMenuItem30, Me.ExportMenuItem2, Me.FeatureMenuItem11, Me.FeatureMenuItem15, Me.FeatureMenuItem14, Me.FeatureMenuItem13, Me.FeatureMenuItem16, Me.FeatureMenuItem17, Me.FeatureMenuItem70, Me.ToolStripSeparator12, Me.ToolStripMenuToggle, Me.LanguageMenuItem2, Me.LogMenuItem2})
        Me.RecentFilesMenuItem.Name = "RecentFilesMenuItem"
        Me.RecentFilesMenuItem.Size = New System.Drawing.Size(61, 29)
        Me.RecentFilesMenuItem.Text = "&View"
        '
        'AboutMenuItem3
        '
        Me.AboutMenuItem3.Name = "AboutMenuItem3"
        Me.AboutMenuItem3.Size = New System.Drawing.Size(266, 30)
        Me.AboutMenuItem3.Tag = "0"
        Me.AboutMenuItem3.Text = "Startscreen"
        '
        'FeatureMenuItem30
        '
        Me.FeatureMenuItem30.Name = "FeatureMenuItem30"
        Me.FeatureMenuItem30.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem30.Tag = "30"
        Me.FeatureMenuItem30.Text = "Office"
        '
        'ExportMenuItem2
        '
        Me.ExportMenuItem2.Name = "ExportMenuItem2"
        Me.ExportMenuItem2.Size = New System.Drawing.Size(266, 30)
        Me.ExportMenuItem2.Tag = "12"
        Me.ExportMenuItem2.Text = "&Calendar"
        Me.ExportMenuItem2.Visible = False
        '
        'FeatureMenuItem11
        '
        Me.FeatureMenuItem11.Name = "FeatureMenuItem11"
        Me.FeatureMenuItem11.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem11.Tag = "11"
        Me.FeatureMenuItem11.Text = "C&ontacts"
        '
        'FeatureMenuItem15
        '
        Me.FeatureMenuItem15.Name = "FeatureMenuItem15"
        Me.FeatureMenuItem15.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem15.Tag = "15"
        Me.FeatureMenuItem15.Text = "&Tasks"
        '
        'FeatureMenuItem14
        '
        Me.FeatureMenuItem14.Name = "FeatureMenuItem14"
        Me.FeatureMenuItem14.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem14.Tag = "14"
        Me.FeatureMenuItem14.Text = "&Memo"
        '
        'FeatureMenuItem13
        '
        Me.FeatureMenuItem13.Name = "FeatureMenuItem13"
        Me.FeatureMenuItem13.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem13.Tag = "13"
        Me.FeatureMenuItem13.Text = "&Diary"
        '
        'FeatureMenuItem16
        '
        Me.FeatureMenuItem16.Name = "FeatureMenuItem16"
        Me.FeatureMenuItem16.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem16.Tag = "16"
        Me.FeatureMenuItem16.Text = "Con&fidential"
        '
        'FeatureMenuItem17
        '
        Me.FeatureMenuItem17.Name = "FeatureMenuItem17"
        Me.FeatureMenuItem17.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem17.Tag = "17"
        Me.FeatureMenuItem17.Text = "&Budget"
        '
        'FeatureMenuItem70
        '
        Me.FeatureMenuItem70.Name = "FeatureMenuItem70"
        Me.FeatureMenuItem70.Size = New System.Drawing.Size(266, 30)
        Me.FeatureMenuItem70.Tag = "70"
        Me.FeatureMenuItem70.Text = "Files"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(263, 6)
        '
        'ToolStripMenuToggle
        '
        Me.ToolStripMenuToggle.Checked = True
        Me.ToolStripMenuToggle.CheckOnClick = True
        Me.ToolStripMenuToggle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuToggle.Name = "ToolStripMenuToggle"
        Me.ToolStripMenuToggle.Size = New System.Drawing.Size(266, 30)
        Me.ToolStripMenuToggle.Text = "&Toolbar"
        Me.ToolStripMenuToggle.Visible = False
        '
        'LanguageMenuItem2
        '
        Me.LanguageMenuItem2.Checked = True
        Me.LanguageMenuItem2.CheckOnClick = True
        Me.LanguageMenuItem2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LanguageMenuItem2.Name = "LanguageMenuItem2"
        Me.LanguageMenuItem2.Size = New System.Drawing.Size(266, 30)
        Me.LanguageMenuItem2.Text = "Status Ba&r"
        Me.LanguageMenuItem2.Visible = False
        '
        'LogMenuItem2
        '
        Me.LogMenuItem2.Name = "LogMenuItem2"
        Me.LogMenuItem2.Size = New System.Drawing.Size(266, 30)
        Me.LogMenuItem2.Text = "&Show Private Records"
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportMenuItem, Me.ExitMenuItem2, Me.ToolStripSeparator11, Me.BackupMenuItem2, Me.AdminMenuItem, Me.mnuTools_Language, Me.PrintPreviewMenuItem, Me.mnuTest})
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.Size = New System.Drawing.Size(65, 29)
        Me.ExportMenuItem.Text = "&Tools"
        '
        'ReportMenuItem
        '
        Me.ReportMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContactsMenuItem, Me.BackupMenuItem, Me.RestoreMenuItem, Me.ToolStripSeparator13, Me.ViewLogMenuItem})
        Me.ReportMenuItem.Name = "ReportMenuItem"
        Me.ReportMenuItem.Size = New System.Drawing.Size(241, 30)
        Me.ReportMenuItem.Text = "&Cloud Services"
        '
        'ContactsMenuItem
        '
        Me.ContactsMenuItem.Name = "ContactsMenuItem"
        Me.ContactsMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.ContactsMenuItem.Text = "&Sync"
        Me.ContactsMenuItem.ToolTipText = "Sync to cloud"
        '
        'BackupMenuItem
        '
        Me.BackupMenuItem.Name = "BackupMenuItem"
        Me.BackupMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.BackupMenuItem.Text = "&Backup Database"
        Me.BackupMenuItem.ToolTipText = "Backup complete database to cloud"
        '
        'RestoreMenuItem
        '
        Me.RestoreMenuItem.Name = "RestoreMenuItem"
        Me.RestoreMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.RestoreMenuItem.Text = "&Restore Database"
        Me.RestoreMenuItem.ToolTipText = "Restore complete database from cloud"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(231, 6)
        '
        'ViewLogMenuItem
        '
        Me.ViewLogMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearMenuItem, Me.FindMenuItem2})
        Me.ViewLogMenuItem.Name = "ViewLogMenuItem"
        Me.ViewLogMenuItem.Size = New System.Drawing.Size(234, 30)
        Me.ViewLogMenuItem.Text = "Cloud &Account"
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Name = "ClearMenuItem"
        Me.ClearMenuItem.Size = New System.Drawing.Size(424, 30)
        Me.ClearMenuItem.Text = "Change Password"
        Me.ClearMenuItem.ToolTipText = "Change password of your cloud account"
        '
        'FindMenuItem2
        '
        Me.FindMenuItem2.Name = "FindMenuItem2"
        Me.FindMenuItem2.Size = New System.Drawing.Size(424, 30)
        Me.FindMenuItem2.Text = "Move Database to New or Other Account"
        Me.FindMenuItem2.Visible = False
        '
        'ExitMenuItem2
        '
        Me.ExitMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenuItem, Me.OptionsMenuItem, Me.HelpMenuItem, Me.ToolStripSeparator18, Me.ToolsMenuItem})
        Me.ExitMenuItem2.Name = "ExitMenuItem2"
        Me.ExitMenuItem2.Size = New System.Drawing.Size(241, 30)
        Me.ExitMenuItem2.Text = "Database &Utilities"
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Name = "SettingsMenuItem"
        Me.SettingsMenuItem.Size = New System.Drawing.Size(361, 30)
        Me.SettingsMenuItem.Text = "&Compact database"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Name = "OptionsMenuItem"
        Me.OptionsMenuItem.Size = New System.Drawing.Size(361, 30)
        Me.OptionsMenuItem.Text = "&Backup database to local drive"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(361, 30)
        Me.HelpMenuItem.Text = "&Restore database from local drive"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(358, 6)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.Name = "ToolsMenuItem"
        Me.ToolsMenuItem.Size = New System.Drawing.Size(361, 30)
        Me.ToolsMenuItem.Text = "Check &data integrity"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(238, 6)
        '
        'BackupMenuItem2
        '
        Me.BackupMenuItem2.Enabled = False
        Me.BackupMenuItem2.Name = "BackupMenuItem2"
        Me.BackupMenuItem2.Size = New System.Drawing.Size(241, 30)
        Me.BackupMenuItem2.Text = "License"
        '
        'AdminMenuItem
        '
        Me.AdminMenuItem.Name = "AdminMenuItem"
        Me.AdminMenuItem.Size = New System.Drawing.Size(241, 30)
        Me.AdminMenuItem.Text = "&User Management"
        Me.AdminMenuItem.Visible = False
        '
        'mnuTools_Language
        '
        Me.mnuTools_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LanguageComboBox})
        Me.mnuTools_Language.Name = "mnuTools_Language"
        Me.mnuTools_Language.Size = New System.Drawing.Size(241, 30)
        Me.mnuTools_Language.Text = "Language"
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LanguageComboBox.DropDownWidth = 180
        Me.LanguageComboBox.Name = "LanguageComboBox"
        Me.LanguageComboBox.Size = New System.Drawing.Size(180, 33)
        '
        'PrintPreviewMenuItem
        '
        Me.PrintPreviewMenuItem.Name = "PrintPreviewMenuItem"
        Me.PrintPreviewMenuItem.Size = New System.Drawing.Size(241, 30)
        Me.PrintPreviewMenuItem.Text = "&Settings"
        '
        'mnuTest
        '
        Me.mnuTest.Name = "mnuTest"
        Me.mnuTest.Size = New System.Drawing.Size(241, 30)
        Me.mnuTest.Text = "Test"
        Me.mnuTest.Visible = False
        '
        'CalendarMenuItem
        '
        Me.CalendarMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoMenuItem3, Me.RedoMenuItem, Me.ToolStripSeparator14, Me.DuplicateMenuItem, Me.ToolStripSeparator16, Me.OpenFileMenuItem, Me.SaveFileMenuItem, Me.SaveAsMenuItem, Me.RecentFilesMenuItem2, Me.ExitMenuItem3, Me.ToolStripSeparator15, Me.MergeMenuItem, Me.SplitMenuItem})
        Me.CalendarMenuItem.Name = "CalendarMenuItem"
        Me.CalendarMenuItem.Size = New System.Drawing.Size(93, 29)
        Me.CalendarMenuItem.Text = "Calendar"
        Me.CalendarMenuItem.Visible = False
        '
        'UndoMenuItem3
        '
        Me.UndoMenuItem3.Name = "UndoMenuItem3"
        Me.UndoMenuItem3.Size = New System.Drawing.Size(242, 30)
        Me.UndoMenuItem3.Text = "New Appointment"
        '
        'RedoMenuItem
        '
        Me.RedoMenuItem.Name = "RedoMenuItem"
        Me.RedoMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.RedoMenuItem.Text = "New All Day Event"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(239, 6)
        '
        'DuplicateMenuItem
        '
        Me.DuplicateMenuItem.Name = "DuplicateMenuItem"
        Me.DuplicateMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.DuplicateMenuItem.Text = "Goto Today"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(239, 6)
        '
        'OpenFileMenuItem
        '
        Me.OpenFileMenuItem.Name = "OpenFileMenuItem"
        Me.OpenFileMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.OpenFileMenuItem.Text = "Agenda"
        '
        'SaveFileMenuItem
        '
        Me.SaveFileMenuItem.Name = "SaveFileMenuItem"
        Me.SaveFileMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.SaveFileMenuItem.Text = "Day"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.SaveAsMenuItem.Text = "Workdays"
        '
        'RecentFilesMenuItem2
        '
        Me.RecentFilesMenuItem2.Name = "RecentFilesMenuItem2"
        Me.RecentFilesMenuItem2.Size = New System.Drawing.Size(242, 30)
        Me.RecentFilesMenuItem2.Text = "Week"
        '
        'ExitMenuItem3
        '
        Me.ExitMenuItem3.Name = "ExitMenuItem3"
        Me.ExitMenuItem3.Size = New System.Drawing.Size(242, 30)
        Me.ExitMenuItem3.Text = "Month"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(239, 6)
        '
        'MergeMenuItem
        '
        Me.MergeMenuItem.Name = "MergeMenuItem"
        Me.MergeMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.MergeMenuItem.Text = "Delete Event"
        Me.MergeMenuItem.Visible = False
        '
        'SplitMenuItem
        '
        Me.SplitMenuItem.Enabled = False
        Me.SplitMenuItem.Name = "SplitMenuItem"
        Me.SplitMenuItem.Size = New System.Drawing.Size(242, 30)
        Me.SplitMenuItem.Text = "Import"
        '
        'ContactsMenuItem2
        '
        Me.ContactsMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplyMenuItem, Me.ConfirmMenuItem, Me.SendMenuItem, Me.ForwardMenuItem, Me.ToolStripSeparator17, Me.mnuContacts_Import, Me.mnuContacts_Export})
        Me.ContactsMenuItem2.Name = "ContactsMenuItem2"
        Me.ContactsMenuItem2.Size = New System.Drawing.Size(93, 29)
        Me.ContactsMenuItem2.Text = "Contacts"
        Me.ContactsMenuItem2.Visible = False
        '
        'ApplyMenuItem
        '
        Me.ApplyMenuItem.Name = "ApplyMenuItem"
        Me.ApplyMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.ApplyMenuItem.Text = "Add new"
        '
        'ConfirmMenuItem
        '
        Me.ConfirmMenuItem.Name = "ConfirmMenuItem"
        Me.ConfirmMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.ConfirmMenuItem.Text = "Edit"
        '
        'SendMenuItem
        '
        Me.SendMenuItem.Name = "SendMenuItem"
        Me.SendMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.SendMenuItem.Text = "Archive"
        '
        'ForwardMenuItem
        '
        Me.ForwardMenuItem.Name = "ForwardMenuItem"
        Me.ForwardMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.ForwardMenuItem.Text = "Delete"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(164, 6)
        '
        'mnuContacts_Import
        '
        Me.mnuContacts_Import.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoMenuItem2, Me.RedoMenuItem2})
        Me.mnuContacts_Import.Name = "mnuContacts_Import"
        Me.mnuContacts_Import.Size = New System.Drawing.Size(167, 30)
        Me.mnuContacts_Import.Text = "Import"
        '
        'UndoMenuItem2
        '
        Me.UndoMenuItem2.Name = "UndoMenuItem2"
        Me.UndoMenuItem2.Size = New System.Drawing.Size(312, 30)
        Me.UndoMenuItem2.Text = "Google Contacts (CSV-file)"
        '
        'RedoMenuItem2
        '
        Me.RedoMenuItem2.Name = "RedoMenuItem2"
        Me.RedoMenuItem2.Size = New System.Drawing.Size(312, 30)
        Me.RedoMenuItem2.Text = "Outlook Contacts (CSV-file)"
        '
        'mnuContacts_Export
        '
        Me.mnuContacts_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutMenuItem, Me.PasteEntryMenuItem})
        Me.mnuContacts_Export.Name = "mnuContacts_Export"
        Me.mnuContacts_Export.Size = New System.Drawing.Size(167, 30)
        Me.mnuContacts_Export.Text = "Export"
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = "CutMenuItem"
        Me.CutMenuItem.Size = New System.Drawing.Size(278, 30)
        Me.CutMenuItem.Text = "CSV comma-separated"
        Me.CutMenuItem.ToolTipText = "Export to CSV-File (comma separated values, spreadsheet compatible)"
        '
        'PasteEntryMenuItem
        '
        Me.PasteEntryMenuItem.Name = "PasteEntryMenuItem"
        Me.PasteEntryMenuItem.Size = New System.Drawing.Size(278, 30)
        Me.PasteEntryMenuItem.Text = "TSV tab-separated"
        '
        'ArchiveMenuItem
        '
        Me.ArchiveMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewContactMenuItem, Me.EditContactMenuItem, Me.ImportContactsMenuItem})
        Me.ArchiveMenuItem.Name = "ArchiveMenuItem"
        Me.ArchiveMenuItem.Size = New System.Drawing.Size(65, 29)
        Me.ArchiveMenuItem.Text = "Tasks"
        Me.ArchiveMenuItem.Visible = False
        '
        'NewContactMenuItem
        '
        Me.NewContactMenuItem.Name = "NewContactMenuItem"
        Me.NewContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.NewContactMenuItem.Text = "Add new"
        '
        'EditContactMenuItem
        '
        Me.EditContactMenuItem.Name = "EditContactMenuItem"
        Me.EditContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.EditContactMenuItem.Text = "Edit"
        '
        'ImportContactsMenuItem
        '
        Me.ImportContactsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.ZoomMenuItem, Me.FullScreenMenuItem})
        Me.ImportContactsMenuItem.Name = "ImportContactsMenuItem"
        Me.ImportContactsMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.ImportContactsMenuItem.Text = "Delete"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = "ViewMenuItem"
        Me.ViewMenuItem.Size = New System.Drawing.Size(229, 30)
        Me.ViewMenuItem.Text = "Selected task"
        '
        'ZoomMenuItem
        '
        Me.ZoomMenuItem.Name = "ZoomMenuItem"
        Me.ZoomMenuItem.Size = New System.Drawing.Size(229, 30)
        Me.ZoomMenuItem.Text = "Completed tasks"
        '
        'FullScreenMenuItem
        '
        Me.FullScreenMenuItem.Name = "FullScreenMenuItem"
        Me.FullScreenMenuItem.Size = New System.Drawing.Size(229, 30)
        Me.FullScreenMenuItem.Text = "All tasks in list"
        '
        'ExportAllMenuItem
        '
        Me.ExportAllMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteContactMenuItem, Me.RenameContactMenuItem, Me.CopyContactMenuItem, Me.PasteContactMenuItem})
        Me.ExportAllMenuItem.Name = "ExportAllMenuItem"
        Me.ExportAllMenuItem.Size = New System.Drawing.Size(71, 29)
        Me.ExportAllMenuItem.Text = "Notes"
        Me.ExportAllMenuItem.Visible = False
        '
        'DeleteContactMenuItem
        '
        Me.DeleteContactMenuItem.Name = "DeleteContactMenuItem"
        Me.DeleteContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.DeleteContactMenuItem.Text = "Add new"
        '
        'RenameContactMenuItem
        '
        Me.RenameContactMenuItem.Name = "RenameContactMenuItem"
        Me.RenameContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.RenameContactMenuItem.Text = "Edit"
        '
        'CopyContactMenuItem
        '
        Me.CopyContactMenuItem.Name = "CopyContactMenuItem"
        Me.CopyContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.CopyContactMenuItem.Text = "Archive"
        '
        'PasteContactMenuItem
        '
        Me.PasteContactMenuItem.Name = "PasteContactMenuItem"
        Me.PasteContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.PasteContactMenuItem.Text = "Delete"
        '
        'ClassMenuItem
        '
        Me.ClassMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendMailMenuItem, Me.PrintContactsMenuItem, Me.FindContactMenuItem, Me.SortContactsMenuItem})
        Me.ClassMenuItem.Name = "ClassMenuItem"
        Me.ClassMenuItem.Size = New System.Drawing.Size(119, 29)
        Me.ClassMenuItem.Text = "Confidential"
        Me.ClassMenuItem.Visible = False
        '
        'SendMailMenuItem
        '
        Me.SendMailMenuItem.Name = "SendMailMenuItem"
        Me.SendMailMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.SendMailMenuItem.Text = "Add new"
        '
        'PrintContactsMenuItem
        '
        Me.PrintContactsMenuItem.Name = "PrintContactsMenuItem"
        Me.PrintContactsMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.PrintContactsMenuItem.Text = "Edit"
        '
        'FindContactMenuItem
        '
        Me.FindContactMenuItem.Name = "FindContactMenuItem"
        Me.FindContactMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.FindContactMenuItem.Text = "Archive"
        '
        'SortContactsMenuItem
        '
        Me.SortContactsMenuItem.Name = "SortContactsMenuItem"
        Me.SortContactsMenuItem.Size = New System.Drawing.Size(167, 30)
        Me.SortContactsMenuItem.Text = "Delete"
        '
        'BudgetMenuItem
        '
        Me.BudgetMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseContactsMenuItem, Me.SelectAllMenuItem, Me.GroupContactsMenuItem, Me.RefreshContactsMenuItem})
        Me.BudgetMenuItem.Name = "BudgetMenuItem"
        Me.BudgetMenuItem.Size = New System.Drawing.Size(128, 29)
        Me.BudgetMenuItem.Text = "Bookkeeping"
        Me.BudgetMenuItem.Visible = False
        '
        'CloseContactsMenuItem
        '
        Me.CloseContactsMenuItem.Image = My.Resources.Resources.smile_happy_green_20
        Me.CloseContactsMenuItem.Name = "CloseContactsMenuItem"
        Me.CloseContactsMenuItem.Size = New System.Drawing.Size(227, 30)
        Me.CloseContactsMenuItem.Text = "Add new Credit"
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Image = My.Resources.Resources.smile_sad_red_20
        Me.SelectAllMenuItem.Name = "SelectAllMenuItem"
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(227, 30)
        Me.SelectAllMenuItem.Text = "Add new Debit -"
        '
        'GroupContactsMenuItem
        '
        Me.GroupContactsMenuItem.Name = "GroupContactsMenuItem"
        Me.GroupContactsMenuItem.Size = New System.Drawing.Size(227, 30)
        Me.GroupContactsMenuItem.Text = "Edit..."
        '
        'RefreshContactsMenuItem
        '
        Me.RefreshContactsMenuItem.Name = "RefreshContactsMenuItem"
        Me.RefreshContactsMenuItem.Size = New System.Drawing.Size(227, 30)
        Me.RefreshContactsMenuItem.Text = "Delete..."
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.HelpMenuItem3, Me.AboutMenuItem2, Me.ValidateMenuItem, Me.ToolStripSeparator8, Me.PrintMenuItem})
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(61, 29)
        Me.SaveMenuItem.Text = "&Help"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.OpenMenuItem.Size = New System.Drawing.Size(271, 30)
        Me.OpenMenuItem.Text = "&Contents"
        '
        'HelpMenuItem3
        '
        Me.HelpMenuItem3.Image = CType(resources.GetObject("c3824.Image"), System.Drawing.Image)
        Me.HelpMenuItem3.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpMenuItem3.Name = "HelpMenuItem3"
        Me.HelpMenuItem3.Size = New System.Drawing.Size(271, 30)
        Me.HelpMenuItem3.Text = "&Index"
        Me.HelpMenuItem3.Visible = False
        '
        'AboutMenuItem2
        '
        Me.AboutMenuItem2.Image = CType(resources.GetObject("c2313.Image"), System.Drawing.Image)
        Me.AboutMenuItem2.ImageTransparentColor = System.Drawing.Color.Black
        Me.AboutMenuItem2.Name = "AboutMenuItem2"
        Me.AboutMenuItem2.Size = New System.Drawing.Size(271, 30)
        Me.AboutMenuItem2.Text = "&Search"
        Me.AboutMenuItem2.Visible = False
        '
        'ValidateMenuItem
        '
        Me.ValidateMenuItem.Name = "ValidateMenuItem"
        Me.ValidateMenuItem.Size = New System.Drawing.Size(271, 30)
        Me.ValidateMenuItem.Text = "Dralano® Website"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(268, 6)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = "PrintMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(271, 30)
        Me.PrintMenuItem.Text = "&About ..."
        '
        'LanguageMenuItem
        '
        Me.LanguageMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LanguageMenuItem.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LanguageMenuItem.Name = "LanguageMenuItem"
        Me.LanguageMenuItem.Size = New System.Drawing.Size(45, 29)
        Me.LanguageMenuItem.Text = "Í"
        '
        'ThemeMenuItem
        '
        Me.ThemeMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ThemeMenuItem.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ThemeMenuItem.Name = "ThemeMenuItem"
        Me.ThemeMenuItem.Size = New System.Drawing.Size(40, 29)
        Me.ThemeMenuItem.Text = "c"
        '
        'ShortcutsMenuItem
        '
        Me.ShortcutsMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ShortcutsMenuItem.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ShortcutsMenuItem.Name = "ShortcutsMenuItem"
        Me.ShortcutsMenuItem.Size = New System.Drawing.Size(40, 29)
        Me.ShortcutsMenuItem.Text = "2"
        '
        'LogMenuItem
        '
        Me.LogMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LogMenuItem.Name = "LogMenuItem"
        Me.LogMenuItem.Size = New System.Drawing.Size(38, 29)
        Me.LogMenuItem.Text = "__"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.SystemColors.Window
        Me.MainToolStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.BulletButton, Me.NextToolButton, Me.PreviousToolButton, Me.AlignCenterButton, Me.AlignRightButton, Me.StopButton, Me.FontLabel, Me.StatusLabel3, Me.CategoryCombo, Me.EditButton, Me.StatusMessageLabel, Me.NewButton, Me.tsbSyncOn, Me.LockButton, Me.RefreshButton, Me.OpenButton, Me.SaveButton, Me.PrintButton, Me.OptionalButton, Me.ModeButtonA, Me.ModeButtonB, Me.ModeButtonC, Me.CloseButton, Me.ToolStripSeparator10, Me.ModeButtonE, Me.ModeButtonF, Me.HelpButton, Me.ContactButton, Me.tsblExplode})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 33)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.MainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip.Size = New System.Drawing.Size(1321, 33)
        Me.MainToolStrip.TabIndex = 6
        Me.MainToolStrip.Text = "ToolStrip"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 33)
        '
        'BulletButton
        '
        Me.BulletButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BulletButton.Image = My.Resources.Resources.exit_32x
        Me.BulletButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BulletButton.Name = "BulletButton"
        Me.BulletButton.Size = New System.Drawing.Size(24, 30)
        Me.BulletButton.Text = "Exit"
        Me.BulletButton.ToolTipText = "Exit"
        '
        'NextToolButton
        '
        Me.NextToolButton.AutoSize = False
        Me.NextToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NextToolButton.Enabled = False
        Me.NextToolButton.Font = New System.Drawing.Font("Wingdings 3", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.NextToolButton.Image = My.Resources.Resources.eye_hide_32x32_red
        Me.NextToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NextToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NextToolButton.Name = "NextToolButton"
        Me.NextToolButton.Size = New System.Drawing.Size(36, 32)
        Me.NextToolButton.Text = "Hide"
        Me.NextToolButton.ToolTipText = "Hide private records"
        Me.NextToolButton.Visible = False
        '
        'PreviousToolButton
        '
        Me.PreviousToolButton.AutoSize = False
        Me.PreviousToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PreviousToolButton.Enabled = False
        Me.PreviousToolButton.Font = New System.Drawing.Font("Wingdings 3", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.PreviousToolButton.Image = My.Resources.Resources.eye_show_32x32
        Me.PreviousToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PreviousToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PreviousToolButton.Name = "PreviousToolButton"
        Me.PreviousToolButton.Size = New System.Drawing.Size(36, 32)
        Me.PreviousToolButton.Text = "Show"
        Me.PreviousToolButton.ToolTipText = "Show private records"
        Me.PreviousToolButton.Visible = False
        '
        'AlignCenterButton
        '
        Me.AlignCenterButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignCenterButton.Image = My.Resources.Resources.stop_48
        Me.AlignCenterButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignCenterButton.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.AlignCenterButton.Name = "AlignCenterButton"
        Me.AlignCenterButton.Size = New System.Drawing.Size(24, 30)
        Me.AlignCenterButton.Text = "Hide"
        Me.AlignCenterButton.ToolTipText = "Hide private records"
        Me.AlignCenterButton.Visible = False
        '
        'AlignRightButton
        '
        Me.AlignRightButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignRightButton.Image = My.Resources.Resources.unlock_48
        Me.AlignRightButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignRightButton.Name = "AlignRightButton"
        Me.AlignRightButton.Size = New System.Drawing.Size(24, 30)
        Me.AlignRightButton.Text = "Show"
        Me.AlignRightButton.ToolTipText = "Show private records"
        Me.AlignRightButton.Visible = False
        '
        'StopButton
        '
        Me.StopButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StopButton.Image = My.Resources.Resources.archive20
        Me.StopButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(24, 30)
        Me.StopButton.ToolTipText = "List Archived Items"
        Me.StopButton.Visible = False
        '
        'FontLabel
        '
        Me.FontLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.FontLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FontLabel.ForeColor = System.Drawing.Color.Blue
        Me.FontLabel.Name = "FontLabel"
        Me.FontLabel.Size = New System.Drawing.Size(136, 30)
        Me.FontLabel.Text = "Dralano®"
        '
        'StatusLabel3
        '
        Me.StatusLabel3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 0)
        Me.StatusLabel3.Name = "StatusLabel3"
        Me.StatusLabel3.Size = New System.Drawing.Size(110, 32)
        Me.StatusLabel3.Text = "Categories:  "
        Me.StatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CategoryCombo
        '
        Me.CategoryCombo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryCombo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryCombo.Margin = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.Size = New System.Drawing.Size(247, 33)
        Me.CategoryCombo.ToolTipText = "Categories"
        '
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.Color.Gainsboro
        Me.EditButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(28, 30)
        Me.EditButton.Text = "..."
        Me.EditButton.ToolTipText = "Edit Categories"
        '
        'StatusMessageLabel
        '
        Me.StatusMessageLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StatusMessageLabel.AutoSize = False
        Me.StatusMessageLabel.Name = "StatusMessageLabel"
        Me.StatusMessageLabel.Size = New System.Drawing.Size(40, 24)
        Me.StatusMessageLabel.ToolTipText = "                        "
        '
        'NewButton
        '
        Me.NewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewButton.Image = My.Resources.Resources.print24
        Me.NewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NewButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewButton.Margin = New System.Windows.Forms.Padding(30, 1, 0, 2)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(24, 30)
        Me.NewButton.Text = "Print"
        Me.NewButton.Visible = False
        '
        'tsbSyncOn
        '
        Me.tsbSyncOn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSyncOn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSyncOn.Name = "tsbSyncOn"
        Me.tsbSyncOn.Size = New System.Drawing.Size(23, 30)
        Me.tsbSyncOn.Visible = False
        '
        'LockButton
        '
        Me.LockButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LockButton.Enabled = False
        Me.LockButton.Image = My.Resources.Resources.cloud_48x48
        Me.LockButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LockButton.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.LockButton.Name = "LockButton"
        Me.LockButton.Size = New System.Drawing.Size(24, 30)
        Me.LockButton.Text = "Sync"
        Me.LockButton.ToolTipText = "Cloud Syncronization/Backup"
        '
        'RefreshButton
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshButton.Image = CType(resources.GetObject("c0005.Image"), System.Drawing.Image)
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(24, 30)
        Me.RefreshButton.Text = "Print Preview"
        Me.RefreshButton.Visible = False
        '
        'OpenButton
        '
        Me.OpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenButton.Image = CType(resources.GetObject("c3462.Image"), System.Drawing.Image)
        Me.OpenButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(24, 30)
        Me.OpenButton.Text = "Open"
        Me.OpenButton.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = CType(resources.GetObject("c3857.Image"), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(24, 30)
        Me.SaveButton.Text = "New"
        Me.SaveButton.Visible = False
        '
        'PrintButton
        '
        Me.PrintButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintButton.Image = CType(resources.GetObject("c3712.Image"), System.Drawing.Image)
        Me.PrintButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(24, 30)
        Me.PrintButton.Text = "Save"
        Me.PrintButton.Visible = False
        '
        'OptionalButton
        '
        Me.OptionalButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OptionalButton.Image = My.Resources.Resources.cal_0_48
        Me.OptionalButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OptionalButton.Name = "OptionalButton"
        Me.OptionalButton.Size = New System.Drawing.Size(24, 30)
        Me.OptionalButton.Text = "ToolStripButton1"
        Me.OptionalButton.ToolTipText = "Agenda"
        Me.OptionalButton.Visible = False
        '
        'ModeButtonA
        '
        Me.ModeButtonA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModeButtonA.Image = My.Resources.Resources.cal_1_48
        Me.ModeButtonA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModeButtonA.Name = "ModeButtonA"
        Me.ModeButtonA.Size = New System.Drawing.Size(24, 30)
        Me.ModeButtonA.ToolTipText = "1 Day View"
        Me.ModeButtonA.Visible = False
        '
        'ModeButtonB
        '
        Me.ModeButtonB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModeButtonB.Image = My.Resources.Resources.cal_5_48
        Me.ModeButtonB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModeButtonB.Name = "ModeButtonB"
        Me.ModeButtonB.Size = New System.Drawing.Size(24, 30)
        Me.ModeButtonB.ToolTipText = "Workdays"
        Me.ModeButtonB.Visible = False
        '
        'ModeButtonC
        '
        Me.ModeButtonC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModeButtonC.Image = My.Resources.Resources.cal_7_48
        Me.ModeButtonC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModeButtonC.Name = "ModeButtonC"
        Me.ModeButtonC.Size = New System.Drawing.Size(24, 30)
        Me.ModeButtonC.ToolTipText = "7-Days-Week"
        Me.ModeButtonC.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CloseButton.Image = My.Resources.Resources.cal_31_48
        Me.CloseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(24, 30)
        Me.CloseButton.ToolTipText = "Month"
        Me.CloseButton.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 33)
        Me.ToolStripSeparator10.Visible = False
        '
        'ModeButtonE
        '
        Me.ModeButtonE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModeButtonE.Image = CType(resources.GetObject("c2320.Image"), System.Drawing.Image)
        Me.ModeButtonE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModeButtonE.Name = "ModeButtonE"
        Me.ModeButtonE.Size = New System.Drawing.Size(24, 30)
        Me.ModeButtonE.ToolTipText = "New Timed Event"
        Me.ModeButtonE.Visible = False
        '
        'ModeButtonF
        '
        Me.ModeButtonF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ModeButtonF.Image = CType(resources.GetObject("c4320.Image"), System.Drawing.Image)
        Me.ModeButtonF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ModeButtonF.Name = "ModeButtonF"
        Me.ModeButtonF.Size = New System.Drawing.Size(24, 30)
        Me.ModeButtonF.ToolTipText = "New Allday Event"
        Me.ModeButtonF.Visible = False
        '
        'HelpButton
        '
        Me.HelpButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpButton.Image = CType(resources.GetObject("c0210.Image"), System.Drawing.Image)
        Me.HelpButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(24, 30)
        Me.HelpButton.Text = "Caution"
        Me.HelpButton.Visible = False
        '
        'ContactButton
        '
        Me.ContactButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ContactButton.Enabled = False
        Me.ContactButton.Image = My.Resources.Resources.search_48
        Me.ContactButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ContactButton.Name = "ContactButton"
        Me.ContactButton.Size = New System.Drawing.Size(24, 30)
        Me.ContactButton.Text = "Find"
        '
        'tsblExplode
        '
        Me.tsblExplode.BackColor = System.Drawing.Color.Yellow
        Me.tsblExplode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsblExplode.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.tsblExplode.ForeColor = System.Drawing.Color.Red
        Me.tsblExplode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsblExplode.Name = "tsblExplode"
        Me.tsblExplode.Size = New System.Drawing.Size(44, 30)
        Me.tsblExplode.Text = "M"
        Me.tsblExplode.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tsblExplode.Visible = False
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(41, 34)
        Me.ToolStripButton4.Text = "x"
        Me.ToolStripButton4.Visible = False
        '
        'StatusBar
        '
        Me.StatusBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel2, Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 841)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Padding = New System.Windows.Forms.Padding(1, 0, 21, 0)
        Me.StatusBar.Size = New System.Drawing.Size(1321, 30)
        Me.StatusBar.TabIndex = 7
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(159, 25)
        Me.StatusLabel2.Text = "No database open"
        '
        'StatusLabel
        '
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(200, 3, 0, 2)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(74, 25)
        Me.StatusLabel.Text = "No user"
        '
        'MainToolStrip2
        '
        Me.MainToolStrip2.AllowMerge = False
        Me.MainToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.MainToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.MainToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.MainToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeatureToolButton30, Me.FeatureToolButton12, Me.FeatureToolButton15, Me.HighlightToggleButton, Me.BoldButton, Me.FeatureToolButton13, Me.FeatureToolButton16, Me.AlignLeftButton, Me.FeatureToolButton70, Me.ExtraToolButton, Me.SyncButton, Me.ConnectButton})
        Me.MainToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MainToolStrip2.Location = New System.Drawing.Point(0, 66)
        Me.MainToolStrip2.MaximumSize = New System.Drawing.Size(111, 0)
        Me.MainToolStrip2.MinimumSize = New System.Drawing.Size(111, 0)
        Me.MainToolStrip2.Name = "MainToolStrip2"
        Me.MainToolStrip2.Padding = New System.Windows.Forms.Padding(0)
        Me.MainToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MainToolStrip2.Size = New System.Drawing.Size(111, 775)
        Me.MainToolStrip2.Stretch = True
        Me.MainToolStrip2.TabIndex = 9
        '
        'FeatureToolButton30
        '
        Me.FeatureToolButton30.AutoSize = False
        Me.FeatureToolButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton30.Image = My.Resources.Resources.consultation_b48
        Me.FeatureToolButton30.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton30.Name = "FeatureToolButton30"
        Me.FeatureToolButton30.Size = New System.Drawing.Size(81, 56)
        Me.FeatureToolButton30.Tag = "30"
        Me.FeatureToolButton30.Text = "Office"
        Me.FeatureToolButton30.ToolTipText = "Office"
        '
        'FeatureToolButton12
        '
        Me.FeatureToolButton12.AutoSize = False
        Me.FeatureToolButton12.CheckOnClick = True
        Me.FeatureToolButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton12.Image = My.Resources.Resources.calendar_36x36
        Me.FeatureToolButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton12.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.FeatureToolButton12.Name = "FeatureToolButton12"
        Me.FeatureToolButton12.Size = New System.Drawing.Size(81, 56)
        Me.FeatureToolButton12.Tag = "12"
        Me.FeatureToolButton12.Text = "Calendar"
        Me.FeatureToolButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FeatureToolButton12.ToolTipText = "Calendar"
        '
        'FeatureToolButton15
        '
        Me.FeatureToolButton15.AutoSize = False
        Me.FeatureToolButton15.CheckOnClick = True
        Me.FeatureToolButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton15.Image = My.Resources.Resources.tasks_36x36
        Me.FeatureToolButton15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton15.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.FeatureToolButton15.Name = "FeatureToolButton15"
        Me.FeatureToolButton15.Size = New System.Drawing.Size(81, 56)
        Me.FeatureToolButton15.Tag = "15"
        Me.FeatureToolButton15.Text = "Tasks"
        Me.FeatureToolButton15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'HighlightToggleButton
        '
        Me.HighlightToggleButton.AutoSize = False
        Me.HighlightToggleButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.HighlightToggleButton.CheckOnClick = True
        Me.HighlightToggleButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HighlightToggleButton.Image = My.Resources.Resources.contacts_36x36
        Me.HighlightToggleButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HighlightToggleButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HighlightToggleButton.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.HighlightToggleButton.Name = "HighlightToggleButton"
        Me.HighlightToggleButton.Size = New System.Drawing.Size(82, 56)
        Me.HighlightToggleButton.Tag = "11"
        Me.HighlightToggleButton.Text = "Contacts"
        Me.HighlightToggleButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BoldButton
        '
        Me.BoldButton.AutoSize = False
        Me.BoldButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.BoldButton.CheckOnClick = True
        Me.BoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldButton.Image = My.Resources.Resources.notes_32x32
        Me.BoldButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BoldButton.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(88, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.BoldButton.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.BoldButton.Name = "BoldButton"
        Me.BoldButton.Size = New System.Drawing.Size(79, 54)
        Me.BoldButton.Tag = "14"
        Me.BoldButton.Text = "Notes"
        Me.BoldButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FeatureToolButton13
        '
        Me.FeatureToolButton13.AutoSize = False
        Me.FeatureToolButton13.CheckOnClick = True
        Me.FeatureToolButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton13.Image = My.Resources.Resources.diary_48x48
        Me.FeatureToolButton13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton13.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.FeatureToolButton13.Name = "FeatureToolButton13"
        Me.FeatureToolButton13.Size = New System.Drawing.Size(79, 54)
        Me.FeatureToolButton13.Tag = "13"
        Me.FeatureToolButton13.Text = "Diary"
        Me.FeatureToolButton13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FeatureToolButton16
        '
        Me.FeatureToolButton16.AutoSize = False
        Me.FeatureToolButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton16.Image = My.Resources.Resources.confidential_48x48
        Me.FeatureToolButton16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton16.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.FeatureToolButton16.Name = "FeatureToolButton16"
        Me.FeatureToolButton16.Size = New System.Drawing.Size(81, 56)
        Me.FeatureToolButton16.Tag = "16"
        Me.FeatureToolButton16.Text = "Classified"
        Me.FeatureToolButton16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AlignLeftButton
        '
        Me.AlignLeftButton.AutoSize = False
        Me.AlignLeftButton.CheckOnClick = True
        Me.AlignLeftButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AlignLeftButton.Image = My.Resources.Resources.bookkeeping_48x48
        Me.AlignLeftButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AlignLeftButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AlignLeftButton.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.AlignLeftButton.Name = "AlignLeftButton"
        Me.AlignLeftButton.Size = New System.Drawing.Size(81, 56)
        Me.AlignLeftButton.Tag = "17"
        Me.AlignLeftButton.Text = "Bookkeeping"
        Me.AlignLeftButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'FeatureToolButton70
        '
        Me.FeatureToolButton70.AutoSize = False
        Me.FeatureToolButton70.CheckOnClick = True
        Me.FeatureToolButton70.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FeatureToolButton70.Image = My.Resources.Resources.Folder2_48
        Me.FeatureToolButton70.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FeatureToolButton70.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FeatureToolButton70.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.FeatureToolButton70.Name = "FeatureToolButton70"
        Me.FeatureToolButton70.Size = New System.Drawing.Size(81, 56)
        Me.FeatureToolButton70.Tag = "70"
        Me.FeatureToolButton70.Text = "Files"
        Me.FeatureToolButton70.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ExtraToolButton
        '
        Me.ExtraToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExtraToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExtraToolButton.Name = "ExtraToolButton"
        Me.ExtraToolButton.Size = New System.Drawing.Size(84, 4)
        Me.ExtraToolButton.Text = "Home"
        Me.ExtraToolButton.Visible = False
        '
        'SyncButton
        '
        Me.SyncButton.AutoSize = False
        Me.SyncButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SyncButton.Image = My.Resources.Resources.img_mail_48x33
        Me.SyncButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SyncButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SyncButton.Name = "SyncButton"
        Me.SyncButton.Size = New System.Drawing.Size(81, 56)
        Me.SyncButton.Tag = "21"
        Me.SyncButton.Text = "Mail"
        Me.SyncButton.Visible = False
        '
        'ConnectButton
        '
        Me.ConnectButton.AutoSize = False
        Me.ConnectButton.BackColor = System.Drawing.Color.Teal
        Me.ConnectButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ConnectButton.Image = My.Resources.Resources.chat_thin_75x50
        Me.ConnectButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ConnectButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(81, 56)
        Me.ConnectButton.Tag = "23"
        Me.ConnectButton.Text = "Chat"
        Me.ConnectButton.Visible = False
        '
        'AutoLockTimer
        '
        Me.AutoLockTimer.Interval = 60000
        '
        'RefreshTimer2
        '
        Me.RefreshTimer2.Interval = 30000
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 60000
        '
        'StatusTimer
        '
        Me.StatusTimer.Interval = 20000
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1321, 871)
        Me.Controls.Add(Me.MainToolStrip2)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.MainMenuStrip)
        Me.Controls.Add(Me.StatusBar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        MyBase.MainMenuStrip = Me.MainMenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(1321, 871)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dralano®"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MainToolStrip2.ResumeLayout(False)
        Me.MainToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
