Imports Xunit

''' <summary>
''' Tools > User Management as the database's creator uses it (groups and their rights, users), and
''' what a user of a group meets when he logs in.
''' </summary>
<Collection("AppSettings")>
Public Class UserManagementTests
    Implements IClassFixture(Of StartFixture)
    Private Const CreatorPassphrase As String = "correct horse 42"
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
        UiHarness.Passphrase = CreatorPassphrase
        UiHarness.Messages.Clear()
    End Sub

    ''' <summary>Opens Tools > User Management, takes the steps in it and leaves it with its back button.</summary>
    Private Sub Manage(ByVal steps As Action(Of AuthGroupsForm))
        UiHarness.UserManagement = Sub(form)
                                       steps(form)
                                       form.ButtonApply.PerformClick()
                                   End Sub
        OnUiThread(Sub() _start.Form.AdminMenuItem.PerformClick())
        Assert.Null(UiHarness.UserManagement)
    End Sub

    ''' <summary>A new group on the User Categories tab; cells are (function, grid column) pairs to tick.</summary>
    Private Sub AddGroup(ByVal form As AuthGroupsForm, ByVal name As String, ByVal noSensitiveData As Boolean, ByVal ParamArray cells As Integer())
        form.TabMain.SelectedTab = form.TabPageSettings
        form.CancelButton.PerformClick()
        form.TextBoxName.Text = name
        For i As Integer = 0 To cells.Length - 1 Step 2
            FunctionRow(form, cells(i)).Cells(cells(i + 1)).Value = True
        Next
        form.CheckAutoSave.Checked = noSensitiveData
        form.ButtonReset.PerformClick()
    End Sub

    ''' <summary>A new user on the Users tab; his passphrase is given twice in the dialog, the creator's to save.</summary>
    Private Sub AddUser(ByVal form As AuthGroupsForm, ByVal name As String, ByVal group As String, ByVal passphrase As String)
        form.TabMain.SelectedTab = form.TabPageFunctions
        form.ButtonMoveUp.PerformClick()
        form.TextBoxKey.Text = name
        form.ComboAlgorithm.SelectedItem = form.ComboAlgorithm.Items.Cast(Of KeyValuePair(Of Integer, String)).First(Function(g) g.Value = group)
        form.TextBoxOutput.Text = name & "@example.org"
        UiHarness.Passphrase = passphrase
        form.ButtonBrowse.PerformClick()
        UiHarness.Passphrase = CreatorPassphrase
        form.cmdOK1.PerformClick()
    End Sub

    Private Function FunctionRow(ByVal form As AuthGroupsForm, ByVal code As Integer) As DataGridViewRow
        Return form.FlagGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Tag) = code)
    End Function

    ''' <summary>The rights mask the grid shows for a function: columns 2 to 5 are bits 0 to 3.</summary>
    Private Function ShownMask(ByVal form As AuthGroupsForm, ByVal code As Integer) As Integer
        Dim row As DataGridViewRow = FunctionRow(form, code)
        Return Enumerable.Range(0, 4).Sum(Function(bit) If(CBool(row.Cells(bit + 2).Value), 1 << bit, 0))
    End Function

    Private Function Names(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim()).ToArray()
    End Function

    ''' <summary>Logs in from File > Open as the user the log-in dialog offers first (the creator) or as the one last chosen.</summary>
    Private Sub Open(ByVal user As String, ByVal passphrase As String)
        SettingsStore.WriteValue("LastUser", user, "", False)
        UiHarness.Passphrase = passphrase
        OnUiThread(Sub()
                       WaitForLoader(_start.Form)
                       _start.Form.OpenDatabase(_start.Path)
                   End Sub)
        UiHarness.Passphrase = CreatorPassphrase
    End Sub

    <Fact>
    Public Sub UserOfAReadOnlyContactsGroupLogsInAndCannotAddOrEditContacts()
        Assert.True(_start.Form.AdminMenuItem.Available)
        ' Contacts: all data, read; calendar: own data; no access to sensitive data.
        Manage(Sub(form)
                   AddGroup(form, "Readers", True, 11, 4, 12, 3)
                   AddUser(form, "bob", "Readers", "Bob horse 42!")
               End Sub)
        Try
            Open("bob", "Bob horse 42!")
            Assert.NotNull(AppSettings.PrimaryTable)
            Assert.NotEqual(1, AppSettings.DefaultTag)
            Dim contacts As ContactsForm = Nothing
            OnUiThread(Sub()
                           _start.Form.FeatureMenuItem11.PerformClick()          ' View > Contacts
                           contacts = DirectCast(_start.Form.ActiveMdiChild, ContactsForm)
                       End Sub)
            Assert.True(contacts.Visible)
            Assert.False(contacts.AddButton.Visible)
            Assert.False(contacts.EditButton.Visible)
            UiHarness.Messages.Clear()
            OnUiThread(Sub() _start.Form.ApplyMenuItem.PerformClick())        ' Contacts > Add new
            Assert.Contains("rights", UiHarness.Messages.Single())
            Assert.False(CipherHelper.CanWrite(11, 1))
            ' The group's own calendar entries stay writable: the sensitive-data box is no write flag.
            Assert.True(CipherHelper.CanWrite(12, AppSettings.DefaultTag))
            Assert.True(_start.Form.FeatureToolButton12.Available)
            Assert.False(_start.Form.FeatureToolButton15.Available)
            Assert.False(_start.Form.LogMenuItem2.Available)
            Assert.False(_start.Form.AdminMenuItem.Available)
        Finally
            Open("", CreatorPassphrase)
        End Try
        Assert.Equal(1, AppSettings.DefaultTag)
    End Sub

    <Fact>
    Public Sub GroupRightsAndNameRoundTripUntilTheGroupIsDeleted()
        Dim shown As New List(Of Integer)
        Dim sensitive As Boolean = False
        Dim read As Action(Of AuthGroupsForm, String) = Sub(form, name)
                                                            form.EntryList.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).Selected = True
                                                            shown = {12, 11, 15}.Select(Function(code) ShownMask(form, code)).ToList()
                                                            sensitive = form.CheckAutoSave.Checked
                                                        End Sub
        ' Calendar: all data, write (all four rights); contacts: own data.
        Manage(Sub(form) AddGroup(form, "Clerks", True, 12, 5, 11, 3))
        Manage(Sub(form) read(form, "Clerks"))
        Assert.Equal({15, 3, 0}, shown)
        Assert.True(sensitive)
        Manage(Sub(form)
                   read(form, "Clerks")
                   form.DeleteButton.PerformClick()                     ' edit
                   form.TextBoxName.Text = "Office"
                   FunctionRow(form, 15).Cells(4).Value = True          ' tasks: all data, read
                   form.CheckAutoSave.Checked = False
                   form.ButtonReset.PerformClick()
               End Sub)
        Manage(Sub(form) read(form, "Office"))
        Assert.Equal({15, 3, 4}, shown)
        Assert.False(sensitive)
        Manage(Sub(form)
                   read(form, "Office")
                   form.CancelButton2.PerformClick()                    ' delete, confirmed
               End Sub)
        Dim groups As String() = Nothing
        Manage(Sub(form) groups = Names(form.EntryList))
        Assert.Contains("Admin", groups)
        Assert.DoesNotContain("Office", groups)
    End Sub

    ''' <summary>The heirs' record goes to a row of its own, not to the user the Users tab last had.</summary>
    <Fact>
    Public Sub HeirsGroupLeavesTheUserLastSavedAsHeWas()
        Manage(Sub(form)
                   AddGroup(form, "Staff", False, 11, 3)
                   AddUser(form, "carol", "Staff", "Carol horse 42!")
                   form.TabMain.SelectedTab = form.TabPageSettings
                   form.DeleteButton2.PerformClick()                    ' + heirs
                   UiHarness.Passphrase = "Heirs horse 42!"
                   form.ApplyButton.PerformClick()                      ' password for heirs
                   UiHarness.Passphrase = CreatorPassphrase
                   form.ButtonReset.PerformClick()
               End Sub)
        Dim users As String() = Nothing
        Manage(Sub(form) users = Names(form.ExistingList))
        Assert.Contains("carol", users)
    End Sub

    <Fact>
    Public Sub DeletedUserIsGone()
        Manage(Sub(form)
                   AddGroup(form, "Temps", False, 11, 3)
                   AddUser(form, "dave", "Temps", "Dave horse 42!")
                   form.ExistingList.Items.Cast(Of ListViewItem).Single(Function(i) i.Text.Trim() = "dave").Selected = True
                   form.ButtonAdd.PerformClick()                        ' delete, confirmed
               End Sub)
        Dim users As String() = Nothing
        Manage(Sub(form) users = Names(form.ExistingList))
        Assert.DoesNotContain("dave", users)
    End Sub
End Class
