Imports Xunit

''' <summary>
''' The Confidential view (AuthForm) as a user works it in the database the start creates: a new
''' entry from a template, the row buttons, the templates dialog and the archive.
''' </summary>
<Collection("AppSettings")>
Public Class ConfidentialTests
    Implements IClassFixture(Of StartFixture)

    Public Sub New(start As StartFixture)
        ' xUnit makes a new instance for every test, so the view is opened afresh before each one,
        ' on the UI thread.
        OnUiThread(Sub() start.Form.FeatureMenuItem16.PerformClick())   ' View > Confidential
    End Sub

    ''' <summary>The view's form; made and used on the UI thread only.</summary>
    Private ReadOnly Property Vault As AuthForm
        Get
            ' The My.Forms default instance: the same form serves every test until it is disposed,
            ' so each test works on the form the constructor opened.
            Return Global.Dralano.My.MyProject.Forms.AuthForm
        End Get
    End Property

    ''' <summary>Add in group 1 (Websites: Name, Username, Address, Password), title and password, ✓.</summary>
    Private Sub SaveNewEntry(ByVal title As String, ByVal archived As Boolean)
        ' Group 1 is chosen before Add so the new entry takes its four rows. FilterBox gets the
        ' title and HeightTextBox the fourth row's value, and ExportButton saves.
        Vault.CategoryComboBox2.SelectedValue = "1"
        Vault.AddButton.PerformClick()
        Vault.FilterBox.Text = title
        Vault.HeightTextBox.Text = "s3cret"
        Vault.OptionCheckBox.Checked = archived
        Vault.ExportButton.PerformClick()
    End Sub

    <Fact>
    Public Sub TemplateChosenForANewEntryGivesItsKeys()
        Dim keys As String() = Nothing
        OnUiThread(Sub()
                       ' Under < All > there is no group to take rows from, so the template chosen
                       ' after Add supplies the keys.
                       Vault.CategoryComboBox2.SelectedValue = "9999"   ' < All >
                       Vault.AddButton.PerformClick()
                       Vault.LookupComboBox.SelectedValue = "1"         ' Websites
                       ' The four key boxes are read right after the template is chosen, before
                       ' anything is typed.
                       keys = {Vault.KeyFileTextBox.Text, Vault.InputTextBox.Text, Vault.OutputTextBox.Text, Vault.IterationsTextBox.Text}
                       Vault.FilterBox.Text = "From a template"
                       Vault.ExportButton.PerformClick()
                   End Sub)
        Assert.Equal({"Name", "Username", "Address", "Password"}, keys)
    End Sub

    <Fact>
    Public Sub MoveUpSwapsTheRowWithTheOneAbove()
        Dim rows As String() = Nothing
        OnUiThread(Sub()
                       Vault.CategoryComboBox2.SelectedValue = "1"
                       Vault.AddButton.PerformClick()
                       Vault.FilterBox.Text = "Moved"
                       Vault.WidthTextBox.Text = "bank.example"
                       Vault.HeightTextBox.Text = "s3cret"
                       ' Before the click, row 3 is Address with bank.example and row 4 is
                       ' Password with s3cret.
                       Vault.FirstButton.PerformClick()                 ' ▲ of row 3
                       rows = {Vault.OutputTextBox.Text, Vault.WidthTextBox.Text, CStr(Vault.WidthTextBox.Tag), Vault.IterationsTextBox.Text, Vault.HeightTextBox.Text, CStr(Vault.HeightTextBox.Tag)}
                       Vault.ExportButton.PerformClick()
                   End Sub)
        ' After ▲ the two rows change places with their keys, values and Tags: row 3 shows
        ' Password, s3cret and Tag 3, and row 4 shows Address, bank.example and Tag 0.
        Assert.Equal({"Password", "s3cret", "3", "Address", "bank.example", "0"}, rows)
    End Sub

    <Fact>
    Public Sub GeneratedPasswordFillsTheValueBeingEdited()
        Dim generated As String = Nothing
        Dim filled As String = ""
        ' Claims only the generator: Create makes a password, its text is kept, and Confirm hands
        ' it back. Any other dialog is left to the harness.
        UiHarness.Respond = Function(dialog As Form)
                                Dim generator = TryCast(dialog, PasswordGeneratorForm)
                                If generator Is Nothing Then Return False
                                generator.CreateButton.PerformClick()
                                generated = generator.PasswordBox.Text
                                generator.ConfirmButton.PerformClick()
                                Return True
                            End Function
        Try
            OnUiThread(Sub()
                           Vault.CategoryComboBox2.SelectedValue = "1"
                           Vault.AddButton.PerformClick()
                           Vault.FilterBox.Text = "Generated"
                           ' The Password row is focused first and the button after it, so the row
                           ' last edited before the click is the Password row, whose box must
                           ' receive the generated text.
                           Vault.HeightTextBox.Focus()                  ' the Password row
                           Vault.HelpButton.Focus()                     ' Create Password, clicked
                           Vault.HelpButton.PerformClick()
                           filled = Vault.HeightTextBox.Text
                           Vault.ExportButton.PerformClick()
                       End Sub)
        Finally
            ' Cleared in Finally so the generator responder can't answer another test's dialogs,
            ' even when a click throws.
            UiHarness.Respond = Nothing
        End Try
        ' 10 characters is what Create gives with the generator's settings as they stand.
        Assert.Equal(10, generated.Length)
        Assert.Equal(generated, filled)
    End Sub

    <Fact>
    Public Sub CopyPutsTheRowValueOnTheClipboard()
        Dim copied As String = ""
        OnUiThread(Sub()
                       SaveNewEntry("Copied", False)
                       Vault.DeleteButton2.PerformClick()               ' copy button of row 3
                       ' Read on the same thread that clicked copy, straight after the click.
                       copied = Clipboard.GetText()
                   End Sub)
        Assert.Equal("s3cret", copied)
    End Sub

    <Fact>
    Public Sub ArchivedEntryEditedInTheArchiveStaysListed()
        Dim listed As String() = Nothing
        OnUiThread(Sub()
                       ' Saved with the archive box checked, the entry is then looked for under <
                       ' Archived >.
                       SaveNewEntry("Old bank", True)
                       Vault.CategoryComboBox2.SelectedValue = "9998"   ' < Archived >
                       Vault.EntryList.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Old bank").Selected = True
                       Vault.CancelButton.PerformClick()                ' Edit
                       Vault.FilterBox.Text = "Old bank closed"
                       Vault.ExportButton.PerformClick()
                       ' Read after the save while < Archived > is still selected, so the renamed
                       ' entry must still match the archive filter.
                       listed = Vault.EntryList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                   End Sub)
        Assert.Contains("Old bank closed", listed)
    End Sub

    <Fact>
    Public Sub SubcategoryAddedInTheTemplatesDialogIsStored()
        UiHarness.Respond = AddressOf AddWallets
        Try
            ' A first save the database refuses is reported, not passed over.
            Database.Execute("create trigger refuse before update on tt when old.p=10 and old.q=16 begin select raise(abort, 'refused'); end;", False, "")
            UiHarness.Messages.Clear()
            ' The first run through the dialog, driven by AddWallets, fails at its save.
            OnUiThread(Sub() Vault.ResetButton.PerformClick())
            ' Dropped right away so the second run can store its changes.
            Database.Execute("drop trigger refuse;", False, "")
            ' Exactly one message is expected, and it carries the database's text.
            Assert.Contains("refused", Assert.Single(UiHarness.Messages))
            OnUiThread(Sub()
                           Global.Dralano.My.MyProject.Forms.MainForm.FeatureMenuItem16.PerformClick()   ' View > Confidential: as stored
                           Vault.ResetButton.PerformClick()                                               ' "…": the templates dialog
                       End Sub)
        Finally
            UiHarness.Respond = Nothing
            ' Dropped again if still there, for the case where an exception came before the first
            ' drop.
            Database.Execute("drop trigger if exists refuse;", False, "")
        End Try
        ' The stored p=10, q=16, d=0 row holds the templates in f. Decrypted under -1 and its id,
        ' it must list Wallets as a <c> element.
        Dim row As ULong = Database.QueryId("p=10 and q=16 and d=0", "", False)
        Assert.Contains("<c>Wallets</c>", New EncryptionHelper().DecryptWithMetadata(Database.QueryScalar("f", "a=" & row, ""), -1, row))
    End Sub

    ''' <summary>Templates dialog: "…", then Back. Its subcategories: Add "Wallets" (the name asked), then Save.</summary>
    Private Function AddWallets(ByVal dialog As Form) As Boolean
        If TypeOf dialog Is CategoriesForm Then
            ' "…" opens the subcategories, and Back closes the templates dialog once they are
            ' handled.
            DirectCast(dialog, CategoriesForm).BrowseButton.PerformClick()
            DirectCast(dialog, CategoriesForm).BackButton.PerformClick()
        ElseIf TypeOf dialog Is CategoryForm Then
            With DirectCast(dialog, CategoryForm)
                ' While Wallets is not listed, Add asks for a name, which the text box branch
                ' answers. Once Wallets is listed, Save stores it.
                If .CategoryListView.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = "Wallets") Then .SaveButton.PerformClick() Else .AddButton.PerformClick()
            End With
        ElseIf dialog.Controls.OfType(Of TextBox)().Any() Then
            ' The name prompt: the first text box takes Wallets and the OK button confirms it.
            ' First throws if no button is labelled OK.
            dialog.Controls.OfType(Of TextBox)().First().Text = "Wallets"
            dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        Else
            Return False   ' a message, noted by the harness
        End If
        Return True
    End Function
End Class
