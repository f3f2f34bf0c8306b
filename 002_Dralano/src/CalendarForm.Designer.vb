<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalendarForm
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

    'Richiesta da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTE: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CalendarHighlightRange1 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange2 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange3 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange4 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Dim CalendarHighlightRange5 As System.Windows.Forms.Calendar.CalendarHighlightRange = New System.Windows.Forms.Calendar.CalendarHighlightRange()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.MonthPanel = New System.Windows.Forms.Panel()
        Me.MiniMonthView = New System.Windows.Forms.Calendar.MonthView()
        Me.NavigationPanel = New System.Windows.Forms.Panel()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.TodayLink = New System.Windows.Forms.LinkLabel()
        Me.YearComboBox = New System.Windows.Forms.ComboBox()
        Me.CalendarPanel = New System.Windows.Forms.Panel()
        Me.MainCalendar = New System.Windows.Forms.Calendar.Calendar()
        Me.AgendaBrowser = New HtmlBrowser()
        Me.TimeScrollBar = New System.Windows.Forms.VScrollBar()
        Me.DelayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SlotContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CreateEventMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeColorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorChooser = New System.Windows.Forms.ColorDialog()
        Me.SidePanel.SuspendLayout()
        Me.MonthPanel.SuspendLayout()
        Me.NavigationPanel.SuspendLayout()
        Me.CalendarPanel.SuspendLayout()
        Me.MainCalendar.SuspendLayout()
        Me.SlotContextMenu.SuspendLayout()
        Me.ItemContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.MonthPanel)
        Me.SidePanel.Controls.Add(Me.NavigationPanel)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.SidePanel.Location = New System.Drawing.Point(902, 0)
        Me.SidePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Size = New System.Drawing.Size(286, 720)
        Me.SidePanel.TabIndex = 3
        '
        'MonthPanel
        '
        Me.MonthPanel.Controls.Add(Me.MiniMonthView)
        Me.MonthPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthPanel.Location = New System.Drawing.Point(0, 46)
        Me.MonthPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MonthPanel.Name = "MonthPanel"
        Me.MonthPanel.Size = New System.Drawing.Size(286, 674)
        Me.MonthPanel.TabIndex = 3
        '
        'MiniMonthView
        '
        Me.MiniMonthView.ArrowsColor = System.Drawing.SystemColors.Window
        Me.MiniMonthView.ArrowsSelectedColor = System.Drawing.Color.Gold
        Me.MiniMonthView.DayBackgroundColor = System.Drawing.Color.Empty
        Me.MiniMonthView.DayGrayedText = System.Drawing.SystemColors.GrayText
        Me.MiniMonthView.DaySelectedBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.MiniMonthView.DaySelectedColor = System.Drawing.SystemColors.WindowText
        Me.MiniMonthView.DaySelectedTextColor = System.Drawing.SystemColors.HighlightText
        Me.MiniMonthView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MiniMonthView.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.MiniMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!)
        Me.MiniMonthView.ItemPadding = New System.Windows.Forms.Padding(2)
        Me.MiniMonthView.Location = New System.Drawing.Point(0, 0)
        Me.MiniMonthView.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MiniMonthView.MonthTitleColor = System.Drawing.SystemColors.ActiveCaption
        Me.MiniMonthView.MonthTitleColorInactive = System.Drawing.SystemColors.InactiveCaption
        Me.MiniMonthView.MonthTitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.MiniMonthView.MonthTitleTextColorInactive = System.Drawing.SystemColors.InactiveCaptionText
        Me.MiniMonthView.Name = "MiniMonthView"
        Me.MiniMonthView.SelectionMode = System.Windows.Forms.Calendar.MonthView.MonthViewSelection.Day
        Me.MiniMonthView.Size = New System.Drawing.Size(286, 674)
        Me.MiniMonthView.TabIndex = 2
        Me.MiniMonthView.TodayBorderColor = System.Drawing.Color.Maroon
        '
        'NavigationPanel
        '
        Me.NavigationPanel.Controls.Add(Me.DownButton)
        Me.NavigationPanel.Controls.Add(Me.UpButton)
        Me.NavigationPanel.Controls.Add(Me.TodayLink)
        Me.NavigationPanel.Controls.Add(Me.YearComboBox)
        Me.NavigationPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPanel.Location = New System.Drawing.Point(0, 0)
        Me.NavigationPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NavigationPanel.Name = "NavigationPanel"
        Me.NavigationPanel.Size = New System.Drawing.Size(286, 46)
        Me.NavigationPanel.TabIndex = 2
        '
        'DownButton
        '
        Me.DownButton.BackgroundImage = My.Resources.Resources.down
        Me.DownButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.DownButton.FlatAppearance.BorderSize = 0
        Me.DownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DownButton.Font = New System.Drawing.Font("Wingdings 3", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(3, 23)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(25, 16)
        Me.DownButton.TabIndex = 3
        Me.DownButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.BackgroundImage = My.Resources.Resources.up
        Me.UpButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.UpButton.FlatAppearance.BorderSize = 0
        Me.UpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpButton.Font = New System.Drawing.Font("Wingdings 3", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(3, 7)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(25, 16)
        Me.UpButton.TabIndex = 2
        Me.UpButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'TodayLink
        '
        Me.TodayLink.AutoSize = True
        Me.TodayLink.Location = New System.Drawing.Point(61, 10)
        Me.TodayLink.Name = "TodayLink"
        Me.TodayLink.Size = New System.Drawing.Size(52, 20)
        Me.TodayLink.TabIndex = 1
        Me.TodayLink.TabStop = True
        Me.TodayLink.Text = "Today"
        '
        'YearComboBox
        '
        Me.YearComboBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.YearComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YearComboBox.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.YearComboBox.FormattingEnabled = True
        Me.YearComboBox.Location = New System.Drawing.Point(194, 0)
        Me.YearComboBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.YearComboBox.Name = "YearComboBox"
        Me.YearComboBox.Size = New System.Drawing.Size(92, 30)
        Me.YearComboBox.TabIndex = 0
        '
        'CalendarPanel
        '
        Me.CalendarPanel.Controls.Add(Me.MainCalendar)
        Me.CalendarPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalendarPanel.Location = New System.Drawing.Point(0, 0)
        Me.CalendarPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CalendarPanel.Name = "CalendarPanel"
        Me.CalendarPanel.Size = New System.Drawing.Size(902, 720)
        Me.CalendarPanel.TabIndex = 4
        '
        'MainCalendar
        '
        Me.MainCalendar.AllowItemEdit = False
        Me.MainCalendar.AutoScroll = True
        Me.MainCalendar.BackColor = System.Drawing.Color.White
        Me.MainCalendar.Controls.Add(Me.AgendaBrowser)
        Me.MainCalendar.Controls.Add(Me.TimeScrollBar)
        Me.MainCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainCalendar.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.MainCalendar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        CalendarHighlightRange1.DayOfWeek = System.DayOfWeek.Monday
        CalendarHighlightRange1.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange1.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange2.DayOfWeek = System.DayOfWeek.Tuesday
        CalendarHighlightRange2.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange2.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange3.DayOfWeek = System.DayOfWeek.Wednesday
        CalendarHighlightRange3.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange3.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange4.DayOfWeek = System.DayOfWeek.Thursday
        CalendarHighlightRange4.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange4.StartTime = System.TimeSpan.Parse("08:00:00")
        CalendarHighlightRange5.DayOfWeek = System.DayOfWeek.Friday
        CalendarHighlightRange5.EndTime = System.TimeSpan.Parse("17:00:00")
        CalendarHighlightRange5.StartTime = System.TimeSpan.Parse("08:00:00")
        Me.MainCalendar.HighlightRanges = New System.Windows.Forms.Calendar.CalendarHighlightRange() {CalendarHighlightRange1, CalendarHighlightRange2, CalendarHighlightRange3, CalendarHighlightRange4, CalendarHighlightRange5}
        Me.MainCalendar.Location = New System.Drawing.Point(0, 0)
        Me.MainCalendar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MainCalendar.MaximumFullDays = 1
        Me.MainCalendar.Name = "MainCalendar"
        Me.MainCalendar.Size = New System.Drawing.Size(902, 720)
        Me.MainCalendar.TabIndex = 0
        Me.MainCalendar.Text = "Calendar1"
        '
        'AgendaBrowser
        '
        Me.AgendaBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AgendaBrowser.Location = New System.Drawing.Point(0, 0)
        Me.AgendaBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.AgendaBrowser.Name = "AgendaBrowser"
        Me.AgendaBrowser.Size = New System.Drawing.Size(881, 720)
        Me.AgendaBrowser.TabIndex = 1
        Me.AgendaBrowser.Visible = False
        '
        'TimeScrollBar
        '
        Me.TimeScrollBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.TimeScrollBar.LargeChange = 4
        Me.TimeScrollBar.Location = New System.Drawing.Point(881, 0)
        Me.TimeScrollBar.Name = "TimeScrollBar"
        Me.TimeScrollBar.Size = New System.Drawing.Size(21, 720)
        Me.TimeScrollBar.TabIndex = 0
        '
        'DelayTimer
        '
        '
        'SlotContextMenu
        '
        Me.SlotContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.SlotContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateEventMenuItem})
        Me.SlotContextMenu.Name = "SlotContextMenu"
        Me.SlotContextMenu.Size = New System.Drawing.Size(183, 34)
        '
        'CreateEventMenuItem
        '
        Me.CreateEventMenuItem.Name = "CreateEventMenuItem"
        Me.CreateEventMenuItem.Size = New System.Drawing.Size(182, 30)
        Me.CreateEventMenuItem.Text = "Create Event"
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeColorMenuItem, Me.EditMenuItem, Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "SlotContextMenu"
        Me.ItemContextMenu.Size = New System.Drawing.Size(193, 94)
        '
        'ChangeColorMenuItem
        '
        Me.ChangeColorMenuItem.Name = "ChangeColorMenuItem"
        Me.ChangeColorMenuItem.Size = New System.Drawing.Size(192, 30)
        Me.ChangeColorMenuItem.Text = "Change Color"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(192, 30)
        Me.EditMenuItem.Text = "Edit"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(192, 30)
        Me.DeleteMenuItem.Text = "Delete Event"
        '
        'ColorChooser
        '
        '
        'CalendarForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1188, 720)
        Me.Controls.Add(Me.CalendarPanel)
        Me.Controls.Add(Me.SidePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "CalendarForm"
        Me.Tag = "CALENDAR"
        Me.SidePanel.ResumeLayout(False)
        Me.MonthPanel.ResumeLayout(False)
        Me.NavigationPanel.ResumeLayout(False)
        Me.NavigationPanel.PerformLayout()
        Me.CalendarPanel.ResumeLayout(False)
        Me.MainCalendar.ResumeLayout(False)
        Me.SlotContextMenu.ResumeLayout(False)
        Me.ItemContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SidePanel As Panel
    Friend WithEvents CalendarPanel As Panel
    Private WithEvents MainCalendar As System.Windows.Forms.Calendar.Calendar
    Friend WithEvents MonthPanel As Panel
    Friend WithEvents MiniMonthView As System.Windows.Forms.Calendar.MonthView
    Friend WithEvents NavigationPanel As Panel
    Friend WithEvents YearComboBox As ComboBox
    Friend WithEvents TimeScrollBar As VScrollBar
    Friend WithEvents DelayTimer As System.Windows.Forms.Timer
    Friend WithEvents SlotContextMenu As ContextMenuStrip
    Friend WithEvents CreateEventMenuItem As ToolStripMenuItem
    Friend WithEvents ItemContextMenu As ContextMenuStrip
    Friend WithEvents ChangeColorMenuItem As ToolStripMenuItem
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents ColorChooser As ColorDialog
    Friend WithEvents AgendaBrowser As HtmlBrowser
    Friend WithEvents TodayLink As LinkLabel
    Friend WithEvents DownButton As Button
    Friend WithEvents UpButton As Button
End Class
