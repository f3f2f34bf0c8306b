<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordGeneratorForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.PasswordBox = New System.Windows.Forms.TextBox()
        Me.nudLen = New System.Windows.Forms.NumericUpDown()
        Me.labLength = New System.Windows.Forms.Label()
        Me.UpperCaseCheck = New System.Windows.Forms.CheckBox()
        Me.LowerCaseCheck = New System.Windows.Forms.CheckBox()
        Me.SpecialCharsCheck = New System.Windows.Forms.CheckBox()
        Me.NumericCheck = New System.Windows.Forms.CheckBox()
        Me.txtFont = New System.Windows.Forms.TextBox()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.CancelButton = New System.Windows.Forms.Button()
        CType(Me.nudLen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CreateButton
        '
        Me.CreateButton.Location = New System.Drawing.Point(366, 21)
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.Size = New System.Drawing.Size(212, 58)
        Me.CreateButton.TabIndex = 1
        Me.CreateButton.Text = "Create password"
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'PasswordBox
        '
        Me.PasswordBox.Font = New System.Drawing.Font("Consolas", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordBox.Location = New System.Drawing.Point(277, 94)
        Me.PasswordBox.Name = "PasswordBox"
        Me.PasswordBox.Size = New System.Drawing.Size(377, 40)
        Me.PasswordBox.TabIndex = 2
        Me.PasswordBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLen
        '
        Me.nudLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLen.Location = New System.Drawing.Point(101, 17)
        Me.nudLen.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudLen.Name = "nudLen"
        Me.nudLen.Size = New System.Drawing.Size(71, 30)
        Me.nudLen.TabIndex = 3
        Me.nudLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLen.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'labLength
        '
        Me.labLength.AutoSize = True
        Me.labLength.Location = New System.Drawing.Point(20, 23)
        Me.labLength.Name = "labLength"
        Me.labLength.Size = New System.Drawing.Size(59, 20)
        Me.labLength.TabIndex = 4
        Me.labLength.Text = "Length"
        '
        'UpperCaseCheck
        '
        Me.UpperCaseCheck.AutoSize = True
        Me.UpperCaseCheck.Checked = True
        Me.UpperCaseCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UpperCaseCheck.Location = New System.Drawing.Point(24, 76)
        Me.UpperCaseCheck.Name = "UpperCaseCheck"
        Me.UpperCaseCheck.Size = New System.Drawing.Size(120, 24)
        Me.UpperCaseCheck.TabIndex = 5
        Me.UpperCaseCheck.Text = "Upper Case"
        Me.UpperCaseCheck.UseVisualStyleBackColor = True
        '
        'LowerCaseCheck
        '
        Me.LowerCaseCheck.AutoSize = True
        Me.LowerCaseCheck.Checked = True
        Me.LowerCaseCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LowerCaseCheck.Location = New System.Drawing.Point(24, 106)
        Me.LowerCaseCheck.Name = "LowerCaseCheck"
        Me.LowerCaseCheck.Size = New System.Drawing.Size(119, 24)
        Me.LowerCaseCheck.TabIndex = 6
        Me.LowerCaseCheck.Text = "Lower Case"
        Me.LowerCaseCheck.UseVisualStyleBackColor = True
        '
        'SpecialCharsCheck
        '
        Me.SpecialCharsCheck.AutoSize = True
        Me.SpecialCharsCheck.Checked = True
        Me.SpecialCharsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SpecialCharsCheck.Location = New System.Drawing.Point(24, 166)
        Me.SpecialCharsCheck.Name = "SpecialCharsCheck"
        Me.SpecialCharsCheck.Size = New System.Drawing.Size(131, 24)
        Me.SpecialCharsCheck.TabIndex = 7
        Me.SpecialCharsCheck.Text = "Special Signs"
        Me.SpecialCharsCheck.UseVisualStyleBackColor = True
        '
        'NumericCheck
        '
        Me.NumericCheck.AutoSize = True
        Me.NumericCheck.Checked = True
        Me.NumericCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NumericCheck.Location = New System.Drawing.Point(24, 136)
        Me.NumericCheck.Name = "NumericCheck"
        Me.NumericCheck.Size = New System.Drawing.Size(93, 24)
        Me.NumericCheck.TabIndex = 8
        Me.NumericCheck.Text = "Numeric"
        Me.NumericCheck.UseVisualStyleBackColor = True
        '
        'txtFont
        '
        Me.txtFont.BackColor = System.Drawing.SystemColors.Control
        Me.txtFont.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFont.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFont.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtFont.Location = New System.Drawing.Point(339, 140)
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Size = New System.Drawing.Size(239, 29)
        Me.txtFont.TabIndex = 9
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ConfirmButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ConfirmButton.FlatAppearance.BorderSize = 0
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.ConfirmButton.Location = New System.Drawing.Point(624, 0)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(58, 54)
        Me.ConfirmButton.TabIndex = 29
        Me.ConfirmButton.Text = "✓"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Controls.Add(Me.ConfirmButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 209)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(682, 54)
        Me.ButtonPanel.TabIndex = 30
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.CancelButton.Location = New System.Drawing.Point(0, 0)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(62, 54)
        Me.CancelButton.TabIndex = 30
        Me.CancelButton.Text = "🞨"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'PasswordGeneratorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Pink
        Me.ClientSize = New System.Drawing.Size(682, 263)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.txtFont)
        Me.Controls.Add(Me.NumericCheck)
        Me.Controls.Add(Me.SpecialCharsCheck)
        Me.Controls.Add(Me.LowerCaseCheck)
        Me.Controls.Add(Me.UpperCaseCheck)
        Me.Controls.Add(Me.labLength)
        Me.Controls.Add(Me.nudLen)
        Me.Controls.Add(Me.PasswordBox)
        Me.Controls.Add(Me.CreateButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "PasswordGeneratorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create password"
        CType(Me.nudLen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CreateButton As Button
    Friend WithEvents PasswordBox As TextBox
    Friend WithEvents nudLen As NumericUpDown
    Friend WithEvents labLength As Label
    Friend WithEvents UpperCaseCheck As CheckBox
    Friend WithEvents LowerCaseCheck As CheckBox
    Friend WithEvents SpecialCharsCheck As CheckBox
    Friend WithEvents NumericCheck As CheckBox
    Friend WithEvents txtFont As TextBox
    Friend WithEvents ConfirmButton As Button
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents CancelButton As Button
End Class
