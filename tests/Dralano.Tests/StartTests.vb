Imports Xunit

''' <summary>
''' Runs the organiser's own forms on one UI thread shared by all tests (Mono's Windows Forms keeps
''' to one) and answers each modal dialog as a user would, from a timer that finds it among the open
''' forms.
''' </summary>
Friend Module UiHarness
    Public Passphrase As String = ""
    Public SavePath As String = ""
    ''' <summary>The passphrase typed where a new one is asked (twice, to confirm).</summary>
    Public NewPassphrase As String = ""
    ''' <summary>Yes/No questions get Yes instead of No.</summary>
    Public AnswerYes As Boolean = False
    ''' <summary>New-user dialogs still to be answered with a confirmation that differs.</summary>
    Public Mistypes As Integer = 0
    ''' <summary>The texts of the message boxes answered (Yes/No questions get No).</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>What the user does in Tools > User Management once it shows.</summary>
    Public UserManagement As Action(Of AuthGroupsForm)
    Private Pending As Boolean
    Private ReadOnly Answering As New HashSet(Of Form)
    Private Failure As Exception
    ''' <summary>A test's own answers: True for a dialog it answered; the others are answered below.</summary>
    Public Respond As Func(Of Form, Boolean)

    Public Sub OnUiThread(ByVal body As Action)
        UiHarness.Failure = Nothing
        UiThread.Run(Sub()
                         Dim answer As New Timer With {.Interval = 30}
                         AddHandler answer.Tick, Sub() AnswerDialog()
                         answer.Start()
                         Try
                             body()
                         Finally
                             answer.Dispose()
                         End Try
                         If UiHarness.Failure IsNot Nothing Then Throw UiHarness.Failure
                     End Sub)
    End Sub

    ''' <summary>
    ''' The answer is posted, not given in the tick: Mono fires no tick while one runs, and an
    ''' answer may open the next dialog. After a failed answer every dialog is closed.
    ''' </summary>
    Private Sub AnswerDialog()
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.IsHandleCreated)
        ' A dialog whose answer is still running (it opens the next one) is not answered twice.
        If dialog Is Nothing OrElse Pending OrElse Answering.Contains(dialog) Then Return
        Pending = True
        dialog.BeginInvoke(New Action(Sub()
                                          Pending = False
                                          If Failure IsNot Nothing Then dialog.Close() : Return
                                          Answering.Add(dialog)
                                          Try
                                              Answer(dialog)
                                          Catch ex As Exception
                                              Failure = ex
                                          Finally
                                              Answering.Remove(dialog)
                                          End Try
                                      End Sub))
    End Sub

    Private Sub Answer(ByVal dialog As Form)
        If Respond IsNot Nothing AndAlso Respond(dialog) Then Return
        If TypeOf dialog Is LanguageSelectionForm Then
            DirectCast(dialog, LanguageSelectionForm).ConfirmButton.PerformClick()
        ElseIf TypeOf dialog Is DatabaseChoiceForm Then
            DirectCast(dialog, DatabaseChoiceForm).CreateDatabaseButton.PerformClick()
        ElseIf TypeOf dialog Is LoginForm Then
            With DirectCast(dialog, LoginForm)
                If .Mode = 2 Then .UsernameBox.Text = "alice" : .ConfirmBox.Text = Passphrase & If(Mistypes > 0, "x", "")
                If .Mode = 2 Then Mistypes -= 1
                .PasswordBox.Text = Passphrase
                .OkButton.PerformClick()
            End With
        ElseIf TypeOf dialog Is AuthGroupsForm Then
            ' The user's steps run once; the dialogs they open are answered meanwhile.
            Dim steps As Action(Of AuthGroupsForm) = UserManagement
            UserManagement = Nothing
            If steps IsNot Nothing Then steps(DirectCast(dialog, AuthGroupsForm))
        ElseIf TypeOf dialog Is PinEntryForm Then
            DirectCast(dialog, PinEntryForm).PinTextBox.Text = "1234"
            DirectCast(dialog, PinEntryForm).OkButton.PerformClick()
        ElseIf TypeOf dialog Is HtmlMessageForm Then
            DirectCast(dialog, HtmlMessageForm).OkButton.PerformClick()
        ElseIf TypeOf dialog Is PassphraseDialog Then
            With DirectCast(dialog, PassphraseDialog)
                .txtPassphrase.Text = If(.chkConfirm.Checked AndAlso NewPassphrase <> "", NewPassphrase, Passphrase)
                .btnOk.PerformClick()
            End With
        ElseIf TypeOf dialog Is CloudFolderForm Then
            DirectCast(dialog, CloudFolderForm).OkButton.PerformClick()
        ElseIf dialog IsNot Nothing Then
            ' Mono's own forms: the save or open dialog (file name box and Save/Open) or a message box.
            Dim controls = AllControls(dialog)
            Dim button = controls.OfType(Of Button)().FirstOrDefault(Function(b) {"Save", "Open"}.Contains(b.Text.Replace("&", "")))
            If button IsNot Nothing Then
                controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = SavePath
            Else
                Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
                ' No (or Yes) to a question, else the first button (OK, Retry).
                button = controls.OfType(Of Button)().OrderBy(Function(b) If(b.Text.Replace("&", "") = If(AnswerYes, "Yes", "No"), 0, 1)).First()
            End If
            button.PerformClick()
        End If
    End Sub

    ''' <summary>Waits as a user would until the last open's background check (POST /zzget) is done.</summary>
    Friend Sub WaitForLoader(ByVal form As MainForm)
        Dim until As Date = Now.AddSeconds(20)
        While form.BackgroundLoader.IsBusy AndAlso Now < until
            Application.DoEvents()
        End While
    End Sub

    Friend Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function
End Module

''' <summary>
''' The first start as a user meets it: the main window (the default instance the program runs)
''' shows, the language is asked, the start creates a database with a user and passphrase (mistyping
''' the confirmation once).
''' </summary>
Public Class StartFixture
    Implements IDisposable
    Private ReadOnly _folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "start-" & Guid.NewGuid().ToString("N"))).FullName
    Public ReadOnly Path As String = IO.Path.Combine(_folder, "start.mydb")
    Public Form As MainForm
    Public DatabaseId As String
    Public CreateMessages As List(Of String)
    Private ReadOnly _lastOpen As String = SettingsStore.GetValue("LastOpenDatabase", "", "", True)
    Private ReadOnly _language As String = SettingsStore.GetValue("UserLanguage", "", "", True)

    Public Sub New()
        UiHarness.Passphrase = "correct horse 42"
        UiHarness.SavePath = Path
        AppSettings.DataFolder = _folder
        UiHarness.Mistypes = 1
        UiHarness.Messages.Clear()
        UiHarness.Respond = Nothing
        UiHarness.NewPassphrase = ""
        SettingsStore.SetValue("UserLanguage", "", "", True)
        OnUiThread(Sub()
                       AppSettings.DatabasePath = ""
                       AppSettings.c3440 = ""
                       Form = Global.Dralano.My.MyProject.Forms.MainForm
                       ' A later fixture finds the window shown: File > New starts the same creation.
                       If Form.Visible Then Form.PasteMenuItem.PerformClick() Else Form.Show()
                       Dim until As Date = Now.AddSeconds(60)
                       While AppSettings.DatabasePath = "" AndAlso Now < until
                           Application.DoEvents()
                       End While
                   End Sub)
        DatabaseId = AppSettings.c3440
        CreateMessages = UiHarness.Messages.ToList()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUiThread(Sub() Form.IndexMenuItem.PerformClick())
        SettingsStore.SetValue("LastOpenDatabase", _lastOpen, "", True)
        SettingsStore.SetValue("UserLanguage", _language, "", True)
        IO.Directory.Delete(_folder, True)
    End Sub
