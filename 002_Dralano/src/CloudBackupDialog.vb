' Runs a dialog with five panels (login, new account, restore, change password, forgotten
' password), and ShowPage switches between them so only one is visible at a time. Each OK path
' checks its own fields and shows the first error it finds. If the checks pass, it packs the
' entered values into Result joined by Separator, sets DialogResult to OK and closes, and the
' caller reads Result afterwards. The forgotten-password page instead calls LicenseClient itself
' and, on success, copies the address and passphrase into the login and new-account boxes and
' returns to the login page. Option Compare Text makes every = and <> string comparison here
' case-insensitive, including the confirmation checks.
Option Compare Text
Public Class CloudBackupDialog
    ''' <summary>
    ''' Stays empty unless an OK path runs. The layouts are code 1, email, password for login; code
    ''' 2, email, password for a new account; code 3, email, old, new for a password change; and
    ''' tag, text for a restore, all joined by Separator. Cancelling leaves it untouched.
    ''' </summary>
    Public Result As String = ""
    ''' <summary>
    ''' Chr(31) is the ASCII unit separator, a control character unlikely to appear in typed text,
    ''' so the fields of Result can be split on it without escaping.
    ''' </summary>
    Private Separator As String = Chr(31)
    ''' <summary>
    ''' Screen position at the previous MouseMove. It is updated on every move, not only while
    ''' dragging, so the first drag step is measured from the last hover point and the form does not
    ''' jump.
    ''' </summary>
    Private lastMousePosition As Point
    Private Sub DragForm_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove, RestorePanel.MouseMove, ChangePasswordPanel.MouseMove, PasswordForgottenPanel.MouseMove, LoginPanel.MouseMove, NewAccountPanel.MouseMove
        If e.Button = MouseButtons.Left Then
            ' MousePosition is in screen coordinates, so the difference is the pointer's travel
            ' since the last event; e.g. moving from (100,100) to (105,98) shifts the form 5 right
            ' and 2 up.
            Location += MousePosition - lastMousePosition
        End If
        lastMousePosition = MousePosition
    End Sub
    ''' <summary>
    ''' Looks up each caption by key, passing the current text as the second argument. Shared
    ''' captions such as email and password are looked up once and copied to the other labels so
    ''' they stay identical. Titles are upper-cased after lookup. The restore and change-password OK
    ''' tooltips reuse NewAccountOkButton's caption, not the w0019 tooltip text.
    ''' </summary>
    Public Sub RefreshCaptions()
        ' Call this sub to update language.
        LoginTitleLabel.Text = Localization.GetText("w2482", LoginTitleLabel.Text).ToUpper
        NewAccountTitleLabel.Text = Localization.GetText("w2486", NewAccountTitleLabel.Text).ToUpper
        RestoreTitleLabel.Text = Localization.GetText("w0108", RestoreTitleLabel.Text).ToUpper
        ChangePasswordTitleLabel.Text = Localization.GetText("w2492", ChangePasswordTitleLabel.Text).ToUpper
        HelpTips.SetToolTip(NewAccountOkButton, Localization.GetText("w0019", ""))
        HelpTips.SetToolTip(RestoreOkButton, NewAccountOkButton.Text)
        HelpTips.SetToolTip(ChangePasswordOkButton, NewAccountOkButton.Text)
        HelpTips.SetToolTip(SignInButton, Localization.GetText("w2483", ""))
        NewEmailLabel.Text = Localization.GetText("w0587", NewEmailLabel.Text)
        LoginEmailLabel.Text = NewEmailLabel.Text
        ChangeEmailLabel.Text = NewEmailLabel.Text
        NewPasswordLabel.Text = Localization.GetText("w0026", "")
        LoginPasswordLabel.Text = NewPasswordLabel.Text
        NewConfirmEmailLabel.Text = Localization.GetText("w2487", NewConfirmEmailLabel.Text)
        NewConfirmPasswordLabel.Text = Localization.GetText("w0488", NewConfirmPasswordLabel.Text)
        ForgotPasswordLink.Text = Localization.GetText("w2484", ForgotPasswordLink.Text)
        SignUpLink.Text = Localization.GetText("w2485", SignUpLink.Text)
        LoginExistingLink.Text = Localization.GetText("w2649", LoginExistingLink.Text)
        ChangeOldPasswordLabel.Text = Localization.GetText("w2493", ChangeOldPasswordLabel.Text)
        ChangeNewPasswordLabel.Text = Localization.GetText("w2518", ChangeNewPasswordLabel.Text)
        ChangeConfirmLabel.Text = Localization.GetText("w0488", ChangeConfirmLabel.Text)
    End Sub
    ''' <summary>
    ''' Escape cancels from any page. Enter goes to the OK handler of the first visible panel in
    ''' this ElseIf order, and ShowPage keeps only one visible. The forgotten-password panel has no
    ''' branch, so Enter does nothing there. The handlers get Nothing as EventArgs and do not read
    ''' it.
    ''' </summary>
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' *** Invoke clicking related Cancel- and OK-button, where ever currently visible ***
        ' *** Esc-Key ***
        If e.KeyCode = Keys.Escape Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Close()
        ElseIf LoginPanel.Visible Then
            ' *** Enter-Key ***
            If e.KeyCode = Keys.Enter Then SignInButton_Click(Me, Nothing)
        ElseIf NewAccountPanel.Visible Then
            If e.KeyCode = Keys.Enter Then NewAccountOkButton_Click(Me, Nothing)
        ElseIf RestorePanel.Visible Then
            If e.KeyCode = Keys.Enter Then RestoreOkButton_Click(Me, Nothing)
        ElseIf ChangePasswordPanel.Visible Then
            If e.KeyCode = Keys.Enter Then ChangePasswordOkButton_Click(Me, Nothing)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' *** Language adaptation ***
        RefreshCaptions()
        ' One localized warning is shared by the new-account, reset and change-password panels.
        NewAccountWarningLabel.Text = Localization.GetText("w2496", "") 'Do not use your main passphrase!
        ResetWarningLabel.Text = NewAccountWarningLabel.Text
        ChangePasswordWarningLabel.Text = NewAccountWarningLabel.Text
        TopLevel = True ' --> False makes the next line to useless, form hidden behind parent form
        TopMost = True
        DateHelper.RoundCorners(Me, 20)
    End Sub
    ''' <summary>
    ''' A cancel button closes with DialogResult Cancel and never touches Result, so the caller
    ''' should check DialogResult before reading Result.
    ''' </summary>
    Private Sub CancelButtons_Click(sender As Object, e As EventArgs) Handles LoginCancelButton.Click, NewAccountCancelButton.Click, RestoreCancelButton.Click, ChangePasswordCancelButton.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub SignInButton_Click(sender As Object, e As EventArgs) Handles SignInButton.Click
        Dim message As String = ValidateLogin()
        ' Len returns 0 for an empty string, so an empty message means every check passed.
        If Len(message) > 0 Then
            MsgBox(message)
            Exit Sub
        End If
        Result = "1" & Separator &
            LoginEmailBox.Text & Separator &
            LoginPasswordBox.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub NewAccountOkButton_Click(sender As Object, e As EventArgs) Handles NewAccountOkButton.Click
        Dim message As String = ValidateNewAccount()
        If message <> "" Then
            MsgBox(message)
            Exit Sub
        End If
        Result = "2" & Separator &
            NewEmailBox.Text & Separator &
            NewPasswordBox.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub ChangePasswordOkButton_Click(sender As Object, e As EventArgs) Handles ChangePasswordOkButton.Click
        Dim message As String = ValidateChangePassword()
        If message <> "" Then
            MsgBox(message)
            Exit Sub
        End If
        ' Code 3 carries four fields (email, old password, new password), so the caller must split
        ' into four parts, unlike the three-part codes 1 and 2.
        Result = "3" & Separator &
            ChangeEmailBox.Text & Separator &
            txtPW_ChangePW_Old.Text & Separator &
            ChangeNewPasswordBox.Text
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Function ValidateChangePassword() As String
        Dim message As String = ""
        Dim emailRegex As New System.Text.RegularExpressions.Regex("\S+@\S+\.\S+")
        If Not emailRegex.IsMatch(ChangeEmailBox.Text) Then
            message = Localization.GetText("w2497", "") ' *** Email address is invalid ***
        ElseIf ChangeNewPasswordBox.Text <> txtPW_ChangePW_Confirm.Text Then
            message = Localization.GetText("w2501", "") ' Password and Confirm Password do not match!
        ElseIf ChangeNewPasswordBox.Text.Length < 8 Then
            message = Localization.GetText("w2519", "") ' The new password must have more than 8 characters.
        End If
        Return message
    End Function
    ''' <summary>
    ''' Checks run in order and only the first failure's message is returned: email format, email
    ''' confirmation, then password confirmation and length.
    ''' </summary>
    Private Function ValidateNewAccount() As String
        Dim message As String = ""
        Dim emailRegex As New System.Text.RegularExpressions.Regex("\S+@\S+\.\S+")
        If Not emailRegex.IsMatch(NewEmailBox.Text) Then
            message = Localization.GetText("w2497", "") ' *** Email address is invalid ***
        ElseIf NewEmailBox.Text <> txtUserNameConfirm.Text Then
            message = Localization.GetText("w2498", "") ' Email address and Confirm Email address do not match!
        ElseIf NewEmailBox.Text <> txtUserNameConfirm.Text Then
            message = Localization.GetText("w2500", "") ' The email address was not found in the database!
        ElseIf NewPasswordBox.Text <> txtPWConfirm.Text Then
            message = Localization.GetText("w2501", "") ' Password and Confirm Password do not match!
        ElseIf NewPasswordBox.Text.Length < 8 Then
            message = Localization.GetText("w2519", "") ' The new password must have more than 8 characters.
        End If
        Return message
    End Function
    ''' <summary>
    ''' Returns at the first failing check: empty address, address format, passphrase under 3
    ''' characters, then mismatch with the confirm box. An empty string means all checks passed.
    ''' </summary>
    Private Function ValidatePasswordForgotten() As String
        ' Called only from OK-Button: ResetOkButton_Click
        ' *** Validate input ***
        Dim message As String = ""
        Dim email As String = ResetEmailBox.Text
        If email = "" Then
            message = Localization.GetText("w2499", "")
            Return message
        End If
        ' *** Validate email address ***
        Dim emailRegex As New System.Text.RegularExpressions.Regex("\S+@\S+\.\S+")
        If Not emailRegex.IsMatch(email) Then
            message = Localization.GetText("w2497", "") ' *** Email address is invalid ***
            Return message
        End If
        ' *** Passwords empty or difference ***
        Dim passphrase As String = ResetPasswordBox.Text
        If Len(passphrase) < 3 Then
            ' Replace strips the square brackets around the \nNotWipedFiles token in the localized
            ' text and leaves the token itself.
            message = Localization.GetText("w2628", "").Replace("[\nNotWipedFiles]", "\nNotWipedFiles") ' You passphrase must have at least 3 characters.\n (Ten PW chars or more are recommended.)
            Return message
        End If
        '
        If passphrase <> ResetConfirmBox.Text Then
            message = Localization.GetText("w2501", "") ' Password and Confirm Password do not match!
            Return message
        End If
        Return message
    End Function
    ''' <summary>
    ''' Only the email pattern and a minimum password length of 8 are checked, because the login
    ''' page has no confirmation field.
    ''' </summary>
    Private Function ValidateLogin() As String
        ' Called only from Sign-in button: SignInButton_Click
        ' *** Validate input ***
        Dim message As String = ""
        Dim emailRegex As New System.Text.RegularExpressions.Regex("\S+@\S+\.\S+")
        If Not emailRegex.IsMatch(LoginEmailBox.Text) Then
            message = Localization.GetText("w2497", "") ' *** Email address is invalid ***
            Return message
        End If
        ' *** Passwords empty or difference ***
        If LoginPasswordBox.Text.Length < 8 Then
            message = Localization.GetText("w2519", "") ' The new password must have more than 8 characters.
            Return message
        End If
        Return message
    End Function
    ' ***********************************************
    ' *** New account ***
    ' ***********************************************
    Private Sub CancelButtons_Dispose(sender As Object, e As EventArgs) Handles NewAccountCancelButton.Click, ChangePasswordCancelButton.Click, LoginCancelButton.Click, RestoreCancelButton.Click
        Dispose()
    End Sub
    Private Sub LoginExistingLink_Click(sender As Object, e As EventArgs) Handles LoginExistingLink.Click
        ShowPage(1)
    End Sub
    Private Sub SignUpLink_Click(sender As Object, e As EventArgs) Handles SignUpLink.Click
        ShowPage(2)
    End Sub
    ''' <summary>
    ''' Each panel's Visible is set from a comparison, so pages 1 to 5 leave exactly one panel
    ''' shown, and any other number hides all five and focuses nothing. Focus goes to the page's
    ''' first input; e.g. ShowPage(3) shows RestorePanel and focuses DatabaseList.
    ''' </summary>
    Public Sub ShowPage(page As Integer)
        LoginPanel.Visible = (page = 1)
        NewAccountPanel.Visible = (page = 2)
        RestorePanel.Visible = (page = 3)
        ChangePasswordPanel.Visible = (page = 4)
        PasswordForgottenPanel.Visible = (page = 5)
        Select Case page
            Case = 1
                LoginEmailBox.Focus()
            Case = 2
                NewEmailBox.Focus()
            Case = 3
                DatabaseList.Focus()
            Case = 4
                ChangeEmailBox.Focus()
            Case = 5
                ResetEmailBox.Focus()
        End Select
    End Sub
    Private Sub RestoreOkButton_Click(sender As Object, e As EventArgs) Handles RestoreOkButton.Click
        ' Only the first selected item is used, even when several are selected.
        If DatabaseList.SelectedItems.Count = 0 Then
            MessageBox.Show(Localization.GetText("w2634", ""))
            Exit Sub
        End If
        Try
            Dim selection As String
            ' This Result has no action code: it is the item's Tag text, Separator, then the
            ' item's caption. If Tag is Nothing, ToString throws and the Catch shows the same
            ' message as an empty selection.
            selection = DatabaseList.SelectedItems(0).Tag.ToString & Separator &
            DatabaseList.SelectedItems(0).Text
            Result = selection
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        Catch ex As Exception
            MessageBox.Show(Localization.GetText("w2634", ""))
        End Try
    End Sub
    ' *** PW forgotten ***
    Private Sub ForgotPasswordLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ForgotPasswordLink.LinkClicked
        ShowPage(5)
    End Sub
    ''' <summary>
    ''' Unlike the other OK paths, this one neither sets Result nor closes the dialog. After a
    ''' successful reset it fills the login and new-account boxes with the address and passphrase
    ''' just entered and switches to the login page, so the user can sign in straight away.
    ''' </summary>
    Private Sub ResetOkButton_Click(sender As Object, e As EventArgs) Handles ResetOkButton.Click
        Dim message As String = ValidatePasswordForgotten()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, Application.ProductName)
            Exit Sub
        End If
        ' *** Do all work ***
        Dim email As String = ResetEmailBox.Text
        Dim client As New LicenseClient
        Dim resetResult As String = client.ResetForgottenPassword(email, ResetPasswordBox.Text) ' Result is the new password, or an empty string when the reset failed and was reported
        client = Nothing
        ' On an empty return the user stays on the forgotten-password page with the inputs kept.
        If resetResult = "" Then Exit Sub
        ' *** Complete filling of userdata ***
        ' Fill username
        LoginEmailBox.Text = ResetEmailBox.Text
        ' Fill pw
        LoginPasswordBox.Text = ResetPasswordBox.Text
        ' Fill email address
        NewEmailBox.Text = ResetEmailBox.Text
        ' Fill pw
        NewPasswordBox.Text = ResetPasswordBox.Text
        ' *** Change to login-user control ***
        ShowPage(1)
    End Sub
    ''' <summary>
    ''' Cancelling the reset goes back to the login page instead of closing the dialog.
    ''' </summary>
    Private Sub ResetCancelButton_Click(sender As Object, e As EventArgs) Handles cmdEsc_PwForgotten.Click
        ShowPage(1)
    End Sub
    Private Sub ResetPasswordBoxes_TextChanged(sender As Object, e As EventArgs) Handles ResetPasswordBox.TextChanged, ResetConfirmBox.TextChanged
        ' OK is enabled only when both boxes hold at least 8 characters; e.g. 7 and 9 characters
        ' keep it disabled. And evaluates both sides, which has no side effects here.
        ResetOkButton.Enabled = ResetPasswordBox.Text.Length > 7 And ResetConfirmBox.Text.Length > 7
    End Sub
    Private Sub NewPasswordBoxes_TextChanged(sender As Object, e As EventArgs) Handles NewPasswordBox.TextChanged, txtPWConfirm.TextChanged
        ' The same rule applies to the new-account passwords, and ValidateNewAccount still checks
        ' the match and length again on click.
        NewAccountOkButton.Enabled = NewPasswordBox.Text.Length > 7 And txtPWConfirm.Text.Length > 7
    End Sub
End Class
