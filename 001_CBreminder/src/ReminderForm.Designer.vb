<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class ReminderForm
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
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.WarningPicture = New System.Windows.Forms.PictureBox()
        Me.SnoozeButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.WarningPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(291, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(190, 44)
        Me.TitleLabel.TabIndex = 2
        Me.TitleLabel.Text = "Reminder"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MessageLabel
        '
        Me.MessageLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Verdana", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MessageLabel.Location = New System.Drawing.Point(157, 76)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(421, 34)
        Me.MessageLabel.TabIndex = 3
        Me.MessageLabel.Text = "Next allday event in 2 days:"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateLabel
        '
        Me.DateLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("Verdana", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateLabel.Location = New System.Drawing.Point(157, 123)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(312, 34)
        Me.DateLabel.TabIndex = 4
        Me.DateLabel.Text = "Monday, 01-01-2010"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WarningPicture
        '
        Me.WarningPicture.BackgroundImage = My.Resources.Resources.exclam50x133
        Me.WarningPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.WarningPicture.InitialImage = Nothing
        Me.WarningPicture.Location = New System.Drawing.Point(46, 76)
        Me.WarningPicture.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.WarningPicture.Name = "WarningPicture"
        Me.WarningPicture.Size = New System.Drawing.Size(76, 142)
        Me.WarningPicture.TabIndex = 5
        Me.WarningPicture.TabStop = False
        Me.WarningPicture.Visible = False
        '
        'SnoozeButton
        '
        Me.SnoozeButton.BackgroundImage = My.Resources.Resources.snooze48
        Me.SnoozeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SnoozeButton.FlatAppearance.BorderSize = 0
        Me.SnoozeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SnoozeButton.Location = New System.Drawing.Point(759, 208)
        Me.SnoozeButton.Name = "SnoozeButton"
        Me.SnoozeButton.Size = New System.Drawing.Size(45, 40)
        Me.SnoozeButton.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.SnoozeButton, "Snooze")
        Me.SnoozeButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.BackgroundImage = My.Resources.Resources.cancel24
        Me.CancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Location = New System.Drawing.Point(759, 12)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(45, 40)
        Me.CancelButton.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.CancelButton, "Cancel Alarm")
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ReminderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.BackgroundImage = My.Resources.Resources.cbb75x64i
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(816, 260)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SnoozeButton)
        Me.Controls.Add(Me.WarningPicture)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReminderForm"
        Me.Text = "Reminder"
        CType(Me.WarningPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents WarningPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SnoozeButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
