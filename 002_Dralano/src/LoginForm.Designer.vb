<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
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
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.DatabaseLabel = New System.Windows.Forms.Label()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.StrengthBar = New System.Windows.Forms.Label()
        Me.StrengthTrack = New System.Windows.Forms.Label()
        Me.PasswordBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.ShowPasswordCheckBox = New System.Windows.Forms.CheckBox()
        Me.UsernameBox = New System.Windows.Forms.TextBox()
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.StrengthValueLabel = New System.Windows.Forms.Label()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitlePanel = New System.Windows.Forms.Panel()
        Me.PathPanel = New System.Windows.Forms.Panel()
        Me.UsernamePanel = New System.Windows.Forms.Panel()
        Me.UserPanel = New System.Windows.Forms.Panel()
        Me.UserComboBox = New System.Windows.Forms.ComboBox()
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.PasswordPanel = New System.Windows.Forms.Panel()
        Me.ConfirmPanel = New System.Windows.Forms.Panel()
        Me.ConfirmBox = New System.Windows.Forms.TextBox()
        Me.ConfirmLabel = New System.Windows.Forms.Label()
        Me.panPWshow = New System.Windows.Forms.Panel()
        Me.StrengthPanel = New System.Windows.Forms.Panel()
        Me.SpacerPanel = New System.Windows.Forms.Panel()
        Me.FocusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonPanel.SuspendLayout()
        Me.TitlePanel.SuspendLayout()
        Me.PathPanel.SuspendLayout()
        Me.UsernamePanel.SuspendLayout()
        Me.UserPanel.SuspendLayout()
        Me.PasswordPanel.SuspendLayout()
        Me.ConfirmPanel.SuspendLayout()
        Me.panPWshow.SuspendLayout()
        Me.StrengthPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.OkButton)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(30, 579)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(615, 51)
        Me.ButtonPanel.TabIndex = 34
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(557, 0)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(58, 51)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "✓"
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.Transparent
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(0, 0)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(55, 51)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "🞨"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'DatabaseLabel
        '
        Me.DatabaseLabel.AutoSize = True
        Me.DatabaseLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseLabel.Location = New System.Drawing.Point(4, 3)
        Me.DatabaseLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DatabaseLabel.Name = "DatabaseLabel"
        Me.DatabaseLabel.Size = New System.Drawing.Size(87, 21)
        Me.DatabaseLabel.TabIndex = 35
        Me.DatabaseLabel.Text = "Database"
        Me.DatabaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PathLabel
        '
        Me.PathLabel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.PathLabel.Location = New System.Drawing.Point(23, 32)
        Me.PathLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(596, 37)
        Me.PathLabel.TabIndex = 36
        Me.PathLabel.Text = "Path:"
        '
        'StrengthBar
        '
        Me.StrengthBar.BackColor = System.Drawing.Color.Red
        Me.StrengthBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StrengthBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StrengthBar.Location = New System.Drawing.Point(98, 3)
        Me.StrengthBar.Name = "StrengthBar"
        Me.StrengthBar.Size = New System.Drawing.Size(322, 20)
        Me.StrengthBar.TabIndex = 41
        Me.StrengthBar.Visible = False
        '
        'StrengthTrack
        '
        Me.StrengthTrack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StrengthTrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StrengthTrack.Location = New System.Drawing.Point(98, 3)
        Me.StrengthTrack.Name = "StrengthTrack"
        Me.StrengthTrack.Size = New System.Drawing.Size(446, 20)
        Me.StrengthTrack.TabIndex = 40
        Me.StrengthTrack.Visible = False
        '
        'PasswordBox
        '
        Me.PasswordBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PasswordBox.Location = New System.Drawing.Point(28, 33)
        Me.PasswordBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PasswordBox.Name = "PasswordBox"
        Me.PasswordBox.Size = New System.Drawing.Size(552, 30)
        Me.PasswordBox.TabIndex = 2
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.Location = New System.Drawing.Point(5, 4)
        Me.PasswordLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(89, 21)
        Me.PasswordLabel.TabIndex = 39
        Me.PasswordLabel.Text = "Password"
        '
        'ShowPasswordCheckBox
        '
        Me.ShowPasswordCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ShowPasswordCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowPasswordCheckBox.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ShowPasswordCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowPasswordCheckBox.Location = New System.Drawing.Point(118, 0)
        Me.ShowPasswordCheckBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ShowPasswordCheckBox.Name = "ShowPasswordCheckBox"
        Me.ShowPasswordCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowPasswordCheckBox.Size = New System.Drawing.Size(416, 25)
        Me.ShowPasswordCheckBox.TabIndex = 38
        Me.ShowPasswordCheckBox.Text = "Show Passphrase in clear"
        Me.ShowPasswordCheckBox.UseVisualStyleBackColor = False
        '
        'UsernameBox
        '
        Me.UsernameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.UsernameBox.Location = New System.Drawing.Point(28, 33)
        Me.UsernameBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.UsernameBox.Name = "UsernameBox"
        Me.UsernameBox.Size = New System.Drawing.Size(552, 30)
        Me.UsernameBox.TabIndex = 0
        '
        'UsernameLabel
        '
        Me.UsernameLabel.AutoSize = True
        Me.UsernameLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameLabel.Location = New System.Drawing.Point(5, 4)
        Me.UsernameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(92, 21)
        Me.UsernameLabel.TabIndex = 43
        Me.UsernameLabel.Text = "Username"
        '
        'StrengthValueLabel
        '
        Me.StrengthValueLabel.AutoSize = True
        Me.StrengthValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StrengthValueLabel.ForeColor = System.Drawing.Color.Red
        Me.StrengthValueLabel.Location = New System.Drawing.Point(172, 34)
        Me.StrengthValueLabel.Name = "StrengthValueLabel"
        Me.StrengthValueLabel.Size = New System.Drawing.Size(21, 22)
        Me.StrengthValueLabel.TabIndex = 44
        Me.StrengthValueLabel.Text = "0"
        Me.StrengthValueLabel.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(615, 50)
        Me.TitleLabel.TabIndex = 45
        Me.TitleLabel.Text = "Login"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TitlePanel
        '
        Me.TitlePanel.Controls.Add(Me.TitleLabel)
        Me.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitlePanel.Location = New System.Drawing.Point(30, 30)
        Me.TitlePanel.Name = "TitlePanel"
        Me.TitlePanel.Size = New System.Drawing.Size(615, 50)
        Me.TitlePanel.TabIndex = 46
        '
        'PathPanel
        '
        Me.PathPanel.Controls.Add(Me.DatabaseLabel)
        Me.PathPanel.Controls.Add(Me.PathLabel)
        Me.PathPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PathPanel.Location = New System.Drawing.Point(30, 80)
        Me.PathPanel.Name = "PathPanel"
        Me.PathPanel.Size = New System.Drawing.Size(615, 73)
        Me.PathPanel.TabIndex = 47
        '
        'UsernamePanel
        '
        Me.UsernamePanel.Controls.Add(Me.UsernameBox)
        Me.UsernamePanel.Controls.Add(Me.UsernameLabel)
        Me.UsernamePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.UsernamePanel.Location = New System.Drawing.Point(30, 153)
        Me.UsernamePanel.Name = "UsernamePanel"
        Me.UsernamePanel.Size = New System.Drawing.Size(615, 80)
        Me.UsernamePanel.TabIndex = 48
        Me.UsernamePanel.Visible = False
        '
        'UserPanel
        '
        Me.UserPanel.Controls.Add(Me.UserComboBox)
        Me.UserPanel.Controls.Add(Me.UserLabel)
        Me.UserPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserPanel.Location = New System.Drawing.Point(30, 233)
        Me.UserPanel.Name = "UserPanel"
        Me.UserPanel.Size = New System.Drawing.Size(615, 80)
        Me.UserPanel.TabIndex = 49
        '
        'UserComboBox
        '
        Me.UserComboBox.BackColor = System.Drawing.Color.White
        Me.UserComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserComboBox.FormattingEnabled = True
        Me.UserComboBox.Location = New System.Drawing.Point(28, 33)
        Me.UserComboBox.Name = "UserComboBox"
        Me.UserComboBox.Size = New System.Drawing.Size(552, 33)
        Me.UserComboBox.TabIndex = 1
        '
        'UserLabel
        '
        Me.UserLabel.AutoSize = True
        Me.UserLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserLabel.Location = New System.Drawing.Point(5, 4)
        Me.UserLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(92, 21)
        Me.UserLabel.TabIndex = 43
        Me.UserLabel.Text = "Username"
        '
        'PasswordPanel
        '
        Me.PasswordPanel.Controls.Add(Me.PasswordBox)
        Me.PasswordPanel.Controls.Add(Me.PasswordLabel)
        Me.PasswordPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.PasswordPanel.Location = New System.Drawing.Point(30, 313)
        Me.PasswordPanel.Name = "PasswordPanel"
        Me.PasswordPanel.Size = New System.Drawing.Size(615, 74)
        Me.PasswordPanel.TabIndex = 50
        '
        'ConfirmPanel
        '
        Me.ConfirmPanel.Controls.Add(Me.ConfirmBox)
        Me.ConfirmPanel.Controls.Add(Me.ConfirmLabel)
        Me.ConfirmPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConfirmPanel.Location = New System.Drawing.Point(30, 387)
        Me.ConfirmPanel.Name = "ConfirmPanel"
        Me.ConfirmPanel.Size = New System.Drawing.Size(615, 74)
        Me.ConfirmPanel.TabIndex = 51
        Me.ConfirmPanel.Visible = False
        '
        'ConfirmBox
        '
        Me.ConfirmBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmBox.Location = New System.Drawing.Point(28, 33)
        Me.ConfirmBox.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ConfirmBox.Name = "ConfirmBox"
        Me.ConfirmBox.Size = New System.Drawing.Size(552, 30)
        Me.ConfirmBox.TabIndex = 3
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.AutoSize = True
        Me.ConfirmLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmLabel.Location = New System.Drawing.Point(5, 4)
        Me.ConfirmLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ConfirmLabel.Name = "ConfirmLabel"
        Me.ConfirmLabel.Size = New System.Drawing.Size(156, 21)
        Me.ConfirmLabel.TabIndex = 39
        Me.ConfirmLabel.Text = "Confirm Password"
        '
        'panPWshow
        '
        Me.panPWshow.Controls.Add(Me.ShowPasswordCheckBox)
        Me.panPWshow.Dock = System.Windows.Forms.DockStyle.Top
        Me.panPWshow.Location = New System.Drawing.Point(30, 461)
        Me.panPWshow.Name = "panPWshow"
        Me.panPWshow.Size = New System.Drawing.Size(615, 32)
        Me.panPWshow.TabIndex = 52
        '
        'StrengthPanel
        '
        Me.StrengthPanel.Controls.Add(Me.StrengthBar)
        Me.StrengthPanel.Controls.Add(Me.StrengthTrack)
        Me.StrengthPanel.Controls.Add(Me.StrengthValueLabel)
        Me.StrengthPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StrengthPanel.Location = New System.Drawing.Point(30, 493)
        Me.StrengthPanel.Name = "StrengthPanel"
        Me.StrengthPanel.Size = New System.Drawing.Size(615, 61)
        Me.StrengthPanel.TabIndex = 53
        '
        'SpacerPanel
        '
        Me.SpacerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpacerPanel.Location = New System.Drawing.Point(30, 554)
        Me.SpacerPanel.Name = "SpacerPanel"
        Me.SpacerPanel.Size = New System.Drawing.Size(615, 25)
        Me.SpacerPanel.TabIndex = 54
        Me.SpacerPanel.Visible = False
        '
        'FocusTimer
        '
        Me.FocusTimer.Interval = 50
        '
        'LoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(675, 660)
        Me.Controls.Add(Me.SpacerPanel)
        Me.Controls.Add(Me.StrengthPanel)
        Me.Controls.Add(Me.panPWshow)
        Me.Controls.Add(Me.ConfirmPanel)
        Me.Controls.Add(Me.PasswordPanel)
        Me.Controls.Add(Me.UserPanel)
        Me.Controls.Add(Me.UsernamePanel)
        Me.Controls.Add(Me.PathPanel)
        Me.Controls.Add(Me.TitlePanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "LoginForm"
        Me.Padding = New System.Windows.Forms.Padding(30)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LoginForm"
        Me.ButtonPanel.ResumeLayout(False)
        Me.TitlePanel.ResumeLayout(False)
        Me.PathPanel.ResumeLayout(False)
        Me.PathPanel.PerformLayout()
        Me.UsernamePanel.ResumeLayout(False)
        Me.UsernamePanel.PerformLayout()
        Me.UserPanel.ResumeLayout(False)
        Me.UserPanel.PerformLayout()
        Me.PasswordPanel.ResumeLayout(False)
        Me.PasswordPanel.PerformLayout()
        Me.ConfirmPanel.ResumeLayout(False)
        Me.ConfirmPanel.PerformLayout()
        Me.panPWshow.ResumeLayout(False)
        Me.StrengthPanel.ResumeLayout(False)
        Me.StrengthPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents OkButton As Button
    Friend WithEvents CloseButton As Button
    Friend WithEvents DatabaseLabel As Label
    Friend WithEvents PathLabel As Label
    Friend WithEvents StrengthBar As Label
    Friend WithEvents StrengthTrack As Label
    Friend WithEvents PasswordBox As TextBox
    Friend WithEvents PasswordLabel As Label
    Public WithEvents ShowPasswordCheckBox As CheckBox
    Friend WithEvents UsernameBox As TextBox
    Friend WithEvents UsernameLabel As Label
    Friend WithEvents StrengthValueLabel As Label
    Friend WithEvents Tips As ToolTip
    Friend WithEvents TitleLabel As Label
    Friend WithEvents TitlePanel As Panel
    Friend WithEvents PathPanel As Panel
    Friend WithEvents UsernamePanel As Panel
    Friend WithEvents UserPanel As Panel
    Friend WithEvents UserComboBox As ComboBox
    Friend WithEvents UserLabel As Label
    Friend WithEvents PasswordPanel As Panel
    Friend WithEvents ConfirmPanel As Panel
    Friend WithEvents ConfirmBox As TextBox
    Friend WithEvents ConfirmLabel As Label
    Friend WithEvents panPWshow As Panel
    Friend WithEvents StrengthPanel As Panel
    Friend WithEvents SpacerPanel As Panel
    Friend WithEvents FocusTimer As Timer
End Class
