' Shows a borderless, draggable dialog that asks for a passphrase in one of three modes, which the
' caller sets through Mode: choosing an existing user (0), passphrase only (1), or naming a new
' user with a confirmed passphrase (2). The caller fills the public fields before showing the
' form. After OK it reads the user's name from SelectedValue, the row id from SelectedKey in mode
' 0, and the trimmed passphrase as UTF-8 bytes from ResultBytes. Load sizes the panels for the
' mode, decrypts the user rows into the combo box in mode 0, and hands focus to a timer. The last
' user name and the show-passphrase choice are written to the settings store.
Option Compare Text
Public Class LoginForm
    ''' <summary>
    ''' Must be set before Load, because LayoutControls, LoadUsers, the focus timer and
    ''' OkButton_Click all branch on it.
    ''' </summary>
    Public Mode As Integer = 0      'login 0, change 1, new 2
    Public PasswordLabelText As String = ""      'password label title
    Public TitleText As String = ""      'form title
    Public PathText As String = ""      'database path
    Private Const MinPasswordLength As Integer = 8
    Public SelectedKey As ULong = 0        'object id
    Public SelectedValue As String = ""      'returned text
    Public ResultBytes As Byte() = Nothing 'returned password
    ''' <summary>
    ''' In mode 0, Load replaces this with the number of combo items LoadUsers built, and a count of
    ''' zero ends the application.
    ''' </summary>
    Public RecordCount As Integer = 1      'combobox items number
    ''' <summary>
    ''' Mixed with each row id in LoadUsers to build the hash key that encrypts and decrypts that
    ''' user's name field.
    ''' </summary>
    Public SeedText As String = ""
    Private LastMousePosition As Point           'mouse coordinates
    ''' <summary>
    ''' LastMousePosition is updated on every move, so while the left button is held the form shifts
    ''' by the screen delta since the last event. For example, a pointer going from (100,100) to
    ''' (110,95) moves the form by (10,-5).
    ''' </summary>
    Private Sub DragForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ButtonPanel.MouseMove, PasswordPanel.MouseMove, Me.MouseMove, PathPanel.MouseMove, UsernamePanel.MouseMove, UserPanel.MouseMove, ConfirmPanel.MouseMove, TitlePanel.MouseMove, TitleLabel.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = MousePosition - LastMousePosition + Me.Location
        End If
        LastMousePosition = MousePosition
    End Sub
    ''' <summary>
    ''' Hidden panels are forced to height zero, so the form height sums only the visible panels
    ''' plus twice the top padding. The password, show-passphrase and button panels always count.
    ''' </summary>
    Private Sub LayoutControls() '                   controls hide for changes
        TitlePanel.Visible = Mode <> 1
        PathPanel.Visible = Mode <> 1
        UsernamePanel.Visible = Mode = 2
        UserPanel.Visible = Mode = 0
        ConfirmPanel.Visible = Mode = 2
        StrengthPanel.Visible = Mode = 2             'strength indicator
        ' Load later unchecks this box again before applying the mask.
        ShowPasswordCheckBox.Checked = Mode = 2        'new db
        If Not UsernamePanel.Visible Then UsernamePanel.Height = 0
        If Not UserPanel.Visible Then UserPanel.Height = 0
        If Not ConfirmPanel.Visible Then ConfirmPanel.Height = 0
        If Not StrengthPanel.Visible Then StrengthPanel.Height = 0
        If Not TitlePanel.Visible Then TitlePanel.Height = 0
        If Not PathPanel.Visible Then PathPanel.Height = 0
        SpacerPanel.Height = 0
        Me.Height = TitlePanel.Height +
            UsernamePanel.Height +
            UserPanel.Height +
            PasswordPanel.Height +
            ConfirmPanel.Height +
            panPWshow.Height +
            PathPanel.Height +
            StrengthPanel.Height +
            SpacerPanel.Height +
            ButtonPanel.Height +
            (Me.Padding.Top * 2)
    End Sub
    ''' <summary>
    ''' Each GetText call takes a key and the current text as fallback; non-empty TitleText and
    ''' PasswordLabelText from the caller take precedence over the translation.
    ''' </summary>
    Private Sub SetTexts() '                    labels and tooltips text
        Tips.SetToolTip(CloseButton, Localization.GetText("w0020", "")) 'cancel translation
        Tips.SetToolTip(OkButton, Localization.GetText("w0019", ""))
        ShowPasswordCheckBox.Text = Localization.GetText("w0071", ShowPasswordCheckBox.Text) 'show passphrase
        If TitleText = "" Then
            TitleLabel.Text = Localization.GetText("w2482", TitleLabel.Text) 'title
        Else
            TitleLabel.Text = TitleText  'title from caller
        End If
        DatabaseLabel.Text = Localization.GetText(68, DatabaseLabel.Text) '      path
        UsernameLabel.Text = Localization.GetText(4547, UsernameLabel.Text) '    new username
        UserLabel.Text = Localization.GetText(4547, UserLabel.Text) '    username list
        If PasswordLabelText = "" Then '                            exists an input title
            PasswordLabel.Text = Localization.GetText("w0070", PasswordLabel.Text) 'password
        Else
            PasswordLabel.Text = PasswordLabelText   'title from caller
        End If
    End Sub
    ''' <summary>
    ''' Every row must have p equal to 2, otherwise a fatal error is shown. Column a is the row id
    ''' and u holds the encrypted user field, whose first letter records the number used when
    ''' deriving that row's key. A single row with an empty u is a first run: an admin entry is
    ''' created, encrypted and saved. Returns the number of combo items.
    ''' </summary>
    Private Function LoadUsers() As Integer                             'open database (MODE=0)
        LoadUsers = 1
        UserComboBox.Items.Clear()
        Dim l As ULong = 0, u As String = "", t As String = ""
        Dim n As Integer = 0
        Dim crypt As New EncryptionHelper
        Dim vpw As Byte() = System.Text.Encoding.ASCII.GetBytes(SeedText) 'pw()
        Dim sa() As String = Nothing
        Dim q As String = AppConfig.GetQueryByKey("c4505")
        Dim dtr As DataTable = Database.QueryTable(q, AppSettings.DatabasePath)
        Try
            Dim nr As Integer = 0
            For Each row As DataRow In dtr.Rows
                nr += 1
                If CInt(row("p")) <> 2 Then AppConfig.ShowFatalError("p2P-00")
                l = CULng(row("a"))
                u = row("u").ToString
                If u = "" And dtr.Rows.Count > 1 Then
                    AppConfig.ShowFatalError("p2-99") '                                   too many users
                ElseIf u = "" And dtr.Rows.Count = 1 Then
                    UserComboBox.Items.Add(New KeyValuePair(Of ULong, String)(l, AppConfig.AdminRole))
                    Dim o As Long = Database.GetTimestamp(0)
                    ' The random number i is stored as the letter Chr(i+97) in front of the
                    ' ciphertext, so the reading branch can rebuild the same hash argument i+17.
                    Dim i As Integer = CryptoSysPKI.Rng.Number(0, 26) 'pw, SALTLEN to change also on change pw
                    Dim r As Byte() = crypt.ComputeHash(System.Text.Encoding.UTF8.GetBytes(l.ToString & SeedText),
                        i + 17, CryptoSysPKI.HashAlgorithm.Sha256) '      first user (this),
                    ' The plaintext is id, AdminRole and TemplateLevel joined by Chr(31), the same
                    ' layout the decrypting branch splits into three parts.
                    u = Chr(i + 97).ToString & crypt.EncryptSuffixIv(l.ToString & Chr(31) & AppConfig.AdminRole & Chr(31) & AppSettings.TemplateLevel.ToString,
                                                            r, "base64") '  and set permissions on first user create
                    ' The record hash is computed from the new u and saved together with it, so
                    ' both are written to the row in one statement.
                    t = Database.GetRecordHash(l, o, "", "", "", u, "")
                    q = Database.BuildSaveSql("u='" & u & "', t='" & t & "'", l, 0, 0, o)
                    Database.Execute(q, False, AppSettings.DatabasePath) '                    no History
                    UserComboBox.Items.Add(New KeyValuePair(Of ULong, String)(l, " *   " & AppConfig.AdminRole)) 'self permission
                Else '                                                      v.3.2
                    ' Recovers i from the prefix letter. For example, 'c' gives 2, so the hash
                    ' argument is 19.
                    n = Asc(u.Substring(0, 1)) - 97
                    Dim r As Byte() = crypt.ComputeHash(System.Text.Encoding.UTF8.GetBytes(l.ToString & SeedText), n + 17,
                        CryptoSysPKI.HashAlgorithm.Sha256)
                    Try
                        sa = crypt.DecryptSuffixIv(u.Substring(1), r, "base64").Split(Chr(31)) ' extract(id,user,type)
                        If sa Is Nothing Then AppConfig.ShowFatalError("p2U-98")
                        ' The id inside the ciphertext must equal the row's own id, which ties
                        ' each decrypted name to its row.
                        If l.ToString <> sa(0) Then AppConfig.ShowFatalError("p2U-97")
                        If sa.Length = 3 Then
                            ' Both markers are five characters long, which matches the
                            ' Substring(5) in UserName. Only the first row can get the self
                            ' marker, and only when its kind is TemplateLevel.
                            If sa(2) = AppSettings.TemplateLevel.ToString And nr = 1 Then
                                sa(1) = " *   " & sa(1) 'self
                            ElseIf sa(2) = AppSettings.GuardianKind.ToString Then
                                sa(1) = " -   " & sa(1) 'removed
                            End If
                        End If
                        UserComboBox.Items.Add(New KeyValuePair(Of ULong, String)(l, sa(1)))
                    Catch ex As Exception
                        AppConfig.ShowFatalError("p2-96")
                    End Try
                End If
            Next
        Catch ex As Exception
            AppConfig.ShowFatalError("p2-96")
        End Try
        If UserComboBox.Items.Count > 0 Then
            UserComboBox.ValueMember = "Key"
            UserComboBox.DisplayMember = "Value"
        End If
        ' Reselects the last user stored by OkButton_Click; if none matches, the first item is
        ' selected instead.
        Dim tu As String = SettingsStore.ReadValue("LastUser", "", "", False)
        If tu <> "" Then
            For nn As Integer = 0 To UserComboBox.Items.Count - 1
                ' Option Compare Text makes this match case-insensitive. It compares the user's
                ' name without the marker the list shows before it.
                If UserName(UserComboBox.Items(nn).value) = tu Then
                    UserComboBox.SelectedIndex = nn
                    Exit For ' last username
                End If
            Next
        End If
        If UserComboBox.SelectedIndex = -1 AndAlso UserComboBox.Items.Count > 0 Then UserComboBox.SelectedIndex = 0
        Return UserComboBox.Items.Count
    End Function
    ''' <summary>The user's name of a list entry, without the marker (" *   " self, " -   " removed) shown before it.</summary>
    Private Function UserName(ByVal entry As String) As String
        ' Any entry that starts with a space loses its first five characters. For example, " *
        ' admin" becomes "admin", while "admin" is returned unchanged.
        Return If(entry.StartsWith(" "), entry.Substring(5), entry)
    End Function
    ''' <summary>
    ''' Layout runs before users load, so hidden panels never show. The user list is filled before
    ''' SetTexts runs.
    ''' </summary>
    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OkButton.NotifyDefault(False) ' OK button background change
        LayoutControls() '                                     hide controls before rows loading
        PasswordBox.Text = "" '                          passphrase
        ConfirmBox.Text = "" '                          conf. passphrase
        OkButton.Enabled = False
        If Mode = 0 Then '                        Mode 0 only
            RecordCount = LoadUsers() '                              load and show objects list
            If RecordCount = 0 Then End
        End If
        SetTexts() '                                      text and tooltips
        Me.SetTopLevel(True)
        If PathText = "" Then
            PathLabel.Text = AppSettings.DatabasePath '                 set path
        Else
            PathLabel.Text = PathText
        End If
        ShowPasswordCheckBox.Checked = False '                     clear passphrase not
        ' Called directly because setting Checked to False raises no event when it is already
        ' False. This still applies the mask and font and stores the setting.
        ShowPasswordCheckBox_CheckedChanged(Nothing, Nothing) '                   check pw
        DateHelper.RoundCorners(Me, 20) '                       rounded corners
        ' Focus is deferred to the timer's first tick, after the form has finished loading and is
        ' shown.
        FocusTimer.Start()
    End Sub
    Private Sub FocusTimer_Tick(sender As Object, e As EventArgs) Handles FocusTimer.Tick ' focus after everything loaded
        FocusTimer.Stop()
        If Mode = 0 Then
            PasswordBox.Focus()
        ElseIf Mode = 2 Then
            UsernameBox.Focus()
        End If
    End Sub
    Private Sub LoginForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown 'shortcuts
        If e.KeyCode = Keys.Escape Then
            CloseButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso OkButton.Enabled Then
            OkButton_Click(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Mode 1 passes straight through with no checks. Mode 0 takes the name and id from the
    ''' selected item. Mode 2 rejects a duplicate name, then warns about a weak passphrase, then
    ''' checks the confirmation.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click '  press ok
        Dim vp As String = PasswordBox.Text.Trim ' pw trimmed
        If vp = "" Then CloseButton_Click(Nothing, Nothing)
        Select Case Mode
            Case 1
            Case 0
                If UserComboBox.SelectedIndex = -1 Then
                    MessageBox.Show(Localization.GetText(4523, "")) ' select an user
                    Exit Sub
                Else '                               combo selected, username and objectid
                    SelectedValue = UserName(UserComboBox.SelectedItem.value) ' user's name
                    SelectedKey = UserComboBox.SelectedItem.key ' object id
                End If
            Case 2
                SelectedValue = AppConfig.AdminRole '                  crypting always admin
                For n As Integer = 0 To UserComboBox.Items.Count - 1 '             same username
                    If UserComboBox.Items(n).value = UsernameBox.Text Then
                        MessageBox.Show(Localization.GetText("w4563", "")) 'username already used
                        UsernameBox.Text = "" '                  clear username textbox
                        Exit Sub
                    End If
                Next
                SelectedValue = UsernameBox.Text.Trim '                 new database
                ' The warning appears only when the rules check fails and the strength is below
                ' 40; a passphrase that fails the rules but scores 40 or more is accepted without
                ' asking. Answering No clears both boxes so the user types again.
                If Not DateHelper.CheckPasswordRules(vp, MinPasswordLength, 1, 2, 2, 1) Then
                    If DateHelper.GetStrength(vp) < 40 Then '          pw < 40
                        If MsgBox(Localization.GetText("w2628", "").Replace(
                            "[\nNotWipedFiles]", "\nNotWipedFiles"), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            PasswordBox.Text = "" '                                   confirm weak pw
                            ConfirmBox.Text = ""
                            PasswordBox.Focus() ' choose again
                            Exit Sub
                        End If
                    End If
                End If
                ' The confirm text is trimmed the same way as the passphrase before comparing, so
                ' leading or trailing spaces in both boxes do not cause a mismatch.
                If vp <> ConfirmBox.Text.Trim Then '
                    ' Retry clears both boxes for another try, while Cancel closes the dialog with
                    ' a Cancel result.
                    If MsgBox(Localization.GetText("w2730", ""), MsgBoxStyle.RetryCancel) = MsgBoxResult.Retry Then
                        PasswordBox.Text = "" '                                   confirm pw
                        ConfirmBox.Text = ""
                        PasswordBox.Focus() ' choose again
                        Exit Sub
                    Else
                        CloseButton_Click(Nothing, Nothing)
                        Exit Sub
                    End If
                End If
        End Select
        ' Written in every mode. In mode 1 SelectedValue is whatever the caller left in it.
        SettingsStore.WriteValue("LastUser", SelectedValue, "", False) '        last user
        ' Holds the trimmed text, the same value that was validated above.
        ResultBytes = System.Text.Encoding.UTF8.GetBytes(vp) 'pw
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click '   cancel (escape)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub PasswordBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordBox.TextChanged '     password strength
        Dim vp As String = Trim(PasswordBox.Text)
        ' A trimmed length above 7 matches MinPasswordLength, so OK and the Enter shortcut need at
        ' least eight characters.
        OkButton.Enabled = Len(vp) > 7
        StrengthTrack.Visible = OkButton.Enabled And Mode = 2
        StrengthBar.Visible = StrengthTrack.Visible
        StrengthValueLabel.Visible = StrengthTrack.Visible
        Dim strength As Integer = DateHelper.GetStrength(vp)
        StrengthValueLabel.Text = DateHelper.GetStrengthText(strength)
        StrengthTrack.SendToBack()
        ' The bar width scales with strength out of 100. For example, a 200-pixel track and a
        ' strength of 45 give a 90-pixel bar.
        StrengthBar.Width = CInt(StrengthTrack.Width * strength / 100)
        StrengthBar.BackColor = DateHelper.GetStrengthColor(strength) 'color
    End Sub
    ''' <summary>
    ''' Switches both boxes between plain text and a mask character with a masked font, then stores
    ''' the choice as "1" or "0".
    ''' </summary>
    Private Sub ShowPasswordCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShowPasswordCheckBox.CheckedChanged '    select pw char
        If ShowPasswordCheckBox.Checked Then
            PasswordBox.PasswordChar = ""
            PasswordBox.Font = DateHelper.PlainFont
            ConfirmBox.PasswordChar = ""
            ConfirmBox.Font = DateHelper.PlainFont
        Else
            PasswordBox.PasswordChar = ChrW(108)
            PasswordBox.Font = DateHelper.MaskedFont
            ConfirmBox.PasswordChar = ChrW(108)
            ConfirmBox.Font = DateHelper.MaskedFont
        End If
        SettingsStore.WriteValue("ShowPwClear", IIf(ShowPasswordCheckBox.Checked, "1", "0").ToString, "", False)
        PasswordBox.Focus()
    End Sub
    Private Sub UserComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UserComboBox.SelectedIndexChanged
        ' Changing the user clears the passphrase, and through TextChanged this also disables OK
        ' until a new passphrase is entered.
        PasswordBox.Text = ""
    End Sub
End Class
