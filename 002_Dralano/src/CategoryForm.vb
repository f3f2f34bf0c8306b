' Lets the user edit an ordered list of categories in a list view and then store it as one
' encrypted record. On load, the items come from one of three places, chosen by CategoryType and
' ParentId: AuthForm's combo data source, MainForm's category combo, or a decrypted database row
' whose Chr(17)-separated text is parsed into key and name pairs. The add, rename, delete and move
' handlers change only the list view, and most deletions are queued in deletedKeys. Save rebuilds
' the serialized strings, reassigns records that used deleted keys, and writes the encrypted
' strings. Cancel compares the same strings against snapshots taken at load, and Option Compare
' Text makes those comparisons and the duplicate-name check case-insensitive.
Option Compare Text

Public Class CategoryForm
    Public RootKind As Byte = 10
    ''' <summary>
    ''' Picks the behaviour everywhere in the form: it is tested against 11, 12, 13, 15, 16 and 17
    ''' to choose the title, the load source, the delete checks and the saved payload, and it is
    ''' also put into queries as the q or p value.
    ''' </summary>
    Public CategoryType As Byte = 0
    Public Caption As String = ""
    ''' <summary>
    ''' Decrypted category string from the loaded record; Save writes nothing when the rebuilt
    ''' string and extra field both still equal these stored values.
    ''' </summary>
    Private storedCategories As String = ""
    ''' <summary>
    ''' Decrypted second field of the record. For type 12 it holds space-separated colours, and for
    ''' type 16 it holds Chr(17)-separated XML, one entry per item.
    ''' </summary>
    Private storedExtra As String = ""
    ''' <summary>
    ''' Snapshot of BuildCategoryString taken at load. Cancel uses it to detect unsaved edits, and
    ''' it stays empty when nothing was loaded, which matches an empty list.
    ''' </summary>
    Private originalList As String = ""
    Private originalColors As String = ""
    ''' <summary>
    ''' Highest numeric tag seen so far; AddButton_Click raises it and then adds one to make the tag
    ''' of each new item.
    ''' </summary>
    Private maxKey As Integer = 0
    ''' <summary>
    ''' Key ("a") of the loaded record. Zero means none was loaded, so Save must look one up or
    ''' create one.
    ''' </summary>
    Private recordId As ULong
    ''' <summary>
    ''' Read only by Save for type 17: when False, ParentId becomes the group written to the record.
    ''' </summary>
    Private keepRootParent As Boolean
    ''' <summary>
    ''' Group the list belongs to. Zero means the top level for type 16, and -1 turns on the
    ''' stricter delete checks for type 17.
    ''' </summary>
    Public ParentId As Integer = 0
    ''' <summary>
    ''' Space-separated tags of removed items. Load resets it to empty, and Save trims it and splits
    ''' it to reassign the affected records.
    ''' </summary>
    Private deletedKeys As String = " "

    ''' <summary>
    ''' Updates the UI for the form. For example, show a label to describe a control.
    ''' </summary>
    Private Sub UpdateUi()
        ' Types 12 and 15 replace the title with localized text plus a colon, while the others
        ' pass the current title as the second argument.
        Select Case CategoryType

            Case 13
                Me.Text = Localization.GetText("w2438", Me.Text)
            Case 17
                Me.Text = Localization.GetText("w0771", Me.Text)
            Case 12
                Me.Text = Localization.GetText("w0030", "") & ":"
            Case 15
                Me.Text = Localization.GetText("w0703", "") & ":"

            Case Else
                Me.Text = Localization.GetText("w0433", Me.Text)
        End Select

        Tooltips.SetToolTip(Me.RenameButton, Localization.GetText("w0434", ""))
        Tooltips.SetToolTip(Me.DeleteButton, Localization.GetText("w0022", ""))
        Tooltips.SetToolTip(Me.AddButton, Localization.GetText("w0004", ""))
        Tooltips.SetToolTip(Me.SaveButton, Localization.GetText("w2097", ""))
        Tooltips.SetToolTip(Me.CancelButton, Localization.GetText("w0020", ""))
        Tooltips.SetToolTip(Me.MoveUpButton, Localization.GetText("w0682", ""))
        Tooltips.SetToolTip(Me.MoveDownButton, Localization.GetText("w0683", ""))

    End Sub


    ''' <summary>
    ''' When the form is opened, load this with information
    ''' </summary>
    Private Sub CategoryForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' The title is set first, then all load state is reset before the list is filled, so
        ' reopening the form starts clean.
        UpdateUi()

        deletedKeys = ""
        originalList = ""

        maxKey = 0

        ' Only type 12 keeps colours, which is also the only type for which BuildColorString
        ' returns anything.
        cmdColor.Visible = (CategoryType = 12)

        'If we are editing the categories for the note, we want to load those categories now with 
        'the current settings.
        With CategoryListView
            .Items.Clear()
            .Columns.Item(0).Width = CategoryListView.Width - 32
            ' A zero width hides the second column, which carries the XML subitem of type 16
            ' items.
            .Columns.Item(1).Width = 0

            ' Subcategories come from AuthForm only for type 16 with a positive parent. Every
            ' other case, including a negative ParentId, goes to LoadCategories.
            If CategoryType = 16 And ParentId > 0 Then
                'load subcategories
                LoadSubcategories()
            Else
                LoadCategories()
            End If

        End With

        ' The colour snapshot is taken after the list is filled, so Cancel notices colour changes.
        ' For types other than 12 it is empty.
        originalColors = BuildColorString()

        AddButton.Focus()
    End Sub

    ''' <summary>
    ''' If we are loading subcategories, get them.
    ''' </summary>
    Private Sub LoadSubcategories()
        Dim n, im As Integer
        Dim ln As System.Windows.Forms.ListViewItem
        ' The items come from the CategoryList bound to AuthForm's combo, not from the database,
        ' so recordId keeps its old value.
        Dim it As CategoryList = AuthForm.CategoryComboBox2.DataSource


        n = it.Count - 1
        For im = 0 To n
            ' The names are decoded with XmlConvert.DecodeName, which turns escapes such as
            ' _x0020_ back into the original characters.
            ln = New System.Windows.Forms.ListViewItem(System.Xml.XmlConvert.DecodeName(it.Item(im).c1375))
            ln.Tag = it.Item(im).c3999
            ' The item's FieldsXml becomes a hidden subitem, which Save passes back as the third
            ' argument of CategoryList.Add.
            ln.SubItems.Add(it.Item(im).FieldsXml)
            CategoryListView.Items.Add(ln)
        Next

        it = Nothing

        originalList = BuildCategoryString()

    End Sub

    ''' <summary>
    ''' Load all the categories with the correct name and tag.
    ''' </summary>
    Private Sub LoadCategories()
        Dim s As String
        Dim dt As DataTable = Nothing
        Dim k1 As New EncryptionHelper
        Dim n As String = ""
        Dim im As Integer = 0
        Dim icol As Integer = -5583617 'rgba value for color.
        ' recordId is cleared so that Save can tell whether a record was found.
        recordId = 0
        ' Types 16 and 17 are filtered by group. For example, ParentId 3 adds " and g=3" to the
        ' query.
        If CategoryType = 17 Or CategoryType = 16 Then

            n = " and g=" & ParentId

        End If
        ' The top level of type 16 is copied from MainForm's combo. The method returns before
        ' querying, so recordId stays 0 and storedCategories is not refreshed.
        If CategoryType = 16 And ParentId = 0 Then
            'We want to keep the defaults, if we are editing notes.
            Dim it As CategoryList = MainForm.CategoryCombo.ComboBox.DataSource
            For Each ims As CategoryItem In it
                Dim ln = New System.Windows.Forms.ListViewItem(ims.c1375)
                ln.Tag = ims.c3999
                ln.SubItems.Add(ims.FieldsXml)
                CategoryListView.Items.Add(ln)
            Next

            originalList = BuildCategoryString()

            Return
        End If
        ' The query is a configured prefix followed by the type, the optional group filter, d=0
        ' and a one-row limit.
        s = AppConfig.GetQueryByKey("c4513") & CategoryType & n & " and d=0 limit 1;"
        dt = Database.QueryTable(s, "")
        For Each dr As DataRow In dt.Rows

            recordId = dr.Item("a")
            ' Both fields are decrypted with the type and the record key as the extra inputs.
            storedCategories = k1.DecryptWithMetadata(dr.Item("b").ToString, CategoryType, recordId)
            storedExtra = k1.DecryptWithMetadata(dr.Item("f").ToString, CategoryType, recordId)
            ' An empty category string ends the load with an empty list and originalList still
            ' empty.
            If storedCategories = "" Then Exit Sub
            ' The layout is the one BuildCategoryString writes: user id, then triples of tag, "0",
            ' name. For example, "7|1|0|Home|2|0|Work" with Chr(17) as the separator gives tag 1
            ' Home at i=1 and tag 2 Work at i=4.
            Dim ss() As String = Split(storedCategories, Chr(17))
            Dim small() As String = Nothing
            If CategoryType = 12 Then
                ' Colours are space-split, so small(0) is the user id and small(k) belongs to the
                ' k-th item. Type 16 extras are split on Chr(17) instead.
                small = Split(storedExtra, " ")
            ElseIf CategoryType = 16 Then
                small = Split(storedExtra, Chr(17))
            End If

            ' The items are loaded only when the record's first field is the current user's id;
            ' otherwise the list stays empty.
            If ss(0) = AppSettings.CurrentUserId.ToString Then
                For i As Integer = 1 To UBound(ss) Step 3

                    Dim ln = New System.Windows.Forms.ListViewItem(ss(i + 2))
                    ln.Tag = ss(i)
                    CategoryListView.Items.Add(ln)
                    If CategoryType = 12 And storedExtra <> "" Then
                        icol = Convert.ToInt32("ffaaccff", 16)
                        Try
                            ' i\3+1 maps each triple to its 1-based position: i=1 gives 1, i=4
                            ' gives 2 and i=7 gives 3, matching the entries of small.
                            im = i \ 3 + 1
                            ' Only entries starting with "#" are parsed as hex. A missing entry or
                            ' a bad hex value throws, and the item keeps the default colour.
                            If Mid(small(im), 1, 1) = "#" Then
                                icol = Convert.ToInt32(Mid(small(im), 2), 16)
                            End If
                        Catch ex As Exception
                            'Don't set the color.
                        End Try


                        ln.BackColor = Color.FromArgb(icol)
                    End If
                    If CategoryType = 16 And storedExtra <> "" Then
                        Try


                            ' A missing XML entry leaves the item without a subitem, and Save
                            ' later gives it an empty "<subcats></subcats>".
                            ln.SubItems.Add(small(i \ 3 + 1))

                        Catch ex As Exception
                            'Nothing to do.
                        End Try
                    End If


                    ' maxKey ends at the largest tag loaded, so later additions do not reuse an
                    ' existing tag.
                    If maxKey < CInt(ss(i)) Then maxKey = CInt(ss(i))

                    ' The foreground is White when either test holds and Black otherwise, so it
                    ' contrasts with the background.
                    If (ln.BackColor.ToArgb > 300) Or (ln.BackColor.GetBrightness < 0.5) Then

                        ln.ForeColor = Color.White

                    Else
                        ln.ForeColor = Color.Black
                    End If

                Next i

                ' The snapshot is taken only after this user's items are loaded. Exit For stops at
                ' the first matching row.
                originalList = BuildCategoryString()

                Exit For

            End If
        Next

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Each keystroke is processed, looking for modifiers.
    ''' </summary>
    Private Sub CategoryForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' Ctrl+Enter is tested before plain Enter, because the plain Enter branch ignores
        ' modifiers and would otherwise add instead of save.
        If e.KeyCode = Keys.Escape Then
            CancelButton_Click(Me, Nothing)
        ElseIf (e.Modifiers = Keys.Control) AndAlso (e.KeyCode = Keys.Enter) Then
            SaveButton_Click(Me, Nothing)
        ElseIf (e.KeyCode = Keys.U) AndAlso (e.Modifiers = Keys.Control) Then
            RenameButton_Click(RenameButton, Nothing)
        ElseIf (e.KeyCode = Keys.Enter) Then
            AddButton.Focus()
            AddButton_Click(AddButton, Nothing)
        ElseIf (e.KeyCode = Keys.I) AndAlso (e.Modifiers = Keys.Control) Then
            AddButton.Focus()
            AddButton_Click(AddButton, Nothing)
        ElseIf (e.KeyCode = Keys.D) AndAlso (e.Modifiers = Keys.Control) Then
            DeleteButton_Click(DeleteButton, Nothing)
        End If

        Return

    End Sub

    ''' <summary>
    ''' Add row to selected listbox.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As System.EventArgs) Handles AddButton.Click

        ' InputBox returns an empty string when cancelled, and an empty string adds nothing.
        Dim s As String = InputBox(Localization.GetText("w2435", "") & ":", Localization.GetText("w2075", ""))
        Dim im As Integer = 0
        If s.Length > 0 Then
            For im = 0 To CategoryListView.Items.Count - 1
                ' A name already in the list is rejected silently, and the match ignores case
                ' under Option Compare Text.
                If CategoryListView.Items.Item(im).Text = s Then Return
            Next
            Dim ln As ListViewItem

            ' For type 16, a new key must be above every id in the stored hierarchy record, not
            ' only above the visible items, so the XML is scanned.
            If CategoryType = 16 Then

                Dim z As ULong = Database.QueryId("p=10 and q=16 and d=0", "", False)
                ' With no hierarchy record, or with an empty decrypted value, nothing is added.
                If z = 0 Then Return
                Dim dta As String = ""
                Dim s1 As String = Database.QueryScalar("f", "a=" & z, "")
                Dim crypt As New EncryptionHelper
                dta = crypt.DecryptWithMetadata(s1, CategoryType, z)
                crypt = Nothing
                If dta = "" Then Return
                Dim i As Integer = 0
                Dim x As Integer = 1
                Dim y As Integer = 0
                Dim sk As String = ""
                ' The top level scans "<main id=" tags and subcategory lists scan "<sub id=" tags,
                ' the same format BuildMainCategoryXml writes.
                If ParentId = 0 Then
                    sk = "<main id="
                Else
                    sk = "<sub id="
                End If
                Do

                    i = InStr(x, dta, sk, vbTextCompare)
                    If i = 0 Then Exit Do
                    x = InStr(i, dta, ">", vbTextCompare)
                    If x = 0 Then Exit Do
                    ' InStr is 1-based while Substring is 0-based, so the start index skips the
                    ' opening quote and the length drops both quotes. For <main id="12"> with i=1
                    ' and x=14, Substring(10, 2) yields "12".
                    y = dta.Substring(i + sk.Length, x - i - sk.Length - 2)
                    If y > maxKey Then maxKey = y

                Loop

            Else

                ' Other types take the largest tag among the visible items, converting each tag
                ' with CInt.
                For im = 0 To CategoryListView.Items.Count - 1

                    If CInt(CategoryListView.Items.Item(im).Tag) > maxKey Then maxKey = CategoryListView.Items.Item(im).Tag

                Next im
            End If
            ' The new tag is one above the maximum. For example, tags 1, 2 and 5 give 6, and a
            ' second addition gives 7 because maxKey is kept.
            maxKey += 1
            ln = New System.Windows.Forms.ListViewItem(s)
            ln.Tag = maxKey.ToString
            CategoryListView.Items.Add(ln)

        End If

    End Sub

    ''' <summary>
    ''' Delete the selected row.
    ''' </summary>
    Private Sub DeleteButton_Click(sender As Object, e As System.EventArgs) Handles DeleteButton.Click

        Dim s As String
        Dim m As Integer
        If CategoryListView.SelectedItems.Count > 0 Then
            Try
                s = CategoryListView.SelectedItems(0).Tag.ToString
                ' Tags that are not numeric make the delete do nothing.
                If Not IsNumeric(s) Then Return
                m = CInt(s)

                'If we are editing the main item's categories we want to make sure that the 
                'the user really wants to delete this.

                If CategoryType = 17 And ParentId = -1 And m = 0 Then

                    ' With type 17 and ParentId -1, key 0 cannot be removed; the user is told, and
                    ' nothing is queued.
                    MessageBox.Show(Localization.GetText("w2440", ""))

                    Return

                ElseIf CategoryType = 17 And ParentId = -1 And m <> 0 Then
                    Dim warn As String = Localization.GetText("w2773", "")
                    ' The item's name replaces only the first "[1]" in the localized warning.
                    warn = Replace(warn, "[1]", CategoryListView.SelectedItems(0).Text, , , 1)

                    If MsgBox(warn, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                        Return
                    End If
                ElseIf CategoryType = 17 And ParentId <> -1 Then
                    Dim s1 As String = Localization.GetText("confirm_category_deletion", "")
                    s1 = Replace(s1, "[1]", CategoryListView.SelectedItems(0).Text, , , 1)
                    If MsgBox(s1, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                        Return
                    End If

                ElseIf CategoryType = 16 And ParentId = 0 Then

                    ' At the top level of type 16, keys 1 to 5 are protected. A key still used by
                    ' records with p=16 and q equal to the key is also refused.
                    If m > 0 And m < 6 Then

                        MessageBox.Show(Localization.GetText("w2441", ""))
                        Return
                    ElseIf Database.CountRows("p=16 and q=" & s) > 0 Then
                        MessageBox.Show(Localization.GetText("w2442", ""))
                        Return
                    End If

                ElseIf CategoryType = 16 And ParentId <> 0 Then
                    Dim s1 As String = Localization.GetText("w2429", "Confirm deletion of category ""[1]"".Items in this category will be transferred to the ""Unfiled"" category.")

                    s1 = Replace(s1, "[1]", CategoryListView.SelectedItems(0).Text, , , 1)
                    If MsgBox(s1, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                        Return
                    End If

                    ' Subcategory deletion acts at once: each record in this parent with g equal
                    ' to the deleted key is rewritten with g=0. The item is removed without
                    ' queueing, because Save for this case only rebinds the combo.
                    Dim dt As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4520") & ParentId.ToString & " and g=" & CategoryListView.SelectedItems(0).Tag.ToString & ";", "")
                    Dim sbx As New Text.StringBuilder
                    ' One timestamp serves every rewritten row, and it is fed into each row's
                    ' recomputed hash t.
                    Dim z As Long = Database.GetTimestamp(0)
                    Dim x As String = ""
                    For Each dr As DataRow In dt.Rows

                        x = Database.ComputeRecordHash(dr.Item("a"), z, dr.Item("b"), dr.Item("f"),
                                        dr.Item("s"), "", "", "")
                        sbx.Append(AppConfig.UpdateStatementPrefix & " g=0,e=" & z & ",t='" & x & "' where a=" & dr.Item("a").ToString & ";")

                    Next
                    If sbx.Length > 0 Then Database.Execute(sbx.ToString, True, "")

                    CategoryListView.Items.Remove(CategoryListView.SelectedItems(0))

                    Return

                ElseIf CategoryType = 13 Then

                    ' Type 13 refuses the delete while any record of this type uses the key.
                    ' Otherwise the key is queued without asking for confirmation.
                    Dim str As String = AppConfig.GetQueryByKey("c4539") & CategoryType & " and g=" & s & " limit 1;"
                    If Database.QueryTable(str, "").Rows.Count > 0 Then
                        MessageBox.Show(Localization.GetText("w2639", ""))

                        Return
                    End If


                Else
                    Dim s1 As String = Localization.GetText("confirm_category_deletion", "")
                    s1 = Replace(s1, "[1]", CategoryListView.SelectedItems(0).Text, , , 1)
                    If MsgBox(s1, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                        Return
                    End If
                End If

                ' The trailing space keeps keys separated for the Split in Save. The item leaves
                ' the list but stays in the database until Save runs.
                deletedKeys &= s & " "
                CategoryListView.Items.Remove(CategoryListView.SelectedItems(0))

            Catch ex As Exception
                ' Any failure shows the exception message, and the item stays in the list.
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Edit the selected row.
    ''' </summary>
    Private Sub RenameButton_Click(sender As Object, e As System.EventArgs) Handles RenameButton.Click

        If CategoryListView.SelectedItems.Count = 0 Then Return

        Dim ln As ListViewItem = CategoryListView.SelectedItems(0)
        ' Only the text changes; the tag is kept, so records that refer to the key are unaffected.
        ' An empty answer keeps the old name.
        Dim s As String = InputBox(Localization.GetText("w2443", "") & ":", Localization.GetText("w2075", ""), ln.Text)
        If Len(s) > 0 Then
            ln.Text = s
        End If

    End Sub


    ''' <summary>
    ''' Close this form without doing anything.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

        ' Edits are detected by comparing the serialized list and colours with the load snapshots,
        ' so reordering also counts as a change.
        If BuildCategoryString() <> originalList Or BuildColorString() <> originalColors Then
            If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                ' Setting DialogResult to None keeps the form open when the user declines to
                ' discard the changes.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Return
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel


    End Sub

    ''' <summary>
    ''' Save what we have.  Or, do what it is we are supposed to do.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As System.EventArgs) Handles SaveButton.Click
        Dim s As String = ""
        Dim p As New EncryptionHelper
        ' The category string is built first because every path that writes to the database
        ' encrypts it.
        Dim hh As String = BuildCategoryString()
        Dim h As String = ""
        Dim g As String = ""
        Dim u As String = ""
        Dim lp As Integer = 0
        Dim im As Integer = 0
        ' One timestamp, in numeric and string form, is written into every update and into the
        ' final record.
        Dim tj As Long = Database.GetTimestamp(0)
        Dim sj As String = tj

        If CategoryType = 16 Then

            lp = ParentId
            If lp = 0 Then

                ' The top level of type 16 stores the XML hierarchy as the extra field.
                h = BuildMainCategoryXml()

            Else
                Dim newList As New CategoryList
                Dim i1 As String = ""
                For im = 0 To CategoryListView.Items.Count - 1

                    ' Items without XML get an empty "<subcats></subcats>" subitem, so each entry
                    ' of the new list has a third value.
                    If CategoryListView.Items(im).SubItems.Count < 2 Then
                        i1 = "<subcats></subcats>"
                        CategoryListView.Items(im).SubItems.Add(i1)
                    Else
                        i1 = CategoryListView.Items(im).SubItems.Item(1).Text
                    End If

                    newList.Add(CategoryListView.Items(im).Text, CategoryListView.Items(im).Tag.ToString, i1)

                Next

                With AuthForm.CategoryComboBox2

                    ' Clearing DataSource before assigning the new list makes the combo bind to it
                    ' again. Errors from setting the members are ignored.
                    .DataSource = Nothing
                    .DataSource = newList

                    Try
                        .DisplayMember = "c1375"
                        .ValueMember = "c3999"
                    Catch z As Exception

                    End Try

                End With

                ' This path updates only AuthForm's combo and returns without a database write;
                ' deletions were already applied in DeleteButton_Click.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Return
            End If
        ElseIf CategoryType = 12 Then
            ' Type 12 saves the colour string as the extra field.
            h = BuildColorString()

        ElseIf CategoryType = 17 Then
            If keepRootParent = False Then lp = ParentId

        End If

        ' When both strings equal the decrypted stored values, the handler returns without writing
        ' and without closing the form.
        If hh = storedCategories And h = storedExtra Then Return

        'Any items which were deleted will be put into the default group.
        If Trim(deletedKeys) <> "" Then
            s = ""
            Dim s1 As String() = Split(Trim(deletedKeys), " ")
            For im = 0 To UBound(s1)
                ' Type 11 records keep a space-separated key list in s, and the deleted key is
                ' removed from it. For example, "3 7 9" minus 7 becomes " 3 7 9 ", then " 3 9 ",
                ' then "3 9" after Trim.
                If CategoryType = 11 Then

                    Dim t As New Text.StringBuilder
                    Dim dt As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4519") & s1(im) & "||' ');", "")
                    For Each dr As DataRow In dt.Rows

                        u = Trim(Replace((" " & CStr(dr.Item("s")) & " "), " " & s1(im) & " ", " ", , , vbTextCompare))
                        g = Database.ComputeRecordHash(dr.Item("a"), tj, dr.Item("b"), dr.Item("f"), u, "", "", "")
                        t.Append(AppConfig.UpdateStatementPrefix & " e=" & sj & ",s='" & u & "',t='" & g &
                                        "' where a=" & CStr(dr.Item("a")) & ";")

                    Next
                    If t.Length > 0 Then Database.Execute(t.ToString, True, "")

                Else
                    Dim x As New Text.StringBuilder
                    Dim str As String = ""
                    Dim extraSet As String = ""
                    Dim sxx As String = ""

                    ' With type 17 and group -1, records whose q is the key get q=0 and g=0. The
                    ' record with p=10, q=17 and g equal to the key is marked d=1.
                    If CategoryType = 17 And lp = -1 Then
                        str = "d=0 and p=" & CategoryType & " and q=" & s1(im)
                        Dim tfd As ULong = Database.QueryId("p=10 and q=17 and g=" & s1(im), "", False)
                        If tfd > 0 Then
                            g = Database.GetRecordHash(tfd, tj, "", "", "", "", "")
                            sxx = AppConfig.UpdateStatementPrefix & " d=1,e=" & sj & ",t='" & g & "' where a=" & tfd.ToString & ";"
                        End If

                        extraSet = ",q=0"
                    ElseIf CategoryType = 15 Or CategoryType = 12 Then
                        str = "d=0 and p=" & CategoryType & " and g=" & s1(im)
                    Else
                        str = "d=0 and p=" & CategoryType & " and q=" & lp.ToString & " and g=" & s1(im)

                    End If
                    Dim dt As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4518") & str & ";", "")
                    For Each dr As DataRow In dt.Rows

                        g = Database.ComputeRecordHash(dr.Item("a"), tj, dr.Item("b"), dr.Item("f"), dr.Item("s"), "", "", "")

                        ' Each matching row gets the new timestamp, g=0, any extra assignment and
                        ' a recomputed hash, and all rows run in one batch.
                        x.Append(AppConfig.UpdateStatementPrefix & " e=" & sj & extraSet & ",g=0,t='" & g &
                                        "' where a=" & CStr(dr.Item("a")) & ";")


                    Next
                    ' The d=1 update, when present, goes last in the same batch as the
                    ' reassignments.
                    x.Append(sxx)


                    If x.Length > 0 Then Database.Execute(x.ToString, True, "")

                End If

            Next
        End If

        u = ""
        g = ""

        If recordId = 0 Then
            ' When nothing was loaded, an existing record for this type and group is reused, and
            ' its s value feeds the hash. Otherwise GetNowStamp supplies a new key.
            Dim dr As DataRow = Database.QueryRow("d=0 and p=10 and q=" & CategoryType & " and g=" & lp.ToString, "")
            If dr Is Nothing Then
                recordId = Database.GetNowStamp()
            Else
                recordId = dr.Item("a")
                g = dr.Item("s")
            End If
            ' A zero key from the lookup is also replaced, so the record is never saved under key
            ' 0.
            If recordId = 0 Then recordId = Database.GetNowStamp()
        End If

        ' The extra field is encrypted only when it is not empty, so an empty extra field is
        ' stored as ''.
        If h <> "" Then

            h = p.EncryptWithMetadata(h, recordId, -1, Nothing)

        End If


        s = p.EncryptWithMetadata(hh, recordId, -1, Nothing)

        ' The hash covers the key, the timestamp, both encrypted fields and s.
        g = Database.ComputeRecordHash(recordId, tj, s, h, g, "", "", "")

        ' The record is saved with kind 10; q holds the category type and g the group.
        s = Database.BuildSaveSql("q=" & CategoryType & ",b='" & s & "', f='" & h & "', t='" & g & "', g=" & lp.ToString, recordId, 10, 0, tj)

        Database.Execute(s, True, "")

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Return a string of tags and categories from the listview.
    ''' </summary>
    Private Function BuildCategoryString() As String

        Dim im As Integer = 0
        Dim hh As String = ""

        With CategoryListView

            For im = 0 To .Items.Count - 1
                ' Each item adds Chr(17), its tag, Chr(17), "0", Chr(17) and its name.
                ' LoadCategories skips the "0" by stepping three at a time.
                hh &= Chr(17) & .Items.Item(im).Tag.ToString & Chr(17) & "0" &
                    Chr(17) & .Items.Item(im).Text

            Next

            ' The user id is added only when items exist, so an empty list yields "".
            If Len(hh) > 0 Then hh = AppSettings.CurrentUserId.ToString & hh

        End With

        Return hh

    End Function

    ''' <summary>
    ''' Return the hierarchy of the main categories as XML.
    ''' </summary>
    Private Function BuildMainCategoryXml() As String

        ' Types and groups other than the top level of type 16 get an empty result.
        BuildMainCategoryXml = ""

        If CategoryType = 16 And ParentId = 0 Then

            'building the hierarchy for the main categories
            Dim lp As Integer = 0
            BuildMainCategoryXml = "<maincats>"
            For Each lvi As ListViewItem In CategoryListView.Items
                ' For example, tag 3 named "My Stuff" becomes <main id="3"><c>MY_X0020_STUFF</c>.
                ' XmlConvert.EncodeName escapes the space, and ToUpper is applied after escaping.
                BuildMainCategoryXml &= "<main id=" & Chr(34) & lvi.Tag.ToString & Chr(34) & "><c>" & System.Xml.XmlConvert.EncodeName(lvi.SubItems(0).Text).ToUpper & "</c>"
                If lvi.SubItems.Count > 1 Then
                    BuildMainCategoryXml &= lvi.SubItems.Item(1).Text & "</main>"
                Else
                    ' SubItems.Add returns the new subitem, so the item keeps the empty subcats
                    ' and the same text is appended.
                    BuildMainCategoryXml &= lvi.SubItems.Add("<subcats></subcats>").Text & "</main>"
                End If

            Next

            BuildMainCategoryXml &= "</maincats>"

        End If


    End Function

    ''' <summary>
    ''' Move current row up one on the listview.
    ''' </summary>
    Private Sub MoveUpButton_Click(sender As Object, e As System.EventArgs) Handles MoveUpButton.Click

        With CategoryListView

            If .SelectedItems.Count = 0 Then Return

            Dim ln As ListViewItem = .SelectedItems(0)
            Dim pos As Integer = ln.Index

            If pos > 0 Then

                ' The item is removed and then inserted one place higher; reselecting it lets
                ' repeated clicks keep moving it.
                .Items.Remove(ln)
                .Items.Insert(pos - 1, ln)
                ln.Selected = True

            End If

        End With

    End Sub

    ''' <summary>
    ''' Move current row down one on the list view.
    ''' </summary>
    Private Sub MoveDownButton_Click(sender As Object, e As System.EventArgs) Handles MoveDownButton.Click
        With CategoryListView

            If .SelectedItems.Count = 0 Then Return

            Dim ln As ListViewItem = .SelectedItems(0)
            Dim pos As Integer = ln.Index

            If pos < .Items.Count - 1 Then

                ' At the last position nothing moves. Otherwise the item is reinserted one place
                ' lower.
                .Items.Remove(ln)
                .Items.Insert(pos + 1, ln)
                ln.Selected = True

            End If

        End With
    End Sub

    ''' <summary>
    ''' Edit the colour of a category.
    ''' </summary>
    Private Sub ColorButton_Click(sender As Object, e As System.EventArgs) Handles cmdColor.Click

        If CategoryListView.SelectedItems.Count = 0 Then Return

        Dim ln As ListViewItem = CategoryListView.SelectedItems(0)
        ' Any dialog result other than Cancel applies the colour. The text colour is then
        ' recalculated in either case.
        If ColorPicker.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ln.BackColor = ColorPicker.Color

        End If

        If ln.BackColor.GetBrightness < 0.5 Then

            ln.ForeColor = Color.White
        Else
            ln.ForeColor = Color.Black
        End If


    End Sub

    ''' <summary>
    ''' Return a string of colours from the listview.
    ''' </summary>
    Private Function BuildColorString() As String

        BuildColorString = ""
        Dim im As Integer = 0
        Dim hh As String = "#ffaaccff"

        If CategoryType = 12 Then

            With CategoryListView
                For im = 0 To .Items.Count - 1
                    ' There is one hex entry per item, in list order, so the index used when
                    ' loading lines up with the item's position.
                    hh = ValueConverter.ColorToHexString(.Items.Item(im).BackColor)

                    BuildColorString &= " " & hh

                Next

                ' The user id goes first, giving "id hex1 hex2" for two items. An empty list, or a
                ' type other than 12, yields "".
                If Len(BuildColorString) > 0 Then BuildColorString = AppSettings.CurrentUserId.ToString & BuildColorString

            End With
        End If


    End Function


    ''' <summary>
    ''' Double-clicking renames the selected item the same way RenameButton does; the tag is left
    ''' unchanged.
    ''' </summary>
    Private Sub CategoryListView_DoubleClick(sender As Object, e As System.EventArgs) Handles CategoryListView.DoubleClick

        If CategoryListView.SelectedItems.Count = 0 Then Return

        Dim ln As ListViewItem = CategoryListView.SelectedItems(0)
        Dim s As String = InputBox(Localization.GetText("w2443", "") & ":", Localization.GetText("w2075", ""), ln.Text)
        If Len(s) > 0 Then
            ln.Text = s
        End If
    End Sub
End Class
