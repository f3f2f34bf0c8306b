<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskEditForm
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
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.TaskTextBox = New System.Windows.Forms.TextBox()
        Me.TaskLabel = New System.Windows.Forms.Label()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.DueDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CompletedDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DueDateLabel = New System.Windows.Forms.Label()
        Me.CompletedLabel = New System.Windows.Forms.Label()
        Me.PriorityGroupBox = New System.Windows.Forms.GroupBox()
        Me.LowRadioButton = New System.Windows.Forms.RadioButton()
        Me.NormalRadioButton = New System.Windows.Forms.RadioButton()
        Me.HighRadioButton = New System.Windows.Forms.RadioButton()
        Me.DueDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.CompletedCheckBox = New System.Windows.Forms.CheckBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ProgressMeter = New Global.Dralano.SensitivityPicker()
        Me.PriorityGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'CategoryLabel
        '
        Me.CategoryLabel.BackColor = System.Drawing.Color.Transparent
        Me.CategoryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.ForeColor = System.Drawing.Color.Blue
        Me.CategoryLabel.Location = New System.Drawing.Point(134, 27)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryLabel.Size = New System.Drawing.Size(288, 21)
        Me.CategoryLabel.TabIndex = 29
        Me.CategoryLabel.Text = "Category"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaskTextBox
        '
        Me.TaskTextBox.AcceptsReturn = True
        Me.TaskTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TaskTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TaskTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TaskTextBox.Location = New System.Drawing.Point(183, 75)
        Me.TaskTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TaskTextBox.MaxLength = 0
        Me.TaskTextBox.Name = "TaskTextBox"
        Me.TaskTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TaskTextBox.Size = New System.Drawing.Size(519, 29)
        Me.TaskTextBox.TabIndex = 0
        '
        'TaskLabel
        '
        Me.TaskLabel.BackColor = System.Drawing.Color.Transparent
        Me.TaskLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TaskLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaskLabel.ForeColor = System.Drawing.Color.Blue
        Me.TaskLabel.Location = New System.Drawing.Point(23, 75)
        Me.TaskLabel.Name = "TaskLabel"
        Me.TaskLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TaskLabel.Size = New System.Drawing.Size(154, 28)
        Me.TaskLabel.TabIndex = 30
        Me.TaskLabel.Text = "Task:"
        Me.TaskLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NoteTextBox
        '
        Me.NoteTextBox.AcceptsReturn = True
        Me.NoteTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.NoteTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NoteTextBox.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NoteTextBox.Location = New System.Drawing.Point(330, 177)
        Me.NoteTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NoteTextBox.MaxLength = 0
        Me.NoteTextBox.Multiline = True
        Me.NoteTextBox.Name = "NoteTextBox"
        Me.NoteTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteTextBox.Size = New System.Drawing.Size(372, 235)
        Me.NoteTextBox.TabIndex = 5
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.NoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoteLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.Blue
        Me.NoteLabel.Location = New System.Drawing.Point(326, 152)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel.Size = New System.Drawing.Size(51, 21)
        Me.NoteLabel.TabIndex = 32
        Me.NoteLabel.Text = "Note:"
        '
        'DueDatePicker
        '
        Me.DueDatePicker.Checked = False
        Me.DueDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DueDatePicker.Location = New System.Drawing.Point(159, 354)
        Me.DueDatePicker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DueDatePicker.Name = "DueDatePicker"
        Me.DueDatePicker.Size = New System.Drawing.Size(128, 26)
        Me.DueDatePicker.TabIndex = 3
        Me.DueDatePicker.Value = New Date(2015, 9, 1, 9, 28, 0, 0)
        Me.DueDatePicker.Visible = False
        '
        'CompletedDatePicker
        '
        Me.CompletedDatePicker.Checked = False
        Me.CompletedDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.CompletedDatePicker.Location = New System.Drawing.Point(159, 420)
        Me.CompletedDatePicker.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CompletedDatePicker.Name = "CompletedDatePicker"
        Me.CompletedDatePicker.Size = New System.Drawing.Size(128, 26)
        Me.CompletedDatePicker.TabIndex = 4
        Me.CompletedDatePicker.Visible = False
        '
        'DueDateLabel
        '
        Me.DueDateLabel.AutoSize = True
        Me.DueDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.DueDateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DueDateLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DueDateLabel.ForeColor = System.Drawing.Color.Blue
        Me.DueDateLabel.Location = New System.Drawing.Point(53, 327)
        Me.DueDateLabel.Name = "DueDateLabel"
        Me.DueDateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DueDateLabel.Size = New System.Drawing.Size(87, 21)
        Me.DueDateLabel.TabIndex = 35
        Me.DueDateLabel.Text = "Due Date:"
        Me.DueDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CompletedLabel
        '
        Me.CompletedLabel.AutoSize = True
        Me.CompletedLabel.BackColor = System.Drawing.Color.Transparent
        Me.CompletedLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CompletedLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompletedLabel.ForeColor = System.Drawing.Color.Blue
        Me.CompletedLabel.Location = New System.Drawing.Point(53, 394)
        Me.CompletedLabel.Name = "CompletedLabel"
        Me.CompletedLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CompletedLabel.Size = New System.Drawing.Size(95, 21)
        Me.CompletedLabel.TabIndex = 36
        Me.CompletedLabel.Text = "Completed:"
        Me.CompletedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PriorityGroupBox
        '
        Me.PriorityGroupBox.Controls.Add(Me.LowRadioButton)
        Me.PriorityGroupBox.Controls.Add(Me.NormalRadioButton)
        Me.PriorityGroupBox.Controls.Add(Me.HighRadioButton)
        Me.PriorityGroupBox.ForeColor = System.Drawing.Color.Blue
        Me.PriorityGroupBox.Location = New System.Drawing.Point(41, 138)
        Me.PriorityGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PriorityGroupBox.Name = "PriorityGroupBox"
        Me.PriorityGroupBox.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PriorityGroupBox.Size = New System.Drawing.Size(214, 149)
        Me.PriorityGroupBox.TabIndex = 2
        Me.PriorityGroupBox.TabStop = False
        Me.PriorityGroupBox.Text = "Priority"
        '
        'LowRadioButton
        '
        Me.LowRadioButton.AutoSize = True
        Me.LowRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LowRadioButton.Location = New System.Drawing.Point(61, 109)
        Me.LowRadioButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LowRadioButton.Name = "LowRadioButton"
        Me.LowRadioButton.Size = New System.Drawing.Size(63, 24)
        Me.LowRadioButton.TabIndex = 2
        Me.LowRadioButton.Text = "Low"
        Me.LowRadioButton.UseVisualStyleBackColor = True
        '
        'NormalRadioButton
        '
        Me.NormalRadioButton.AutoSize = True
        Me.NormalRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NormalRadioButton.Location = New System.Drawing.Point(61, 75)
        Me.NormalRadioButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NormalRadioButton.Name = "NormalRadioButton"
        Me.NormalRadioButton.Size = New System.Drawing.Size(84, 24)
        Me.NormalRadioButton.TabIndex = 1
        Me.NormalRadioButton.Text = "Normal"
        Me.NormalRadioButton.UseVisualStyleBackColor = True
        '
        'HighRadioButton
        '
        Me.HighRadioButton.AutoSize = True
        Me.HighRadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HighRadioButton.Location = New System.Drawing.Point(61, 41)
        Me.HighRadioButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.HighRadioButton.Name = "HighRadioButton"
        Me.HighRadioButton.Size = New System.Drawing.Size(67, 24)
        Me.HighRadioButton.TabIndex = 0
        Me.HighRadioButton.Text = "High"
        Me.HighRadioButton.UseVisualStyleBackColor = True
        '
        'DueDateCheckBox
        '
        Me.DueDateCheckBox.AutoSize = True
        Me.DueDateCheckBox.Location = New System.Drawing.Point(132, 357)
        Me.DueDateCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DueDateCheckBox.Name = "DueDateCheckBox"
        Me.DueDateCheckBox.Size = New System.Drawing.Size(22, 21)
        Me.DueDateCheckBox.TabIndex = 37
        Me.DueDateCheckBox.UseVisualStyleBackColor = True
        '
        'CompletedCheckBox
        '
        Me.CompletedCheckBox.AutoSize = True
        Me.CompletedCheckBox.Location = New System.Drawing.Point(132, 422)
        Me.CompletedCheckBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CompletedCheckBox.Name = "CompletedCheckBox"
        Me.CompletedCheckBox.Size = New System.Drawing.Size(22, 21)
        Me.CompletedCheckBox.TabIndex = 38
        Me.CompletedCheckBox.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.SystemColors.Control
        Me.BrowseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseButton.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseButton.Location = New System.Drawing.Point(673, 112)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowseButton.Size = New System.Drawing.Size(28, 31)
        Me.BrowseButton.TabIndex = 40
        Me.BrowseButton.Text = "..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        Me.BrowseButton.Visible = False
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CategoryComboBox.Location = New System.Drawing.Point(438, 24)
        Me.CategoryComboBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CategoryComboBox.Name = "CategoryComboBox"
        Me.CategoryComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryComboBox.Size = New System.Drawing.Size(263, 29)
        Me.CategoryComboBox.TabIndex = 39
        '
        'SaveButton
        '
        Me.SaveButton.AutoSize = True
        Me.SaveButton.BackColor = System.Drawing.Color.Transparent
        Me.SaveButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.Color.Green
        Me.SaveButton.Location = New System.Drawing.Point(655, 477)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveButton.Size = New System.Drawing.Size(59, 52)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = "✓"
        Me.HintProvider.SetToolTip(Me.SaveButton, "Save")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.AutoSize = True
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(17, 483)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(55, 46)
        Me.CancelButton.TabIndex = 11
        Me.CancelButton.Text = "🞨"
        Me.HintProvider.SetToolTip(Me.CancelButton, "Cancel")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ProgressMeter
        '
        Me.ProgressMeter.Location = New System.Drawing.Point(330, 420)
        Me.ProgressMeter.Name = "ProgressMeter"
        Me.ProgressMeter.Size = New System.Drawing.Size(250, 32)
        Me.ProgressMeter.TabIndex = 47
        '
        'TaskEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.ClientSize = New System.Drawing.Size(730, 535)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressMeter)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.CategoryComboBox)
        Me.Controls.Add(Me.CompletedCheckBox)
        Me.Controls.Add(Me.DueDateCheckBox)
        Me.Controls.Add(Me.CategoryLabel)
        Me.Controls.Add(Me.PriorityGroupBox)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.CompletedLabel)
        Me.Controls.Add(Me.DueDateLabel)
        Me.Controls.Add(Me.CompletedDatePicker)
        Me.Controls.Add(Me.DueDatePicker)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.TaskTextBox)
        Me.Controls.Add(Me.TaskLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "TaskEditForm"
        Me.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Task"
        Me.PriorityGroupBox.ResumeLayout(False)
        Me.PriorityGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CategoryLabel As Label
    Public WithEvents TaskTextBox As TextBox
    Public WithEvents TaskLabel As Label
    Public WithEvents NoteTextBox As TextBox
    Public WithEvents NoteLabel As Label
    Friend WithEvents DueDatePicker As DateTimePicker
    Friend WithEvents CompletedDatePicker As DateTimePicker
    Public WithEvents DueDateLabel As Label
    Public WithEvents CompletedLabel As Label
    Public WithEvents SaveButton As Button
    Public WithEvents CancelButton As Button
    Friend WithEvents PriorityGroupBox As GroupBox
    Friend WithEvents LowRadioButton As RadioButton
    Friend WithEvents NormalRadioButton As RadioButton
    Friend WithEvents HighRadioButton As RadioButton
    Friend WithEvents DueDateCheckBox As CheckBox
    Friend WithEvents CompletedCheckBox As CheckBox
    Public WithEvents BrowseButton As Button
    Public WithEvents CategoryComboBox As ComboBox
    Friend WithEvents HintProvider As ToolTip
    Friend WithEvents ProgressMeter As SensitivityPicker
End Class
