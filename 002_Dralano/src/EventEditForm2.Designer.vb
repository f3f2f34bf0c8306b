<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventEditForm2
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
        Me.EndLabel = New System.Windows.Forms.Label()
        Me.StartLabel = New System.Windows.Forms.Label()
        Me.SubjectLabel = New System.Windows.Forms.Label()
        Me.LocationLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.RecurrenceGroup = New System.Windows.Forms.GroupBox()
        Me.YearlyRadio = New System.Windows.Forms.RadioButton()
        Me.MonthlyRadio = New System.Windows.Forms.RadioButton()
        Me.WeeklyRadio = New System.Windows.Forms.RadioButton()
        Me.DailyRadio = New System.Windows.Forms.RadioButton()
        Me.NoRecurrenceRadio = New System.Windows.Forms.RadioButton()
        Me.ReminderGroup = New System.Windows.Forms.GroupBox()
        Me.ReminderCombo = New System.Windows.Forms.ComboBox()
        Me.AlarmCheck = New System.Windows.Forms.CheckBox()
        Me.CalendarLabel = New System.Windows.Forms.Label()
        Me.RangeGroup = New System.Windows.Forms.GroupBox()
        Me.OccurrencesLabel = New System.Windows.Forms.Label()
        Me.OccurrenceCount = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.RangeEndPicker = New System.Windows.Forms.DateTimePicker()
        Me.EndDateRadio = New System.Windows.Forms.RadioButton()
        Me.AfterCountRadio = New System.Windows.Forms.RadioButton()
        Me.NoEndDateRadio = New System.Windows.Forms.RadioButton()
        Me.RangeStartPicker = New System.Windows.Forms.DateTimePicker()
        Me.RangeToLabel = New System.Windows.Forms.Label()
        Me.RangeFromLabel = New System.Windows.Forms.Label()
        Me.SubjectText = New System.Windows.Forms.TextBox()
        Me.LocationText = New System.Windows.Forms.TextBox()
        Me.NotesText = New System.Windows.Forms.TextBox()
        Me.CalendarCombo = New System.Windows.Forms.ComboBox()
        Me.DatePanel = New System.Windows.Forms.Panel()
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AllDayCheck = New System.Windows.Forms.CheckBox()
        Me.TimePanel = New System.Windows.Forms.Panel()
        Me.EndTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.DurationTime = New System.Windows.Forms.DomainUpDown()
        Me.DurationTimeHint = New System.Windows.Forms.Label()
        Me.StartTimeHint = New System.Windows.Forms.Label()
        Me.DurationLabel = New System.Windows.Forms.Label()
        Me.DurationDaysHint = New System.Windows.Forms.Label()
        Me.DurationDays = New System.Windows.Forms.NumericUpDown()
        Me.DailyPanel = New System.Windows.Forms.Panel()
        Me.DailyInterval = New System.Windows.Forms.NumericUpDown()
        Me.WorkdaysRadio = New System.Windows.Forms.RadioButton()
        Me.EveryDaysRadio = New System.Windows.Forms.RadioButton()
        Me.DaysLabel = New System.Windows.Forms.Label()
        Me.WeeklyPanel = New System.Windows.Forms.Panel()
        Me.WeeklyInterval = New System.Windows.Forms.NumericUpDown()
        Me.WeekOnLabel = New System.Windows.Forms.Label()
        Me.FridayCheck = New System.Windows.Forms.CheckBox()
        Me.ThursdayCheck = New System.Windows.Forms.CheckBox()
        Me.WednesdayCheck = New System.Windows.Forms.CheckBox()
        Me.TuesdayCheck = New System.Windows.Forms.CheckBox()
        Me.MondayCheck = New System.Windows.Forms.CheckBox()
        Me.SundayCheck = New System.Windows.Forms.CheckBox()
        Me.EveryWeeksLabel = New System.Windows.Forms.Label()
        Me.SaturdayCheck = New System.Windows.Forms.CheckBox()
        Me.MonthlyPanel = New System.Windows.Forms.Panel()
        Me.MonthlyWeekdayInterval = New System.Windows.Forms.NumericUpDown()
        Me.MonthlyDayInterval = New System.Windows.Forms.NumericUpDown()
        Me.WeekdayMonthsLabel = New System.Windows.Forms.Label()
        Me.EveryMonthsLabel = New System.Windows.Forms.Label()
        Me.MonthlyDayOfWeekCombo = New System.Windows.Forms.ComboBox()
        Me.MonthlyWeekCombo = New System.Windows.Forms.ComboBox()
        Me.MonthlyWeekdayRadio = New System.Windows.Forms.RadioButton()
        Me.MonthlyDayRadio = New System.Windows.Forms.RadioButton()
        Me.MonthsLabel = New System.Windows.Forms.Label()
        Me.YearlyPanel = New System.Windows.Forms.Panel()
        Me.YearlyMonthCombo = New System.Windows.Forms.ComboBox()
        Me.YearlyDayOfWeekCombo = New System.Windows.Forms.ComboBox()
        Me.YearlyWeekCombo = New System.Windows.Forms.ComboBox()
        Me.YearlyWeekdayRadio = New System.Windows.Forms.RadioButton()
        Me.YearlyDateRadio = New System.Windows.Forms.RadioButton()
        Me.OfLabel = New System.Windows.Forms.Label()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DiscardButton = New System.Windows.Forms.Button()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.FocusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SensitivitySelector = New SensitivityPicker()
        Me.RecurrenceGroup.SuspendLayout()
        Me.ReminderGroup.SuspendLayout()
        Me.RangeGroup.SuspendLayout()
        CType(Me.OccurrenceCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatePanel.SuspendLayout()
        Me.TimePanel.SuspendLayout()
        CType(Me.DurationDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DailyPanel.SuspendLayout()
        CType(Me.DailyInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WeeklyPanel.SuspendLayout()
        CType(Me.WeeklyInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthlyPanel.SuspendLayout()
        CType(Me.MonthlyWeekdayInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonthlyDayInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.YearlyPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'EndLabel
        '
        Me.EndLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.EndLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndLabel.ForeColor = System.Drawing.Color.Maroon
        Me.EndLabel.Location = New System.Drawing.Point(4, 124)
        Me.EndLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EndLabel.Name = "EndLabel"
        Me.EndLabel.Size = New System.Drawing.Size(186, 25)
        Me.EndLabel.TabIndex = 7
        Me.EndLabel.Text = "End"
        Me.EndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StartLabel
        '
        Me.StartLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StartLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartLabel.ForeColor = System.Drawing.Color.Maroon
        Me.StartLabel.Location = New System.Drawing.Point(4, 63)
        Me.StartLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(186, 25)
        Me.StartLabel.TabIndex = 6
        Me.StartLabel.Text = "Start"
        Me.StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SubjectLabel
        '
        Me.SubjectLabel.AutoSize = True
        Me.SubjectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectLabel.Location = New System.Drawing.Point(573, 15)
        Me.SubjectLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubjectLabel.Name = "SubjectLabel"
        Me.SubjectLabel.Size = New System.Drawing.Size(70, 22)
        Me.SubjectLabel.TabIndex = 6
        Me.SubjectLabel.Text = "Subject"
        Me.SubjectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LocationLabel
        '
        Me.LocationLabel.AutoSize = True
        Me.LocationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocationLabel.Location = New System.Drawing.Point(573, 110)
        Me.LocationLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LocationLabel.Name = "LocationLabel"
        Me.LocationLabel.Size = New System.Drawing.Size(78, 22)
        Me.LocationLabel.TabIndex = 7
        Me.LocationLabel.Text = "Location"
        Me.LocationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NotesLabel
        '
        Me.NotesLabel.AutoSize = True
        Me.NotesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesLabel.Location = New System.Drawing.Point(574, 189)
        Me.NotesLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(57, 22)
        Me.NotesLabel.TabIndex = 9
        Me.NotesLabel.Text = "Notes"
        Me.NotesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RecurrenceGroup
        '
        Me.RecurrenceGroup.Controls.Add(Me.YearlyRadio)
        Me.RecurrenceGroup.Controls.Add(Me.MonthlyRadio)
        Me.RecurrenceGroup.Controls.Add(Me.WeeklyRadio)
        Me.RecurrenceGroup.Controls.Add(Me.DailyRadio)
        Me.RecurrenceGroup.Controls.Add(Me.NoRecurrenceRadio)
        Me.RecurrenceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecurrenceGroup.ForeColor = System.Drawing.Color.MediumBlue
        Me.RecurrenceGroup.Location = New System.Drawing.Point(20, 376)
        Me.RecurrenceGroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RecurrenceGroup.Name = "RecurrenceGroup"
        Me.RecurrenceGroup.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RecurrenceGroup.Size = New System.Drawing.Size(532, 121)
        Me.RecurrenceGroup.TabIndex = 11
        Me.RecurrenceGroup.TabStop = False
        Me.RecurrenceGroup.Text = "Recurrence"
        '
        'YearlyRadio
        '
        Me.YearlyRadio.AutoSize = True
        Me.YearlyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YearlyRadio.ForeColor = System.Drawing.Color.Black
        Me.YearlyRadio.Location = New System.Drawing.Point(343, 71)
        Me.YearlyRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyRadio.Name = "YearlyRadio"
        Me.YearlyRadio.Size = New System.Drawing.Size(86, 26)
        Me.YearlyRadio.TabIndex = 4
        Me.YearlyRadio.Text = "Yearly"
        Me.YearlyRadio.UseVisualStyleBackColor = True
        '
        'MonthlyRadio
        '
        Me.MonthlyRadio.AutoSize = True
        Me.MonthlyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyRadio.ForeColor = System.Drawing.Color.Black
        Me.MonthlyRadio.Location = New System.Drawing.Point(164, 71)
        Me.MonthlyRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyRadio.Name = "MonthlyRadio"
        Me.MonthlyRadio.Size = New System.Drawing.Size(97, 26)
        Me.MonthlyRadio.TabIndex = 3
        Me.MonthlyRadio.Text = "Monthly"
        Me.MonthlyRadio.UseVisualStyleBackColor = True
        '
        'WeeklyRadio
        '
        Me.WeeklyRadio.AutoSize = True
        Me.WeeklyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeeklyRadio.ForeColor = System.Drawing.Color.Black
        Me.WeeklyRadio.Location = New System.Drawing.Point(343, 39)
        Me.WeeklyRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WeeklyRadio.Name = "WeeklyRadio"
        Me.WeeklyRadio.Size = New System.Drawing.Size(94, 26)
        Me.WeeklyRadio.TabIndex = 2
        Me.WeeklyRadio.Text = "Weekly"
        Me.WeeklyRadio.UseVisualStyleBackColor = True
        '
        'DailyRadio
        '
        Me.DailyRadio.AutoSize = True
        Me.DailyRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DailyRadio.ForeColor = System.Drawing.Color.Black
        Me.DailyRadio.Location = New System.Drawing.Point(164, 39)
        Me.DailyRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DailyRadio.Name = "DailyRadio"
        Me.DailyRadio.Size = New System.Drawing.Size(75, 26)
        Me.DailyRadio.TabIndex = 1
        Me.DailyRadio.Text = "Daily"
        Me.DailyRadio.UseVisualStyleBackColor = True
        '
        'NoRecurrenceRadio
        '
        Me.NoRecurrenceRadio.AutoSize = True
        Me.NoRecurrenceRadio.Checked = True
        Me.NoRecurrenceRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoRecurrenceRadio.ForeColor = System.Drawing.Color.Black
        Me.NoRecurrenceRadio.Location = New System.Drawing.Point(24, 39)
        Me.NoRecurrenceRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NoRecurrenceRadio.Name = "NoRecurrenceRadio"
        Me.NoRecurrenceRadio.Size = New System.Drawing.Size(78, 26)
        Me.NoRecurrenceRadio.TabIndex = 0
        Me.NoRecurrenceRadio.TabStop = True
        Me.NoRecurrenceRadio.Text = "None"
        Me.NoRecurrenceRadio.UseVisualStyleBackColor = True
        '
        'ReminderGroup
        '
        Me.ReminderGroup.Controls.Add(Me.ReminderCombo)
        Me.ReminderGroup.Controls.Add(Me.AlarmCheck)
        Me.ReminderGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReminderGroup.ForeColor = System.Drawing.Color.MediumBlue
        Me.ReminderGroup.Location = New System.Drawing.Point(20, 282)
        Me.ReminderGroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ReminderGroup.Name = "ReminderGroup"
        Me.ReminderGroup.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ReminderGroup.Size = New System.Drawing.Size(399, 84)
        Me.ReminderGroup.TabIndex = 12
        Me.ReminderGroup.TabStop = False
        Me.ReminderGroup.Text = "Reminder"
        '
        'ReminderCombo
        '
        Me.ReminderCombo.DropDownHeight = 100
        Me.ReminderCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReminderCombo.FormattingEnabled = True
        Me.ReminderCombo.IntegralHeight = False
        Me.ReminderCombo.ItemHeight = 22
        Me.ReminderCombo.Items.AddRange(New Object() {"on time", "5 min before", "10  min before", "15  min before", "30  min before", "1 hour before", "2 hours before", "3 hours before", "6 hours before", "12 hours before", "1 day before"})
        Me.ReminderCombo.Location = New System.Drawing.Point(123, 34)
        Me.ReminderCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ReminderCombo.Name = "ReminderCombo"
        Me.ReminderCombo.Size = New System.Drawing.Size(260, 30)
        Me.ReminderCombo.TabIndex = 1
        Me.ReminderCombo.Visible = False
        '
        'AlarmCheck
        '
        Me.AlarmCheck.AutoSize = True
        Me.AlarmCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmCheck.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.AlarmCheck.Location = New System.Drawing.Point(15, 35)
        Me.AlarmCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AlarmCheck.Name = "AlarmCheck"
        Me.AlarmCheck.Size = New System.Drawing.Size(87, 26)
        Me.AlarmCheck.TabIndex = 0
        Me.AlarmCheck.Text = "Alarm"
        Me.AlarmCheck.UseVisualStyleBackColor = True
        '
        'CalendarLabel
        '
        Me.CalendarLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalendarLabel.ForeColor = System.Drawing.Color.Blue
        Me.CalendarLabel.Location = New System.Drawing.Point(668, 302)
        Me.CalendarLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CalendarLabel.Name = "CalendarLabel"
        Me.CalendarLabel.Size = New System.Drawing.Size(126, 26)
        Me.CalendarLabel.TabIndex = 14
        Me.CalendarLabel.Text = "Calendar"
        Me.CalendarLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RangeGroup
        '
        Me.RangeGroup.Controls.Add(Me.OccurrencesLabel)
        Me.RangeGroup.Controls.Add(Me.OccurrenceCount)
        Me.RangeGroup.Controls.Add(Me.Label20)
        Me.RangeGroup.Controls.Add(Me.RangeEndPicker)
        Me.RangeGroup.Controls.Add(Me.EndDateRadio)
        Me.RangeGroup.Controls.Add(Me.AfterCountRadio)
        Me.RangeGroup.Controls.Add(Me.NoEndDateRadio)
        Me.RangeGroup.Controls.Add(Me.RangeStartPicker)
        Me.RangeGroup.Controls.Add(Me.RangeToLabel)
        Me.RangeGroup.Controls.Add(Me.RangeFromLabel)
        Me.RangeGroup.Location = New System.Drawing.Point(592, 379)
        Me.RangeGroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RangeGroup.Name = "RangeGroup"
        Me.RangeGroup.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RangeGroup.Size = New System.Drawing.Size(444, 205)
        Me.RangeGroup.TabIndex = 0
        Me.RangeGroup.TabStop = False
        Me.RangeGroup.Visible = False
        '
        'OccurrencesLabel
        '
        Me.OccurrencesLabel.AutoSize = True
        Me.OccurrencesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OccurrencesLabel.Location = New System.Drawing.Point(242, 127)
        Me.OccurrencesLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OccurrencesLabel.Name = "OccurrencesLabel"
        Me.OccurrencesLabel.Size = New System.Drawing.Size(63, 22)
        Me.OccurrencesLabel.TabIndex = 15
        Me.OccurrencesLabel.Text = "events"
        '
        'OccurrenceCount
        '
        Me.OccurrenceCount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OccurrenceCount.Location = New System.Drawing.Point(163, 125)
        Me.OccurrenceCount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OccurrenceCount.Name = "OccurrenceCount"
        Me.OccurrenceCount.Size = New System.Drawing.Size(66, 29)
        Me.OccurrenceCount.TabIndex = 14
        Me.OccurrenceCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.OccurrenceCount.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(180, 179)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(0, 20)
        Me.Label20.TabIndex = 9
        '
        'RangeEndPicker
        '
        Me.RangeEndPicker.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeEndPicker.CustomFormat = "dd/MM/yyyy"
        Me.RangeEndPicker.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeEndPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RangeEndPicker.Location = New System.Drawing.Point(282, 160)
        Me.RangeEndPicker.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RangeEndPicker.Name = "RangeEndPicker"
        Me.RangeEndPicker.Size = New System.Drawing.Size(152, 29)
        Me.RangeEndPicker.TabIndex = 8
        Me.RangeEndPicker.Visible = False
        '
        'EndDateRadio
        '
        Me.EndDateRadio.AutoSize = True
        Me.EndDateRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDateRadio.Location = New System.Drawing.Point(57, 164)
        Me.EndDateRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EndDateRadio.Name = "EndDateRadio"
        Me.EndDateRadio.Size = New System.Drawing.Size(105, 26)
        Me.EndDateRadio.TabIndex = 5
        Me.EndDateRadio.Text = "end date"
        Me.EndDateRadio.UseVisualStyleBackColor = True
        '
        'AfterCountRadio
        '
        Me.AfterCountRadio.AutoSize = True
        Me.AfterCountRadio.Checked = True
        Me.AfterCountRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfterCountRadio.Location = New System.Drawing.Point(57, 125)
        Me.AfterCountRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AfterCountRadio.Name = "AfterCountRadio"
        Me.AfterCountRadio.Size = New System.Drawing.Size(71, 26)
        Me.AfterCountRadio.TabIndex = 4
        Me.AfterCountRadio.TabStop = True
        Me.AfterCountRadio.Text = "after"
        Me.AfterCountRadio.UseVisualStyleBackColor = True
        '
        'NoEndDateRadio
        '
        Me.NoEndDateRadio.AutoSize = True
        Me.NoEndDateRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoEndDateRadio.Location = New System.Drawing.Point(57, 90)
        Me.NoEndDateRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NoEndDateRadio.Name = "NoEndDateRadio"
        Me.NoEndDateRadio.Size = New System.Drawing.Size(130, 26)
        Me.NoEndDateRadio.TabIndex = 3
        Me.NoEndDateRadio.Text = "no end date"
        Me.NoEndDateRadio.UseVisualStyleBackColor = True
        '
        'RangeStartPicker
        '
        Me.RangeStartPicker.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeStartPicker.CustomFormat = "dd/MM/yyyy"
        Me.RangeStartPicker.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeStartPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RangeStartPicker.Location = New System.Drawing.Point(134, 20)
        Me.RangeStartPicker.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RangeStartPicker.Name = "RangeStartPicker"
        Me.RangeStartPicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeStartPicker.Size = New System.Drawing.Size(152, 29)
        Me.RangeStartPicker.TabIndex = 2
        '
        'RangeToLabel
        '
        Me.RangeToLabel.AutoSize = True
        Me.RangeToLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeToLabel.Location = New System.Drawing.Point(9, 65)
        Me.RangeToLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RangeToLabel.Name = "RangeToLabel"
        Me.RangeToLabel.Size = New System.Drawing.Size(36, 22)
        Me.RangeToLabel.TabIndex = 1
        Me.RangeToLabel.Text = "TO"
        '
        'RangeFromLabel
        '
        Me.RangeFromLabel.AutoSize = True
        Me.RangeFromLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeFromLabel.Location = New System.Drawing.Point(9, 25)
        Me.RangeFromLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RangeFromLabel.Name = "RangeFromLabel"
        Me.RangeFromLabel.Size = New System.Drawing.Size(62, 22)
        Me.RangeFromLabel.TabIndex = 0
        Me.RangeFromLabel.Text = "FROM"
        '
        'SubjectText
        '
        Me.SubjectText.Location = New System.Drawing.Point(592, 46)
        Me.SubjectText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SubjectText.Multiline = True
        Me.SubjectText.Name = "SubjectText"
        Me.SubjectText.Size = New System.Drawing.Size(444, 54)
        Me.SubjectText.TabIndex = 0
        '
        'LocationText
        '
        Me.LocationText.Location = New System.Drawing.Point(592, 140)
        Me.LocationText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LocationText.Multiline = True
        Me.LocationText.Name = "LocationText"
        Me.LocationText.Size = New System.Drawing.Size(444, 36)
        Me.LocationText.TabIndex = 1
        '
        'NotesText
        '
        Me.NotesText.Location = New System.Drawing.Point(592, 218)
        Me.NotesText.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NotesText.Multiline = True
        Me.NotesText.Name = "NotesText"
        Me.NotesText.Size = New System.Drawing.Size(444, 67)
        Me.NotesText.TabIndex = 2
        '
        'CalendarCombo
        '
        Me.CalendarCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CalendarCombo.FormattingEnabled = True
        Me.CalendarCombo.Location = New System.Drawing.Point(801, 300)
        Me.CalendarCombo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CalendarCombo.Name = "CalendarCombo"
        Me.CalendarCombo.Size = New System.Drawing.Size(235, 28)
        Me.CalendarCombo.TabIndex = 23
        '
        'DatePanel
        '
        Me.DatePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DatePanel.Controls.Add(Me.EndDatePicker)
        Me.DatePanel.Controls.Add(Me.StartDatePicker)
        Me.DatePanel.Controls.Add(Me.AllDayCheck)
        Me.DatePanel.Controls.Add(Me.TimePanel)
        Me.DatePanel.Controls.Add(Me.DurationLabel)
        Me.DatePanel.Controls.Add(Me.DurationDaysHint)
        Me.DatePanel.Controls.Add(Me.DurationDays)
        Me.DatePanel.Controls.Add(Me.StartLabel)
        Me.DatePanel.Controls.Add(Me.EndLabel)
        Me.DatePanel.Location = New System.Drawing.Point(20, 15)
        Me.DatePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DatePanel.Name = "DatePanel"
        Me.DatePanel.Size = New System.Drawing.Size(546, 259)
        Me.DatePanel.TabIndex = 32
        '
        'EndDatePicker
        '
        Me.EndDatePicker.CustomFormat = ""
        Me.EndDatePicker.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.EndDatePicker.Location = New System.Drawing.Point(192, 118)
        Me.EndDatePicker.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EndDatePicker.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(156, 32)
        Me.EndDatePicker.TabIndex = 46
        Me.EndDatePicker.Value = New Date(2013, 1, 17, 16, 25, 25, 0)
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.StartDatePicker.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.StartDatePicker.Location = New System.Drawing.Point(192, 60)
        Me.StartDatePicker.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.StartDatePicker.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(156, 32)
        Me.StartDatePicker.TabIndex = 45
        Me.StartDatePicker.Value = New Date(2013, 1, 17, 16, 25, 25, 0)
        '
        'AllDayCheck
        '
        Me.AllDayCheck.AutoSize = True
        Me.AllDayCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllDayCheck.Location = New System.Drawing.Point(192, 11)
        Me.AllDayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.AllDayCheck.Name = "AllDayCheck"
        Me.AllDayCheck.Size = New System.Drawing.Size(150, 29)
        Me.AllDayCheck.TabIndex = 44
        Me.AllDayCheck.Text = "All day event"
        Me.AllDayCheck.UseVisualStyleBackColor = True
        '
        'TimePanel
        '
        Me.TimePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TimePanel.Controls.Add(Me.EndTimePicker)
        Me.TimePanel.Controls.Add(Me.StartTimePicker)
        Me.TimePanel.Controls.Add(Me.DurationTime)
        Me.TimePanel.Controls.Add(Me.DurationTimeHint)
        Me.TimePanel.Controls.Add(Me.StartTimeHint)
        Me.TimePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.TimePanel.Location = New System.Drawing.Point(355, 0)
        Me.TimePanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TimePanel.Name = "TimePanel"
        Me.TimePanel.Size = New System.Drawing.Size(191, 259)
        Me.TimePanel.TabIndex = 43
        '
        'EndTimePicker
        '
        Me.EndTimePicker.CustomFormat = "HH:mm"
        Me.EndTimePicker.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EndTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndTimePicker.Location = New System.Drawing.Point(48, 117)
        Me.EndTimePicker.Name = "EndTimePicker"
        Me.EndTimePicker.ShowUpDown = True
        Me.EndTimePicker.Size = New System.Drawing.Size(98, 32)
        Me.EndTimePicker.TabIndex = 67
        Me.EndTimePicker.Tag = "0"
        Me.EndTimePicker.Value = New Date(2017, 1, 3, 8, 0, 0, 0)
        '
        'StartTimePicker
        '
        Me.StartTimePicker.CustomFormat = "HH:mm"
        Me.StartTimePicker.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartTimePicker.Location = New System.Drawing.Point(48, 60)
        Me.StartTimePicker.Name = "StartTimePicker"
        Me.StartTimePicker.ShowUpDown = True
        Me.StartTimePicker.Size = New System.Drawing.Size(99, 32)
        Me.StartTimePicker.TabIndex = 39
        Me.StartTimePicker.Tag = "0"
        Me.StartTimePicker.Value = New Date(2017, 1, 3, 8, 0, 0, 0)
        '
        'DurationTime
        '
        Me.DurationTime.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationTime.Location = New System.Drawing.Point(48, 203)
        Me.DurationTime.Name = "DurationTime"
        Me.DurationTime.Size = New System.Drawing.Size(90, 32)
        Me.DurationTime.TabIndex = 66
        '
        'DurationTimeHint
        '
        Me.DurationTimeHint.AutoSize = True
        Me.DurationTimeHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationTimeHint.ForeColor = System.Drawing.Color.DarkGray
        Me.DurationTimeHint.Location = New System.Drawing.Point(53, 181)
        Me.DurationTimeHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DurationTimeHint.Name = "DurationTimeHint"
        Me.DurationTimeHint.Size = New System.Drawing.Size(65, 20)
        Me.DurationTimeHint.TabIndex = 65
        Me.DurationTimeHint.Text = "hh : mm"
        Me.DurationTimeHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StartTimeHint
        '
        Me.StartTimeHint.AutoSize = True
        Me.StartTimeHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimeHint.ForeColor = System.Drawing.Color.DarkGray
        Me.StartTimeHint.Location = New System.Drawing.Point(53, 30)
        Me.StartTimeHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StartTimeHint.Name = "StartTimeHint"
        Me.StartTimeHint.Size = New System.Drawing.Size(65, 20)
        Me.StartTimeHint.TabIndex = 55
        Me.StartTimeHint.Text = "hh : mm"
        Me.StartTimeHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DurationLabel
        '
        Me.DurationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationLabel.ForeColor = System.Drawing.Color.Maroon
        Me.DurationLabel.Location = New System.Drawing.Point(4, 210)
        Me.DurationLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DurationLabel.Name = "DurationLabel"
        Me.DurationLabel.Size = New System.Drawing.Size(231, 25)
        Me.DurationLabel.TabIndex = 33
        Me.DurationLabel.Text = "Duration"
        Me.DurationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DurationDaysHint
        '
        Me.DurationDaysHint.AutoSize = True
        Me.DurationDaysHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationDaysHint.ForeColor = System.Drawing.Color.DarkGray
        Me.DurationDaysHint.Location = New System.Drawing.Point(245, 181)
        Me.DurationDaysHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DurationDaysHint.Name = "DurationDaysHint"
        Me.DurationDaysHint.Size = New System.Drawing.Size(27, 20)
        Me.DurationDaysHint.TabIndex = 42
        Me.DurationDaysHint.Text = "dd"
        Me.DurationDaysHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DurationDays
        '
        Me.DurationDays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DurationDays.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DurationDays.Location = New System.Drawing.Point(241, 205)
        Me.DurationDays.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DurationDays.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.DurationDays.Name = "DurationDays"
        Me.DurationDays.Size = New System.Drawing.Size(55, 32)
        Me.DurationDays.TabIndex = 37
        Me.DurationDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DailyPanel
        '
        Me.DailyPanel.BackColor = System.Drawing.Color.Yellow
        Me.DailyPanel.Controls.Add(Me.DailyInterval)
        Me.DailyPanel.Controls.Add(Me.WorkdaysRadio)
        Me.DailyPanel.Controls.Add(Me.EveryDaysRadio)
        Me.DailyPanel.Controls.Add(Me.DaysLabel)
        Me.DailyPanel.Location = New System.Drawing.Point(47, 507)
        Me.DailyPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DailyPanel.Name = "DailyPanel"
        Me.DailyPanel.Size = New System.Drawing.Size(505, 90)
        Me.DailyPanel.TabIndex = 35
        Me.DailyPanel.Visible = False
        '
        'DailyInterval
        '
        Me.DailyInterval.Location = New System.Drawing.Point(124, 9)
        Me.DailyInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DailyInterval.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.DailyInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DailyInterval.Name = "DailyInterval"
        Me.DailyInterval.Size = New System.Drawing.Size(50, 26)
        Me.DailyInterval.TabIndex = 12
        Me.DailyInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DailyInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'WorkdaysRadio
        '
        Me.WorkdaysRadio.AutoSize = True
        Me.WorkdaysRadio.BackColor = System.Drawing.Color.Yellow
        Me.WorkdaysRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WorkdaysRadio.Location = New System.Drawing.Point(9, 48)
        Me.WorkdaysRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WorkdaysRadio.Name = "WorkdaysRadio"
        Me.WorkdaysRadio.Size = New System.Drawing.Size(163, 29)
        Me.WorkdaysRadio.TabIndex = 2
        Me.WorkdaysRadio.Text = "every workday"
        Me.WorkdaysRadio.UseVisualStyleBackColor = False
        Me.WorkdaysRadio.Visible = False
        '
        'EveryDaysRadio
        '
        Me.EveryDaysRadio.AutoSize = True
        Me.EveryDaysRadio.BackColor = System.Drawing.Color.Yellow
        Me.EveryDaysRadio.Checked = True
        Me.EveryDaysRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EveryDaysRadio.Location = New System.Drawing.Point(9, 6)
        Me.EveryDaysRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.EveryDaysRadio.Name = "EveryDaysRadio"
        Me.EveryDaysRadio.Size = New System.Drawing.Size(85, 29)
        Me.EveryDaysRadio.TabIndex = 0
        Me.EveryDaysRadio.TabStop = True
        Me.EveryDaysRadio.Text = "every"
        Me.EveryDaysRadio.UseVisualStyleBackColor = False
        '
        'DaysLabel
        '
        Me.DaysLabel.AutoSize = True
        Me.DaysLabel.BackColor = System.Drawing.Color.Yellow
        Me.DaysLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysLabel.Location = New System.Drawing.Point(189, 11)
        Me.DaysLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DaysLabel.Name = "DaysLabel"
        Me.DaysLabel.Size = New System.Drawing.Size(54, 25)
        Me.DaysLabel.TabIndex = 7
        Me.DaysLabel.Text = "days"
        '
        'WeeklyPanel
        '
        Me.WeeklyPanel.BackColor = System.Drawing.Color.Yellow
        Me.WeeklyPanel.Controls.Add(Me.WeeklyInterval)
        Me.WeeklyPanel.Controls.Add(Me.WeekOnLabel)
        Me.WeeklyPanel.Controls.Add(Me.FridayCheck)
        Me.WeeklyPanel.Controls.Add(Me.ThursdayCheck)
        Me.WeeklyPanel.Controls.Add(Me.WednesdayCheck)
        Me.WeeklyPanel.Controls.Add(Me.TuesdayCheck)
        Me.WeeklyPanel.Controls.Add(Me.MondayCheck)
        Me.WeeklyPanel.Controls.Add(Me.SundayCheck)
        Me.WeeklyPanel.Controls.Add(Me.EveryWeeksLabel)
        Me.WeeklyPanel.Controls.Add(Me.SaturdayCheck)
        Me.WeeklyPanel.Location = New System.Drawing.Point(47, 610)
        Me.WeeklyPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WeeklyPanel.Name = "WeeklyPanel"
        Me.WeeklyPanel.Size = New System.Drawing.Size(505, 90)
        Me.WeeklyPanel.TabIndex = 36
        Me.WeeklyPanel.Visible = False
        '
        'WeeklyInterval
        '
        Me.WeeklyInterval.Location = New System.Drawing.Point(126, 11)
        Me.WeeklyInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WeeklyInterval.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.WeeklyInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WeeklyInterval.Name = "WeeklyInterval"
        Me.WeeklyInterval.Size = New System.Drawing.Size(50, 26)
        Me.WeeklyInterval.TabIndex = 11
        Me.WeeklyInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WeeklyInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'WeekOnLabel
        '
        Me.WeekOnLabel.AutoSize = True
        Me.WeekOnLabel.BackColor = System.Drawing.Color.Yellow
        Me.WeekOnLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeekOnLabel.Location = New System.Drawing.Point(183, 14)
        Me.WeekOnLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WeekOnLabel.Name = "WeekOnLabel"
        Me.WeekOnLabel.Size = New System.Drawing.Size(91, 25)
        Me.WeekOnLabel.TabIndex = 9
        Me.WeekOnLabel.Text = "week on:"
        '
        'FridayCheck
        '
        Me.FridayCheck.AutoSize = True
        Me.FridayCheck.Location = New System.Drawing.Point(364, 58)
        Me.FridayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FridayCheck.Name = "FridayCheck"
        Me.FridayCheck.Size = New System.Drawing.Size(45, 24)
        Me.FridayCheck.TabIndex = 7
        Me.FridayCheck.Text = "F"
        Me.FridayCheck.UseVisualStyleBackColor = True
        '
        'ThursdayCheck
        '
        Me.ThursdayCheck.AutoSize = True
        Me.ThursdayCheck.Location = New System.Drawing.Point(295, 58)
        Me.ThursdayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ThursdayCheck.Name = "ThursdayCheck"
        Me.ThursdayCheck.Size = New System.Drawing.Size(44, 24)
        Me.ThursdayCheck.TabIndex = 6
        Me.ThursdayCheck.Text = "T"
        Me.ThursdayCheck.UseVisualStyleBackColor = True
        '
        'WednesdayCheck
        '
        Me.WednesdayCheck.AutoSize = True
        Me.WednesdayCheck.Location = New System.Drawing.Point(220, 58)
        Me.WednesdayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.WednesdayCheck.Name = "WednesdayCheck"
        Me.WednesdayCheck.Size = New System.Drawing.Size(50, 24)
        Me.WednesdayCheck.TabIndex = 5
        Me.WednesdayCheck.Text = "W"
        Me.WednesdayCheck.UseVisualStyleBackColor = True
        '
        'TuesdayCheck
        '
        Me.TuesdayCheck.AutoSize = True
        Me.TuesdayCheck.Location = New System.Drawing.Point(151, 58)
        Me.TuesdayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TuesdayCheck.Name = "TuesdayCheck"
        Me.TuesdayCheck.Size = New System.Drawing.Size(44, 24)
        Me.TuesdayCheck.TabIndex = 4
        Me.TuesdayCheck.Text = "T"
        Me.TuesdayCheck.UseVisualStyleBackColor = True
        '
        'MondayCheck
        '
        Me.MondayCheck.AutoSize = True
        Me.MondayCheck.Location = New System.Drawing.Point(79, 58)
        Me.MondayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MondayCheck.Name = "MondayCheck"
        Me.MondayCheck.Size = New System.Drawing.Size(48, 24)
        Me.MondayCheck.TabIndex = 3
        Me.MondayCheck.Text = "M"
        Me.MondayCheck.UseVisualStyleBackColor = True
        '
        'SundayCheck
        '
        Me.SundayCheck.AutoSize = True
        Me.SundayCheck.Location = New System.Drawing.Point(9, 58)
        Me.SundayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SundayCheck.Name = "SundayCheck"
        Me.SundayCheck.Size = New System.Drawing.Size(55, 24)
        Me.SundayCheck.TabIndex = 2
        Me.SundayCheck.Text = "Su"
        Me.SundayCheck.UseVisualStyleBackColor = True
        '
        'EveryWeeksLabel
        '
        Me.EveryWeeksLabel.AutoSize = True
        Me.EveryWeeksLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EveryWeeksLabel.Location = New System.Drawing.Point(12, 14)
        Me.EveryWeeksLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EveryWeeksLabel.Name = "EveryWeeksLabel"
        Me.EveryWeeksLabel.Size = New System.Drawing.Size(60, 25)
        Me.EveryWeeksLabel.TabIndex = 0
        Me.EveryWeeksLabel.Text = "every"
        '
        'SaturdayCheck
        '
        Me.SaturdayCheck.AutoSize = True
        Me.SaturdayCheck.Location = New System.Drawing.Point(433, 58)
        Me.SaturdayCheck.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SaturdayCheck.Name = "SaturdayCheck"
        Me.SaturdayCheck.Size = New System.Drawing.Size(46, 24)
        Me.SaturdayCheck.TabIndex = 8
        Me.SaturdayCheck.Text = "S"
        Me.SaturdayCheck.UseVisualStyleBackColor = True
        '
        'MonthlyPanel
        '
        Me.MonthlyPanel.BackColor = System.Drawing.Color.Yellow
        Me.MonthlyPanel.Controls.Add(Me.MonthlyWeekdayInterval)
        Me.MonthlyPanel.Controls.Add(Me.MonthlyDayInterval)
        Me.MonthlyPanel.Controls.Add(Me.WeekdayMonthsLabel)
        Me.MonthlyPanel.Controls.Add(Me.EveryMonthsLabel)
        Me.MonthlyPanel.Controls.Add(Me.MonthlyDayOfWeekCombo)
        Me.MonthlyPanel.Controls.Add(Me.MonthlyWeekCombo)
        Me.MonthlyPanel.Controls.Add(Me.MonthlyWeekdayRadio)
        Me.MonthlyPanel.Controls.Add(Me.MonthlyDayRadio)
        Me.MonthlyPanel.Controls.Add(Me.MonthsLabel)
        Me.MonthlyPanel.Location = New System.Drawing.Point(47, 706)
        Me.MonthlyPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyPanel.Name = "MonthlyPanel"
        Me.MonthlyPanel.Size = New System.Drawing.Size(505, 90)
        Me.MonthlyPanel.TabIndex = 37
        Me.MonthlyPanel.Visible = False
        '
        'MonthlyWeekdayInterval
        '
        Me.MonthlyWeekdayInterval.Location = New System.Drawing.Point(342, 50)
        Me.MonthlyWeekdayInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MonthlyWeekdayInterval.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.MonthlyWeekdayInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MonthlyWeekdayInterval.Name = "MonthlyWeekdayInterval"
        Me.MonthlyWeekdayInterval.Size = New System.Drawing.Size(50, 26)
        Me.MonthlyWeekdayInterval.TabIndex = 13
        Me.MonthlyWeekdayInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MonthlyWeekdayInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MonthlyDayInterval
        '
        Me.MonthlyDayInterval.Location = New System.Drawing.Point(219, 10)
        Me.MonthlyDayInterval.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MonthlyDayInterval.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.MonthlyDayInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MonthlyDayInterval.Name = "MonthlyDayInterval"
        Me.MonthlyDayInterval.Size = New System.Drawing.Size(50, 26)
        Me.MonthlyDayInterval.TabIndex = 12
        Me.MonthlyDayInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MonthlyDayInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'WeekdayMonthsLabel
        '
        Me.WeekdayMonthsLabel.AutoSize = True
        Me.WeekdayMonthsLabel.BackColor = System.Drawing.Color.Yellow
        Me.WeekdayMonthsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeekdayMonthsLabel.Location = New System.Drawing.Point(392, 52)
        Me.WeekdayMonthsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WeekdayMonthsLabel.Name = "WeekdayMonthsLabel"
        Me.WeekdayMonthsLabel.Size = New System.Drawing.Size(82, 25)
        Me.WeekdayMonthsLabel.TabIndex = 7
        Me.WeekdayMonthsLabel.Text = "month/s"
        '
        'EveryMonthsLabel
        '
        Me.EveryMonthsLabel.AutoSize = True
        Me.EveryMonthsLabel.BackColor = System.Drawing.Color.Yellow
        Me.EveryMonthsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EveryMonthsLabel.Location = New System.Drawing.Point(279, 52)
        Me.EveryMonthsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EveryMonthsLabel.Name = "EveryMonthsLabel"
        Me.EveryMonthsLabel.Size = New System.Drawing.Size(60, 25)
        Me.EveryMonthsLabel.TabIndex = 6
        Me.EveryMonthsLabel.Text = "every"
        '
        'MonthlyDayOfWeekCombo
        '
        Me.MonthlyDayOfWeekCombo.FormattingEnabled = True
        Me.MonthlyDayOfWeekCombo.Location = New System.Drawing.Point(165, 49)
        Me.MonthlyDayOfWeekCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyDayOfWeekCombo.Name = "MonthlyDayOfWeekCombo"
        Me.MonthlyDayOfWeekCombo.Size = New System.Drawing.Size(106, 28)
        Me.MonthlyDayOfWeekCombo.TabIndex = 4
        '
        'MonthlyWeekCombo
        '
        Me.MonthlyWeekCombo.FormattingEnabled = True
        Me.MonthlyWeekCombo.Location = New System.Drawing.Point(78, 49)
        Me.MonthlyWeekCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyWeekCombo.Name = "MonthlyWeekCombo"
        Me.MonthlyWeekCombo.Size = New System.Drawing.Size(86, 28)
        Me.MonthlyWeekCombo.TabIndex = 3
        '
        'MonthlyWeekdayRadio
        '
        Me.MonthlyWeekdayRadio.AutoSize = True
        Me.MonthlyWeekdayRadio.BackColor = System.Drawing.Color.Yellow
        Me.MonthlyWeekdayRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyWeekdayRadio.Location = New System.Drawing.Point(9, 49)
        Me.MonthlyWeekdayRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyWeekdayRadio.Name = "MonthlyWeekdayRadio"
        Me.MonthlyWeekdayRadio.Size = New System.Drawing.Size(64, 29)
        Me.MonthlyWeekdayRadio.TabIndex = 2
        Me.MonthlyWeekdayRadio.Text = "the"
        Me.MonthlyWeekdayRadio.UseVisualStyleBackColor = False
        '
        'MonthlyDayRadio
        '
        Me.MonthlyDayRadio.AutoSize = True
        Me.MonthlyDayRadio.BackColor = System.Drawing.Color.Yellow
        Me.MonthlyDayRadio.Checked = True
        Me.MonthlyDayRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthlyDayRadio.Location = New System.Drawing.Point(9, 6)
        Me.MonthlyDayRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MonthlyDayRadio.Name = "MonthlyDayRadio"
        Me.MonthlyDayRadio.Size = New System.Drawing.Size(150, 29)
        Me.MonthlyDayRadio.TabIndex = 0
        Me.MonthlyDayRadio.TabStop = True
        Me.MonthlyDayRadio.Text = "day [d] every"
        Me.MonthlyDayRadio.UseVisualStyleBackColor = False
        '
        'MonthsLabel
        '
        Me.MonthsLabel.AutoSize = True
        Me.MonthsLabel.BackColor = System.Drawing.Color.Yellow
        Me.MonthsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthsLabel.Location = New System.Drawing.Point(274, 10)
        Me.MonthsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MonthsLabel.Name = "MonthsLabel"
        Me.MonthsLabel.Size = New System.Drawing.Size(82, 25)
        Me.MonthsLabel.TabIndex = 8
        Me.MonthsLabel.Text = "month/s"
        '
        'YearlyPanel
        '
        Me.YearlyPanel.BackColor = System.Drawing.Color.Yellow
        Me.YearlyPanel.Controls.Add(Me.YearlyMonthCombo)
        Me.YearlyPanel.Controls.Add(Me.YearlyDayOfWeekCombo)
        Me.YearlyPanel.Controls.Add(Me.YearlyWeekCombo)
        Me.YearlyPanel.Controls.Add(Me.YearlyWeekdayRadio)
        Me.YearlyPanel.Controls.Add(Me.YearlyDateRadio)
        Me.YearlyPanel.Controls.Add(Me.OfLabel)
        Me.YearlyPanel.Location = New System.Drawing.Point(47, 806)
        Me.YearlyPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyPanel.Name = "YearlyPanel"
        Me.YearlyPanel.Size = New System.Drawing.Size(505, 90)
        Me.YearlyPanel.TabIndex = 38
        Me.YearlyPanel.Visible = False
        '
        'YearlyMonthCombo
        '
        Me.YearlyMonthCombo.FormattingEnabled = True
        Me.YearlyMonthCombo.Location = New System.Drawing.Point(368, 48)
        Me.YearlyMonthCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyMonthCombo.Name = "YearlyMonthCombo"
        Me.YearlyMonthCombo.Size = New System.Drawing.Size(127, 28)
        Me.YearlyMonthCombo.TabIndex = 5
        '
        'YearlyDayOfWeekCombo
        '
        Me.YearlyDayOfWeekCombo.FormattingEnabled = True
        Me.YearlyDayOfWeekCombo.Location = New System.Drawing.Point(165, 48)
        Me.YearlyDayOfWeekCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyDayOfWeekCombo.Name = "YearlyDayOfWeekCombo"
        Me.YearlyDayOfWeekCombo.Size = New System.Drawing.Size(106, 28)
        Me.YearlyDayOfWeekCombo.TabIndex = 4
        '
        'YearlyWeekCombo
        '
        Me.YearlyWeekCombo.FormattingEnabled = True
        Me.YearlyWeekCombo.Location = New System.Drawing.Point(75, 48)
        Me.YearlyWeekCombo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyWeekCombo.Name = "YearlyWeekCombo"
        Me.YearlyWeekCombo.Size = New System.Drawing.Size(86, 28)
        Me.YearlyWeekCombo.TabIndex = 3
        '
        'YearlyWeekdayRadio
        '
        Me.YearlyWeekdayRadio.AutoSize = True
        Me.YearlyWeekdayRadio.BackColor = System.Drawing.Color.Yellow
        Me.YearlyWeekdayRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YearlyWeekdayRadio.Location = New System.Drawing.Point(9, 48)
        Me.YearlyWeekdayRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyWeekdayRadio.Name = "YearlyWeekdayRadio"
        Me.YearlyWeekdayRadio.Size = New System.Drawing.Size(64, 29)
        Me.YearlyWeekdayRadio.TabIndex = 2
        Me.YearlyWeekdayRadio.Text = "the"
        Me.YearlyWeekdayRadio.UseVisualStyleBackColor = False
        '
        'YearlyDateRadio
        '
        Me.YearlyDateRadio.AutoSize = True
        Me.YearlyDateRadio.BackColor = System.Drawing.Color.Yellow
        Me.YearlyDateRadio.Checked = True
        Me.YearlyDateRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YearlyDateRadio.Location = New System.Drawing.Point(9, 6)
        Me.YearlyDateRadio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.YearlyDateRadio.Name = "YearlyDateRadio"
        Me.YearlyDateRadio.Size = New System.Drawing.Size(146, 29)
        Me.YearlyDateRadio.TabIndex = 0
        Me.YearlyDateRadio.TabStop = True
        Me.YearlyDateRadio.Text = "every [m] [d]"
        Me.YearlyDateRadio.UseVisualStyleBackColor = False
        '
        'OfLabel
        '
        Me.OfLabel.AutoSize = True
        Me.OfLabel.BackColor = System.Drawing.Color.Yellow
        Me.OfLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OfLabel.Location = New System.Drawing.Point(306, 48)
        Me.OfLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OfLabel.Name = "OfLabel"
        Me.OfLabel.Size = New System.Drawing.Size(28, 25)
        Me.OfLabel.TabIndex = 8
        Me.OfLabel.Text = "of"
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(986, 0)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 47)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "✓"
        Me.ToolTips.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DiscardButton
        '
        Me.DiscardButton.BackColor = System.Drawing.Color.Transparent
        Me.DiscardButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DiscardButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.DiscardButton.FlatAppearance.BorderSize = 0
        Me.DiscardButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DiscardButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscardButton.Location = New System.Drawing.Point(0, 0)
        Me.DiscardButton.Margin = New System.Windows.Forms.Padding(0)
        Me.DiscardButton.Name = "DiscardButton"
        Me.DiscardButton.Size = New System.Drawing.Size(62, 47)
        Me.DiscardButton.TabIndex = 3
        Me.DiscardButton.Text = "🞨"
        Me.ToolTips.SetToolTip(Me.DiscardButton, "Cancel")
        Me.DiscardButton.UseVisualStyleBackColor = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SaveButton)
        Me.ButtonPanel.Controls.Add(Me.DiscardButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(15, 919)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(1061, 47)
        Me.ButtonPanel.TabIndex = 39
        '
        'MainPanel
        '
        Me.MainPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MainPanel.BackColor = System.Drawing.Color.Turquoise
        Me.MainPanel.Controls.Add(Me.SensitivitySelector)
        Me.MainPanel.Controls.Add(Me.DatePanel)
        Me.MainPanel.Controls.Add(Me.SubjectLabel)
        Me.MainPanel.Controls.Add(Me.YearlyPanel)
        Me.MainPanel.Controls.Add(Me.LocationLabel)
        Me.MainPanel.Controls.Add(Me.MonthlyPanel)
        Me.MainPanel.Controls.Add(Me.NotesLabel)
        Me.MainPanel.Controls.Add(Me.WeeklyPanel)
        Me.MainPanel.Controls.Add(Me.RecurrenceGroup)
        Me.MainPanel.Controls.Add(Me.DailyPanel)
        Me.MainPanel.Controls.Add(Me.ReminderGroup)
        Me.MainPanel.Controls.Add(Me.CalendarCombo)
        Me.MainPanel.Controls.Add(Me.CalendarLabel)
        Me.MainPanel.Controls.Add(Me.NotesText)
        Me.MainPanel.Controls.Add(Me.SubjectText)
        Me.MainPanel.Controls.Add(Me.LocationText)
        Me.MainPanel.Controls.Add(Me.RangeGroup)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainPanel.Location = New System.Drawing.Point(15, 15)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1061, 859)
        Me.MainPanel.TabIndex = 40
        '
        'FocusTimer
        '
        '
        'SensitivitySelector
        '
        Me.SensitivitySelector.Location = New System.Drawing.Point(625, 339)
        Me.SensitivitySelector.Name = "SensitivitySelector"
        Me.SensitivitySelector.Size = New System.Drawing.Size(326, 32)
        Me.SensitivitySelector.TabIndex = 39
        '
        'EventEditForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Turquoise
        Me.ClientSize = New System.Drawing.Size(1091, 981)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(2000, 1000)
        Me.MinimumSize = New System.Drawing.Size(50, 560)
        Me.Name = "EventEditForm2"
        Me.Padding = New System.Windows.Forms.Padding(15)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Event"
        Me.RecurrenceGroup.ResumeLayout(False)
        Me.RecurrenceGroup.PerformLayout()
        Me.ReminderGroup.ResumeLayout(False)
        Me.ReminderGroup.PerformLayout()
        Me.RangeGroup.ResumeLayout(False)
        Me.RangeGroup.PerformLayout()
        CType(Me.OccurrenceCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DatePanel.ResumeLayout(False)
        Me.DatePanel.PerformLayout()
        Me.TimePanel.ResumeLayout(False)
        Me.TimePanel.PerformLayout()
        CType(Me.DurationDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DailyPanel.ResumeLayout(False)
        Me.DailyPanel.PerformLayout()
        CType(Me.DailyInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WeeklyPanel.ResumeLayout(False)
        Me.WeeklyPanel.PerformLayout()
        CType(Me.WeeklyInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthlyPanel.ResumeLayout(False)
        Me.MonthlyPanel.PerformLayout()
        CType(Me.MonthlyWeekdayInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonthlyDayInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.YearlyPanel.ResumeLayout(False)
        Me.YearlyPanel.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents EndLabel As System.Windows.Forms.Label
    Friend WithEvents DiscardButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SubjectLabel As System.Windows.Forms.Label
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents RecurrenceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NoRecurrenceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents YearlyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MonthlyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WeeklyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DailyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ReminderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlarmCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ReminderCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CalendarLabel As System.Windows.Forms.Label
    Friend WithEvents RangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RangeToLabel As System.Windows.Forms.Label
    Friend WithEvents RangeFromLabel As System.Windows.Forms.Label
    Friend WithEvents EndDateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AfterCountRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NoEndDateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RangeStartPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents RangeEndPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SubjectText As System.Windows.Forms.TextBox
    Friend WithEvents LocationText As System.Windows.Forms.TextBox
    Friend WithEvents NotesText As System.Windows.Forms.TextBox
    Friend WithEvents CalendarCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DatePanel As System.Windows.Forms.Panel
    Friend WithEvents DurationDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents DurationLabel As System.Windows.Forms.Label
    Friend WithEvents DurationDaysHint As System.Windows.Forms.Label
    Friend WithEvents OccurrenceCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents DailyPanel As System.Windows.Forms.Panel
    Friend WithEvents DailyInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents WorkdaysRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EveryDaysRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DaysLabel As System.Windows.Forms.Label
    Friend WithEvents WeeklyPanel As System.Windows.Forms.Panel
    Friend WithEvents WeeklyInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents WeekOnLabel As System.Windows.Forms.Label
    Friend WithEvents FridayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ThursdayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents WednesdayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TuesdayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MondayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SundayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents EveryWeeksLabel As System.Windows.Forms.Label
    Friend WithEvents SaturdayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MonthlyPanel As System.Windows.Forms.Panel
    Friend WithEvents MonthlyWeekdayInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents MonthlyDayInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents WeekdayMonthsLabel As System.Windows.Forms.Label
    Friend WithEvents EveryMonthsLabel As System.Windows.Forms.Label
    Friend WithEvents MonthlyDayOfWeekCombo As System.Windows.Forms.ComboBox
    Friend WithEvents MonthlyWeekCombo As System.Windows.Forms.ComboBox
    Friend WithEvents MonthlyWeekdayRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MonthlyDayRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MonthsLabel As System.Windows.Forms.Label
    Friend WithEvents YearlyPanel As System.Windows.Forms.Panel
    Friend WithEvents YearlyMonthCombo As System.Windows.Forms.ComboBox
    Friend WithEvents YearlyDayOfWeekCombo As System.Windows.Forms.ComboBox
    Friend WithEvents YearlyWeekCombo As System.Windows.Forms.ComboBox
    Friend WithEvents YearlyWeekdayRadio As System.Windows.Forms.RadioButton
    Friend WithEvents YearlyDateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OfLabel As System.Windows.Forms.Label
    Friend WithEvents TimePanel As System.Windows.Forms.Panel
    Friend WithEvents DurationTimeHint As System.Windows.Forms.Label
    Friend WithEvents StartTimeHint As System.Windows.Forms.Label
    Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AllDayCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DurationTime As System.Windows.Forms.DomainUpDown
    Friend WithEvents OccurrencesLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents FocusTimer As System.Windows.Forms.Timer
    Friend WithEvents SensitivitySelector As SensitivityPicker
End Class
