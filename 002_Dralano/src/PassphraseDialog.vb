' Collects a passphrase in a draggable dialog and returns it as UTF-8 bytes in PassphraseBytes,
' with DialogResult set to OK or Cancel. Callers set PromptText, DatabaseTitle and DatabasePath
' before showing it. Load copies them into the labels and then clears them, so a reused instance
' falls back to the defaults. TextChanged keeps OK disabled until the trimmed text is long enough
' and drives the strength bar. The OK handler may warn about a weak passphrase and, when
' confirmation is checked, runs two passes held together by firstEntry.
Option Compare Text

Public Class PassphraseDialog
    Public PassphraseBytes() As Byte = Nothing   'out type Byte(X)
    Public PromptText As String = ""             'in
    Public DatabaseTitle As String = ""          'in
    Public DatabasePath As String = ""           'in
    Const MinLength As Integer = 8
    Dim firstEntry As String
    Dim lastMouse As Point
    Dim failCount As Integer
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub DragForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, pnlButtons.MouseMove, lblDatabase.MouseMove, lblPath.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moves the form by the pointer's travel since the last move event. lastMouse is
            ' updated even with no button held, so a drag starts from where the pointer really is.
            Me.Location += CType(MousePosition - lastMouse, Size)
        End If
        lastMouse = MousePosition
    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnCancel_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter Then
            btnOk_Click(Me, Nothing)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = Color.MediumSpringGreen
        txtPassphrase.Text = ""
        ApplyLanguage()
        Me.SetTopLevel(True)
        btnOk.Enabled = False
        firstEntry = ""
        If DatabasePath = "" Then
            ' This runs after ApplyLanguage, so the path overwrites the localized caption that
            ' ApplyLanguage put in lblPath.
            lblPath.Text = AppSettings.DatabasePath
        Else
            lblPath.Text = DatabasePath
        End If
        chkShowClear.Checked = False
        ' The handler is called directly because setting Checked to its current value raises no
        ' event, and masking and font must still be applied.
        Call chkShowClear_CheckedChanged(Nothing, Nothing)
        btnGenerate.Visible = chkCheckStrength.Checked
        DateHelper.RoundCorners(Me, 20)

        ' The inputs are cleared once they have been shown, so the next use of this instance falls
        ' back to the defaults unless the caller sets them again.
        PromptText = ""
        DatabaseTitle = ""
        DatabasePath = ""
    End Sub
    Private Sub ApplyLanguage()
        ttMain.SetToolTip(btnCancel, Localization.GetText("w0020", ""))          'Cancel @Tooltip
        ttMain.SetToolTip(btnOk, Localization.GetText("w0019", ""))              'OK @Tooltip
        chkShowClear.Text = Localization.GetText("w0071", chkShowClear.Text)     'Show Passphrase in clear
        lblPath.Text = Localization.GetText("w0069", lblPath.Text)               'Path:
        If DatabaseTitle = "" Then
            lblDatabase.Text = Localization.GetText("w0068", lblDatabase.Text)   'Database
        Else
            lblDatabase.Text = DatabaseTitle
        End If
        If PromptText = "" Then
            lblPrompt.Text = Localization.GetText("w0070", lblPrompt.Text)       'Insert Password
        Else
            lblPrompt.Text = PromptText
        End If
    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Static xCnt1% = 0
        On Error GoTo ErrorHandler
        ' An empty box on the first pass counts as Cancel.
        If firstEntry = "" And txtPassphrase.Text = "" Then
            btnCancel_Click(Nothing, Nothing)
            Exit Sub
        End If
        ' Enter reaches this handler even while OK is disabled, so the length rule from
        ' TextChanged is enforced here too.
        If Not btnOk.Enabled Then Exit Sub
        If chkCheckStrength.Checked Then
            Dim xPw1$ = Trim(txtPassphrase.Text)
            ' The user is asked only when the rules fail and the strength is below 40. Answering
            ' No clears the box and stays open, and Yes accepts the passphrase.
            If Not DateHelper.CheckPasswordRules(xPw1, MinLength, 1, 2, 2, 1) Then
                If DateHelper.GetStrength(xPw1) < 40 Then
                    If MsgBox(Localization.GetText("w2628", "").Replace("[\nNotWipedFiles]", "\nNotWipedFiles"),
                                 vbYesNo) = vbNo Then
                        txtPassphrase.Text = ""
                        txtPassphrase.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
        If chkConfirm.Checked Then
            If firstEntry = "" Then
                firstEntry = Trim(txtPassphrase.Text)
                BackColor = Color.Yellow
                lblPrompt.Text = Localization.GetText("w2520", "")                 ' "Confirm Password"
                ' Strength checking is turned off so the confirmation pass is not warned again.
                chkCheckStrength.Checked = False
                btnGenerate.Visible = False
                txtPassphrase.Text = ""
                txtPassphrase.Focus()
                Exit Sub
            Else
                Dim xPwd$ = Trim(txtPassphrase.Text)
                ' The comparison is ordinal, so it is case-sensitive even though Option Compare
                ' Text would make = ignore case.
                If Not String.Equals(xPwd, firstEntry, StringComparison.Ordinal) Then
                    ' Cancel discards the first entry and closes. Retry keeps firstEntry and
                    ' clears only the box, so the user retypes just the confirmation.
                    If MsgBox(Localization.GetText("w2730", ""), vbRetryCancel) = vbCancel Then          'PasswordsMismatch
                        firstEntry = ""
                        DialogResult = DialogResult.Cancel
                        Me.Close()
                        Exit Sub
                    Else
                        txtPassphrase.Text = ""
                        Exit Sub
                    End If
                End If
                xPwd = ""
            End If
        End If
        ' Without confirmation, firstEntry is still empty here, so the current text is taken. With
        ' confirmation, it already holds the matched entry.
        If firstEntry = "" Then
            firstEntry = Trim(txtPassphrase.Text)
        End If
        txtPassphrase.Text = ""
        PassphraseBytes = System.Text.Encoding.UTF8.GetBytes(firstEntry)
        failCount = 0
        firstEntry = ""
        GoTo Finish
