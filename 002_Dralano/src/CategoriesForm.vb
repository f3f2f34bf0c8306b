' Lets the user view and edit, for each subcategory, up to ten field definitions (a label plus one
' of three input styles), and writes the whole subcategory set back to the database when the form
' is left through Back. LoadCategories copies the subcategories from AuthForm.CategoryComboBox2
' into CategoryCombo, and each selection change parses that item's fields XML into the ten
' label/style rows. Editing any row switches to edit mode, where Save writes BuildFieldsXml into
' the selected item in memory only and Cancel can reload the stored XML. Back compares
' BuildSubcategoriesXml with the snapshot taken at load and, if it differs, rebuilds the
' main-category XML, encrypts and stores it, then reloads the selections on MainForm and AuthForm.
' The isLoading flag mutes Field_Changed while code fills the controls, and Option Compare Text
' makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Xml

Public Class CategoriesForm
    Public ParentCategoryName As String
    Private currentStep As Integer = 1
    ''' <summary>
    ''' Snapshot of the source list's SourceXml, taken in LoadCategories; Back compares it with the
    ''' rebuilt XML to decide whether anything must be stored.
    ''' </summary>
    Private originalSubcategoriesXml As String = ""

    ''' <summary>
    ''' Passed to the browse dialog as its ParentId.
    ''' </summary>
    Public TargetCategoryId As Integer
    Public PrimaryCategoryText As String
    ''' <summary>
    ''' Chooses the initial selection in LoadCategories: 0 or 9999 selects the first item, any other
    ''' value is matched against the combo's value member as text.
    ''' </summary>
    Public SelectedCategoryId As Integer

    Private isLoading As Boolean = False
    Private hasChanges As Boolean = False
    Private lastMousePosition As Point

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Drags the borderless window by moving it by the cursor's screen delta; for example, a move
    ''' from (100,50) to (110,55) with the left button held shifts the form by (10,5). The last
    ''' position is updated on every move, so a drag starts from where the cursor was before the
    ''' button went down.
    ''' </summary>
    Private Sub CategoriesForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Location += MousePosition - lastMousePosition
        End If
        lastMousePosition = MousePosition
    End Sub

    Private Sub ApplyTranslations()
        Me.Text = Localization.GetText("w0418", Me.Text)
        Me.TipProvider.SetToolTip(Me.SaveButton, Localization.GetText("w2097", ""))
        Me.TipProvider.SetToolTip(Me.CancelButton, Localization.GetText("w0020", ""))
        Me.TipProvider.SetToolTip(Me.BackButton, Localization.GetText("w0089", ""))

        Me.ParentCategoryLabel.Text = Localization.GetText("w2419", Me.ParentCategoryLabel.Text)
        Me.SecondaryCategoryLabel.Text = Localization.GetText("w2420", Me.SecondaryCategoryLabel.Text)

        'table header
        Me.LabelHeaderLabel.Text = Localization.GetText("w2421", Me.LabelHeaderLabel.Text)
        Me.StyleHeaderLabel.Text = Localization.GetText("w2422", Me.StyleHeaderLabel.Text)

        Me.NotesBox.Text = Localization.GetText("w0033", Me.NotesBox.Text)
        Me.HintLabel.Text = Localization.GetText("w2425", Me.HintLabel.Text)
        Me.EditFieldsButton.Text = Localization.GetText("w2637", Me.EditFieldsButton.Text)

    End Sub
    ''' <summary>
    ''' Escape leaves the form through Back when not editing and cancels the edit otherwise;
    ''' Ctrl+Enter saves only in edit mode, because Back is hidden exactly while editing.
    ''' </summary>
    Private Sub CategoriesForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                If Me.BackButton.Visible Then
                    Me.BackButton_Click(Me.BackButton, Nothing)
                Else
                    Me.CancelButton_Click(Me.CancelButton, Nothing)
                End If
            Case Keys.Enter
                If e.Modifiers = Keys.Control Then
                    'ctrl+enter
                    If Not Me.BackButton.Visible Then
                        Me.SaveButton_Click(Me.SaveButton, Nothing)
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Row i of the field grid is the pair labelBoxNames(i) and styleComboNames(i), looked up by
    ''' name in FieldsPanel; every loop over the rows assumes exactly ten entries in each list.
    ''' </summary>
    Private labelBoxNames As New List(Of String) From {"LabelBox1", "LabelBox2", "LabelBox3", "LabelBox4", "LabelBox5", "LabelBox6", "LabelBox7", "LabelBox8", "LabelBox9", "LabelBox10"}
    Private styleComboNames As New List(Of String) From {"StyleCombo1", "StyleCombo2", "StyleCombo3", "StyleCombo4", "StyleCombo5", "StyleCombo6", "StyleCombo7", "StyleCombo8", "StyleCombo9", "StyleCombo10"}

    Private Sub CategoriesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim styleCombo As ComboBox
        Dim labelBox As TextBox = Me.LabelBox1

        Dim singleLineText As String = Localization.GetText("w2427", "")
        Dim passwordText As String = Localization.GetText("w0026", "")
        Dim multilineText As String = Localization.GetText("w2428", "")
        ApplyTranslations()

        Me.PrimaryCategoryLabel.Text = Me.PrimaryCategoryText

        With Me.FieldsPanel
            For i = 0 To 9
                styleCombo = DirectCast(.Controls(Me.styleComboNames(i)), ComboBox)
                labelBox = DirectCast(.Controls(Me.labelBoxNames(i)), TextBox)

                With styleCombo
                    .Items.Clear()
                    ' The item order matters: index 0, 1 and 2 map to the stored style codes "0",
                    ' "3" and "4" in BuildFieldsXml and back in
                    ' CategoryCombo_SelectedIndexChanged.
                    .Items.Add(singleLineText)
                    .Items.Add(passwordText)
                    .Items.Add(multilineText)
                    .SelectedIndex = 0
                End With

                labelBox.Text = ""
            Next
        End With
        ' Loading sets the text boxes and combos, which raises Field_Changed; the flag keeps that
        ' from switching to edit mode.
        Me.isLoading = True
        Me.LoadCategories()
        Me.isLoading = False

    End Sub

    Private Sub LoadCategories()
        Dim categories As New CategoryList
        Dim sourceList As CategoryList = CType(AuthForm.CategoryComboBox2.DataSource, CategoryList)
        Me.originalSubcategoriesXml = sourceList.SourceXml
        'get all categories from dropdown
        Dim lastIndex = sourceList.Count - 1
        Dim categoryId As String
        For i = 0 To lastIndex
            categoryId = sourceList.Item(i).c3999
            ' Skips entries whose value is "9999", "9998" or "0"; for example "9998" makes the
            ' bracket false, so Not gives true and the item is skipped, while "5" passes both
            ' tests and is added. Skipped entries are not part of the XML later rebuilt by
            ' BuildSubcategoriesXml.
            If Not (categoryId <> "9999" AndAlso categoryId <> "9998") OrElse categoryId = "0" Then Continue For ' standard fields and status-changes
            categories.Add(sourceList.Item(i).c1375, sourceList.Item(i).c3999, sourceList.Item(i).FieldsXml)
        Next
        sourceList = Nothing

        With Me.CategoryCombo
            .DataSource = categories
            Try
                .DisplayMember = "c1375"
                .ValueMember = "c3999"
            Catch ex As Exception
            End Try
        End With

        ' With no subcategories, SetEditMode(False) hides both the field panel and the edit
        ' button.
        If Me.CategoryCombo.Items.Count = 0 Then
            Me.SetEditMode(False)
        Else
            ' Clearing the selection first makes the next assignment a real change, so the
            ' SelectedIndexChanged handler runs and fills the rows.
            Me.CategoryCombo.SelectedIndex = -1
            If SelectedCategoryId = 0 Or SelectedCategoryId = 9999 Then
                Me.CategoryCombo.SelectedIndex = 0
            Else
                Me.CategoryCombo.SelectedValue = SelectedCategoryId.ToString
            End If
            Me.CategoryCombo.Enabled = Me.CategoryCombo.Items.Count > 0
            Me.BrowseButton.Enabled = True
        End If

    End Sub

    Private Sub CategoryCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoryCombo.SelectedIndexChanged

        ' Index -1 is set deliberately in LoadCategories and has no item to show.
        If Me.CategoryCombo.SelectedIndex = -1 Then Exit Sub
        Dim fieldsXml As String
        fieldsXml = DirectCast(Me.CategoryCombo.SelectedItem, CategoryItem).FieldsXml
        Dim objTextb As TextBox = Nothing
        Dim objCombo As ComboBox = Nothing
        Dim fieldIndex = 0
        Dim labels(9) As String
        Dim styles(9) As String
        Me.SuspendLayout()

        ' Rows without a stored field are reset to an empty label and style "0", so nothing from
        ' the previously shown subcategory remains.
        For i = 0 To 9
            styles(i) = "0"
            labels(i) = ""
        Next

        If fieldsXml <> "" Then
            Try
                Dim typeText As String = ""
                Dim labelText As String = ""
                Dim objXEncCommentDoc As New XmlDocument
                objXEncCommentDoc.LoadXml(fieldsXml)
                Dim fieldNodes As XmlNodeList = objXEncCommentDoc.SelectNodes("/fields/f")
                Dim fieldNode As XmlNode
                fieldIndex = 0
                With Me.FieldsPanel
                    For Each fieldNode In fieldNodes
                        ' The first child of each f node holds the style code and the second the
                        ' label, stored with XmlConvert.EncodeName (for example "First Name" as
                        ' "First_x0020_Name"). An eleventh f node overruns the arrays and leaves
                        ' the loop through the Catch, keeping the first ten.
                        styles(fieldIndex) = fieldNode.ChildNodes.Item(0).InnerText
                        labels(fieldIndex) = System.Xml.XmlConvert.DecodeName(fieldNode.ChildNodes.Item(1).InnerText)
                        fieldIndex += 1
                    Next
                End With

            Catch ex As Exception
            End Try
        End If

        With Me.FieldsPanel
            For i = 0 To 9

                objCombo = DirectCast(.Controls(Me.styleComboNames(i)), ComboBox)
                objTextb = DirectCast(.Controls(Me.labelBoxNames(i)), TextBox)
                objTextb.Text = labels(i)

                ' Style "3" selects the second combo entry and "4" the third; any other code,
                ' including "0", selects the first.
                Select Case styles(i)
                    Case "3"
                        objCombo.SelectedIndex = 1
                    Case "4"
                        objCombo.SelectedIndex = 2
                    Case Else
                        objCombo.SelectedIndex = 0
                End Select
            Next
            .Visible = True
        End With

        ' Filling the rows raises Field_Changed, which turns edit mode on even when the user only
        ' picked another subcategory; this call turns it back off.
        Me.SetEditMode(False)

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Edit mode shows Save/Cancel and the hint and unlocks the rows, while hiding Back and Browse
    ''' and locking the combo, so the selected item cannot change during an edit.
    ''' </summary>
    Private Sub SetEditMode(editing As Boolean)
        Me.ButtonPanel.Visible = editing
        Me.FieldsPanel.Enabled = (editing And Me.CategoryCombo.SelectedIndex > -1)

        Me.BackButton.Visible = Not editing
        Me.CategoryCombo.Enabled = Not editing
        Me.BrowseButton.Enabled = Not editing
        Me.BrowseButton.Visible = Not editing
        Me.EditFieldsButton.Visible = Not editing And Me.CategoryCombo.SelectedIndex > -1

        Me.HintLabel.Visible = editing

        Me.FieldsPanel.Visible = Me.CategoryCombo.Items.Count > 0

    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        'save temporarily current category values to safe before switching category values
        Dim fieldsXml As String = Me.BuildFieldsXml()
        ' Updates only the in-memory item; nothing reaches the database until Back finds the
        ' rebuilt XML different from the snapshot.
        If CType(Me.CategoryCombo.SelectedItem, CategoryItem).FieldsXml <> fieldsXml Then CType(Me.CategoryCombo.SelectedItem, CategoryItem).FieldsXml = fieldsXml
        Me.SetEditMode(False)
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        If Me.CategoryCombo.Items.Count > 0 AndAlso Me.CategoryCombo.SelectedItem IsNot Nothing Then
            'ask to restore category to previous state only if user changed something
            If CType(Me.CategoryCombo.SelectedItem, CategoryItem).FieldsXml <> Me.BuildFieldsXml Then
                If MsgBox(Localization.GetText("w0064", ""), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.CategoryCombo_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        End If

        Me.SetEditMode(False)
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click

        Try
            ' Read before MainForm.LoadCategories runs, so the same subcategory can be selected
            ' again afterwards.
            Dim subcategoryId = DirectCast(AuthForm.CategoryComboBox2.SelectedItem, CategoryItem).c3999
            'get current XE subcategories in string format
            Dim subcategoriesXml As String = Me.BuildSubcategoriesXml()
            If Me.originalSubcategoriesXml <> subcategoriesXml Then
                'data has changed: update the dropdown and current category object
                Dim mainCategory As CategoryItem = DirectCast(MainForm.CategoryCombo.SelectedItem, CategoryItem)
                Dim mainCategoryId As String = mainCategory.c3999
                ' The main category keeps its subcategories as a nested subcats element, giving
                ' maincats/main/c plus subcats/sub/c plus fields/f.
                mainCategory.FieldsXml = subcategoriesXml

                'save categories dataset to xml
                Dim mainCategories As CategoryList = MainForm.CategoryCombo.ComboBox.DataSource
                Dim xml As String = "<maincats>"
                For Each cat As CategoryItem In mainCategories
                    ' Main-category names are encoded and upper-cased here, while subcategory
                    ' names in BuildSubcategoriesXml keep their case.
                    xml += "<main id=" & Chr(34) & cat.c3999 & Chr(34) & ">" & "<c>" & System.Xml.XmlConvert.EncodeName(cat.c1375).ToUpper & "</c>"
                    xml += cat.FieldsXml & "</main>"
                Next
                xml += "</maincats>"

                'save categories to db
                Dim recordId As ULong = Database.QueryId("p=10 and q=16 and d=0", "", False)
                Dim timestamp As Long = Database.GetTimestamp(0)
                Dim encryption As New EncryptionHelper
                ' The whole document is encrypted, then hashed together with the new timestamp,
                ' and both are written to the same record in one update.
                Dim encrypted As String = encryption.EncryptWithMetadata(xml, recordId, -1, Nothing)
                Dim hash = Database.GetRecordHash(recordId, timestamp, "", encrypted, "", "", "")
                Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & timestamp & ",f='" & encrypted & "',t='" & hash & "' where a=" & recordId & ";", True, "")

                encryption = Nothing

                MainForm.LoadCategories()

                Try
                    MainForm.CategoryCombo.ComboBox.SelectedIndex = -1
                    MainForm.CategoryCombo.ComboBox.SelectedValue = mainCategoryId
                    AuthForm.CategoryComboBox2.SelectedIndex = -1
                    AuthForm.CategoryComboBox2.SelectedValue = subcategoryId

                    ' If the previous subcategory value is no longer in the reloaded list, the
                    ' last entry is selected instead.
                    If AuthForm.CategoryComboBox2.SelectedIndex = -1 Then
                        AuthForm.CategoryComboBox2.SelectedIndex = AuthForm.CategoryComboBox2.Items.Count - 1
                    End If
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
            ' Any failure is shown to the user, and the form still closes afterwards.
            MessageBox.Show(ex.Message)
        End Try
        Me.Close()

    End Sub

    Private Function BuildSubcategoriesXml() As String

        Dim x As String = "<subcats>"
        For Each cat As CategoryItem In CType(CategoryCombo.DataSource, CategoryList)
            x += "<sub id=" & Chr(34) & cat.c3999 & Chr(34) & ">" & "<c>" & System.Xml.XmlConvert.EncodeName(cat.c1375) & "</c>"
            x += cat.FieldsXml & "</sub>"
        Next
        x += "</subcats>"

        Return x

    End Function
    ''' <summary>
    ''' Only rows with a non-empty label are written, so blank rows drop out and the rest close up:
    ''' a label in row 3 with rows 1 and 2 empty is saved as the first f node and reloads into row
    ''' 1. Choose maps combo index 0, 1, 2 to "0", "3", "4".
    ''' </summary>
    Private Function BuildFieldsXml() As String
        Dim x As String = "<fields>"
        With Me.FieldsPanel
            Dim objTextb As TextBox = Nothing

            Dim objCombo As ComboBox = Nothing
            For i = 0 To 9
                objCombo = DirectCast(.Controls(Me.styleComboNames(i)), ComboBox)
                objTextb = DirectCast(.Controls(Me.labelBoxNames(i)), TextBox)

                If Len(objTextb.Text) > 0 Then
                    x += "<f>"
                    x += "<t>" & Choose(objCombo.SelectedIndex + 1, "0", "3", "4").ToString & "</t>"
                    x += "<c>" & System.Xml.XmlConvert.EncodeName(objTextb.Text) & "</c>"
                    x += "</f>"
                End If
            Next
            x += "</fields>"

        End With

        Return x

    End Function

    Private Sub Field_Changed(sender As Object, e As EventArgs) Handles _
        LabelBox1.TextChanged _
         , StyleCombo1.SelectedIndexChanged _
         , LabelBox2.TextChanged _
         , LabelBox3.TextChanged _
         , LabelBox4.TextChanged _
         , LabelBox5.TextChanged _
         , LabelBox6.TextChanged _
         , LabelBox7.TextChanged _
         , LabelBox8.TextChanged _
         , LabelBox9.TextChanged _
         , LabelBox10.TextChanged _
         , StyleCombo2.SelectedIndexChanged _
         , StyleCombo3.SelectedIndexChanged _
         , StyleCombo4.SelectedIndexChanged _
         , StyleCombo5.SelectedIndexChanged _
         , StyleCombo6.SelectedIndexChanged _
         , StyleCombo7.SelectedIndexChanged _
         , StyleCombo8.SelectedIndexChanged _
         , StyleCombo9.SelectedIndexChanged _
         , StyleCombo10.SelectedIndexChanged
        ' Changes made by code while loading are ignored; any other edit of a label or style
        ' enters edit mode.
        If Me.isLoading Then Exit Sub
        Me.SetEditMode(True)
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click

        With My.Forms.CategoryForm
            .CategoryType = 16
            .ParentId = TargetCategoryId
            ' A cancelled dialog leaves the list, the snapshot and the controls as they were.
            If .ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            Me.EditFieldsButton.Visible = .CategoryListView.Items.Count > 0
            Me.FieldsPanel.Visible = .CategoryListView.Items.Count > 0
        End With
        ' The dialog replaced the vault's list of subcategories: this list follows it, and Back
        ' stores it, compared with the list as it was when this form opened.
        Dim openedXml As String = Me.originalSubcategoriesXml
        ' LoadCategories overwrites the snapshot, which is why it is saved before the reload and
        ' restored after it.
        Me.isLoading = True
        Me.LoadCategories()
        Me.isLoading = False
        Me.originalSubcategoriesXml = openedXml

    End Sub

    Private Sub EditFieldsButton_Click(sender As Object, e As EventArgs) Handles EditFieldsButton.Click
        Me.SetEditMode(True)
    End Sub
End Class
