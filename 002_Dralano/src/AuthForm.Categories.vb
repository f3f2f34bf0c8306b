' Part of AuthForm that localizes captions, mirrors the main window's category list, builds
' subcategory choices from a category's XML and maps integer codes and keyboard shortcuts to the
' form's handlers. Option Compare Text makes string comparisons such as subXml = ""
' case-insensitive. BindCategoryList copies the main form's list, LoadSubcategories reads the main
' form's selected category, and ReloadSubcategories reads this form's CategoryComboBox. The
' _isBusy and _isLocked flags are set true only while combo contents or selections are changed by
' code, then reset.
Option Compare Text

Imports System.Xml

Partial Class AuthForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shadows hides the inherited Form.HelpButton property behind a button field, and WithEvents
    ''' lets handlers attach to it with Handles clauses.
    ''' </summary>
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button

    ''' <summary>
    ''' Codes 1 to 4 each call one handler with Nothing for sender and event args; any other code
    ''' does nothing.
    ''' </summary>
    Public Sub InvokeButtonAction(action As Integer)
        Select Case action
            Case 1
                ResetAndLoad(Nothing, Nothing)
            Case 2
                BeginEdit(Nothing, Nothing)
            Case 3
                OnActionClick(Nothing, Nothing)
            Case 4
                OnDeleteClick(Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' The status panel is hidden in read-only mode; each tooltip and caption is looked up by key,
    ''' passing the control's current text as the second argument.
    ''' </summary>
    Public Sub ApplyLocalizedText()
        StatusPanel.Visible = Not AppSettings.IsReadOnly
        HelpToolTip.SetToolTip(AddButton, Localization.GetText("w0004", ""))
        HelpToolTip.SetToolTip(CancelButton, Localization.GetText("w0005", ""))
        HelpToolTip.SetToolTip(DeleteButton, Localization.GetText("w0022", ""))
        HelpToolTip.SetToolTip(ImportButton, Localization.GetText("w0020", ""))
        HelpToolTip.SetToolTip(ExportButton, Localization.GetText("w0019", ""))
        HelpToolTip.SetToolTip(ActionButton, Localization.GetText("w0738", ""))
        HelpToolTip.SetToolTip(HelpButton, Localization.GetText("w4058", ""))
        ' These two captions use numeric keys and are uppercased; the security caption is also
        ' kept in _baseCaption.
        GeneralTabPage.Text = UCase(Localization.GetText(4857, GeneralTabPage.Text))
        _baseCaption = UCase(Localization.GetText(4036, SecurityTabPage.Text))
        SecurityTabPage.Text = _baseCaption
        OptionCheckBox.Text = Localization.GetText("w0737", OptionCheckBox.Text)
        ValueLabel.Text = Localization.GetText("w2412", ValueLabel.Text)
        StatusLabel2.Text = Localization.GetText("w0024", StatusLabel2.Text)
        TitleLabel.Text = Localization.GetText("w0298", TitleLabel.Text)
        EnableCheckBox.Text = Localization.GetText("chkPlainPW_Text", EnableCheckBox.Text)
        ' Sizes the reset button to the second combo, e.g. a 21-pixel-high, 150-pixel-wide combo
        ' gives a 23-pixel button at Left 153.
        ResetButton.Height = CategoryComboBox2.Height + 2
        ResetButton.Left = CategoryComboBox2.Width + 3
        ' _isBusy stays true while the algorithm list is rebuilt and its first entry is selected.
        _isBusy = True
        With AlgorithmComboBox
            .Items.Clear()
            .Items.Add(Localization.GetText("w2427", ""))
            .Items.Add(Localization.GetText("w0026", ""))
            .Items.Add(Localization.GetText("w2428", ""))
            .SelectedIndex = 0
        End With
        _isBusy = False
    End Sub

    ''' <summary>
    ''' Binds to the same DataSource object as the main form's combo and copies its selected index,
    ''' so both show the same category.
    ''' </summary>
    Public Sub BindCategoryList()
        _isBusy = True
        With CategoryComboBox
            .DataSource = My.Forms.MainForm.CategoryCombo.ComboBox.DataSource
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            .SelectedIndex = My.Forms.MainForm.CategoryCombo.ComboBox.SelectedIndex
        End With
        _isBusy = False
    End Sub

    Public Sub LoadSubcategories()
        ' Every sub element must have an id attribute and at least two child nodes; otherwise an
        ' exception ends the method silently, with AnchorPanel already hidden.
        Dim subXml As String = CType(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).FieldsXml
        If subXml = "" Then Return
        Dim categoryId As String = CStr(My.Forms.MainForm.CategoryCombo.ComboBox.SelectedValue)
        Dim id As String = ""
        Dim itemName As String = ""
        Dim extra As String = ""
        Dim items As New CategoryList()
        Dim doc As XmlDocument
        Dim nodes As XmlNodeList
        Dim node As XmlNode
        Dim noneText As String
        Try
            AnchorPanel.Visible = False
            doc = New XmlDocument()
            ' Clearing the resolver stops LoadXml from fetching external resources such as DTDs.
            doc.XmlResolver = Nothing
            doc.LoadXml(subXml)
            nodes = doc.SelectNodes("/subcats/sub")
            ' Final order is the "9999" entry, the parsed subcategories, the "0" none entry, then
            ' "9998".
            items.Add("< " & Localization.GetText("w0007", "") & " >", "9999", "")
            For Each node In nodes
                id = node.Attributes.GetNamedItem("id").Value
                ' The first child's text is decoded with XmlConvert.DecodeName, so an escape like
                ' _x0020_ becomes a space; the second child is kept whole as OuterXml.
                itemName = XmlConvert.DecodeName(node.ChildNodes.Item(0).InnerText)
                extra = node.ChildNodes.Item(1).OuterXml
                items.Add(itemName, id, extra)
            Next
            noneText = "< " & Localization.GetText("w0008", "") & " >"
            items.Add(noneText, "0", "")
            items.Add("< " & Localization.GetText("w0737", "") & " >", "9998", "")
            With CategoryComboBox2
                _isBusy = True
                .DataSource = items
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
                _isBusy = False
            End With
            If CategoryComboBox2.Items.Count = 0 Then Return
            Try
                ' The saved choice is stored per category under "CatClass" plus its id, defaulting
                ' to "9999"; an empty stored value is also treated as "9999".
                Dim saved As String = SettingsStore.ReadValue("CatClass" & categoryId, "9999", AppSettings.UserSection, False)
                If saved = "" Then saved = "9999"
                _isBusy = True
                ' The selection is cleared under _isBusy before the saved value is applied.
                CategoryComboBox2.SelectedIndex = -1
                _isBusy = False
                ' When c0328 gives -1 for the saved id, selection falls back to the "9999" entry;
                ' otherwise the saved id is selected with _isLocked raised.
                If items.c0328(saved) = -1 Then
                    CategoryComboBox2.SelectedValue = "9999"
                Else
                    _isLocked = True
                    CategoryComboBox2.SelectedValue = saved
                    _isLocked = False
                End If
            Catch innerEx As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ReloadSubcategories()
        ' Same parsing as LoadSubcategories, but it fills LookupComboBox and appends only the "0"
        ' none entry.
        Dim subXml As String = CType(CategoryComboBox.SelectedItem, CategoryItem).FieldsXml
        If subXml = "" Then Return
        Dim categoryId As String = CStr(CategoryComboBox.SelectedValue)
        Dim id As String = ""
        Dim itemName As String = ""
        Dim extra As String = ""
        Dim items As New CategoryList()
        Dim doc As XmlDocument
        Dim nodes As XmlNodeList
        Dim node As XmlNode
        Dim noneText As String
        Try
            doc = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.LoadXml(subXml)
            nodes = doc.SelectNodes("/subcats/sub")
            For Each node In nodes
                id = node.Attributes.GetNamedItem("id").Value
                itemName = XmlConvert.DecodeName(node.ChildNodes.Item(0).InnerText)
                extra = node.ChildNodes.Item(1).OuterXml
                items.Add(itemName, id, extra)
            Next
            noneText = "< " & Localization.GetText("w0008", "") & " >"
            items.Add(noneText, "0", "")
            With LookupComboBox
                _isBusy = True
                .DataSource = items
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
                _isBusy = False
            End With
            If LookupComboBox.Items.Count = 0 Then Return
            Try
                ' The default "9999" is never in this list, so with no stored value the path is
                ' "9999", then -1 from c0328, then AppConfig.DigitZeroText.
                Dim saved As String = SettingsStore.ReadValue("CatClass" & categoryId, "9999", AppSettings.UserSection, False)
                If saved = "" Then saved = "9999"
                If items.c0328(saved) = -1 Then
                    LookupComboBox.SelectedValue = AppConfig.DigitZeroText
                Else
                    _isLocked = True
                    LookupComboBox.SelectedValue = saved
                    _isLocked = False
                End If
            Catch innerEx As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Masking with Keys.KeyCode removes modifier bits, and Modifiers must be exactly Control, so
    ''' Ctrl+Shift+Enter matches nothing; Ctrl+Enter and Ctrl+O both call OnSaveClick.
    ''' </summary>
    Private Sub HandleKeyShortcuts(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.Escape Then
            OnCancelClick(Me, Nothing)
        ElseIf (e.KeyCode And Keys.KeyCode) = Keys.Return AndAlso e.Modifiers = Keys.Control Then
            OnSaveClick(Me, Nothing)
        ElseIf (e.KeyCode And Keys.KeyCode) = Keys.O AndAlso e.Modifiers = Keys.Control Then
            OnSaveClick(Me, Nothing)
        ElseIf (e.KeyCode And Keys.KeyCode) = Keys.C AndAlso e.Modifiers = Keys.Control Then
            ' Copy, cut and paste act only when the focused control is a TextBox, and any
            ' exception from them is ignored.
            If ActiveControl IsNot Nothing Then
                If TypeOf ActiveControl Is TextBox Then
                    Try
                        CType(ActiveControl, TextBox).Copy()
                    Catch ex As Exception
                    End Try
                End If
            End If
        ElseIf (e.KeyCode And Keys.KeyCode) = Keys.X AndAlso e.Modifiers = Keys.Control Then
            If ActiveControl IsNot Nothing Then
                If TypeOf ActiveControl Is TextBox Then
                    Try
                        CType(ActiveControl, TextBox).Cut()
                    Catch ex As Exception
                    End Try
                End If
            End If
        ElseIf (e.KeyCode And Keys.KeyCode) = Keys.V AndAlso e.Modifiers = Keys.Control Then
            If ActiveControl IsNot Nothing Then
                If TypeOf ActiveControl Is TextBox Then
                    Try
                        CType(ActiveControl, TextBox).Paste()
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub
End Class