ErrorHandler:
        MsgBox(ErrorToString)
Finish:
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub txtPassphrase_TextChanged(sender As Object, e As EventArgs) Handles txtPassphrase.TextChanged
        Dim xPw1 As String = Trim(txtPassphrase.Text)
        ' The trimmed length must exceed MinLength - 1. With MinLength 8, seven characters keep OK
        ' disabled and eight enable it.
        btnOk.Enabled = Len(xPw1) > MinLength - 1
        lblStrengthFrame.Visible = btnOk.Enabled And chkCheckStrength.Checked
        lblStrengthBar.Visible = lblStrengthFrame.Visible
        lblStrength.Visible = lblStrengthFrame.Visible
        If chkCheckStrength.Checked = False Then Exit Sub
        Dim xProg1 As Integer = DateHelper.GetStrength(xPw1)
        lblStrength.Text = DateHelper.GetStrengthText(xProg1)
        lblStrengthFrame.SendToBack()
        ' The bar width scales linearly with the strength. For example, a strength of 60 on a
        ' frame 200 wide gives a bar 120 wide.
        lblStrengthBar.Width = CInt(lblStrengthFrame.Width * xProg1 / 100)
        lblStrengthBar.BackColor = DateHelper.GetStrengthColor(xProg1)
    End Sub
    Private Sub chkShowClear_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowClear.CheckedChanged
        If chkShowClear.Checked = True Then
            ' Assigning the null string clears the mask character, so the text shows plainly.
            txtPassphrase.PasswordChar = vbNullString
            txtPassphrase.Font = DateHelper.PlainFont
        Else
            txtPassphrase.PasswordChar = ChrW(&H6C)
            txtPassphrase.Font = DateHelper.MaskedFont
        End If
        ' The setting name "ShowPwClear" is passed with "1" or "0" to match the checkbox.
        SettingsStore.c2453("ShowPwClear", IIf(chkShowClear.Checked, "1", "0").ToString, "", False)
        txtPassphrase.Focus()
    End Sub
    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click
        btnGenerate.Visible = False
        ' The button hides before the generator opens, whatever its result. On OK, the clipboard
        ' text fills the box, and this raises TextChanged so the length and strength are evaluated
        ' again.
        If My.Forms.PasswordGeneratorForm.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
        txtPassphrase.Text = Clipboard.GetText
    End Sub
End Class
