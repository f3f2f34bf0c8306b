<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.LanguageLabel = New System.Windows.Forms.Label()
        Me.WakeTimeUpDown = New System.Windows.Forms.DomainUpDown()
        Me.AlarmTimeLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboLanguage
        '
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(201, 28)
        Me.cboLanguage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(206, 28)
        Me.cboLanguage.TabIndex = 4
        '
        'LanguageLabel
        '
        Me.LanguageLabel.AutoSize = True
        Me.LanguageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LanguageLabel.ForeColor = System.Drawing.Color.Blue
        Me.LanguageLabel.Location = New System.Drawing.Point(38, 31)
        Me.LanguageLabel.Name = "LanguageLabel"
        Me.LanguageLabel.Size = New System.Drawing.Size(89, 20)
        Me.LanguageLabel.TabIndex = 3
        Me.LanguageLabel.Text = "Language"
        '
        'WakeTimeUpDown
        '
        Me.WakeTimeUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WakeTimeUpDown.Location = New System.Drawing.Point(190, 120)
        Me.WakeTimeUpDown.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WakeTimeUpDown.Name = "WakeTimeUpDown"
        Me.WakeTimeUpDown.Size = New System.Drawing.Size(91, 31)
        Me.WakeTimeUpDown.TabIndex = 38
        Me.WakeTimeUpDown.Text = "08:00"
        Me.WakeTimeUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmTimeLabel
        '
        Me.AlarmTimeLabel.AutoSize = True
        Me.AlarmTimeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.AlarmTimeLabel.ForeColor = System.Drawing.Color.Blue
        Me.AlarmTimeLabel.Location = New System.Drawing.Point(152, 95)
        Me.AlarmTimeLabel.Name = "AlarmTimeLabel"
        Me.AlarmTimeLabel.Size = New System.Drawing.Size(193, 20)
        Me.AlarmTimeLabel.TabIndex = 37
        Me.AlarmTimeLabel.Text = "Alarm Time (allday events)"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CancelButton)
        Me.Panel1.Controls.Add(Me.OkButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 174)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(467, 53)
        Me.Panel1.TabIndex = 39
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton.BackgroundImage = My.Resources.Resources.cancel16
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Location = New System.Drawing.Point(13, 5)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(48, 40)
        Me.CancelButton.TabIndex = 23
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Transparent
        Me.OkButton.BackgroundImage = My.Resources.Resources.ok16green
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(407, 7)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(47, 40)
        Me.OkButton.TabIndex = 22
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 227)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.WakeTimeUpDown)
        Me.Controls.Add(Me.AlarmTimeLabel)
        Me.Controls.Add(Me.cboLanguage)
        Me.Controls.Add(Me.LanguageLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.Text = "Settings"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents LanguageLabel As System.Windows.Forms.Label
    Friend WithEvents WakeTimeUpDown As System.Windows.Forms.DomainUpDown
    Friend WithEvents AlarmTimeLabel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
End Class
