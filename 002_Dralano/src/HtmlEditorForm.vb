' Hosts a WebBrowser control in design mode as a rich-text editor for one item's subject, HTML
' body, category, selector value and archived flag, and reports the outcome through DialogResult.
' The caller fills the public fields before showing the form. Load copies those fields into the
' controls and puts the body into a styled blank document, and CheckChanges copies the edited
' values back into the same fields. Toolbar buttons run MSHTML editing commands on the document,
' then UpdateToolbar reads the command state back into the buttons; an update counter stops those
' writes from re-triggering commands. Text comparison is case-insensitive in this file, and that
' also applies to the change checks on body and subject.
Option Compare Text

Imports mshtml

Public Class HtmlEditorForm
    ''' <summary>
    ''' Compared with 13 and 14 to choose the window title, to run the duplicate check on save and
    ''' to add an extra change rule in CheckChanges.
    ''' </summary>
    Public Mode As Integer = 0

    ''' <summary>
    ''' In mode 14, zero together with an empty stored body and a non-empty subject counts as a
    ''' change in CheckChanges.
    ''' </summary>
    Public ItemId As ULong = 0
    ''' <summary>
    ''' Subject, body, category and selector hold the incoming values until CheckChanges overwrites
    ''' them with the edited ones, so these fields double as the form's result.
    ''' </summary>
    Public SubjectText As String = ""
    Public BodyHtml As String = ""
    Public SavedCategoryId As Integer = 0
    Public SavedSelectorValue As Integer = 1
    Public SavedArchived As Boolean = False
    Public ItemDate As Date = Now.Date
    Public IsDirty As Boolean = False
    Public HasCategories As Boolean = False
    Public HasChanges As Boolean = False
    Public CategoryChanged As Boolean = False

    ''' <summary>
    ''' Set once Ctrl+Enter or Escape inside the browser has started save or cancel, so later
    ''' preview events skip both the shortcuts and the toolbar refresh.
    ''' </summary>
    Private keyHandled As Boolean = False

    ''' <summary>
    ''' Body markup as the browser serialized it right after loading; CheckChanges compares against
    ''' this baseline.
    ''' </summary>
    Private originalHtml As String = ""
    ''' <summary>
    ''' Screen position from the previous MouseMove, used by DragForm to compute how far to move.
    ''' </summary>
    Private lastMousePosition As Point

    ''' <summary>
    ''' Moves the form by the distance the cursor travelled since the last move event while the left
    ''' button is held. For example, a cursor going from (100,50) to (104,47) shifts the form by
    ''' (4,-3). The position is recorded on every move, so a drag starts from where the cursor was
    ''' just before the press.
    ''' </summary>
    Private Sub DragForm(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, HeaderPanel.MouseMove, FooterPanel.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location += (MousePosition - lastMousePosition)
        End If
        lastMousePosition = MousePosition
    End Sub

    Private Sub ApplyLanguage()
        ' The window title is replaced only in modes 14 and 13; other modes keep the designer
        ' text. Each lookup passes the control's current text as the second argument.
        If Mode = 14 Then
            Me.Text = Localization.GetText("w0033", Me.Text)
        ElseIf Mode = 13 Then
            Me.Text = Localization.GetText("w0034", Me.Text)
        End If
        ArchivedCheckBox.Text = Localization.GetText(737, ArchivedCheckBox.Text)

        ToolTips.SetToolTip(Me.SaveButton, Localization.GetText("w2097", ""))
        ToolTips.SetToolTip(Me.CancelEditButton, Localization.GetText("w0020", ""))

        CategoryLabel.Text = Localization.GetText("w0024", CategoryLabel.Text)
        SubjectLabel.Text = Localization.GetText("w0301", SubjectLabel.Text)
        BoldButton.ToolTipText = Localization.GetText("w0399", BoldButton.ToolTipText)
        ItalicButton.ToolTipText = Localization.GetText("w0402", ItalicButton.ToolTipText)
        UnderlineButton.ToolTipText = Localization.GetText("w0404", UnderlineButton.ToolTipText)
        AlignLeftButton.ToolTipText = Localization.GetText("w0397", AlignLeftButton.ToolTipText)
        CenterButton.ToolTipText = Localization.GetText("w0396", CenterButton.ToolTipText)
        JustifyButton.ToolTipText = Localization.GetText("w0644", JustifyButton.ToolTipText)
        AlignRightButton.ToolTipText = Localization.GetText("w0398", AlignRightButton.ToolTipText)
        BulletedListButton.ToolTipText = Localization.GetText("w0400", BulletedListButton.ToolTipText)
        IndentButton.ToolTipText = Localization.GetText("w0401", IndentButton.ToolTipText)
        OutdentButton.ToolTipText = Localization.GetText("w0403", OutdentButton.ToolTipText)
        CutButton.ToolTipText = Localization.GetText("w2080", CutButton.ToolTipText)
        CopyButton.ToolTipText = Localization.GetText("w2079", CopyButton.ToolTipText)
        PasteButton.ToolTipText = Localization.GetText("w2082", PasteButton.ToolTipText)
        BackColorButton.ToolTipText = Localization.GetText("w0641", BackColorButton.ToolTipText)
        ForeColorButton.ToolTipText = Localization.GetText("w0642", ForeColorButton.ToolTipText)
        HorizontalLineButton.ToolTipText = Localization.GetText("w0643", HorizontalLineButton.ToolTipText)

    End Sub

    Private Sub HtmlEditorForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels and Ctrl+Enter saves at form level. Neither handler reads its event
        ' arguments, so Nothing is passed.
        If e.KeyCode = Keys.Escape Then
            CancelEditButton_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            SaveButton_Click(Me, Nothing)
        End If
    End Sub

    Private Sub HtmlEditorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplyLanguage()

        DateHelper.RoundCorners(Me, 20)

        ' The font box lists every installed font family; the size box lists the seven FontSize
        ' entries, shown by their point labels.
        For Each f As FontFamily In FontFamily.Families
            FontNameBox.Items.Add(f.Name)
        Next
        FontSizeBox.Items.AddRange(FontSize.All.ToArray())

        If HasCategories Then
            With CategoryComboBox
                .DataSource = New CategoryList(10, Mode, -1, False, True, True, False, False)
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
                ' Assigning a value that is not in the list can throw; in that case the last
                ' category is selected instead.
                Try
                    .SelectedValue = SavedCategoryId.ToString
                Catch ex As Exception
                    .SelectedIndex = .Items.Count - 1
                End Try
            End With
        End If

        SubjectBox.Text = SubjectText
        SelectorBox.SelectOption(SavedSelectorValue)
        ArchivedCheckBox.Checked = SavedArchived

        ' A fixed skeleton with a UTF-8 meta tag and a stylesheet that zeroes paragraph margins
        ' and sets list indents, so edited text renders like the stored line-break form.
        Dim html As String = "<html><head>"
        html += "<meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" />"
        html += "<style>body{font-family:arial, sans-serif;font-size:12px}ol,ul {margin-top:3px;margin-bottom:3px;margin-left:40px;}p {margin-top:0px;margin-bottom:0px;}</style>"
        html += "</head><body>&nbsp;</body></html>"
        ' Clearing DocumentText forces a document to exist. The loop pumps messages every 10 ms
        ' until loading completes, because Document cannot be used before that and
        ' DocumentCompleted switches on design mode.
        EditorBrowser.DocumentText = ""
        While EditorBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While

        ' OpenNew and Write replace the blank page with the styled skeleton, whose body holds a
        ' single non-breaking space until the stored body is assigned.
        EditorBrowser.Document.OpenNew(False)
        EditorBrowser.Document.Write(html)
        Try
            ' Stored paragraphs become line breaks: CRLFs and opening tags are dropped and closing
            ' tags turn into <br />, so "<p>a</p><p>b</p>" becomes "a<br />b<br />".
            ' String.Replace is case-sensitive whatever Option Compare says, which is why both tag
            ' cases are listed.
            BodyHtml = BodyHtml.Replace(vbCrLf, "").Replace("<P>", "").Replace("<p>", "").Replace("</P>", "<br />").Replace("</p>", "<br />")
            EditorBrowser.Document.Body.InnerHtml = BodyHtml
        Catch ex As Exception
            ' The stored body could not be shown, so the form closes without saving anything.
            MessageBox.Show(ex.Message, Application.ProductName)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End Try

        ' Read back from the browser rather than taken from BodyHtml, so both sides of the later
        ' comparison are the browser's own serialization and an untouched body does not count as
        ' changed.
        originalHtml = EditorBrowser.Document.Body.InnerHtml  ' original text

        ' Waits again for the document to finish before hooking body events, so the handlers
        ' attach to the final body element.
        While EditorBrowser.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        With EditorBrowser.Document
            ' Focus and clicks inside the body refresh the toolbar to match the formatting at the
            ' caret.
            AddHandler .Body.GotFocus, AddressOf EditorBrowser_GotFocus
            AddHandler .Body.Click, AddressOf DocumentBody_Click

            EditorBrowser.Document.Body.Focus()
        End With

    End Sub

#Region "Toolbar Functions"
    ' Updating Toolbar Buttons
    Private Sub UpdateToolbar()

        ' Reads the formatting at the current selection back into the toolbar. Setting
        ' FontNameBox.Text and FontSizeBox.SelectedItem can raise SelectedIndexChanged, so the
        ' counter is raised first and those handlers return early instead of re-applying the font
        ' to the document. Any failure is only logged, and Finally still lowers the counter.
        BeginUpdate() ' increase thread counter
        Try
            Dim doc As IHTMLDocument2 = EditorBrowser.Document.DomDocument

            FontNameBox.Text = doc.queryCommandValue("FontName").ToString()
            ' queryCommandValue gives an HTML size from 1 to 7, and Find maps it to the matching
            ' entry; for example, 3 selects the entry shown as 12.
            FontSizeBox.SelectedItem = FontSize.Find(doc.queryCommandValue("FontSize"))

            BoldButton.Checked = doc.queryCommandState("Bold")
            ItalicButton.Checked = doc.queryCommandState("Italic")
            UnderlineButton.Checked = doc.queryCommandState("Underline")
            NumberedListButton.Checked = doc.queryCommandState("InsertOrderedList")
            BulletedListButton.Checked = doc.queryCommandState("InsertUnorderedList")
            AlignLeftButton.Checked = doc.queryCommandState("JustifyLeft")
            CenterButton.Checked = doc.queryCommandState("JustifyCenter")
            AlignRightButton.Checked = doc.queryCommandState("JustifyRight")
            JustifyButton.Checked = doc.queryCommandState("JustifyFull")
        Catch ex As Exception
            Debug.WriteLine(ex)
        Finally
            EndUpdate() ' decrease thread counter
        End Try

    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate pairs may nest, and IsUpdating stays true until the outermost pair
    ''' has ended.
    ''' </summary>
    Private updateCounter As Integer
    Private ReadOnly Property IsUpdating() As Boolean
        Get
            Return updateCounter <> 0
        End Get
    End Property
    Private Sub BeginUpdate()
        updateCounter += 1 ' increment thread counter
    End Sub
    Private Sub EndUpdate()
        updateCounter -= 1 ' decrement thread counter
    End Sub

    ' Method performing formating within HTML
    Private Sub FontNameBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FontNameBox.SelectedIndexChanged
        ' Skipped while UpdateToolbar is syncing the box; otherwise showing the selection's font
        ' would re-apply it.
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("FontName", False, FontNameBox.Text)
    End Sub
    Private Sub FontSizeBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FontSizeBox.SelectedIndexChanged
        If IsUpdating Then Exit Sub

        ' The entry's Value (1 to 7) is sent, not its point label; when nothing is selected, 10 is
        ' sent.
        Dim sizeValue As Integer = If(FontSizeBox.SelectedItem Is Nothing, 10, (TryCast(FontSizeBox.SelectedItem, FontSize)).Value)
        EditorBrowser.Document.ExecCommand("FontSize", False, sizeValue.ToString())
    End Sub
    Private Sub BoldButton_Click(sender As Object, e As EventArgs) Handles BoldButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Bold", False, Nothing)
        ' Refreshed afterwards because the command toggles the state at the selection; the other
        ' formatting buttons follow the same pattern.
        UpdateToolbar()
    End Sub
    Private Sub ItalicButton_Click(sender As Object, e As EventArgs) Handles ItalicButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Italic", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub UnderlineButton_Click(sender As Object, e As EventArgs) Handles UnderlineButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Underline", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub ForeColorButton_Click(sender As Object, e As EventArgs) Handles ForeColorButton.Click

        If IsUpdating Then Exit Sub

        Dim colorValue As Integer = 0
        Try
            ' The current color arrives as an integer. If it cannot be read, black (0) stays as
            ' the dialog's starting color.
            colorValue = CType(EditorBrowser.Document.DomDocument, IHTMLDocument2).queryCommandValue("ForeColor")
        Catch ex As Exception
        End Try
        Dim dialog As New ColorDialog()
        ' The low byte is taken as red, the next as green and the third as blue; for example,
        ' &H0080FF gives R=255, G=128, B=0.
        dialog.Color = Color.FromArgb(255, colorValue And &HFF, (colorValue >> 8) And &HFF, (colorValue >> 16) And &HFF)
        Dim result As DialogResult = dialog.ShowDialog()
        If result = DialogResult.OK Then
            ' A named color is passed by name. Otherwise Name is the ARGB hex, such as "ff0080ff",
            ' and dropping the two alpha digits yields "#0080ff".
            Dim colorName As String = dialog.Color.Name

            If Not dialog.Color.IsNamedColor Then
                colorName = "#" & colorName.Remove(0, 2)
            End If
            EditorBrowser.Document.ExecCommand("ForeColor", False, colorName)
        End If
        UpdateToolbar()

    End Sub

    Private Sub BackColorButton_Click(sender As Object, e As EventArgs) Handles BackColorButton.Click

        If IsUpdating Then Exit Sub

        ' Starts from white (&HFFFFFF) when the current background color cannot be read.
        Dim colorValue As Integer = &HFFFFFF
        Try
            colorValue = CType(EditorBrowser.Document.DomDocument, IHTMLDocument2).queryCommandValue("BackColor")
        Catch ex As Exception
        End Try
        Dim dialog As New ColorDialog()
        ' Uses the same byte split and hex naming as ForeColorButton_Click.
        dialog.Color = Color.FromArgb(255, colorValue And &HFF, (colorValue >> 8) And &HFF, (colorValue >> 16) And &HFF)
        Dim result As DialogResult = dialog.ShowDialog()
        If result = DialogResult.OK Then
            Dim colorName As String = dialog.Color.Name

            If Not dialog.Color.IsNamedColor Then
                colorName = "#" & colorName.Remove(0, 2)
            End If
            EditorBrowser.Document.ExecCommand("BackColor", False, colorName)
        End If
        UpdateToolbar()

    End Sub

#Region "Modify Indentation"
    ' Modify indentation
    Private Sub NumberedListButton_Click(sender As Object, e As EventArgs) Handles NumberedListButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("InsertOrderedList", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub BulletedListButton_Click(sender As Object, e As EventArgs) Handles BulletedListButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("InsertUnorderedList", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub OutdentButton_Click(sender As Object, e As EventArgs) Handles OutdentButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Outdent", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub IndentButton_Click(sender As Object, e As EventArgs) Handles IndentButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Indent", False, Nothing)
        UpdateToolbar()
    End Sub
#End Region

#Region "Modify text alignment"
    ' Modify text alignment
    Private Sub AlignLeftButton_Click(sender As Object, e As EventArgs) Handles AlignLeftButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("JustifyLeft", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub CenterButton_Click(sender As Object, e As EventArgs) Handles CenterButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("JustifyCenter", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub AlignRightButton_Click(sender As Object, e As EventArgs) Handles AlignRightButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("JustifyRight", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub JustifyButton_Click(sender As Object, e As EventArgs) Handles JustifyButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("JustifyFull", False, Nothing)
        UpdateToolbar()
    End Sub
#End Region

#Region "Insert Objects"
    ' Insert objects
    Private Sub HorizontalLineButton_Click(sender As Object, e As EventArgs) Handles HorizontalLineButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("InsertHorizontalRule", False, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub HyperlinkButton_Click(sender As Object, e As EventArgs) Handles HyperlinkButton.Click
        If IsUpdating Then Exit Sub

        ' Passing True for showUI lets the browser show its own dialog to collect the link
        ' address; InsertImage below does the same for the image source.
        EditorBrowser.Document.ExecCommand("CreateLink", True, Nothing)
        UpdateToolbar()
    End Sub
    Private Sub PictureButton_Click(sender As Object, e As EventArgs) Handles PictureButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("InsertImage", True, Nothing)
        UpdateToolbar()
    End Sub
#End Region

#Region "Modify Clipboard"
    ' Modify Clipboard
    Private Sub CutButton_Click(sender As Object, e As EventArgs) Handles CutButton.Click
        If IsUpdating Then Exit Sub

        ' Clipboard commands do not change formatting state, so no toolbar refresh follows them.
        EditorBrowser.Document.ExecCommand("Cut", False, Nothing)
    End Sub
    Private Sub CopyButton_Click(sender As Object, e As EventArgs) Handles CopyButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Copy", False, Nothing)
    End Sub
    Private Sub PasteButton_Click(sender As Object, e As EventArgs) Handles PasteButton.Click
        If IsUpdating Then Exit Sub

        EditorBrowser.Document.ExecCommand("Paste", False, Nothing)
    End Sub

#End Region

#End Region

    ' Make the browser document editable
    Private Sub EditorBrowser_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles EditorBrowser.DocumentCompleted
        ' Design mode makes the whole document editable. This runs on every completed load,
        ' including the one forced in Load.
        Dim doc As IHTMLDocument2 = TryCast(EditorBrowser.Document.DomDocument, IHTMLDocument2)
        doc.designMode = "On"
    End Sub

    ' Handle key press for the browser as some keys not always are regarded as input keys
    Private Sub EditorBrowser_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles EditorBrowser.PreviewKeyDown
        ' Repeats the form's KeyDown shortcuts for keys pressed inside the browser; the flag stops
        ' a second trigger once one has fired.
        If keyHandled Then Exit Sub

        ' And is applied after the comparison, so this combines e.Control with KeyValue = 13, the
        ' Enter key; 27 below is Escape.
        If e.Control And e.KeyValue = 13 Then
            keyHandled = True
            SaveButton_Click(Nothing, Nothing)
        ElseIf e.KeyValue = 27 Then
            keyHandled = True
            CancelEditButton_Click(Nothing, Nothing)
        End If

        ' Only keys not flagged as input keys refresh the toolbar here.
        If e.IsInputKey Then Exit Sub
        UpdateToolbar()
    End Sub

    Private Sub EditorBrowser_GotFocus(sender As Object, e As EventArgs) Handles EditorBrowser.GotFocus
        UpdateToolbar()
    End Sub
    Private Sub DocumentBody_Event(sender As Object, e As HtmlElementEventArgs)
        UpdateToolbar()
    End Sub
    Private Sub DocumentBody_Click(sender As Object, e As EventArgs)
        UpdateToolbar()
    End Sub

    Private Sub CancelEditButton_Click(sender As Object, e As EventArgs) Handles CancelEditButton.Click
        ' Unsaved edits prompt for confirmation; answering No keeps the form open with the edits
        ' intact.
        If CheckChanges() Then ' Data changed
            If MessageBox.Show(Localization.GetText("w0064", ""), Application.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The browser is emptied before the form closes with Cancel.
        EditorBrowser.DocumentText = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If Not IsInputValid() Then Exit Sub

        ' In mode 13, a category different from the one selected on the main form is looked up for
        ' the current user on the day number of ItemDate. A match fills the category name and date
        ' into the [1] and [2] placeholders, shows the message and stops the save.
        If Mode = 13 Then
            If CStr(CategoryComboBox.SelectedValue) <> CStr(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedValue) Then
                If Database.FindId("d=0 and p=" & 13 & " And i=" & AppSettings.CurrentUserId & " And k=" & DateHelper.ToDayNumber(ItemDate, #3/20/1997#) & " And g = " & CategoryComboBox.SelectedValue.ToString, "") > 0 Then
                    Dim message As String = Localization.GetText("w2407", "") ' A due record that matches your criteria already exists.
                    message = message.Replace("[1]", CType(CategoryComboBox.SelectedItem, CategoryItem).c1375.ToString)
                    message = message.Replace("[2]", ItemDate.ToShortDateString)
                    MessageBox.Show(message)
                    Exit Sub
                End If
            End If
        End If

        ' OK is returned only when something changed, and an unchanged form closes with Cancel, so
        ' the caller can tell the two outcomes apart.
        If CheckChanges() Then
            If Not IsNothing(BodyHtml) Then
                ' The cap counts characters of the normalized body, and the message reports
                ' thousands; for example, 1,234,567 characters shows as 1234 kB.
                If BodyHtml.Length > 950000 Then
                    MessageBox.Show(Localization.GetText("w2770", "The text cannot exceed 950 kB (0.95 MB). The length of this text is") + " " + CStr(BodyHtml.Length \ 1000) + " kB")
                    Exit Sub
                End If
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Function CheckChanges() As Boolean

        ' SelectedValue is converted implicitly to an integer. Category and archived flag are
        ' reported through CategoryChanged, apart from content changes in HasChanges.
        Dim categoryId As Integer = CategoryComboBox.SelectedValue
        HasChanges = originalHtml <> EditorBrowser.Document.Body.InnerHtml Or SubjectBox.Text <> SubjectText Or SelectorBox.GetSelectedIndex() <> SavedSelectorValue
        ' And binds tighter than Or, so in mode 14 an empty stored body with a non-empty subject
        ' and ItemId 0 also counts as a change, even when nothing was edited.
        If Mode = 14 Then HasChanges = HasChanges Or BodyHtml = "" And (SubjectText <> "") And ItemId = 0
        CategoryChanged = SavedCategoryId <> categoryId Or SavedArchived <> ArchivedCheckBox.Checked

        ' Changed values are written back into the public fields, so a later call compares against
        ' them and finds no change.
        If CategoryChanged Then
            SavedCategoryId = categoryId
            SavedArchived = ArchivedCheckBox.Checked
        End If

        If HasChanges Then

            BodyHtml = ""
            If EditorBrowser.Document.Body.InnerHtml IsNot Nothing Then
                BodyHtml = EditorBrowser.Document.Body.InnerHtml
                ' Applies the same paragraph-to-break normalization as Load, so the stored form
                ' matches what was loaded.
                BodyHtml = BodyHtml.Replace(vbCrLf, "").Replace("<P>", "").Replace("<p>", "").Replace("</P>", "<br />").Replace("</p>", "<br />")
            End If

            SubjectText = SubjectBox.Text
            SavedSelectorValue = SelectorBox.GetSelectedIndex()
        End If

        Return CategoryChanged Or HasChanges

    End Function

    Private Function IsInputValid() As Boolean
        Dim errors As String = ""
        ' Errors are gathered so that all problems show in one message box; the input is valid
        ' only when none were found.
        If SubjectBox.Text = "" Then errors &= Localization.GetText("w2405", "") + vbCrLf ' Subject must contain text
        If HasCategories And CategoryComboBox.SelectedIndex = -1 Then errors &= Localization.GetText("w2406", "") + vbCrLf ' Select a Category

        If errors <> "" Then MsgBox(errors)
        Return Len(errors) = 0
    End Function

    Private Class FontSize
        ''' <summary>
        ''' Built on first access and shared by every instance; each entry pairs a point label with
        ''' the HTML size 1 to 7 that the FontSize command uses.
        ''' </summary>
        Private Shared allSizes As List(Of FontSize) = Nothing

        Public Shared ReadOnly Property All() As List(Of FontSize)
            Get
                If allSizes Is Nothing Then
                    allSizes = New List(Of FontSize)()
                    allSizes.Add(New FontSize(8, 1))
                    allSizes.Add(New FontSize(10, 2))
                    allSizes.Add(New FontSize(12, 3))
                    allSizes.Add(New FontSize(14, 4))
                    allSizes.Add(New FontSize(18, 5))
                    allSizes.Add(New FontSize(24, 6))
                    allSizes.Add(New FontSize(36, 7))
                End If
                Return allSizes
            End Get
        End Property

        Public Shared Function Find(value As Integer) As FontSize
            ' Out-of-range values are clamped: below 1 gives the first entry (8) and above 7 the
            ' last (36).
            If value < 1 Then
                Return All(0)
            ElseIf value > 7 Then
                Return All(6)
            Else
                Return All(value - 1)
            End If
        End Function

        Private valueSize As Integer
        Private displaySize As Integer

        Private Sub New(display As Integer, value As Integer)
            displaySize = display
            valueSize = value
        End Sub

        Public ReadOnly Property Value() As Integer
            Get
                Return valueSize
            End Get
        End Property

        Public ReadOnly Property Display() As Integer
            Get
                Return displaySize
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' The combo box shows this label, so the size list reads as point sizes from 8 to 36.
            Return displaySize.ToString()
        End Function
    End Class

    Private Class ToolStripComboBoxEx
        Inherits ToolStripComboBox
        Public Overrides Function GetPreferredSize(constrainingSize As Size) As Size
            Dim preferredSize As Size = MyBase.GetPreferredSize(constrainingSize)
            ' Reports the current width, at least 32 pixels, as the preferred width, so the
            ' toolstrip layout keeps the width the box already has.
            preferredSize.Width = Math.Max(Me.Width, 32)
            Return preferredSize
        End Function
    End Class

End Class
