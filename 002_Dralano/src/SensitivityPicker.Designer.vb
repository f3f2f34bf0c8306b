<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SensitivityPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.SensitivityLabel = New System.Windows.Forms.Label()
        Me.UsersRadio = New System.Windows.Forms.RadioButton()
        Me.CrownRadio = New System.Windows.Forms.RadioButton()
        Me.CrossedEyeRadio = New System.Windows.Forms.RadioButton()
        Me.EyeRadio = New System.Windows.Forms.RadioButton()
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'SensitivityLabel
        '
        Me.SensitivityLabel.BackColor = System.Drawing.Color.Transparent
        Me.SensitivityLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensitivityLabel.ForeColor = System.Drawing.Color.Blue
        Me.SensitivityLabel.Location = New System.Drawing.Point(0, 0)
        Me.SensitivityLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SensitivityLabel.Name = "SensitivityLabel"
        Me.SensitivityLabel.Size = New System.Drawing.Size(180, 32)
        Me.SensitivityLabel.TabIndex = 39
        Me.SensitivityLabel.Text = "Sensitivity:"
        Me.SensitivityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UsersRadio
        '
        Me.UsersRadio.Appearance = System.Windows.Forms.Appearance.Button
        Me.UsersRadio.FlatAppearance.BorderSize = 0
        Me.UsersRadio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.UsersRadio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UsersRadio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UsersRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UsersRadio.Image = My.Resources.Resources._16users_alt
        Me.UsersRadio.Location = New System.Drawing.Point(294, 0)
        Me.UsersRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.UsersRadio.Name = "UsersRadio"
        Me.UsersRadio.Size = New System.Drawing.Size(32, 32)
        Me.UsersRadio.TabIndex = 43
        Me.UsersRadio.Tag = "3"
        Me.UsersRadio.UseVisualStyleBackColor = True
        '
        'CrownRadio
        '
        Me.CrownRadio.Appearance = System.Windows.Forms.Appearance.Button
        Me.CrownRadio.FlatAppearance.BorderSize = 0
        Me.CrownRadio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.CrownRadio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CrownRadio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CrownRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CrownRadio.Image = My.Resources.Resources._16crown
        Me.CrownRadio.Location = New System.Drawing.Point(256, 0)
        Me.CrownRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.CrownRadio.Name = "CrownRadio"
        Me.CrownRadio.Size = New System.Drawing.Size(32, 32)
        Me.CrownRadio.TabIndex = 42
        Me.CrownRadio.Tag = "2"
        Me.CrownRadio.UseVisualStyleBackColor = True
        '
        'CrossedEyeRadio
        '
        Me.CrossedEyeRadio.Appearance = System.Windows.Forms.Appearance.Button
        Me.CrossedEyeRadio.FlatAppearance.BorderSize = 0
        Me.CrossedEyeRadio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.CrossedEyeRadio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CrossedEyeRadio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CrossedEyeRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CrossedEyeRadio.ForeColor = System.Drawing.Color.Red
        Me.CrossedEyeRadio.Image = My.Resources.Resources._16crossed_eye
        Me.CrossedEyeRadio.Location = New System.Drawing.Point(218, 0)
        Me.CrossedEyeRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.CrossedEyeRadio.Name = "CrossedEyeRadio"
        Me.CrossedEyeRadio.Size = New System.Drawing.Size(32, 32)
        Me.CrossedEyeRadio.TabIndex = 41
        Me.CrossedEyeRadio.Tag = "1"
        Me.CrossedEyeRadio.UseVisualStyleBackColor = True
        '
        'EyeRadio
        '
        Me.EyeRadio.Appearance = System.Windows.Forms.Appearance.Button
        Me.EyeRadio.Checked = True
        Me.EyeRadio.FlatAppearance.BorderSize = 0
        Me.EyeRadio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Yellow
        Me.EyeRadio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.EyeRadio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EyeRadio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EyeRadio.Image = My.Resources.Resources._16eye
        Me.EyeRadio.Location = New System.Drawing.Point(180, 0)
        Me.EyeRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.EyeRadio.Name = "EyeRadio"
        Me.EyeRadio.Size = New System.Drawing.Size(32, 32)
        Me.EyeRadio.TabIndex = 40
        Me.EyeRadio.TabStop = True
        Me.EyeRadio.Tag = "0"
        Me.EyeRadio.UseVisualStyleBackColor = True
        '
        'SensitivityPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UsersRadio)
        Me.Controls.Add(Me.CrownRadio)
        Me.Controls.Add(Me.CrossedEyeRadio)
        Me.Controls.Add(Me.EyeRadio)
        Me.Controls.Add(Me.SensitivityLabel)
        Me.Name = "SensitivityPicker"
        Me.Size = New System.Drawing.Size(326, 32)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SensitivityLabel As System.Windows.Forms.Label
    Friend WithEvents UsersRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CrownRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CrossedEyeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EyeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents HelpTips As ToolTip
End Class
