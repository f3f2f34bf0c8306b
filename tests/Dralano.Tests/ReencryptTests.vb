Imports Xunit

''' <summary>
''' Settings > Re-encrypt the database: the program reopens the re-encrypted file under its own name,
''' the new passphrase opens it, the old one is refused, the user, his records and his stored files
''' read as before, and the integrity check passes it.
''' </summary>
<Collection("AppSettings")>
Public Class ReencryptTests
    Implements IClassFixture(Of StartFixture), IDisposable
    Private ReadOnly _start As StartFixture
    Private ReadOnly _folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "reenc-" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly _level As Integer = AppSettings.c0378

    Public Sub New(start As StartFixture)
        _start = start
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UiHarness.Respond = Nothing
        AppSettings.c0378 = _level
        UiHarness.SavePath = _start.Path
        IO.Directory.Delete(_folder, True)
        For Each opened As String In IO.Directory.GetFiles(AppSettings.DocumentsFolder, "*@@a.txt")
            IO.File.Delete(opened)
        Next
    End Sub

    <Fact>
    Public Sub ReencryptedDatabaseOpensWithTheNewPassphraseOnly()
        CoreTests.Open(_start)
        Dim original As Byte() = Text.Encoding.UTF8.GetBytes("Invoice 17" & vbCrLf & "äöü")
        IO.File.WriteAllBytes(IO.Path.Combine(_folder, "a.txt"), original)
        AppSettings.c0378 = 2   ' An edition whose file panel offers Add.
        UiHarness.NewPassphrase = "Brand New Horse 42!"
        ' The log-in the program shows after re-encryption is given the new passphrase; the first
        ' prompt for a new passphrase is cancelled.
        Dim cancel As Boolean = True
        Dim key As String = AppSettings.c3440
        UiHarness.Respond = Function(dialog)
                                If TypeOf dialog Is LoginForm Then UiHarness.Passphrase = UiHarness.NewPassphrase
                                If Not (cancel AndAlso TypeOf dialog Is PassphraseDialog AndAlso DirectCast(dialog, PassphraseDialog).chkConfirm.Checked) Then Return False
                                DirectCast(dialog, PassphraseDialog).btnCancel.PerformClick()
                                Return True
                            End Function
        OnUiThread(Sub()
                       Using contact As New ContactForm
                           contact.Show()
                           contact.DisplayNameBox.Text = "Berg, Ann"
                           contact.OkButton.PerformClick()
                       End Using
                       _start.Form.FeatureMenuItem70.PerformClick()   ' View > Files, Add
                       UiHarness.SavePath = IO.Path.Combine(_folder, "a.txt")
                       Global.Dralano.My.MyProject.Forms.FileBrowserForm.FileBrowser.AddButton.PerformClick()
                       Using settings As New BackupSettingsForm
                           settings.Show()
                           settings.OptionsTabs.SelectTab("RestrictedTab")   ' asks the current passphrase
                           settings.DefaultsButton.PerformClick()            ' Re-encrypt, the new passphrase cancelled
                           Assert.Equal(key, AppSettings.c3440)              ' the open database keeps its key
                           cancel = False
                           settings.DefaultsButton.PerformClick()            ' Re-encrypt: confirm, current passphrase, the new one twice
                       End Using
                   End Sub)
        Assert.Equal(_start.Path, AppSettings.DatabasePath)
        Assert.True(_start.Form.Enabled)
        Assert.Equal(Localization.GetText(4529, "") & ": alice", _start.Form.StatusLabel.Text)
        UiHarness.Respond = Nothing

        CoreTests.Open(_start)
        Assert.Equal({Localization.GetText("w2148", "")}, UiHarness.Messages)

        CoreTests.Open(_start, UiHarness.NewPassphrase)
        Assert.Empty(UiHarness.Messages)
        Dim names As New List(Of String)
        OnUiThread(Sub()
                       _start.Form.SwitchView(11)
                       names.AddRange(Global.Dralano.My.MyProject.Forms.ContactsForm.ContactList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                   End Sub)
        Assert.Equal({"Berg, Ann"}, names)

        OnUiThread(Sub()
                       _start.Form.FeatureMenuItem14.PerformClick()
                       _start.Form.FeatureMenuItem70.PerformClick()
                       With Global.Dralano.My.MyProject.Forms.FileBrowserForm.FileBrowser
                           .FileList.Items.Cast(Of ListViewItem)().Single().Selected = True
                           .EditMenuItem.PerformClick()   ' Open
                           UiHarness.SavePath = IO.Path.Combine(_folder, "copy.txt")
                           .SaveMenuItem.PerformClick()   ' Save as
                       End With
                   End Sub)
        Assert.Equal(original, IO.File.ReadAllBytes(IO.Path.Combine(_folder, "copy.txt")))
        UiHarness.Messages.Clear()
        OnUiThread(Sub() _start.Form.ToolsMenuItem.PerformClick())   ' integrity check
        Assert.Contains(Localization.GetText("w2878", "") & ": 0  (", UiHarness.Messages.Single())
    End Sub
End Class