End Class

<Collection("AppSettings")>
Public Class StartTests
    Implements IClassFixture(Of StartFixture)
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
        UiHarness.Passphrase = "correct horse 42"
        UiHarness.Messages.Clear()
        UiHarness.Respond = Nothing
    End Sub

    ''' <summary>Opens the database once the last open's background check (POST /zzget) is done, as a user's typing allows.</summary>
    Private Sub Open()
        OnUiThread(Sub()
                       WaitForLoader(_start.Form)
                       _start.Form.OpenDatabase(_start.Path)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CreatedDatabaseClosesAndOpensAgainWithItsPassphrase()
        ' The mistyped confirmation is asked again; the refusing licence server shows nothing.
        Assert.Equal({Localization.GetText("w2730", "")}, _start.CreateMessages)
        Assert.True(_start.Form.Enabled)
        Assert.Equal(_start.Path, SettingsStore.GetValue("LastOpenDatabase", "", "", True))
        OnUiThread(Sub() _start.Form.IndexMenuItem.PerformClick())   ' File > Close Database
        Assert.Equal("", AppSettings.DatabasePath)
        Assert.Null(AppSettings.PrimaryTable)
        SettingsStore.SetValue("LastOpenDatabase", "", "", True)
        Open()
        Assert.Equal(_start.DatabaseId, AppSettings.c3440)
        Assert.NotNull(AppSettings.PrimaryTable)
        Assert.True(AppSettings.IsCreator)
        Assert.Equal(_start.Path, SettingsStore.GetValue("LastOpenDatabase", "", "", True))
        Assert.Empty(UiHarness.Messages)
    End Sub

    <Fact>
    Public Sub WrongPassphraseIsRefused()
        UiHarness.Passphrase = "wrong horse 42"
        Open()
        Assert.Equal({Localization.GetText("w2148", "")}, UiHarness.Messages)
        Assert.Equal(0UL, AppSettings.CurrentUserId)
        Assert.Null(AppSettings.PrimaryTable)
    End Sub

    ''' <summary>The account card of the p=3 row holds the paid-until day: the trial's 30 days after creation.</summary>
    <Theory>
    <InlineData(29, False)>
    <InlineData(-1, True)>
    Public Sub LicenceWithinTheTrialIsValidAndAfterItReadOnly(daysLeft As Integer, readOnlyMode As Boolean)
        Open()
        Dim card As ULong = Database.QueryId(AppConfig.ParamThreeFilter, "", False)
        Try
            CipherHelper.SaveAccountCard(card, ValueConverter.DateToDayNumber(Today.AddDays(daysLeft)), 0, 15)
            Open()
            Assert.NotNull(AppSettings.PrimaryTable)
            Assert.Equal(readOnlyMode, AppSettings.IsReadOnly)
            Assert.Equal(If(readOnlyMode, {Localization.GetText("w2164", ""), Localization.GetText(4545, "")}, New String() {}), UiHarness.Messages)
        Finally
            CipherHelper.SaveAccountCard(card, ValueConverter.DateToDayNumber(Today.AddDays(AppSettings.ExpiryDays)), 0, 15)
        End Try
    End Sub
End Class
