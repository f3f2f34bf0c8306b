<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PassphraseDialog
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
        Me.txtPassphrase = New System.Windows.Forms.TextBox()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.chkShowClear = New System.Windows.Forms.CheckBox()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.chkCheckStrength = New System.Windows.Forms.CheckBox()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.lblStrength = New System.Windows.Forms.Label()
        Me.lblStrengthFrame = New System.Windows.Forms.Label()
        Me.lblStrengthBar = New System.Windows.Forms.Label()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPassphrase
        '
        Me.txtPassphrase.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!)
        Me.txtPassphrase.Location = New System.Drawing.Point(46, 159)
        Me.txtPassphrase.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPassphrase.Name = "txtPassphrase"
        Me.txtPassphrase.Size = New System.Drawing.Size(553, 37)
        Me.txtPassphrase.TabIndex = 0
        '
        'lblPrompt
        '
        Me.lblPrompt.AutoSize = True
        Me.lblPrompt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrompt.Location = New System.Drawing.Point(42, 132)
        Me.lblPrompt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(151, 21)
        Me.lblPrompt.TabIndex = 24
        Me.lblPrompt.Text = "Insert Password"
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDatabase.Location = New System.Drawing.Point(285, 31)
        Me.lblDatabase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(90, 21)
        Me.lblDatabase.TabIndex = 22
        Me.lblDatabase.Text = "Database"
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPath
        '
        Me.lblPath.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblPath.Location = New System.Drawing.Point(42, 68)
        Me.lblPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(557, 51)
        Me.lblPath.TabIndex = 23
        Me.lblPath.Text = "Path:"
        '
        'chkShowClear
        '
        Me.chkShowClear.BackColor = System.Drawing.Color.Transparent
        Me.chkShowClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowClear.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkShowClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowClear.Location = New System.Drawing.Point(143, 200)
        Me.chkShowClear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShowClear.Name = "chkShowClear"
        Me.chkShowClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowClear.Size = New System.Drawing.Size(416, 25)
        Me.chkShowClear.TabIndex = 1
        Me.chkShowClear.Text = "Show Passphrase in clear"
        Me.chkShowClear.UseVisualStyleBackColor = False
        '
        'tmrMain
        '
        Me.tmrMain.Interval = 800
        '
        'chkCheckStrength
        '
        Me.chkCheckStrength.AutoSize = True
        Me.chkCheckStrength.Location = New System.Drawing.Point(617, 45)
        Me.chkCheckStrength.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCheckStrength.Name = "chkCheckStrength"
        Me.chkCheckStrength.Size = New System.Drawing.Size(22, 21)
        Me.chkCheckStrength.TabIndex = 26
        Me.chkCheckStrength.UseVisualStyleBackColor = True
        Me.chkCheckStrength.Visible = False
        '
        'chkConfirm
        '
        Me.chkConfirm.AutoSize = True
        Me.chkConfirm.Location = New System.Drawing.Point(617, 14)
        Me.chkConfirm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(22, 21)
        Me.chkConfirm.TabIndex = 27
        Me.chkConfirm.UseVisualStyleBackColor = True
        Me.chkConfirm.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(0, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(55, 62)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "🞨"
        Me.ttMain.SetToolTip(Me.btnCancel, "Cancel")
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FlatAppearance.BorderSize = 0
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.Green
        Me.btnOk.Location = New System.Drawing.Point(594, 0)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(58, 62)
        Me.btnOk.TabIndex = 29
        Me.btnOk.Text = "✓"
        Me.ttMain.SetToolTip(Me.btnOk, "OK")
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnGenerate
        '
        Me.btnGenerate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnGenerate.BackColor = System.Drawing.Color.Transparent
        Me.btnGenerate.BackgroundImage = Global.Dralano.My.Resources.Resources.Password_20
        Me.btnGenerate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGenerate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnGenerate.FlatAppearance.BorderSize = 0
        Me.btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGenerate.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.btnGenerate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGenerate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGenerate.Location = New System.Drawing.Point(567, 123)
        Me.btnGenerate.Margin = New System.Windows.Forms.Padding(9, 2, 9, 2)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGenerate.Size = New System.Drawing.Size(32, 32)
        Me.btnGenerate.TabIndex = 40
        Me.btnGenerate.Tag = "btn_edit"
        Me.ttMain.SetToolTip(Me.btnGenerate, "Create Password")
        Me.btnGenerate.UseVisualStyleBackColor = False
        Me.btnGenerate.Visible = False
        '
        'lblStrength
        '
        Me.lblStrength.AutoSize = True
        Me.lblStrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrength.ForeColor = System.Drawing.Color.Red
        Me.lblStrength.Location = New System.Drawing.Point(139, 9)
        Me.lblStrength.Name = "lblStrength"
        Me.lblStrength.Size = New System.Drawing.Size(17, 22)
        Me.lblStrength.TabIndex = 30
        Me.lblStrength.Text = "-"
        Me.lblStrength.Visible = False
        '
        'lblStrengthFrame
        '
        Me.lblStrengthFrame.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStrengthFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrengthFrame.Location = New System.Drawing.Point(113, 244)
        Me.lblStrengthFrame.Name = "lblStrengthFrame"
        Me.lblStrengthFrame.Size = New System.Drawing.Size(446, 20)
        Me.lblStrengthFrame.TabIndex = 31
        Me.lblStrengthFrame.Visible = False
        '
        'lblStrengthBar
        '
        Me.lblStrengthBar.BackColor = System.Drawing.Color.Red
        Me.lblStrengthBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStrengthBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStrengthBar.Location = New System.Drawing.Point(113, 244)
        Me.lblStrengthBar.Name = "lblStrengthBar"
        Me.lblStrengthBar.Size = New System.Drawing.Size(322, 20)
        Me.lblStrengthBar.TabIndex = 32
        Me.lblStrengthBar.Visible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOk)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.lblStrength)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 268)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(652, 62)
        Me.pnlButtons.TabIndex = 33
        '
        'PassphraseDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(652, 330)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.lblStrengthBar)
        Me.Controls.Add(Me.lblStrengthFrame)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.chkCheckStrength)
        Me.Controls.Add(Me.txtPassphrase)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.chkShowClear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PassphraseDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dralano®"
        Me.TopMost = True
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtPassphrase As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Public WithEvents chkShowClear As System.Windows.Forms.CheckBox
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents chkCheckStrength As System.Windows.Forms.CheckBox
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents lblStrength As System.Windows.Forms.Label
    Friend WithEvents lblStrengthFrame As System.Windows.Forms.Label
    Friend WithEvents lblStrengthBar As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Public WithEvents btnGenerate As System.Windows.Forms.Button
End Class
