Imports Xunit

''' <summary>
''' Settings > Re-encrypt the database: the program reopens the re-encrypted file under its own name,
''' the new passphrase opens it, the old one is refused, and the user and his records read as before.
''' </summary>
<Collection("AppSettings")>
Public Class ReencryptTests
    Implements IClassFixture(Of StartFixture), IDisposable
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UiHarness.Respond = Nothing
    End Sub

    <Fact>
    Public Sub ReencryptedDatabaseOpensWithTheNewPassphraseOnly()
        CoreTests.Open(_start)
        UiHarness.NewPassphrase = "Brand New Horse 42!"
        ' The log-in the program shows after re-encryption is given the new passphrase.
        UiHarness.Respond = Function(dialog)
                                If TypeOf dialog Is LoginForm Then UiHarness.Passphrase = UiHarness.NewPassphrase
                                Return False
                            End Function
        OnUiThread(Sub()
                       Using contact As New ContactForm
                           contact.Show()
                           contact.DisplayNameBox.Text = "Berg, Ann"
                           contact.OkButton.PerformClick()
                       End Using
                       Using settings As New BackupSettingsForm
                           settings.Show()
                           settings.OptionsTabs.SelectTab("RestrictedTab")   ' asks the current passphrase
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
    End Sub
End Class
