<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CloudBackupDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.RestoreOkButton = New System.Windows.Forms.Button()
        Me.RestoreCancelButton = New System.Windows.Forms.Button()
        Me.ChangePasswordOkButton = New System.Windows.Forms.Button()
        Me.ChangePasswordCancelButton = New System.Windows.Forms.Button()
        Me.LoginCancelButton = New System.Windows.Forms.Button()
        Me.SignInButton = New System.Windows.Forms.Button()
        Me.cmdEsc_PwForgotten = New System.Windows.Forms.Button()
        Me.ResetOkButton = New System.Windows.Forms.Button()
        Me.NewAccountCancelButton = New System.Windows.Forms.Button()
        Me.NewAccountOkButton = New System.Windows.Forms.Button()
        Me.RestorePanel = New System.Windows.Forms.Panel()
        Me.pan_bottom_RestoreDb = New System.Windows.Forms.Panel()
        Me.DatabaseList = New System.Windows.Forms.ListView()
        Me._dbname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._created = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RestoreTitleLabel = New System.Windows.Forms.Label()
        Me.ChangePasswordPanel = New System.Windows.Forms.Panel()
        Me.ChangePasswordWarningLabel = New System.Windows.Forms.Label()
        Me.pan_bottom_ChangePW = New System.Windows.Forms.Panel()
        Me.ChangePasswordTitleLabel = New System.Windows.Forms.Label()
        Me.txtPW_ChangePW_Old = New System.Windows.Forms.TextBox()
        Me.ChangeOldPasswordLabel = New System.Windows.Forms.Label()
        Me.txtPW_ChangePW_Confirm = New System.Windows.Forms.TextBox()
        Me.ChangeConfirmLabel = New System.Windows.Forms.Label()
        Me.ChangeNewPasswordBox = New System.Windows.Forms.TextBox()
        Me.ChangeNewPasswordLabel = New System.Windows.Forms.Label()
        Me.ChangeEmailBox = New System.Windows.Forms.TextBox()
        Me.ChangeEmailLabel = New System.Windows.Forms.Label()
        Me.PasswordForgottenPanel = New System.Windows.Forms.Panel()
        Me.ResetWarningLabel = New System.Windows.Forms.Label()
        Me.pan_bottom_PwForgotten = New System.Windows.Forms.Panel()
        Me.ResetConfirmBox = New System.Windows.Forms.TextBox()
        Me.labPW_PwForgotten_Confirm = New System.Windows.Forms.Label()
        Me.ResetPasswordBox = New System.Windows.Forms.TextBox()
        Me.labPW_PwForgotten = New System.Windows.Forms.Label()
        Me.ResetEmailBox = New System.Windows.Forms.TextBox()
        Me.labUsername_PwForgotten = New System.Windows.Forms.Label()
        Me.labTitle_PwForgotten = New System.Windows.Forms.Label()
        Me.LoginPanel = New System.Windows.Forms.Panel()
        Me.pan_bottom_Login = New System.Windows.Forms.Panel()
        Me.SignUpLink = New System.Windows.Forms.LinkLabel()
        Me.LoginEmailLabel = New System.Windows.Forms.Label()
        Me.ForgotPasswordLink = New System.Windows.Forms.LinkLabel()
        Me.LoginTitleLabel = New System.Windows.Forms.Label()
        Me.LoginPasswordBox = New System.Windows.Forms.TextBox()
        Me.LoginEmailBox = New System.Windows.Forms.TextBox()
        Me.LoginPasswordLabel = New System.Windows.Forms.Label()
        Me.NewAccountPanel = New System.Windows.Forms.Panel()
        Me.NewAccountWarningLabel = New System.Windows.Forms.Label()
        Me.pan_bottom_NewAcc = New System.Windows.Forms.Panel()
        Me.LoginExistingLink = New System.Windows.Forms.LinkLabel()
        Me.txtUserNameConfirm = New System.Windows.Forms.TextBox()
        Me.NewConfirmEmailLabel = New System.Windows.Forms.Label()
        Me.txtPWConfirm = New System.Windows.Forms.TextBox()
        Me.NewConfirmPasswordLabel = New System.Windows.Forms.Label()
        Me.NewPasswordBox = New System.Windows.Forms.TextBox()
        Me.NewPasswordLabel = New System.Windows.Forms.Label()
        Me.NewEmailBox = New System.Windows.Forms.TextBox()
        Me.NewEmailLabel = New System.Windows.Forms.Label()
        Me.NewAccountTitleLabel = New System.Windows.Forms.Label()
        Me.RestorePanel.SuspendLayout()
        Me.pan_bottom_RestoreDb.SuspendLayout()
        Me.ChangePasswordPanel.SuspendLayout()
        Me.pan_bottom_ChangePW.SuspendLayout()
        Me.PasswordForgottenPanel.SuspendLayout()
        Me.pan_bottom_PwForgotten.SuspendLayout()
        Me.LoginPanel.SuspendLayout()
        Me.pan_bottom_Login.SuspendLayout()
        Me.NewAccountPanel.SuspendLayout()
        Me.pan_bottom_NewAcc.SuspendLayout()
        Me.SuspendLayout()
        '
        'RestoreOkButton
        '
        Me.RestoreOkButton.BackColor = System.Drawing.Color.Transparent
        Me.RestoreOkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RestoreOkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.RestoreOkButton.FlatAppearance.BorderSize = 0
        Me.RestoreOkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestoreOkButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.RestoreOkButton.Location = New System.Drawing.Point(584, 0)
        Me.RestoreOkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RestoreOkButton.Name = "RestoreOkButton"
        Me.RestoreOkButton.Size = New System.Drawing.Size(66, 58)
        Me.RestoreOkButton.TabIndex = 52
        Me.RestoreOkButton.Text = "✓"
        Me.HelpTips.SetToolTip(Me.RestoreOkButton, "OK")
        Me.RestoreOkButton.UseVisualStyleBackColor = False
        '
        'RestoreCancelButton
        '
        Me.RestoreCancelButton.BackColor = System.Drawing.Color.Transparent
        Me.RestoreCancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RestoreCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.RestoreCancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.RestoreCancelButton.FlatAppearance.BorderSize = 0
        Me.RestoreCancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestoreCancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.RestoreCancelButton.Location = New System.Drawing.Point(0, 0)
        Me.RestoreCancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RestoreCancelButton.Name = "RestoreCancelButton"
        Me.RestoreCancelButton.Size = New System.Drawing.Size(66, 58)
        Me.RestoreCancelButton.TabIndex = 53
        Me.RestoreCancelButton.Text = "🞨"
        Me.HelpTips.SetToolTip(Me.RestoreCancelButton, "Cancel")
        Me.RestoreCancelButton.UseVisualStyleBackColor = False
        '
        'ChangePasswordOkButton
        '
        Me.ChangePasswordOkButton.BackColor = System.Drawing.Color.Transparent
        Me.ChangePasswordOkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ChangePasswordOkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ChangePasswordOkButton.FlatAppearance.BorderSize = 0
        Me.ChangePasswordOkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChangePasswordOkButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.ChangePasswordOkButton.Location = New System.Drawing.Point(584, 0)
        Me.ChangePasswordOkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChangePasswordOkButton.Name = "ChangePasswordOkButton"
        Me.ChangePasswordOkButton.Size = New System.Drawing.Size(66, 58)
        Me.ChangePasswordOkButton.TabIndex = 62
        Me.ChangePasswordOkButton.Text = "✓"
        Me.HelpTips.SetToolTip(Me.ChangePasswordOkButton, "OK")
        Me.ChangePasswordOkButton.UseVisualStyleBackColor = False
        '
        'ChangePasswordCancelButton
        '
        Me.ChangePasswordCancelButton.BackColor = System.Drawing.Color.Transparent
        Me.ChangePasswordCancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ChangePasswordCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ChangePasswordCancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.ChangePasswordCancelButton.FlatAppearance.BorderSize = 0
        Me.ChangePasswordCancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChangePasswordCancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.ChangePasswordCancelButton.Location = New System.Drawing.Point(0, 0)
        Me.ChangePasswordCancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChangePasswordCancelButton.Name = "ChangePasswordCancelButton"
        Me.ChangePasswordCancelButton.Size = New System.Drawing.Size(66, 58)
        Me.ChangePasswordCancelButton.TabIndex = 63
        Me.ChangePasswordCancelButton.Text = "🞨"
        Me.HelpTips.SetToolTip(Me.ChangePasswordCancelButton, "Cancel")
        Me.ChangePasswordCancelButton.UseVisualStyleBackColor = False
        '
        'LoginCancelButton
        '
        Me.LoginCancelButton.BackColor = System.Drawing.Color.Transparent
        Me.LoginCancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LoginCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.LoginCancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.LoginCancelButton.FlatAppearance.BorderSize = 0
        Me.LoginCancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LoginCancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.LoginCancelButton.Location = New System.Drawing.Point(0, 0)
        Me.LoginCancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LoginCancelButton.Name = "LoginCancelButton"
        Me.LoginCancelButton.Size = New System.Drawing.Size(66, 58)
        Me.LoginCancelButton.TabIndex = 20
        Me.LoginCancelButton.Text = "🞨"
        Me.HelpTips.SetToolTip(Me.LoginCancelButton, "Cancel")
        Me.LoginCancelButton.UseVisualStyleBackColor = False
        '
        'SignInButton
        '
        Me.SignInButton.BackgroundImage = My.Resources.Resources.sign_in_48
        Me.SignInButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SignInButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.SignInButton.FlatAppearance.BorderSize = 0
        Me.SignInButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SignInButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignInButton.Location = New System.Drawing.Point(584, 0)
        Me.SignInButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SignInButton.Name = "SignInButton"
        Me.SignInButton.Size = New System.Drawing.Size(66, 58)
        Me.SignInButton.TabIndex = 19
        Me.HelpTips.SetToolTip(Me.SignInButton, "Sign in")
        '
        'cmdEsc_PwForgotten
        '
        Me.cmdEsc_PwForgotten.BackColor = System.Drawing.Color.Transparent
        Me.cmdEsc_PwForgotten.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdEsc_PwForgotten.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEsc_PwForgotten.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdEsc_PwForgotten.FlatAppearance.BorderSize = 0
        Me.cmdEsc_PwForgotten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEsc_PwForgotten.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.cmdEsc_PwForgotten.ForeColor = System.Drawing.Color.Black
        Me.cmdEsc_PwForgotten.Location = New System.Drawing.Point(0, 0)
        Me.cmdEsc_PwForgotten.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdEsc_PwForgotten.Name = "cmdEsc_PwForgotten"
        Me.cmdEsc_PwForgotten.Size = New System.Drawing.Size(66, 58)
        Me.cmdEsc_PwForgotten.TabIndex = 44
        Me.cmdEsc_PwForgotten.Text = "🞨"
        Me.HelpTips.SetToolTip(Me.cmdEsc_PwForgotten, "Cancel")
        Me.cmdEsc_PwForgotten.UseVisualStyleBackColor = False
        '
        'ResetOkButton
        '
        Me.ResetOkButton.BackColor = System.Drawing.Color.Transparent
        Me.ResetOkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ResetOkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ResetOkButton.Enabled = False
        Me.ResetOkButton.FlatAppearance.BorderSize = 0
        Me.ResetOkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetOkButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.ResetOkButton.ForeColor = System.Drawing.Color.Black
        Me.ResetOkButton.Location = New System.Drawing.Point(584, 0)
        Me.ResetOkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResetOkButton.Name = "ResetOkButton"
        Me.ResetOkButton.Size = New System.Drawing.Size(66, 58)
        Me.ResetOkButton.TabIndex = 43
        Me.ResetOkButton.Text = "✓"
        Me.HelpTips.SetToolTip(Me.ResetOkButton, "OK")
        Me.ResetOkButton.UseVisualStyleBackColor = False
        '
        'NewAccountCancelButton
        '
        Me.NewAccountCancelButton.BackColor = System.Drawing.Color.Transparent
        Me.NewAccountCancelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.NewAccountCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.NewAccountCancelButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.NewAccountCancelButton.FlatAppearance.BorderSize = 0
        Me.NewAccountCancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NewAccountCancelButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.NewAccountCancelButton.ForeColor = System.Drawing.Color.Black
        Me.NewAccountCancelButton.Location = New System.Drawing.Point(0, 0)
        Me.NewAccountCancelButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewAccountCancelButton.Name = "NewAccountCancelButton"
        Me.NewAccountCancelButton.Size = New System.Drawing.Size(66, 58)
        Me.NewAccountCancelButton.TabIndex = 46
        Me.NewAccountCancelButton.Text = "🞨"
        Me.HelpTips.SetToolTip(Me.NewAccountCancelButton, "Cancel")
        Me.NewAccountCancelButton.UseVisualStyleBackColor = False
        '
        'NewAccountOkButton
        '
        Me.NewAccountOkButton.BackColor = System.Drawing.Color.Transparent
        Me.NewAccountOkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.NewAccountOkButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.NewAccountOkButton.Enabled = False
        Me.NewAccountOkButton.FlatAppearance.BorderSize = 0
        Me.NewAccountOkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NewAccountOkButton.Font = New System.Drawing.Font("Arial", 16.0!)
        Me.NewAccountOkButton.ForeColor = System.Drawing.Color.Black
        Me.NewAccountOkButton.Location = New System.Drawing.Point(584, 0)
        Me.NewAccountOkButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewAccountOkButton.Name = "NewAccountOkButton"
        Me.NewAccountOkButton.Size = New System.Drawing.Size(66, 58)
        Me.NewAccountOkButton.TabIndex = 45
        Me.NewAccountOkButton.Text = "✓"
        Me.HelpTips.SetToolTip(Me.NewAccountOkButton, "OK")
        Me.NewAccountOkButton.UseVisualStyleBackColor = False
        '
        'RestorePanel
        '
        Me.RestorePanel.Controls.Add(Me.pan_bottom_RestoreDb)
        Me.RestorePanel.Controls.Add(Me.DatabaseList)
        Me.RestorePanel.Controls.Add(Me.RestoreTitleLabel)
        Me.RestorePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RestorePanel.Location = New System.Drawing.Point(20, 20)
        Me.RestorePanel.Name = "RestorePanel"
        Me.RestorePanel.Size = New System.Drawing.Size(650, 432)
        Me.RestorePanel.TabIndex = 44
        Me.RestorePanel.Visible = False
        '
        'pan_bottom_RestoreDb
        '
        Me.pan_bottom_RestoreDb.Controls.Add(Me.RestoreOkButton)
        Me.pan_bottom_RestoreDb.Controls.Add(Me.RestoreCancelButton)
        Me.pan_bottom_RestoreDb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bottom_RestoreDb.Location = New System.Drawing.Point(0, 374)
        Me.pan_bottom_RestoreDb.Name = "pan_bottom_RestoreDb"
        Me.pan_bottom_RestoreDb.Size = New System.Drawing.Size(650, 58)
        Me.pan_bottom_RestoreDb.TabIndex = 54
        '
        'DatabaseList
        '
        Me.DatabaseList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._dbname, Me._created})
        Me.DatabaseList.FullRowSelect = True
        Me.DatabaseList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.DatabaseList.HideSelection = False
        Me.DatabaseList.Location = New System.Drawing.Point(78, 63)
        Me.DatabaseList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DatabaseList.Name = "DatabaseList"
        Me.DatabaseList.Size = New System.Drawing.Size(470, 273)
        Me.DatabaseList.TabIndex = 51
        Me.DatabaseList.UseCompatibleStateImageBehavior = False
        Me.DatabaseList.View = System.Windows.Forms.View.Details
        '
        '_dbname
        '
        Me._dbname.Width = 150
        '
        '_created
        '
        Me._created.Width = 150
        '
        'RestoreTitleLabel
        '
        Me.RestoreTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RestoreTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RestoreTitleLabel.Location = New System.Drawing.Point(15, 15)
        Me.RestoreTitleLabel.Name = "RestoreTitleLabel"
        Me.RestoreTitleLabel.Size = New System.Drawing.Size(573, 25)
        Me.RestoreTitleLabel.TabIndex = 50
        Me.RestoreTitleLabel.Text = "RESTORE DATABASE"
        '
        'ChangePasswordPanel
        '
        Me.ChangePasswordPanel.Controls.Add(Me.ChangePasswordWarningLabel)
        Me.ChangePasswordPanel.Controls.Add(Me.pan_bottom_ChangePW)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangePasswordTitleLabel)
        Me.ChangePasswordPanel.Controls.Add(Me.txtPW_ChangePW_Old)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeOldPasswordLabel)
        Me.ChangePasswordPanel.Controls.Add(Me.txtPW_ChangePW_Confirm)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeConfirmLabel)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeNewPasswordBox)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeNewPasswordLabel)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeEmailBox)
        Me.ChangePasswordPanel.Controls.Add(Me.ChangeEmailLabel)
        Me.ChangePasswordPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChangePasswordPanel.Location = New System.Drawing.Point(20, 20)
        Me.ChangePasswordPanel.Name = "ChangePasswordPanel"
        Me.ChangePasswordPanel.Size = New System.Drawing.Size(650, 432)
        Me.ChangePasswordPanel.TabIndex = 45
        Me.ChangePasswordPanel.Visible = False
        '
        'ChangePasswordWarningLabel
        '
        Me.ChangePasswordWarningLabel.AutoSize = True
        Me.ChangePasswordWarningLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangePasswordWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.ChangePasswordWarningLabel.Location = New System.Drawing.Point(77, 262)
        Me.ChangePasswordWarningLabel.Name = "ChangePasswordWarningLabel"
        Me.ChangePasswordWarningLabel.Size = New System.Drawing.Size(306, 18)
        Me.ChangePasswordWarningLabel.TabIndex = 65
        Me.ChangePasswordWarningLabel.Text = "Do not use your main passphrase!"
        Me.ChangePasswordWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pan_bottom_ChangePW
        '
        Me.pan_bottom_ChangePW.Controls.Add(Me.ChangePasswordOkButton)
        Me.pan_bottom_ChangePW.Controls.Add(Me.ChangePasswordCancelButton)
        Me.pan_bottom_ChangePW.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bottom_ChangePW.Location = New System.Drawing.Point(0, 374)
        Me.pan_bottom_ChangePW.Name = "pan_bottom_ChangePW"
        Me.pan_bottom_ChangePW.Size = New System.Drawing.Size(650, 58)
        Me.pan_bottom_ChangePW.TabIndex = 64
        '
        'ChangePasswordTitleLabel
        '
        Me.ChangePasswordTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangePasswordTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ChangePasswordTitleLabel.Location = New System.Drawing.Point(15, 15)
        Me.ChangePasswordTitleLabel.Name = "ChangePasswordTitleLabel"
        Me.ChangePasswordTitleLabel.Size = New System.Drawing.Size(573, 29)
        Me.ChangePasswordTitleLabel.TabIndex = 55
        Me.ChangePasswordTitleLabel.Text = "CHANGE PASSWORD"
        Me.ChangePasswordTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPW_ChangePW_Old
        '
        Me.txtPW_ChangePW_Old.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPW_ChangePW_Old.ForeColor = System.Drawing.Color.Red
        Me.txtPW_ChangePW_Old.Location = New System.Drawing.Point(78, 155)
        Me.txtPW_ChangePW_Old.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPW_ChangePW_Old.Name = "txtPW_ChangePW_Old"
        Me.txtPW_ChangePW_Old.Size = New System.Drawing.Size(478, 25)
        Me.txtPW_ChangePW_Old.TabIndex = 56
        '
        'ChangeOldPasswordLabel
        '
        Me.ChangeOldPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeOldPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.ChangeOldPasswordLabel.Location = New System.Drawing.Point(44, 126)
        Me.ChangeOldPasswordLabel.Name = "ChangeOldPasswordLabel"
        Me.ChangeOldPasswordLabel.Size = New System.Drawing.Size(402, 29)
        Me.ChangeOldPasswordLabel.TabIndex = 61
        Me.ChangeOldPasswordLabel.Text = "Old Password"
        Me.ChangeOldPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPW_ChangePW_Confirm
        '
        Me.txtPW_ChangePW_Confirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPW_ChangePW_Confirm.Location = New System.Drawing.Point(81, 322)
        Me.txtPW_ChangePW_Confirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPW_ChangePW_Confirm.Name = "txtPW_ChangePW_Confirm"
        Me.txtPW_ChangePW_Confirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPW_ChangePW_Confirm.Size = New System.Drawing.Size(478, 25)
        Me.txtPW_ChangePW_Confirm.TabIndex = 58
        '
        'ChangeConfirmLabel
        '
        Me.ChangeConfirmLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeConfirmLabel.ForeColor = System.Drawing.Color.Black
        Me.ChangeConfirmLabel.Location = New System.Drawing.Point(47, 293)
        Me.ChangeConfirmLabel.Name = "ChangeConfirmLabel"
        Me.ChangeConfirmLabel.Size = New System.Drawing.Size(402, 29)
        Me.ChangeConfirmLabel.TabIndex = 60
        Me.ChangeConfirmLabel.Text = "Confirm Password"
        Me.ChangeConfirmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeNewPasswordBox
        '
        Me.ChangeNewPasswordBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeNewPasswordBox.ForeColor = System.Drawing.Color.Red
        Me.ChangeNewPasswordBox.Location = New System.Drawing.Point(81, 230)
        Me.ChangeNewPasswordBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChangeNewPasswordBox.Name = "ChangeNewPasswordBox"
        Me.ChangeNewPasswordBox.Size = New System.Drawing.Size(478, 25)
        Me.ChangeNewPasswordBox.TabIndex = 57
        '
        'ChangeNewPasswordLabel
        '
        Me.ChangeNewPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeNewPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.ChangeNewPasswordLabel.Location = New System.Drawing.Point(47, 198)
        Me.ChangeNewPasswordLabel.Name = "ChangeNewPasswordLabel"
        Me.ChangeNewPasswordLabel.Size = New System.Drawing.Size(402, 29)
        Me.ChangeNewPasswordLabel.TabIndex = 59
        Me.ChangeNewPasswordLabel.Text = "New Password"
        Me.ChangeNewPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChangeEmailBox
        '
        Me.ChangeEmailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeEmailBox.ForeColor = System.Drawing.Color.Red
        Me.ChangeEmailBox.Location = New System.Drawing.Point(81, 89)
        Me.ChangeEmailBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChangeEmailBox.Name = "ChangeEmailBox"
        Me.ChangeEmailBox.Size = New System.Drawing.Size(478, 25)
        Me.ChangeEmailBox.TabIndex = 53
        '
        'ChangeEmailLabel
        '
        Me.ChangeEmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChangeEmailLabel.ForeColor = System.Drawing.Color.Black
        Me.ChangeEmailLabel.Location = New System.Drawing.Point(47, 56)
        Me.ChangeEmailLabel.Name = "ChangeEmailLabel"
        Me.ChangeEmailLabel.Size = New System.Drawing.Size(402, 29)
        Me.ChangeEmailLabel.TabIndex = 54
        Me.ChangeEmailLabel.Text = "Email Address"
        Me.ChangeEmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordForgottenPanel
        '
        Me.PasswordForgottenPanel.Controls.Add(Me.ResetWarningLabel)
        Me.PasswordForgottenPanel.Controls.Add(Me.pan_bottom_PwForgotten)
        Me.PasswordForgottenPanel.Controls.Add(Me.ResetConfirmBox)
        Me.PasswordForgottenPanel.Controls.Add(Me.labPW_PwForgotten_Confirm)
        Me.PasswordForgottenPanel.Controls.Add(Me.ResetPasswordBox)
        Me.PasswordForgottenPanel.Controls.Add(Me.labPW_PwForgotten)
        Me.PasswordForgottenPanel.Controls.Add(Me.ResetEmailBox)
        Me.PasswordForgottenPanel.Controls.Add(Me.labUsername_PwForgotten)
        Me.PasswordForgottenPanel.Controls.Add(Me.labTitle_PwForgotten)
        Me.PasswordForgottenPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PasswordForgottenPanel.Location = New System.Drawing.Point(20, 20)
        Me.PasswordForgottenPanel.Name = "PasswordForgottenPanel"
        Me.PasswordForgottenPanel.Size = New System.Drawing.Size(650, 432)
        Me.PasswordForgottenPanel.TabIndex = 47
        Me.PasswordForgottenPanel.Visible = False
        '
        'ResetWarningLabel
        '
        Me.ResetWarningLabel.AutoSize = True
        Me.ResetWarningLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.ResetWarningLabel.Location = New System.Drawing.Point(119, 235)
        Me.ResetWarningLabel.Name = "ResetWarningLabel"
        Me.ResetWarningLabel.Size = New System.Drawing.Size(306, 18)
        Me.ResetWarningLabel.TabIndex = 50
        Me.ResetWarningLabel.Text = "Do not use your main passphrase!"
        Me.ResetWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pan_bottom_PwForgotten
        '
        Me.pan_bottom_PwForgotten.Controls.Add(Me.ResetOkButton)
        Me.pan_bottom_PwForgotten.Controls.Add(Me.cmdEsc_PwForgotten)
        Me.pan_bottom_PwForgotten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bottom_PwForgotten.Location = New System.Drawing.Point(0, 374)
        Me.pan_bottom_PwForgotten.Name = "pan_bottom_PwForgotten"
        Me.pan_bottom_PwForgotten.Size = New System.Drawing.Size(650, 58)
        Me.pan_bottom_PwForgotten.TabIndex = 49
        '
        'ResetConfirmBox
        '
        Me.ResetConfirmBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetConfirmBox.Location = New System.Drawing.Point(122, 311)
        Me.ResetConfirmBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResetConfirmBox.Name = "ResetConfirmBox"
        Me.ResetConfirmBox.Size = New System.Drawing.Size(371, 25)
        Me.ResetConfirmBox.TabIndex = 42
        '
        'labPW_PwForgotten_Confirm
        '
        Me.labPW_PwForgotten_Confirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPW_PwForgotten_Confirm.ForeColor = System.Drawing.Color.Black
        Me.labPW_PwForgotten_Confirm.Location = New System.Drawing.Point(61, 279)
        Me.labPW_PwForgotten_Confirm.Name = "labPW_PwForgotten_Confirm"
        Me.labPW_PwForgotten_Confirm.Size = New System.Drawing.Size(195, 29)
        Me.labPW_PwForgotten_Confirm.TabIndex = 47
        Me.labPW_PwForgotten_Confirm.Text = "Confirm Password"
        Me.labPW_PwForgotten_Confirm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetPasswordBox
        '
        Me.ResetPasswordBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetPasswordBox.ForeColor = System.Drawing.Color.Red
        Me.ResetPasswordBox.Location = New System.Drawing.Point(123, 206)
        Me.ResetPasswordBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResetPasswordBox.Name = "ResetPasswordBox"
        Me.ResetPasswordBox.Size = New System.Drawing.Size(371, 25)
        Me.ResetPasswordBox.TabIndex = 41
        Me.ResetPasswordBox.Tag = ""
        '
        'labPW_PwForgotten
        '
        Me.labPW_PwForgotten.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPW_PwForgotten.ForeColor = System.Drawing.Color.Black
        Me.labPW_PwForgotten.Location = New System.Drawing.Point(62, 177)
        Me.labPW_PwForgotten.Name = "labPW_PwForgotten"
        Me.labPW_PwForgotten.Size = New System.Drawing.Size(181, 29)
        Me.labPW_PwForgotten.TabIndex = 46
        Me.labPW_PwForgotten.Text = "Set New Password"
        Me.labPW_PwForgotten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetEmailBox
        '
        Me.ResetEmailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetEmailBox.Location = New System.Drawing.Point(123, 108)
        Me.ResetEmailBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ResetEmailBox.Name = "ResetEmailBox"
        Me.ResetEmailBox.Size = New System.Drawing.Size(371, 25)
        Me.ResetEmailBox.TabIndex = 40
        '
        'labUsername_PwForgotten
        '
        Me.labUsername_PwForgotten.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUsername_PwForgotten.ForeColor = System.Drawing.Color.Black
        Me.labUsername_PwForgotten.Location = New System.Drawing.Point(62, 75)
        Me.labUsername_PwForgotten.Name = "labUsername_PwForgotten"
        Me.labUsername_PwForgotten.Size = New System.Drawing.Size(181, 29)
        Me.labUsername_PwForgotten.TabIndex = 45
        Me.labUsername_PwForgotten.Text = "Email Address"
        Me.labUsername_PwForgotten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labTitle_PwForgotten
        '
        Me.labTitle_PwForgotten.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitle_PwForgotten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labTitle_PwForgotten.Location = New System.Drawing.Point(15, 15)
        Me.labTitle_PwForgotten.Name = "labTitle_PwForgotten"
        Me.labTitle_PwForgotten.Size = New System.Drawing.Size(573, 29)
        Me.labTitle_PwForgotten.TabIndex = 48
        Me.labTitle_PwForgotten.Text = "PASSWORD FORGOTTEN"
        Me.labTitle_PwForgotten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoginPanel
        '
        Me.LoginPanel.Controls.Add(Me.pan_bottom_Login)
        Me.LoginPanel.Controls.Add(Me.SignUpLink)
        Me.LoginPanel.Controls.Add(Me.LoginEmailLabel)
        Me.LoginPanel.Controls.Add(Me.ForgotPasswordLink)
        Me.LoginPanel.Controls.Add(Me.LoginTitleLabel)
        Me.LoginPanel.Controls.Add(Me.LoginPasswordBox)
        Me.LoginPanel.Controls.Add(Me.LoginEmailBox)
        Me.LoginPanel.Controls.Add(Me.LoginPasswordLabel)
        Me.LoginPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LoginPanel.Location = New System.Drawing.Point(20, 20)
        Me.LoginPanel.Name = "LoginPanel"
        Me.LoginPanel.Size = New System.Drawing.Size(650, 432)
        Me.LoginPanel.TabIndex = 48
        Me.LoginPanel.Visible = False
        '
        'pan_bottom_Login
        '
        Me.pan_bottom_Login.Controls.Add(Me.LoginCancelButton)
        Me.pan_bottom_Login.Controls.Add(Me.SignInButton)
        Me.pan_bottom_Login.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bottom_Login.Location = New System.Drawing.Point(0, 374)
        Me.pan_bottom_Login.Name = "pan_bottom_Login"
        Me.pan_bottom_Login.Size = New System.Drawing.Size(650, 58)
        Me.pan_bottom_Login.TabIndex = 26
        '
        'SignUpLink
        '
        Me.SignUpLink.AutoSize = True
        Me.SignUpLink.Location = New System.Drawing.Point(164, 310)
        Me.SignUpLink.Name = "SignUpLink"
        Me.SignUpLink.Size = New System.Drawing.Size(180, 20)
        Me.SignUpLink.TabIndex = 22
        Me.SignUpLink.TabStop = True
        Me.SignUpLink.Text = "Sign up for new account"
        '
        'LoginEmailLabel
        '
        Me.LoginEmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginEmailLabel.Location = New System.Drawing.Point(105, 51)
        Me.LoginEmailLabel.Name = "LoginEmailLabel"
        Me.LoginEmailLabel.Size = New System.Drawing.Size(310, 29)
        Me.LoginEmailLabel.TabIndex = 23
        Me.LoginEmailLabel.Text = "Email Address"
        Me.LoginEmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ForgotPasswordLink
        '
        Me.ForgotPasswordLink.AutoSize = True
        Me.ForgotPasswordLink.Location = New System.Drawing.Point(164, 269)
        Me.ForgotPasswordLink.Name = "ForgotPasswordLink"
        Me.ForgotPasswordLink.Size = New System.Drawing.Size(147, 20)
        Me.ForgotPasswordLink.TabIndex = 21
        Me.ForgotPasswordLink.TabStop = True
        Me.ForgotPasswordLink.Text = "Password forgotten"
        '
        'LoginTitleLabel
        '
        Me.LoginTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LoginTitleLabel.Location = New System.Drawing.Point(15, 15)
        Me.LoginTitleLabel.Name = "LoginTitleLabel"
        Me.LoginTitleLabel.Size = New System.Drawing.Size(573, 29)
        Me.LoginTitleLabel.TabIndex = 25
        Me.LoginTitleLabel.Text = "LOGIN"
        Me.LoginTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoginPasswordBox
        '
        Me.LoginPasswordBox.Location = New System.Drawing.Point(122, 152)
        Me.LoginPasswordBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LoginPasswordBox.Name = "LoginPasswordBox"
        Me.LoginPasswordBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.LoginPasswordBox.Size = New System.Drawing.Size(478, 26)
        Me.LoginPasswordBox.TabIndex = 18
        '
        'LoginEmailBox
        '
        Me.LoginEmailBox.Location = New System.Drawing.Point(122, 83)
        Me.LoginEmailBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LoginEmailBox.Name = "LoginEmailBox"
        Me.LoginEmailBox.Size = New System.Drawing.Size(478, 26)
        Me.LoginEmailBox.TabIndex = 17
        '
        'LoginPasswordLabel
        '
        Me.LoginPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginPasswordLabel.Location = New System.Drawing.Point(105, 118)
        Me.LoginPasswordLabel.Name = "LoginPasswordLabel"
        Me.LoginPasswordLabel.Size = New System.Drawing.Size(290, 29)
        Me.LoginPasswordLabel.TabIndex = 24
        Me.LoginPasswordLabel.Text = "Password"
        Me.LoginPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewAccountPanel
        '
        Me.NewAccountPanel.Controls.Add(Me.NewAccountWarningLabel)
        Me.NewAccountPanel.Controls.Add(Me.pan_bottom_NewAcc)
        Me.NewAccountPanel.Controls.Add(Me.LoginExistingLink)
        Me.NewAccountPanel.Controls.Add(Me.txtUserNameConfirm)
        Me.NewAccountPanel.Controls.Add(Me.NewConfirmEmailLabel)
        Me.NewAccountPanel.Controls.Add(Me.txtPWConfirm)
        Me.NewAccountPanel.Controls.Add(Me.NewConfirmPasswordLabel)
        Me.NewAccountPanel.Controls.Add(Me.NewPasswordBox)
        Me.NewAccountPanel.Controls.Add(Me.NewPasswordLabel)
        Me.NewAccountPanel.Controls.Add(Me.NewEmailBox)
        Me.NewAccountPanel.Controls.Add(Me.NewEmailLabel)
        Me.NewAccountPanel.Controls.Add(Me.NewAccountTitleLabel)
        Me.NewAccountPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NewAccountPanel.Location = New System.Drawing.Point(20, 20)
        Me.NewAccountPanel.Name = "NewAccountPanel"
        Me.NewAccountPanel.Size = New System.Drawing.Size(650, 432)
        Me.NewAccountPanel.TabIndex = 49
        Me.NewAccountPanel.Visible = False
        '
        'NewAccountWarningLabel
        '
        Me.NewAccountWarningLabel.AutoSize = True
        Me.NewAccountWarningLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewAccountWarningLabel.ForeColor = System.Drawing.Color.Red
        Me.NewAccountWarningLabel.Location = New System.Drawing.Point(137, 249)
        Me.NewAccountWarningLabel.Name = "NewAccountWarningLabel"
        Me.NewAccountWarningLabel.Size = New System.Drawing.Size(306, 18)
        Me.NewAccountWarningLabel.TabIndex = 54
        Me.NewAccountWarningLabel.Text = "Do not use your main passphrase!"
        Me.NewAccountWarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pan_bottom_NewAcc
        '
        Me.pan_bottom_NewAcc.Controls.Add(Me.NewAccountOkButton)
        Me.pan_bottom_NewAcc.Controls.Add(Me.NewAccountCancelButton)
        Me.pan_bottom_NewAcc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bottom_NewAcc.Location = New System.Drawing.Point(0, 374)
        Me.pan_bottom_NewAcc.Name = "pan_bottom_NewAcc"
        Me.pan_bottom_NewAcc.Size = New System.Drawing.Size(650, 58)
        Me.pan_bottom_NewAcc.TabIndex = 53
        '
        'LoginExistingLink
        '
        Me.LoginExistingLink.AutoSize = True
        Me.LoginExistingLink.Location = New System.Drawing.Point(211, 351)
        Me.LoginExistingLink.Name = "LoginExistingLink"
        Me.LoginExistingLink.Size = New System.Drawing.Size(184, 20)
        Me.LoginExistingLink.TabIndex = 52
        Me.LoginExistingLink.TabStop = True
        Me.LoginExistingLink.Text = "Login to existing account"
        '
        'txtUserNameConfirm
        '
        Me.txtUserNameConfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserNameConfirm.Location = New System.Drawing.Point(141, 148)
        Me.txtUserNameConfirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtUserNameConfirm.Name = "txtUserNameConfirm"
        Me.txtUserNameConfirm.Size = New System.Drawing.Size(407, 25)
        Me.txtUserNameConfirm.TabIndex = 42
        '
        'NewConfirmEmailLabel
        '
        Me.NewConfirmEmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewConfirmEmailLabel.ForeColor = System.Drawing.Color.Black
        Me.NewConfirmEmailLabel.Location = New System.Drawing.Point(71, 118)
        Me.NewConfirmEmailLabel.Name = "NewConfirmEmailLabel"
        Me.NewConfirmEmailLabel.Size = New System.Drawing.Size(209, 29)
        Me.NewConfirmEmailLabel.TabIndex = 50
        Me.NewConfirmEmailLabel.Text = "Confirm Email Address"
        Me.NewConfirmEmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPWConfirm
        '
        Me.txtPWConfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPWConfirm.Location = New System.Drawing.Point(141, 312)
        Me.txtPWConfirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPWConfirm.Name = "txtPWConfirm"
        Me.txtPWConfirm.Size = New System.Drawing.Size(407, 25)
        Me.txtPWConfirm.TabIndex = 44
        '
        'NewConfirmPasswordLabel
        '
        Me.NewConfirmPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewConfirmPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.NewConfirmPasswordLabel.Location = New System.Drawing.Point(71, 282)
        Me.NewConfirmPasswordLabel.Name = "NewConfirmPasswordLabel"
        Me.NewConfirmPasswordLabel.Size = New System.Drawing.Size(195, 29)
        Me.NewConfirmPasswordLabel.TabIndex = 49
        Me.NewConfirmPasswordLabel.Text = "Confirm Password"
        Me.NewConfirmPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewPasswordBox
        '
        Me.NewPasswordBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewPasswordBox.ForeColor = System.Drawing.Color.Red
        Me.NewPasswordBox.Location = New System.Drawing.Point(141, 218)
        Me.NewPasswordBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewPasswordBox.Name = "NewPasswordBox"
        Me.NewPasswordBox.Size = New System.Drawing.Size(407, 25)
        Me.NewPasswordBox.TabIndex = 43
        '
        'NewPasswordLabel
        '
        Me.NewPasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewPasswordLabel.ForeColor = System.Drawing.Color.Black
        Me.NewPasswordLabel.Location = New System.Drawing.Point(71, 184)
        Me.NewPasswordLabel.Name = "NewPasswordLabel"
        Me.NewPasswordLabel.Size = New System.Drawing.Size(181, 29)
        Me.NewPasswordLabel.TabIndex = 48
        Me.NewPasswordLabel.Text = "Password"
        Me.NewPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewEmailBox
        '
        Me.NewEmailBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewEmailBox.Location = New System.Drawing.Point(141, 84)
        Me.NewEmailBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NewEmailBox.Name = "NewEmailBox"
        Me.NewEmailBox.Size = New System.Drawing.Size(407, 25)
        Me.NewEmailBox.TabIndex = 41
        '
        'NewEmailLabel
        '
        Me.NewEmailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewEmailLabel.ForeColor = System.Drawing.Color.Black
        Me.NewEmailLabel.Location = New System.Drawing.Point(71, 52)
        Me.NewEmailLabel.Name = "NewEmailLabel"
        Me.NewEmailLabel.Size = New System.Drawing.Size(181, 29)
        Me.NewEmailLabel.TabIndex = 47
        Me.NewEmailLabel.Text = "Email Address"
        Me.NewEmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewAccountTitleLabel
        '
        Me.NewAccountTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewAccountTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NewAccountTitleLabel.Location = New System.Drawing.Point(15, 15)
        Me.NewAccountTitleLabel.Name = "NewAccountTitleLabel"
        Me.NewAccountTitleLabel.Size = New System.Drawing.Size(573, 29)
        Me.NewAccountTitleLabel.TabIndex = 51
        Me.NewAccountTitleLabel.Text = "NEW ACCOUNT"
        Me.NewAccountTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CloudBackupDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Turquoise
        Me.ClientSize = New System.Drawing.Size(690, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.LoginPanel)
        Me.Controls.Add(Me.NewAccountPanel)
        Me.Controls.Add(Me.ChangePasswordPanel)
        Me.Controls.Add(Me.RestorePanel)
        Me.Controls.Add(Me.PasswordForgottenPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CloudBackupDialog"
        Me.Padding = New System.Windows.Forms.Padding(20)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dralano® Cloud Backup"
        Me.TopMost = True
        Me.RestorePanel.ResumeLayout(False)
        Me.pan_bottom_RestoreDb.ResumeLayout(False)
        Me.ChangePasswordPanel.ResumeLayout(False)
        Me.ChangePasswordPanel.PerformLayout()
        Me.pan_bottom_ChangePW.ResumeLayout(False)
        Me.PasswordForgottenPanel.ResumeLayout(False)
        Me.PasswordForgottenPanel.PerformLayout()
        Me.pan_bottom_PwForgotten.ResumeLayout(False)
        Me.LoginPanel.ResumeLayout(False)
        Me.LoginPanel.PerformLayout()
        Me.pan_bottom_Login.ResumeLayout(False)
        Me.NewAccountPanel.ResumeLayout(False)
        Me.NewAccountPanel.PerformLayout()
        Me.pan_bottom_NewAcc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpTips As ToolTip
    Friend WithEvents RestorePanel As Panel
    Friend WithEvents DatabaseList As ListView
    Friend WithEvents _dbname As ColumnHeader
    Friend WithEvents _created As ColumnHeader
    Friend WithEvents RestoreOkButton As Button
    Friend WithEvents RestoreCancelButton As Button
    Friend WithEvents RestoreTitleLabel As Label
    Friend WithEvents ChangePasswordPanel As Panel
    Friend WithEvents ChangePasswordTitleLabel As Label
    Friend WithEvents ChangePasswordOkButton As Button
    Friend WithEvents ChangePasswordCancelButton As Button
    Friend WithEvents txtPW_ChangePW_Old As TextBox
    Friend WithEvents ChangeOldPasswordLabel As Label
    Friend WithEvents txtPW_ChangePW_Confirm As TextBox
    Friend WithEvents ChangeConfirmLabel As Label
    Friend WithEvents ChangeNewPasswordBox As TextBox
    Friend WithEvents ChangeNewPasswordLabel As Label
    Friend WithEvents ChangeEmailBox As TextBox
    Friend WithEvents ChangeEmailLabel As Label
    Friend WithEvents PasswordForgottenPanel As Panel
    Friend WithEvents ResetConfirmBox As TextBox
    Friend WithEvents labPW_PwForgotten_Confirm As Label
    Friend WithEvents cmdEsc_PwForgotten As Button
    Friend WithEvents ResetOkButton As Button
    Friend WithEvents ResetPasswordBox As TextBox
    Friend WithEvents labPW_PwForgotten As Label
    Friend WithEvents ResetEmailBox As TextBox
    Friend WithEvents labUsername_PwForgotten As Label
    Friend WithEvents labTitle_PwForgotten As Label
    Friend WithEvents LoginPanel As Panel
    Friend WithEvents SignUpLink As LinkLabel
    Friend WithEvents LoginEmailLabel As Label
    Friend WithEvents ForgotPasswordLink As LinkLabel
    Friend WithEvents LoginCancelButton As Button
    Friend WithEvents LoginTitleLabel As Label
    Friend WithEvents SignInButton As Button
    Friend WithEvents LoginPasswordBox As TextBox
    Friend WithEvents LoginEmailBox As TextBox
    Friend WithEvents LoginPasswordLabel As Label
    Friend WithEvents NewAccountPanel As Panel
    Friend WithEvents LoginExistingLink As LinkLabel
    Friend WithEvents txtUserNameConfirm As TextBox
    Friend WithEvents NewConfirmEmailLabel As Label
    Friend WithEvents txtPWConfirm As TextBox
    Friend WithEvents NewConfirmPasswordLabel As Label
    Friend WithEvents NewAccountCancelButton As Button
    Friend WithEvents NewAccountOkButton As Button
    Friend WithEvents NewPasswordBox As TextBox
    Friend WithEvents NewPasswordLabel As Label
    Friend WithEvents NewEmailBox As TextBox
    Friend WithEvents NewEmailLabel As Label
    Friend WithEvents NewAccountTitleLabel As Label
    Friend WithEvents pan_bottom_ChangePW As Panel
    Friend WithEvents pan_bottom_RestoreDb As Panel
    Friend WithEvents pan_bottom_NewAcc As Panel
    Friend WithEvents pan_bottom_PwForgotten As Panel
    Friend WithEvents pan_bottom_Login As Panel
    Friend WithEvents ResetWarningLabel As Label
    Friend WithEvents NewAccountWarningLabel As Label
    Friend WithEvents ChangePasswordWarningLabel As Label
End Class
