Imports Xunit

''' <summary>
''' Tasks' bulk deletes, the diary after a delete and a note's font formatting, in a database made as
''' the start makes it; dialogs are answered as a user would.
''' </summary>
<Collection("AppSettings")>
Public Class TaskDiaryNoteTests
    Implements IClassFixture(Of StartFixture), IDisposable
    Private ReadOnly _start As StartFixture

    Public Sub New(start As StartFixture)
        _start = start
        UiHarness.Passphrase = "correct horse 42"
        UiHarness.Messages.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        UiHarness.Respond = Nothing
    End Sub

    ''' <summary>Tasks > Delete > Completed tasks, then All tasks in list: only task rows go, the list follows at once and the database still opens; a refused bulk delete is reported.</summary>
    <Fact>
    Public Sub BulkDeletesTakeOnlyTasksAndEmptyTheList()
        Dim others As Integer = 0
        OnUiThread(Sub()
                       _start.Form.SwitchView(15)
                       others = Database.CountRows("d=0 and p<>15")
                       Dim tasks = Global.Dralano.My.MyProject.Forms.TaskListForm.TaskList
                       Dim count As Integer = tasks.Items.Count
                       ' A bulk delete the database refuses is reported and leaves the list as it was.
                       Database.Execute("create trigger locked before update on tt begin select raise(abort,'locked'); end;", False)
                       Try
                           _start.Form.FullScreenMenuItem.PerformClick()
                       Finally
                           Database.Execute("drop trigger locked;", False)
                       End Try
                       Assert.Equal(count, tasks.Items.Count)
                       Assert.Contains("locked", Assert.Single(UiHarness.Messages))
                       UiHarness.Messages.Clear()
                       tasks.Items(0).Checked = True
                       _start.Form.ZoomMenuItem.PerformClick()
                       Assert.Equal(count - 1, tasks.Items.Count)
                       _start.Form.FullScreenMenuItem.PerformClick()
                       Assert.Equal(0, tasks.Items.Count)
                   End Sub)
        Assert.Equal(0, Database.CountRows("d=0 and p=15"))
        Assert.Equal(others, Database.CountRows("d=0 and p<>15"))
        OnUiThread(Sub()
                       _start.Form.IndexMenuItem.PerformClick()
                       _start.Form.OpenDatabase(_start.Path)
                   End Sub)
        Assert.NotNull(AppSettings.PrimaryTable)
        Assert.Empty(UiHarness.Messages)
    End Sub

    ''' <summary>A diary entry added and deleted leaves the day offering Add, not Edit; Ctrl+D there and a calendar moved past the year list do no harm.</summary>
    <Fact>
    Public Sub DiaryOffersAddAfterDelete()
        UiHarness.Respond = Function(dialog)
                                If TypeOf dialog Is HtmlEditorForm Then
                                    DirectCast(dialog, HtmlEditorForm).EditorBrowser.Text = "Dear diary"
                                    DirectCast(dialog.Controls.Find("SaveButton", True)(0), Button).PerformClick()
                                    Return True
                                End If
                                Return ClickButton(dialog, "Yes")
                            End Function
        OnUiThread(Sub()
                       _start.Form.SwitchView(13)
                       Dim diary = Global.Dralano.My.MyProject.Forms.DiaryForm
                       diary.AddButton.PerformClick()
                       Assert.True(diary.EditButton.Visible)
                       diary.DeleteButton.PerformClick()
                       ' Ctrl+D again on the day now without an entry does nothing.
                       GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(diary, {New KeyEventArgs(Keys.Control Or Keys.D)})
                       Assert.True(diary.AddButton.Visible)
                       Assert.False(diary.EditButton.Visible)
                       ' The first calendar moved into next year, which the year list lacks: the year stays and a month can be chosen.
                       CType(diary.Controls.Find("c2613", True)(0), Pabo.Calendar.MonthCalendar).ActiveMonth.Year = Now.Year + 1
                       Assert.Equal(Now.Year.ToString, diary.YearCombo.Text)
                       diary.MonthCombo.SelectedIndex = (diary.MonthCombo.SelectedIndex + 1) Mod 12
                       diary.TodayButton.PerformClick()
                   End Sub)
    End Sub

    ''' <summary>A new note with a word given a font name, size and colour is saved with its tags balanced.</summary>
    <Fact>
    Public Sub NoteFontFormattingIsSavedBalanced()
        UiHarness.Respond = Function(dialog)
                                If TypeOf dialog Is HtmlEditorForm Then
                                    Dim editor = DirectCast(dialog, HtmlEditorForm)
                                    Dim bar = CType(dialog.Controls.Find("toolStripToolBar", True)(0), ToolStrip)
                                    editor.EditorBrowser.Text = "a red word"
                                    editor.EditorBrowser.Select(2, 3)
                                    CType(bar.Items("FontNameBox"), ToolStripComboBox).SelectedIndex = 0
                                    CType(bar.Items("FontSizeBox"), ToolStripComboBox).SelectedIndex = 3
                                    bar.Items("ForeColorButton").PerformClick()
                                    DirectCast(dialog.Controls.Find("SaveButton", True)(0), Button).PerformClick()
                                    Return True
                                End If
                                ' The colour dialog: its red swatch; the input box asking the note's title: the title.
                                Dim red = AllControls(dialog).FirstOrDefault(Function(c) c.GetType().Name = "SmallColorControl" AndAlso CType(c.GetType().GetProperty("InternalColor").GetValue(c), Color).ToArgb() = Color.Red.ToArgb())
                                If red IsNot Nothing Then
                                    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(red, {EventArgs.Empty})
                                ElseIf dialog.GetType() Is GetType(Form) Then
                                    dialog.Controls.OfType(Of TextBox)().First().Text = "Colours"
                                Else
                                    Return False
                                End If
                                Return ClickButton(dialog, "OK")
                            End Function
        Dim html As String = ""
        OnUiThread(Sub()
                       _start.Form.SwitchView(14)
                       Dim notes = Global.Dralano.My.MyProject.Forms.NotesForm
                       notes.AddButton.PerformClick()
                       html = notes.NoteBrowser.Document.Body.InnerHtml
                   End Sub)
        Assert.Contains("color: Red;", html)
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(html, "<span ").Count)
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(html, "</span>").Count)
        ' Add again with the title question cancelled: the note shown stays loaded, so Edit opens its text.
        Dim edited As String = Nothing
        UiHarness.Respond = Function(dialog)
                                If TypeOf dialog Is HtmlEditorForm Then
                                    edited = DirectCast(dialog, HtmlEditorForm).BodyHtml
                                    dialog.Close()
                                    Return True
                                End If
                                Return ClickButton(dialog, "Cancel")
                            End Function
        OnUiThread(Sub()
                       Dim notes = Global.Dralano.My.MyProject.Forms.NotesForm
                       notes.AddButton.PerformClick()
                       notes.EditButton.PerformClick()
                   End Sub)
        Assert.Contains("color: Red;", edited)
    End Sub

    Private Shared Function ClickButton(dialog As Form, text As String) As Boolean
        Dim button = AllControls(dialog).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
        If button Is Nothing Then Return False
        button.PerformClick()
        Return True
    End Function
End Class
