<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContactForm))
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.chkHeirs = New System.Windows.Forms.GroupBox()
        Me.VoipGroup = New System.Windows.Forms.GroupBox()
        Me.VoipPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.VoipAddButton = New System.Windows.Forms.Button()
        Me.EmailGroup = New System.Windows.Forms.GroupBox()
        Me.EmailPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.EmailAddButton = New System.Windows.Forms.Button()
        Me.PhoneGroup = New System.Windows.Forms.GroupBox()
        Me.PhonePanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.PhoneAddButton = New System.Windows.Forms.Button()
        Me.CustomGroup = New System.Windows.Forms.GroupBox()
        Me.CustomPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CustomAddButton = New System.Windows.Forms.Button()
        Me.AddressGroup = New System.Windows.Forms.GroupBox()
        Me.AddressPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.AddressAddButton = New System.Windows.Forms.Button()
        Me.NameGroup = New System.Windows.Forms.GroupBox()
        Me.CompanyBox = New System.Windows.Forms.TextBox()
        Me.ArchivedCheck = New System.Windows.Forms.CheckBox()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.BirthdayCheck = New System.Windows.Forms.CheckBox()
        Me.IdNumberBox = New System.Windows.Forms.TextBox()
        Me.BirthdayPicker = New System.Windows.Forms.DateTimePicker()
        Me.IdNumberLabel = New System.Windows.Forms.Label()
        Me.FemaleRadio = New System.Windows.Forms.RadioButton()
        Me.DisplayNameBox = New System.Windows.Forms.ComboBox()
        Me.MaleRadio = New System.Windows.Forms.RadioButton()
        Me.GenderLabel = New System.Windows.Forms.Label()
        Me.FirstNameBox = New System.Windows.Forms.TextBox()
        Me.CalendarCheck = New System.Windows.Forms.CheckBox()
        Me.CalendarLabel = New System.Windows.Forms.Label()
        Me.BirthdayLabel = New System.Windows.Forms.Label()
        Me.LastNameBox = New System.Windows.Forms.TextBox()
        Me.TitleBox = New System.Windows.Forms.TextBox()
        Me.SuffixBox = New System.Windows.Forms.TextBox()
        Me.FileAsLabel = New System.Windows.Forms.Label()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.LastLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SuffixLabel = New System.Windows.Forms.Label()
        Me.MessengerGroup = New System.Windows.Forms.GroupBox()
        Me.MessengerPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.MessengerAddButton = New System.Windows.Forms.Button()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NoteGroup = New System.Windows.Forms.GroupBox()
        Me.panTab2Right = New System.Windows.Forms.Panel()
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.NoteSpacer = New System.Windows.Forms.Panel()
        Me.JobTitleBox = New System.Windows.Forms.TextBox()
        Me.JobTitleLabel = New System.Windows.Forms.Label()
        Me.CategoriesGroup = New System.Windows.Forms.GroupBox()
        Me.CategoryList = New System.Windows.Forms.CheckedListBox()
        Me.WebsitesGroup = New System.Windows.Forms.GroupBox()
        Me.WebsitesPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.WebsitesAddButton = New System.Windows.Forms.Button()
        Me.DatesGroup = New System.Windows.Forms.GroupBox()
        Me.DatesPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.DatesAddButton = New System.Windows.Forms.Button()
        Me.RelationsGroup = New System.Windows.Forms.GroupBox()
        Me.RelationsPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.RelationsAddButton = New System.Windows.Forms.Button()
        Me.ButtonBar = New System.Windows.Forms.Panel()
        Me.ExtraStore = New System.Windows.Forms.TextBox()
        Me.DatesStore = New System.Windows.Forms.TextBox()
        Me.CustomStore = New System.Windows.Forms.TextBox()
        Me.WebsitesStore = New System.Windows.Forms.TextBox()
        Me.RelationsStore = New System.Windows.Forms.TextBox()
        Me.MessengerStore = New System.Windows.Forms.TextBox()
        Me.AddressStore = New System.Windows.Forms.TextBox()
        Me.PhoneStore = New System.Windows.Forms.TextBox()
        Me.VoipStore = New System.Windows.Forms.TextBox()
        Me.EmailStore = New System.Windows.Forms.TextBox()
        Me.ctlOwner = New System.Windows.Forms.TextBox()
        Me.ctlComSort = New System.Windows.Forms.TextBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.IdBox = New System.Windows.Forms.TextBox()
        Me.ctlCategories = New System.Windows.Forms.TextBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.LoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAddress = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.FileMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.MenuTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.HeirList = New Dralano.SensitivityPicker()
        Me.MainTabs.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.chkHeirs.SuspendLayout()
        Me.VoipGroup.SuspendLayout()
        Me.EmailGroup.SuspendLayout()
        Me.PhoneGroup.SuspendLayout()
        Me.CustomGroup.SuspendLayout()
        Me.AddressGroup.SuspendLayout()
        Me.NameGroup.SuspendLayout()
        Me.MessengerGroup.SuspendLayout()
        Me.tabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.NoteGroup.SuspendLayout()
        Me.panTab2Right.SuspendLayout()
        Me.CategoriesGroup.SuspendLayout()
        Me.WebsitesGroup.SuspendLayout()
        Me.DatesGroup.SuspendLayout()
        Me.RelationsGroup.SuspendLayout()
        Me.ButtonBar.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.FileMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.tabPage1)
        Me.MainTabs.Controls.Add(Me.tabPage2)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.MainTabs.Location = New System.Drawing.Point(0, 0)
        Me.MainTabs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.Padding = New System.Drawing.Point(0, 0)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(1235, 816)
        Me.MainTabs.TabIndex = 0
        '
        'tabPage1
        '
        Me.tabPage1.BackColor = System.Drawing.Color.SkyBlue
        Me.tabPage1.Controls.Add(Me.chkHeirs)
        Me.tabPage1.Controls.Add(Me.VoipGroup)
        Me.tabPage1.Controls.Add(Me.EmailGroup)
        Me.tabPage1.Controls.Add(Me.PhoneGroup)
        Me.tabPage1.Controls.Add(Me.CustomGroup)
        Me.tabPage1.Controls.Add(Me.AddressGroup)
        Me.tabPage1.Controls.Add(Me.NameGroup)
        Me.tabPage1.Controls.Add(Me.MessengerGroup)
        Me.tabPage1.Location = New System.Drawing.Point(4, 29)
        Me.tabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(1227, 783)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "1"
        '
        'chkHeirs
        '
        Me.chkHeirs.Controls.Add(Me.HeirList)
        Me.chkHeirs.Location = New System.Drawing.Point(616, 16)
        Me.chkHeirs.Name = "chkHeirs"
        Me.chkHeirs.Size = New System.Drawing.Size(582, 67)
        Me.chkHeirs.TabIndex = 28
        Me.chkHeirs.TabStop = False
        '
        'VoipGroup
        '
        Me.VoipGroup.Controls.Add(Me.VoipPanel)
        Me.VoipGroup.Controls.Add(Me.VoipAddButton)
        Me.VoipGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoipGroup.ForeColor = System.Drawing.Color.Blue
        Me.VoipGroup.Location = New System.Drawing.Point(616, 410)
        Me.VoipGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.VoipGroup.Name = "VoipGroup"
        Me.VoipGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.VoipGroup.Size = New System.Drawing.Size(582, 107)
        Me.VoipGroup.TabIndex = 12
        Me.VoipGroup.TabStop = False
        Me.VoipGroup.Text = "IM + Internet Phone (VOIP)"
        '
        'VoipPanel
        '
        Me.VoipPanel.AutoScroll = True
        Me.VoipPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.VoipPanel.Location = New System.Drawing.Point(3, 33)
        Me.VoipPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.VoipPanel.Name = "A01_5"
        Me.VoipPanel.Size = New System.Drawing.Size(576, 70)
        Me.VoipPanel.TabIndex = 1
        Me.VoipPanel.Tag = "2"
        '
        'VoipAddButton
        '
        Me.VoipAddButton.FlatAppearance.BorderSize = 0
        Me.VoipAddButton.Image = CType(resources.GetObject("A03_5.Image"), System.Drawing.Image)
        Me.VoipAddButton.Location = New System.Drawing.Point(548, 0)
        Me.VoipAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.VoipAddButton.Name = "A03_5"
        Me.VoipAddButton.Size = New System.Drawing.Size(27, 30)
        Me.VoipAddButton.TabIndex = 0
        Me.VoipAddButton.Tag = "2"
        Me.VoipAddButton.UseVisualStyleBackColor = True
        '
        'EmailGroup
        '
        Me.EmailGroup.Controls.Add(Me.EmailPanel)
        Me.EmailGroup.Controls.Add(Me.EmailAddButton)
        Me.EmailGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailGroup.ForeColor = System.Drawing.Color.Blue
        Me.EmailGroup.Location = New System.Drawing.Point(616, 270)
        Me.EmailGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EmailGroup.Name = "EmailGroup"
        Me.EmailGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EmailGroup.Size = New System.Drawing.Size(582, 137)
        Me.EmailGroup.TabIndex = 9
        Me.EmailGroup.TabStop = False
        Me.EmailGroup.Text = "E-Mail"
        '
        'EmailPanel
        '
        Me.EmailPanel.AutoScroll = True
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.EmailPanel.Location = New System.Drawing.Point(3, 33)
        Me.EmailPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.EmailPanel.Name = "A01_8"
        Me.EmailPanel.Size = New System.Drawing.Size(576, 100)
        Me.EmailPanel.TabIndex = 1
        Me.EmailPanel.Tag = "4"
        '
        'EmailAddButton
        '
        Me.EmailAddButton.FlatAppearance.BorderSize = 0
        Me.EmailAddButton.Image = CType(resources.GetObject("A03_8.Image"), System.Drawing.Image)
        Me.EmailAddButton.Location = New System.Drawing.Point(548, 0)
        Me.EmailAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.EmailAddButton.Name = "A03_8"
        Me.EmailAddButton.Size = New System.Drawing.Size(27, 30)
        Me.EmailAddButton.TabIndex = 0
        Me.EmailAddButton.Tag = "4"
        Me.EmailAddButton.UseVisualStyleBackColor = True
        '
        'PhoneGroup
        '
        Me.PhoneGroup.Controls.Add(Me.PhonePanel)
        Me.PhoneGroup.Controls.Add(Me.PhoneAddButton)
        Me.PhoneGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneGroup.ForeColor = System.Drawing.Color.Blue
        Me.PhoneGroup.Location = New System.Drawing.Point(616, 95)
        Me.PhoneGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PhoneGroup.Name = "PhoneGroup"
        Me.PhoneGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PhoneGroup.Size = New System.Drawing.Size(582, 161)
        Me.PhoneGroup.TabIndex = 7
        Me.PhoneGroup.TabStop = False
        Me.PhoneGroup.Text = "Phone - Fax"
        '
        'PhonePanel
        '
        Me.PhonePanel.AutoScroll = True
        Me.PhonePanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PhonePanel.Location = New System.Drawing.Point(3, 32)
        Me.PhonePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.PhonePanel.Name = "A01_3"
        Me.PhonePanel.Size = New System.Drawing.Size(576, 125)
        Me.PhonePanel.TabIndex = 1
        Me.PhonePanel.Tag = "1"
        '
        'PhoneAddButton
        '
        Me.PhoneAddButton.FlatAppearance.BorderSize = 0
        Me.PhoneAddButton.Image = CType(resources.GetObject("A03_3.Image"), System.Drawing.Image)
        Me.PhoneAddButton.Location = New System.Drawing.Point(548, 0)
        Me.PhoneAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PhoneAddButton.Name = "A03_3"
        Me.PhoneAddButton.Size = New System.Drawing.Size(27, 30)
        Me.PhoneAddButton.TabIndex = 0
        Me.PhoneAddButton.Tag = "1"
        Me.PhoneAddButton.UseVisualStyleBackColor = True
        '
        'CustomGroup
        '
        Me.CustomGroup.Controls.Add(Me.CustomPanel)
        Me.CustomGroup.Controls.Add(Me.CustomAddButton)
        Me.CustomGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomGroup.ForeColor = System.Drawing.Color.Blue
        Me.CustomGroup.Location = New System.Drawing.Point(616, 530)
        Me.CustomGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CustomGroup.Name = "CustomGroup"
        Me.CustomGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CustomGroup.Size = New System.Drawing.Size(582, 230)
        Me.CustomGroup.TabIndex = 6
        Me.CustomGroup.TabStop = False
        Me.CustomGroup.Text = "User Defined"
        '
        'CustomPanel
        '
        Me.CustomPanel.AutoScroll = True
        Me.CustomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CustomPanel.Location = New System.Drawing.Point(3, 34)
        Me.CustomPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CustomPanel.Name = "A01_7"
        Me.CustomPanel.Size = New System.Drawing.Size(576, 192)
        Me.CustomPanel.TabIndex = 1
        Me.CustomPanel.Tag = "6"
        '
        'CustomAddButton
        '
        Me.CustomAddButton.FlatAppearance.BorderSize = 0
        Me.CustomAddButton.Image = CType(resources.GetObject("A03_7.Image"), System.Drawing.Image)
        Me.CustomAddButton.Location = New System.Drawing.Point(544, 0)
        Me.CustomAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CustomAddButton.Name = "A03_7"
        Me.CustomAddButton.Size = New System.Drawing.Size(27, 30)
        Me.CustomAddButton.TabIndex = 0
        Me.CustomAddButton.Tag = "6"
        Me.CustomAddButton.UseVisualStyleBackColor = True
        '
        'AddressGroup
        '
        Me.AddressGroup.BackColor = System.Drawing.Color.SkyBlue
        Me.AddressGroup.Controls.Add(Me.AddressPanel)
        Me.AddressGroup.Controls.Add(Me.AddressAddButton)
        Me.AddressGroup.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.AddressGroup.ForeColor = System.Drawing.Color.Blue
        Me.AddressGroup.Location = New System.Drawing.Point(11, 400)
        Me.AddressGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AddressGroup.Name = "AddressGroup"
        Me.AddressGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AddressGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddressGroup.Size = New System.Drawing.Size(590, 357)
        Me.AddressGroup.TabIndex = 3
        Me.AddressGroup.TabStop = False
        Me.AddressGroup.Text = "Address"
        '
        'AddressPanel
        '
        Me.AddressPanel.AutoScroll = True
        Me.AddressPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AddressPanel.Location = New System.Drawing.Point(3, 51)
        Me.AddressPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.AddressPanel.Name = "A01_0"
        Me.AddressPanel.Size = New System.Drawing.Size(584, 302)
        Me.AddressPanel.TabIndex = 1
        Me.AddressPanel.Tag = "8"
        '
        'AddressAddButton
        '
        Me.AddressAddButton.Image = CType(resources.GetObject("A03_0.Image"), System.Drawing.Image)
        Me.AddressAddButton.Location = New System.Drawing.Point(556, 0)
        Me.AddressAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.AddressAddButton.Name = "A03_0"
        Me.AddressAddButton.Size = New System.Drawing.Size(27, 30)
        Me.AddressAddButton.TabIndex = 0
        Me.AddressAddButton.Tag = "8"
        Me.AddressAddButton.UseVisualStyleBackColor = True
        '
        'NameGroup
        '
        Me.NameGroup.BackColor = System.Drawing.Color.SkyBlue
        Me.NameGroup.Controls.Add(Me.CompanyBox)
        Me.NameGroup.Controls.Add(Me.ArchivedCheck)
        Me.NameGroup.Controls.Add(Me.CompanyLabel)
        Me.NameGroup.Controls.Add(Me.BirthdayCheck)
        Me.NameGroup.Controls.Add(Me.IdNumberBox)
        Me.NameGroup.Controls.Add(Me.BirthdayPicker)
        Me.NameGroup.Controls.Add(Me.IdNumberLabel)
        Me.NameGroup.Controls.Add(Me.FemaleRadio)
        Me.NameGroup.Controls.Add(Me.DisplayNameBox)
        Me.NameGroup.Controls.Add(Me.MaleRadio)
        Me.NameGroup.Controls.Add(Me.GenderLabel)
        Me.NameGroup.Controls.Add(Me.FirstNameBox)
        Me.NameGroup.Controls.Add(Me.CalendarCheck)
        Me.NameGroup.Controls.Add(Me.CalendarLabel)
        Me.NameGroup.Controls.Add(Me.BirthdayLabel)
        Me.NameGroup.Controls.Add(Me.LastNameBox)
        Me.NameGroup.Controls.Add(Me.TitleBox)
        Me.NameGroup.Controls.Add(Me.SuffixBox)
        Me.NameGroup.Controls.Add(Me.FileAsLabel)
        Me.NameGroup.Controls.Add(Me.FirstLabel)
        Me.NameGroup.Controls.Add(Me.LastLabel)
        Me.NameGroup.Controls.Add(Me.TitleLabel)
        Me.NameGroup.Controls.Add(Me.SuffixLabel)
        Me.NameGroup.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.NameGroup.ForeColor = System.Drawing.Color.Blue
        Me.NameGroup.Location = New System.Drawing.Point(11, 16)
        Me.NameGroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NameGroup.Name = "NameGroup"
        Me.NameGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.NameGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameGroup.Size = New System.Drawing.Size(590, 370)
        Me.NameGroup.TabIndex = 1
        Me.NameGroup.TabStop = False
        Me.NameGroup.Text = "Name"
        '
        'CompanyBox
        '
        Me.CompanyBox.AcceptsReturn = True
        Me.CompanyBox.BackColor = System.Drawing.SystemColors.Window
        Me.CompanyBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CompanyBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CompanyBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CompanyBox.Location = New System.Drawing.Point(170, 143)
        Me.CompanyBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CompanyBox.MaxLength = 0
        Me.CompanyBox.Name = "CompanyBox"
        Me.CompanyBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CompanyBox.Size = New System.Drawing.Size(346, 26)
        Me.CompanyBox.TabIndex = 26
        Me.CompanyBox.Tag = "8"
        '
        'ArchivedCheck
        '
        Me.ArchivedCheck.AutoSize = True
        Me.ArchivedCheck.BackColor = System.Drawing.Color.Transparent
        Me.ArchivedCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.ArchivedCheck.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ArchivedCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ArchivedCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ArchivedCheck.Location = New System.Drawing.Point(364, 329)
        Me.ArchivedCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ArchivedCheck.Name = "ArchivedCheck"
        Me.ArchivedCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ArchivedCheck.Size = New System.Drawing.Size(105, 25)
        Me.ArchivedCheck.TabIndex = 20
        Me.ArchivedCheck.Tag = ""
        Me.ArchivedCheck.Text = " Archived"
        Me.ArchivedCheck.UseVisualStyleBackColor = False
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.BackColor = System.Drawing.Color.Transparent
        Me.CompanyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CompanyLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CompanyLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CompanyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CompanyLabel.Location = New System.Drawing.Point(14, 144)
        Me.CompanyLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CompanyLabel.Name = "CompanyLabel"
        Me.CompanyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CompanyLabel.Size = New System.Drawing.Size(78, 21)
        Me.CompanyLabel.TabIndex = 25
        Me.CompanyLabel.Text = "Company"
        '
        'BirthdayCheck
        '
        Me.BirthdayCheck.AutoSize = True
        Me.BirthdayCheck.Location = New System.Drawing.Point(168, 280)
        Me.BirthdayCheck.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BirthdayCheck.Name = "BirthdayCheck"
        Me.BirthdayCheck.Size = New System.Drawing.Size(22, 21)
        Me.BirthdayCheck.TabIndex = 21
        Me.BirthdayCheck.UseVisualStyleBackColor = True
        '
        'IdNumberBox
        '
        Me.IdNumberBox.AcceptsReturn = True
        Me.IdNumberBox.BackColor = System.Drawing.SystemColors.Window
        Me.IdNumberBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IdNumberBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.IdNumberBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IdNumberBox.Location = New System.Drawing.Point(170, 235)
        Me.IdNumberBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.IdNumberBox.MaxLength = 0
        Me.IdNumberBox.Name = "IdNumberBox"
        Me.IdNumberBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdNumberBox.Size = New System.Drawing.Size(344, 27)
        Me.IdNumberBox.TabIndex = 15
        Me.IdNumberBox.Tag = "36"
        '
        'BirthdayPicker
        '
        Me.BirthdayPicker.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthdayPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.BirthdayPicker.Location = New System.Drawing.Point(192, 277)
        Me.BirthdayPicker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BirthdayPicker.Name = "BirthdayPicker"
        Me.BirthdayPicker.Size = New System.Drawing.Size(130, 26)
        Me.BirthdayPicker.TabIndex = 22
        Me.BirthdayPicker.Visible = False
        '
        'IdNumberLabel
        '
        Me.IdNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.IdNumberLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.IdNumberLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.IdNumberLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IdNumberLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IdNumberLabel.Location = New System.Drawing.Point(9, 236)
        Me.IdNumberLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.IdNumberLabel.Name = "IdNumberLabel"
        Me.IdNumberLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdNumberLabel.Size = New System.Drawing.Size(144, 21)
        Me.IdNumberLabel.TabIndex = 14
        Me.IdNumberLabel.Text = "ID Number"
        Me.IdNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FemaleRadio
        '
        Me.FemaleRadio.BackColor = System.Drawing.Color.Transparent
        Me.FemaleRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FemaleRadio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FemaleRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FemaleRadio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FemaleRadio.Location = New System.Drawing.Point(229, 315)
        Me.FemaleRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FemaleRadio.Name = "FemaleRadio"
        Me.FemaleRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FemaleRadio.Size = New System.Drawing.Size(46, 28)
        Me.FemaleRadio.TabIndex = 18
        Me.FemaleRadio.TabStop = True
        Me.FemaleRadio.Text = "F"
        Me.FemaleRadio.UseVisualStyleBackColor = False
        '
        'DisplayNameBox
        '
        Me.DisplayNameBox.BackColor = System.Drawing.SystemColors.Window
        Me.DisplayNameBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.DisplayNameBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DisplayNameBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DisplayNameBox.Location = New System.Drawing.Point(170, 186)
        Me.DisplayNameBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DisplayNameBox.Name = "DisplayNameBox"
        Me.DisplayNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DisplayNameBox.Size = New System.Drawing.Size(398, 29)
        Me.DisplayNameBox.TabIndex = 13
        '
        'MaleRadio
        '
        Me.MaleRadio.BackColor = System.Drawing.Color.Transparent
        Me.MaleRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaleRadio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.MaleRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaleRadio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MaleRadio.Location = New System.Drawing.Point(170, 315)
        Me.MaleRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaleRadio.Name = "MaleRadio"
        Me.MaleRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaleRadio.Size = New System.Drawing.Size(46, 28)
        Me.MaleRadio.TabIndex = 17
        Me.MaleRadio.TabStop = True
        Me.MaleRadio.Text = "M"
        Me.MaleRadio.UseVisualStyleBackColor = False
        '
        'GenderLabel
        '
        Me.GenderLabel.BackColor = System.Drawing.Color.Transparent
        Me.GenderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.GenderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GenderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GenderLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GenderLabel.Location = New System.Drawing.Point(8, 319)
        Me.GenderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.GenderLabel.Name = "GenderLabel"
        Me.GenderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GenderLabel.Size = New System.Drawing.Size(144, 21)
        Me.GenderLabel.TabIndex = 16
        Me.GenderLabel.Text = "Gender"
        Me.GenderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FirstNameBox
        '
        Me.FirstNameBox.AcceptsReturn = True
        Me.FirstNameBox.BackColor = System.Drawing.SystemColors.Window
        Me.FirstNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FirstNameBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FirstNameBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FirstNameBox.Location = New System.Drawing.Point(170, 29)
        Me.FirstNameBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FirstNameBox.MaxLength = 0
        Me.FirstNameBox.Name = "FirstNameBox"
        Me.FirstNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstNameBox.Size = New System.Drawing.Size(344, 26)
        Me.FirstNameBox.TabIndex = 1
        Me.FirstNameBox.Tag = "5"
        '
        'CalendarCheck
        '
        Me.CalendarCheck.BackColor = System.Drawing.SystemColors.Control
        Me.CalendarCheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalendarCheck.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CalendarCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalendarCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CalendarCheck.Location = New System.Drawing.Point(364, 282)
        Me.CalendarCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CalendarCheck.Name = "CalendarCheck"
        Me.CalendarCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalendarCheck.Size = New System.Drawing.Size(21, 22)
        Me.CalendarCheck.TabIndex = 23
        Me.CalendarCheck.UseVisualStyleBackColor = False
        Me.CalendarCheck.Visible = False
        '
        'CalendarLabel
        '
        Me.CalendarLabel.BackColor = System.Drawing.Color.Transparent
        Me.CalendarLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CalendarLabel.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.CalendarLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CalendarLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CalendarLabel.Location = New System.Drawing.Point(393, 284)
        Me.CalendarLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CalendarLabel.Name = "CalendarLabel"
        Me.CalendarLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CalendarLabel.Size = New System.Drawing.Size(119, 24)
        Me.CalendarLabel.TabIndex = 24
        Me.CalendarLabel.Text = "add to calendar"
        Me.CalendarLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CalendarLabel.Visible = False
        '
        'BirthdayLabel
        '
        Me.BirthdayLabel.BackColor = System.Drawing.Color.Transparent
        Me.BirthdayLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.BirthdayLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.BirthdayLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BirthdayLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BirthdayLabel.Location = New System.Drawing.Point(6, 277)
        Me.BirthdayLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BirthdayLabel.Name = "BirthdayLabel"
        Me.BirthdayLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BirthdayLabel.Size = New System.Drawing.Size(144, 21)
        Me.BirthdayLabel.TabIndex = 20
        Me.BirthdayLabel.Text = "Birthday"
        Me.BirthdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LastNameBox
        '
        Me.LastNameBox.AcceptsReturn = True
        Me.LastNameBox.BackColor = System.Drawing.SystemColors.Window
        Me.LastNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LastNameBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.LastNameBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LastNameBox.Location = New System.Drawing.Point(170, 65)
        Me.LastNameBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.LastNameBox.MaxLength = 0
        Me.LastNameBox.Name = "LastNameBox"
        Me.LastNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LastNameBox.Size = New System.Drawing.Size(344, 26)
        Me.LastNameBox.TabIndex = 3
        Me.LastNameBox.Tag = "6"
        '
        'TitleBox
        '
        Me.TitleBox.AcceptsReturn = True
        Me.TitleBox.BackColor = System.Drawing.SystemColors.Window
        Me.TitleBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TitleBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.TitleBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TitleBox.Location = New System.Drawing.Point(170, 101)
        Me.TitleBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TitleBox.MaxLength = 0
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleBox.Size = New System.Drawing.Size(118, 26)
        Me.TitleBox.TabIndex = 5
        Me.TitleBox.Tag = "4"
        '
        'SuffixBox
        '
        Me.SuffixBox.AcceptsReturn = True
        Me.SuffixBox.BackColor = System.Drawing.SystemColors.Window
        Me.SuffixBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SuffixBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.SuffixBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SuffixBox.Location = New System.Drawing.Point(456, 101)
        Me.SuffixBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SuffixBox.MaxLength = 0
        Me.SuffixBox.Name = "SuffixBox"
        Me.SuffixBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SuffixBox.Size = New System.Drawing.Size(59, 26)
        Me.SuffixBox.TabIndex = 7
        Me.SuffixBox.Tag = "7"
        '
        'FileAsLabel
        '
        Me.FileAsLabel.BackColor = System.Drawing.Color.Transparent
        Me.FileAsLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileAsLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FileAsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FileAsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FileAsLabel.Location = New System.Drawing.Point(9, 189)
        Me.FileAsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FileAsLabel.Name = "FileAsLabel"
        Me.FileAsLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileAsLabel.Size = New System.Drawing.Size(144, 21)
        Me.FileAsLabel.TabIndex = 12
        Me.FileAsLabel.Text = "File as:"
        Me.FileAsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.BackColor = System.Drawing.Color.Transparent
        Me.FirstLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FirstLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FirstLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FirstLabel.Location = New System.Drawing.Point(16, 30)
        Me.FirstLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstLabel.Name = "FirstLabel"
        Me.FirstLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstLabel.Size = New System.Drawing.Size(43, 21)
        Me.FirstLabel.TabIndex = 0
        Me.FirstLabel.Text = "First"
        '
        'LastLabel
        '
        Me.LastLabel.AutoSize = True
        Me.LastLabel.BackColor = System.Drawing.Color.Transparent
        Me.LastLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LastLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LastLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LastLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LastLabel.Location = New System.Drawing.Point(16, 66)
        Me.LastLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LastLabel.Name = "LastLabel"
        Me.LastLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LastLabel.Size = New System.Drawing.Size(41, 21)
        Me.LastLabel.TabIndex = 2
        Me.LastLabel.Text = "Last"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TitleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TitleLabel.Location = New System.Drawing.Point(16, 103)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(43, 21)
        Me.TitleLabel.TabIndex = 4
        Me.TitleLabel.Text = "Title"
        '
        'SuffixLabel
        '
        Me.SuffixLabel.AutoSize = True
        Me.SuffixLabel.BackColor = System.Drawing.Color.Transparent
        Me.SuffixLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SuffixLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.SuffixLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SuffixLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SuffixLabel.Location = New System.Drawing.Point(396, 103)
        Me.SuffixLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SuffixLabel.Name = "SuffixLabel"
        Me.SuffixLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SuffixLabel.Size = New System.Drawing.Size(50, 21)
        Me.SuffixLabel.TabIndex = 6
        Me.SuffixLabel.Text = "Suffix"
        Me.SuffixLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MessengerGroup
        '
        Me.MessengerGroup.Controls.Add(Me.MessengerPanel)
        Me.MessengerGroup.Controls.Add(Me.MessengerAddButton)
        Me.MessengerGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessengerGroup.ForeColor = System.Drawing.Color.Blue
        Me.MessengerGroup.Location = New System.Drawing.Point(1194, 436)
        Me.MessengerGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MessengerGroup.Name = "MessengerGroup"
        Me.MessengerGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MessengerGroup.Size = New System.Drawing.Size(15, 70)
        Me.MessengerGroup.TabIndex = 13
        Me.MessengerGroup.TabStop = False
        Me.MessengerGroup.Text = "IM - Instant Messenger"
        Me.MessengerGroup.Visible = False
        '
        'MessengerPanel
        '
        Me.MessengerPanel.AutoScroll = True
        Me.MessengerPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MessengerPanel.Location = New System.Drawing.Point(3, 36)
        Me.MessengerPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MessengerPanel.Name = "A01_4"
        Me.MessengerPanel.Size = New System.Drawing.Size(9, 30)
        Me.MessengerPanel.TabIndex = 1
        Me.MessengerPanel.Tag = "3"
        Me.MessengerPanel.Visible = False
        '
        'MessengerAddButton
        '
        Me.MessengerAddButton.Image = CType(resources.GetObject("A03_4.Image"), System.Drawing.Image)
        Me.MessengerAddButton.Location = New System.Drawing.Point(548, 0)
        Me.MessengerAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MessengerAddButton.Name = "A03_4"
        Me.MessengerAddButton.Size = New System.Drawing.Size(27, 30)
        Me.MessengerAddButton.TabIndex = 0
        Me.MessengerAddButton.Tag = "3"
        Me.MessengerAddButton.UseVisualStyleBackColor = True
        '
        'tabPage2
        '
        Me.tabPage2.AutoScroll = True
        Me.tabPage2.BackColor = System.Drawing.Color.SkyBlue
        Me.tabPage2.Controls.Add(Me.Panel1)
        Me.tabPage2.Controls.Add(Me.JobTitleBox)
        Me.tabPage2.Controls.Add(Me.JobTitleLabel)
        Me.tabPage2.Controls.Add(Me.CategoriesGroup)
        Me.tabPage2.Controls.Add(Me.WebsitesGroup)
        Me.tabPage2.Controls.Add(Me.DatesGroup)
        Me.tabPage2.Controls.Add(Me.RelationsGroup)
        Me.tabPage2.Location = New System.Drawing.Point(4, 29)
        Me.tabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tabPage2.Size = New System.Drawing.Size(1227, 783)
        Me.tabPage2.TabIndex = 1
        Me.tabPage2.Text = "2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NoteGroup)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(613, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.Panel1.Size = New System.Drawing.Size(611, 775)
        Me.Panel1.TabIndex = 15
        '
        'NoteGroup
        '
        Me.NoteGroup.BackColor = System.Drawing.Color.Transparent
        Me.NoteGroup.Controls.Add(Me.panTab2Right)
        Me.NoteGroup.Controls.Add(Me.NoteSpacer)
        Me.NoteGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteGroup.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.NoteGroup.ForeColor = System.Drawing.Color.Blue
        Me.NoteGroup.Location = New System.Drawing.Point(0, 0)
        Me.NoteGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteGroup.Name = "NoteGroup"
        Me.NoteGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteGroup.Size = New System.Drawing.Size(596, 775)
        Me.NoteGroup.TabIndex = 6
        Me.NoteGroup.TabStop = False
        Me.NoteGroup.Text = "Note"
        '
        'panTab2Right
        '
        Me.panTab2Right.Controls.Add(Me.NoteBox)
        Me.panTab2Right.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTab2Right.Location = New System.Drawing.Point(3, 36)
        Me.panTab2Right.Name = "panTab2Right"
        Me.panTab2Right.Size = New System.Drawing.Size(590, 711)
        Me.panTab2Right.TabIndex = 20
        '
        'NoteBox
        '
        Me.NoteBox.AcceptsReturn = True
        Me.NoteBox.BackColor = System.Drawing.SystemColors.Window
        Me.NoteBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NoteBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoteBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.NoteBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NoteBox.Location = New System.Drawing.Point(0, 0)
        Me.NoteBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NoteBox.MaxLength = 0
        Me.NoteBox.Multiline = True
        Me.NoteBox.Name = "NoteBox"
        Me.NoteBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NoteBox.Size = New System.Drawing.Size(590, 711)
        Me.NoteBox.TabIndex = 1
        Me.NoteBox.Tag = "72"
        '
        'NoteSpacer
        '
        Me.NoteSpacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.NoteSpacer.Location = New System.Drawing.Point(3, 26)
        Me.NoteSpacer.Name = "NoteSpacer"
        Me.NoteSpacer.Size = New System.Drawing.Size(590, 10)
        Me.NoteSpacer.TabIndex = 19
        '
        'JobTitleBox
        '
        Me.JobTitleBox.AcceptsReturn = True
        Me.JobTitleBox.BackColor = System.Drawing.SystemColors.Window
        Me.JobTitleBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JobTitleBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.JobTitleBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.JobTitleBox.Location = New System.Drawing.Point(114, 707)
        Me.JobTitleBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.JobTitleBox.MaxLength = 0
        Me.JobTitleBox.Name = "JobTitleBox"
        Me.JobTitleBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobTitleBox.Size = New System.Drawing.Size(108, 26)
        Me.JobTitleBox.TabIndex = 14
        Me.JobTitleBox.Tag = "10"
        Me.JobTitleBox.Visible = False
        '
        'JobTitleLabel
        '
        Me.JobTitleLabel.AutoSize = True
        Me.JobTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.JobTitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.JobTitleLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.JobTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.JobTitleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.JobTitleLabel.Location = New System.Drawing.Point(19, 708)
        Me.JobTitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.JobTitleLabel.Name = "JobTitleLabel"
        Me.JobTitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.JobTitleLabel.Size = New System.Drawing.Size(79, 21)
        Me.JobTitleLabel.TabIndex = 12
        Me.JobTitleLabel.Text = "Job Title:"
        Me.JobTitleLabel.Visible = False
        '
        'CategoriesGroup
        '
        Me.CategoriesGroup.BackColor = System.Drawing.Color.Transparent
        Me.CategoriesGroup.Controls.Add(Me.CategoryList)
        Me.CategoriesGroup.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.CategoriesGroup.ForeColor = System.Drawing.Color.Blue
        Me.CategoriesGroup.Location = New System.Drawing.Point(415, 421)
        Me.CategoriesGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoriesGroup.Name = "CategoriesGroup"
        Me.CategoriesGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoriesGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoriesGroup.Size = New System.Drawing.Size(187, 330)
        Me.CategoriesGroup.TabIndex = 10
        Me.CategoriesGroup.TabStop = False
        Me.CategoriesGroup.Text = "Categories"
        '
        'CategoryList
        '
        Me.CategoryList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryList.CheckOnClick = True
        Me.CategoryList.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryList.FormattingEnabled = True
        Me.CategoryList.Location = New System.Drawing.Point(18, 34)
        Me.CategoryList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoryList.Name = "CategoryList"
        Me.CategoryList.Size = New System.Drawing.Size(154, 280)
        Me.CategoryList.TabIndex = 2
        '
        'WebsitesGroup
        '
        Me.WebsitesGroup.Controls.Add(Me.WebsitesPanel)
        Me.WebsitesGroup.Controls.Add(Me.WebsitesAddButton)
        Me.WebsitesGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsitesGroup.ForeColor = System.Drawing.Color.Blue
        Me.WebsitesGroup.Location = New System.Drawing.Point(12, 3)
        Me.WebsitesGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WebsitesGroup.Name = "WebsitesGroup"
        Me.WebsitesGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WebsitesGroup.Size = New System.Drawing.Size(587, 155)
        Me.WebsitesGroup.TabIndex = 9
        Me.WebsitesGroup.TabStop = False
        Me.WebsitesGroup.Text = "Websites"
        '
        'WebsitesPanel
        '
        Me.WebsitesPanel.AutoScroll = True
        Me.WebsitesPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebsitesPanel.Location = New System.Drawing.Point(3, 37)
        Me.WebsitesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.WebsitesPanel.Name = "A01_6"
        Me.WebsitesPanel.Size = New System.Drawing.Size(581, 114)
        Me.WebsitesPanel.TabIndex = 1
        Me.WebsitesPanel.Tag = "5"
        '
        'WebsitesAddButton
        '
        Me.WebsitesAddButton.Image = CType(resources.GetObject("A03_6.Image"), System.Drawing.Image)
        Me.WebsitesAddButton.Location = New System.Drawing.Point(548, 0)
        Me.WebsitesAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WebsitesAddButton.Name = "A03_6"
        Me.WebsitesAddButton.Size = New System.Drawing.Size(27, 30)
        Me.WebsitesAddButton.TabIndex = 0
        Me.WebsitesAddButton.Tag = "5"
        Me.WebsitesAddButton.UseVisualStyleBackColor = True
        '
        'DatesGroup
        '
        Me.DatesGroup.Controls.Add(Me.DatesPanel)
        Me.DatesGroup.Controls.Add(Me.DatesAddButton)
        Me.DatesGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatesGroup.ForeColor = System.Drawing.Color.Blue
        Me.DatesGroup.Location = New System.Drawing.Point(12, 421)
        Me.DatesGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DatesGroup.Name = "DatesGroup"
        Me.DatesGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DatesGroup.Size = New System.Drawing.Size(387, 248)
        Me.DatesGroup.TabIndex = 8
        Me.DatesGroup.TabStop = False
        Me.DatesGroup.Text = "Anniversaries - Dates"
        Me.DatesGroup.Visible = False
        '
        'DatesPanel
        '
        Me.DatesPanel.AutoScroll = True
        Me.DatesPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DatesPanel.Location = New System.Drawing.Point(3, 34)
        Me.DatesPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.DatesPanel.Name = "A01_1"
        Me.DatesPanel.Size = New System.Drawing.Size(381, 210)
        Me.DatesPanel.TabIndex = 1
        Me.DatesPanel.Tag = "9"
        '
        'DatesAddButton
        '
        Me.DatesAddButton.Image = CType(resources.GetObject("A03_1.Image"), System.Drawing.Image)
        Me.DatesAddButton.Location = New System.Drawing.Point(353, 0)
        Me.DatesAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DatesAddButton.Name = "A03_1"
        Me.DatesAddButton.Size = New System.Drawing.Size(27, 30)
        Me.DatesAddButton.TabIndex = 0
        Me.DatesAddButton.Tag = "9"
        Me.DatesAddButton.UseVisualStyleBackColor = True
        '
        'RelationsGroup
        '
        Me.RelationsGroup.Controls.Add(Me.RelationsPanel)
        Me.RelationsGroup.Controls.Add(Me.RelationsAddButton)
        Me.RelationsGroup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelationsGroup.ForeColor = System.Drawing.Color.Blue
        Me.RelationsGroup.Location = New System.Drawing.Point(9, 166)
        Me.RelationsGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RelationsGroup.Name = "RelationsGroup"
        Me.RelationsGroup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RelationsGroup.Size = New System.Drawing.Size(590, 247)
        Me.RelationsGroup.TabIndex = 7
        Me.RelationsGroup.TabStop = False
        Me.RelationsGroup.Text = "Relationsships"
        '
        'RelationsPanel
        '
        Me.RelationsPanel.AutoScroll = True
        Me.RelationsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.RelationsPanel.Location = New System.Drawing.Point(3, 34)
        Me.RelationsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.RelationsPanel.Name = "A01_2"
        Me.RelationsPanel.Size = New System.Drawing.Size(584, 209)
        Me.RelationsPanel.TabIndex = 1
        Me.RelationsPanel.Tag = "7"
        '
        'RelationsAddButton
        '
        Me.RelationsAddButton.Image = CType(resources.GetObject("A03_2.Image"), System.Drawing.Image)
        Me.RelationsAddButton.Location = New System.Drawing.Point(552, 0)
        Me.RelationsAddButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RelationsAddButton.Name = "A03_2"
        Me.RelationsAddButton.Size = New System.Drawing.Size(27, 30)
        Me.RelationsAddButton.TabIndex = 0
        Me.RelationsAddButton.Tag = "7"
        Me.RelationsAddButton.UseVisualStyleBackColor = True
        '
        'ButtonBar
        '
        Me.ButtonBar.BackColor = System.Drawing.Color.SkyBlue
        Me.ButtonBar.Controls.Add(Me.ExtraStore)
        Me.ButtonBar.Controls.Add(Me.DatesStore)
        Me.ButtonBar.Controls.Add(Me.CustomStore)
        Me.ButtonBar.Controls.Add(Me.WebsitesStore)
        Me.ButtonBar.Controls.Add(Me.RelationsStore)
        Me.ButtonBar.Controls.Add(Me.MessengerStore)
        Me.ButtonBar.Controls.Add(Me.AddressStore)
        Me.ButtonBar.Controls.Add(Me.PhoneStore)
        Me.ButtonBar.Controls.Add(Me.VoipStore)
        Me.ButtonBar.Controls.Add(Me.EmailStore)
        Me.ButtonBar.Controls.Add(Me.ctlOwner)
        Me.ButtonBar.Controls.Add(Me.ctlComSort)
        Me.ButtonBar.Controls.Add(Me.OkButton)
        Me.ButtonBar.Controls.Add(Me.IdBox)
        Me.ButtonBar.Controls.Add(Me.ctlCategories)
        Me.ButtonBar.Controls.Add(Me.CancelButton)
        Me.ButtonBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonBar.Location = New System.Drawing.Point(15, 831)
        Me.ButtonBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBar.Name = "ButtonBar"
        Me.ButtonBar.Size = New System.Drawing.Size(1235, 40)
        Me.ButtonBar.TabIndex = 218
        '
        'ExtraStore
        '
        Me.ExtraStore.AcceptsReturn = True
        Me.ExtraStore.BackColor = System.Drawing.SystemColors.Window
        Me.ExtraStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ExtraStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ExtraStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExtraStore.Location = New System.Drawing.Point(810, 5)
        Me.ExtraStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ExtraStore.MaxLength = 0
        Me.ExtraStore.Name = "ExtraStore"
        Me.ExtraStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraStore.Size = New System.Drawing.Size(21, 26)
        Me.ExtraStore.TabIndex = 232
        Me.ExtraStore.TabStop = False
        Me.ExtraStore.Tag = "0"
        Me.ExtraStore.Visible = False
        '
        'DatesStore
        '
        Me.DatesStore.AcceptsReturn = True
        Me.DatesStore.BackColor = System.Drawing.SystemColors.Window
        Me.DatesStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DatesStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DatesStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.DatesStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DatesStore.Location = New System.Drawing.Point(779, 5)
        Me.DatesStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DatesStore.MaxLength = 0
        Me.DatesStore.Name = "DatesStore"
        Me.DatesStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DatesStore.Size = New System.Drawing.Size(21, 26)
        Me.DatesStore.TabIndex = 231
        Me.DatesStore.TabStop = False
        Me.DatesStore.Tag = "0"
        Me.DatesStore.Visible = False
        '
        'CustomStore
        '
        Me.CustomStore.AcceptsReturn = True
        Me.CustomStore.BackColor = System.Drawing.SystemColors.Window
        Me.CustomStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CustomStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.CustomStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CustomStore.Location = New System.Drawing.Point(749, 5)
        Me.CustomStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CustomStore.MaxLength = 0
        Me.CustomStore.Name = "CustomStore"
        Me.CustomStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CustomStore.Size = New System.Drawing.Size(21, 26)
        Me.CustomStore.TabIndex = 230
        Me.CustomStore.TabStop = False
        Me.CustomStore.Tag = "0"
        Me.CustomStore.Visible = False
        '
        'WebsitesStore
        '
        Me.WebsitesStore.AcceptsReturn = True
        Me.WebsitesStore.BackColor = System.Drawing.SystemColors.Window
        Me.WebsitesStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WebsitesStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.WebsitesStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.WebsitesStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WebsitesStore.Location = New System.Drawing.Point(718, 5)
        Me.WebsitesStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WebsitesStore.MaxLength = 0
        Me.WebsitesStore.Name = "WebsitesStore"
        Me.WebsitesStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WebsitesStore.Size = New System.Drawing.Size(21, 26)
        Me.WebsitesStore.TabIndex = 229
        Me.WebsitesStore.TabStop = False
        Me.WebsitesStore.Tag = "0"
        Me.WebsitesStore.Visible = False
        '
        'RelationsStore
        '
        Me.RelationsStore.AcceptsReturn = True
        Me.RelationsStore.BackColor = System.Drawing.SystemColors.Window
        Me.RelationsStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RelationsStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RelationsStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.RelationsStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RelationsStore.Location = New System.Drawing.Point(688, 5)
        Me.RelationsStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RelationsStore.MaxLength = 0
        Me.RelationsStore.Name = "RelationsStore"
        Me.RelationsStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RelationsStore.Size = New System.Drawing.Size(21, 26)
        Me.RelationsStore.TabIndex = 228
        Me.RelationsStore.TabStop = False
        Me.RelationsStore.Tag = "0"
        Me.RelationsStore.Visible = False
        '
        'MessengerStore
        '
        Me.MessengerStore.AcceptsReturn = True
        Me.MessengerStore.BackColor = System.Drawing.SystemColors.Window
        Me.MessengerStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MessengerStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MessengerStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.MessengerStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MessengerStore.Location = New System.Drawing.Point(658, 5)
        Me.MessengerStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MessengerStore.MaxLength = 0
        Me.MessengerStore.Name = "MessengerStore"
        Me.MessengerStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessengerStore.Size = New System.Drawing.Size(21, 26)
        Me.MessengerStore.TabIndex = 227
        Me.MessengerStore.TabStop = False
        Me.MessengerStore.Tag = "0"
        Me.MessengerStore.Visible = False
        '
        'AddressStore
        '
        Me.AddressStore.AcceptsReturn = True
        Me.AddressStore.BackColor = System.Drawing.SystemColors.Window
        Me.AddressStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AddressStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.AddressStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AddressStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AddressStore.Location = New System.Drawing.Point(627, 5)
        Me.AddressStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AddressStore.MaxLength = 0
        Me.AddressStore.Name = "AddressStore"
        Me.AddressStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddressStore.Size = New System.Drawing.Size(21, 26)
        Me.AddressStore.TabIndex = 226
        Me.AddressStore.TabStop = False
        Me.AddressStore.Tag = "0"
        Me.AddressStore.Visible = False
        '
        'PhoneStore
        '
        Me.PhoneStore.AcceptsReturn = True
        Me.PhoneStore.BackColor = System.Drawing.SystemColors.Window
        Me.PhoneStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PhoneStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PhoneStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.PhoneStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PhoneStore.Location = New System.Drawing.Point(597, 5)
        Me.PhoneStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PhoneStore.MaxLength = 0
        Me.PhoneStore.Name = "PhoneStore"
        Me.PhoneStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PhoneStore.Size = New System.Drawing.Size(21, 26)
        Me.PhoneStore.TabIndex = 225
        Me.PhoneStore.TabStop = False
        Me.PhoneStore.Tag = "0"
        Me.PhoneStore.Visible = False
        '
        'VoipStore
        '
        Me.VoipStore.AcceptsReturn = True
        Me.VoipStore.BackColor = System.Drawing.SystemColors.Window
        Me.VoipStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VoipStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.VoipStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.VoipStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VoipStore.Location = New System.Drawing.Point(567, 5)
        Me.VoipStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.VoipStore.MaxLength = 0
        Me.VoipStore.Name = "VoipStore"
        Me.VoipStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VoipStore.Size = New System.Drawing.Size(21, 26)
        Me.VoipStore.TabIndex = 224
        Me.VoipStore.TabStop = False
        Me.VoipStore.Tag = "0"
        Me.VoipStore.Visible = False
        '
        'EmailStore
        '
        Me.EmailStore.AcceptsReturn = True
        Me.EmailStore.BackColor = System.Drawing.SystemColors.Window
        Me.EmailStore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EmailStore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EmailStore.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.EmailStore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EmailStore.Location = New System.Drawing.Point(536, 5)
        Me.EmailStore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EmailStore.MaxLength = 0
        Me.EmailStore.Name = "EmailStore"
        Me.EmailStore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EmailStore.Size = New System.Drawing.Size(21, 26)
        Me.EmailStore.TabIndex = 223
        Me.EmailStore.TabStop = False
        Me.EmailStore.Tag = "0"
        Me.EmailStore.Visible = False
        '
        'ctlOwner
        '
        Me.ctlOwner.AcceptsReturn = True
        Me.ctlOwner.BackColor = System.Drawing.SystemColors.Window
        Me.ctlOwner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctlOwner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ctlOwner.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ctlOwner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ctlOwner.Location = New System.Drawing.Point(413, 7)
        Me.ctlOwner.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctlOwner.MaxLength = 0
        Me.ctlOwner.Name = "ctlOwner"
        Me.ctlOwner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctlOwner.Size = New System.Drawing.Size(21, 26)
        Me.ctlOwner.TabIndex = 219
        Me.ctlOwner.TabStop = False
        Me.ctlOwner.Tag = "0"
        Me.ctlOwner.Visible = False
        '
        'ctlComSort
        '
        Me.ctlComSort.AcceptsReturn = True
        Me.ctlComSort.BackColor = System.Drawing.SystemColors.Window
        Me.ctlComSort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctlComSort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ctlComSort.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ctlComSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ctlComSort.Location = New System.Drawing.Point(369, 7)
        Me.ctlComSort.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctlComSort.MaxLength = 0
        Me.ctlComSort.Name = "ctlComSort"
        Me.ctlComSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctlComSort.Size = New System.Drawing.Size(21, 26)
        Me.ctlComSort.TabIndex = 220
        Me.ctlComSort.TabStop = False
        Me.ctlComSort.Visible = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OkButton.Location = New System.Drawing.Point(1178, 0)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(57, 40)
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "✓"
        Me.ButtonTips.SetToolTip(Me.OkButton, "OK")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'IdBox
        '
        Me.IdBox.AcceptsReturn = True
        Me.IdBox.BackColor = System.Drawing.SystemColors.Window
        Me.IdBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.IdBox.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.IdBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IdBox.Location = New System.Drawing.Point(392, 7)
        Me.IdBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.IdBox.MaxLength = 0
        Me.IdBox.Name = "IdBox"
        Me.IdBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IdBox.Size = New System.Drawing.Size(21, 26)
        Me.IdBox.TabIndex = 221
        Me.IdBox.TabStop = False
        Me.IdBox.Visible = False
        '
        'ctlCategories
        '
        Me.ctlCategories.AcceptsReturn = True
        Me.ctlCategories.BackColor = System.Drawing.SystemColors.Window
        Me.ctlCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ctlCategories.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ctlCategories.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.ctlCategories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ctlCategories.Location = New System.Drawing.Point(158, 7)
        Me.ctlCategories.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctlCategories.MaxLength = 0
        Me.ctlCategories.Name = "ctlCategories"
        Me.ctlCategories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctlCategories.Size = New System.Drawing.Size(191, 26)
        Me.ctlCategories.TabIndex = 222
        Me.ctlCategories.TabStop = False
        Me.ctlCategories.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(55, 40)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.Text = "🞨"
        Me.ButtonTips.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("c2638.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "edit16.png")
        Me.IconList.Images.SetKeyName(1, "delete16.png")
        Me.IconList.Images.SetKeyName(2, "add16.png")
        Me.IconList.Images.SetKeyName(3, "add24.png")
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.MainTabs)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(15, 15)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1235, 816)
        Me.MainPanel.TabIndex = 219
        '
        'FileMenu
        '
        Me.FileMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.FileMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewMenuItem, Me.EditMenuItem, Me.SaveMenuItem, Me.RenameMenuItem, Me.FirstSeparator, Me.DownloadMenuItem, Me.UploadMenuItem, Me.SecondSeparator, Me.RemoveLocalMenuItem, Me.DeleteMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(278, 256)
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
        'HeirList
        '
        Me.HeirList.Location = New System.Drawing.Point(98, 22)
        Me.HeirList.Name = "HeirList"
        Me.HeirList.Size = New System.Drawing.Size(250, 29)
        Me.HeirList.TabIndex = 28
        '
        'ContactForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(1265, 881)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ButtonBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContactForm"
        Me.Padding = New System.Windows.Forms.Padding(15, 15, 15, 10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contact"
        Me.MainTabs.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.chkHeirs.ResumeLayout(False)
        Me.VoipGroup.ResumeLayout(False)
        Me.EmailGroup.ResumeLayout(False)
        Me.PhoneGroup.ResumeLayout(False)
        Me.CustomGroup.ResumeLayout(False)
        Me.AddressGroup.ResumeLayout(False)
        Me.NameGroup.ResumeLayout(False)
        Me.NameGroup.PerformLayout()
        Me.MessengerGroup.ResumeLayout(False)
        Me.tabPage2.ResumeLayout(False)
        Me.tabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.NoteGroup.ResumeLayout(False)
        Me.panTab2Right.ResumeLayout(False)
        Me.panTab2Right.PerformLayout()
        Me.CategoriesGroup.ResumeLayout(False)
        Me.WebsitesGroup.ResumeLayout(False)
        Me.DatesGroup.ResumeLayout(False)
        Me.RelationsGroup.ResumeLayout(False)
        Me.ButtonBar.ResumeLayout(False)
        Me.ButtonBar.PerformLayout()
        Me.MainPanel.ResumeLayout(False)
        Me.FileMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents OkButton As Button
    Public Shadows WithEvents CancelButton As Button
    Friend WithEvents MainTabs As TabControl
    Friend WithEvents tabPage1 As TabPage
    Public WithEvents NameGroup As GroupBox
    Public WithEvents DisplayNameBox As ComboBox
    Public WithEvents FirstNameBox As TextBox
    Public WithEvents LastNameBox As TextBox
    Public WithEvents TitleBox As TextBox
    Public WithEvents SuffixBox As TextBox
    Public WithEvents FileAsLabel As Label
    Public WithEvents FirstLabel As Label
    Public WithEvents LastLabel As Label
    Public WithEvents TitleLabel As Label
    Public WithEvents SuffixLabel As Label
    Friend WithEvents tabPage2 As TabPage
    Public WithEvents AddressGroup As GroupBox
    Friend WithEvents ButtonBar As Panel
    Public WithEvents ctlOwner As TextBox
    Public WithEvents ctlComSort As TextBox
    Public WithEvents IdBox As TextBox
    Public WithEvents ctlCategories As TextBox
    Friend WithEvents BirthdayCheck As CheckBox
    Friend WithEvents BirthdayPicker As DateTimePicker
    Public WithEvents FemaleRadio As RadioButton
    Public WithEvents MaleRadio As RadioButton
    Public WithEvents GenderLabel As Label
    Public WithEvents CalendarCheck As CheckBox
    Public WithEvents CalendarLabel As Label
    Public WithEvents BirthdayLabel As Label
    Public WithEvents IdNumberBox As TextBox
    Public WithEvents IdNumberLabel As Label
    Friend WithEvents AddressAddButton As Button
    Friend WithEvents AddressPanel As FlowLayoutPanel
    Friend WithEvents LoadTimer As Timer
    Public WithEvents WebsitesStore As TextBox
    Public WithEvents RelationsStore As TextBox
    Public WithEvents MessengerStore As TextBox
    Public WithEvents AddressStore As TextBox
    Public WithEvents PhoneStore As TextBox
    Public WithEvents VoipStore As TextBox
    Public WithEvents EmailStore As TextBox
    Public WithEvents DatesStore As TextBox
    Public WithEvents CustomStore As TextBox
    Public WithEvents ExtraStore As TextBox
    Friend WithEvents tmrAddress As Timer
    Friend WithEvents ButtonTips As ToolTip
    Public WithEvents NoteGroup As GroupBox
    Friend WithEvents IconList As ImageList
    Public WithEvents ArchivedCheck As CheckBox
    Friend WithEvents MainPanel As Panel
    Friend WithEvents CustomGroup As GroupBox
    Friend WithEvents CustomPanel As FlowLayoutPanel
    Friend WithEvents CustomAddButton As Button
    Friend WithEvents FileMenu As ContextMenuStrip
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
    Friend WithEvents MenuTips As ToolTip
    Friend WithEvents EmailGroup As GroupBox
    Friend WithEvents EmailPanel As FlowLayoutPanel
    Friend WithEvents EmailAddButton As Button
    Friend WithEvents PhoneGroup As GroupBox
    Friend WithEvents PhonePanel As FlowLayoutPanel
    Friend WithEvents PhoneAddButton As Button
    Friend WithEvents DatesGroup As GroupBox
    Friend WithEvents DatesPanel As FlowLayoutPanel
    Friend WithEvents DatesAddButton As Button
    Friend WithEvents RelationsGroup As GroupBox
    Friend WithEvents RelationsPanel As FlowLayoutPanel
    Friend WithEvents RelationsAddButton As Button
    Friend WithEvents MessengerGroup As GroupBox
    Friend WithEvents MessengerPanel As FlowLayoutPanel
    Friend WithEvents MessengerAddButton As Button
    Friend WithEvents VoipGroup As GroupBox
    Friend WithEvents VoipPanel As FlowLayoutPanel
    Friend WithEvents VoipAddButton As Button
    Friend WithEvents WebsitesGroup As GroupBox
    Friend WithEvents WebsitesPanel As FlowLayoutPanel
    Friend WithEvents WebsitesAddButton As Button
    Public WithEvents CategoriesGroup As GroupBox
    Friend WithEvents CategoryList As CheckedListBox
    Public WithEvents JobTitleBox As TextBox
    Public WithEvents JobTitleLabel As Label
    Public WithEvents CompanyBox As TextBox
    Public WithEvents CompanyLabel As Label
    Friend WithEvents NoteSpacer As Panel
    Friend WithEvents panTab2Right As Panel
    Public WithEvents NoteBox As TextBox
    Friend WithEvents chkHeirs As GroupBox
    Friend WithEvents HeirList As SensitivityPicker
    Friend WithEvents Panel1 As Panel
End Class
