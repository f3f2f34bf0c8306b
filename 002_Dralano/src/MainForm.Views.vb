' Builds the category structure and drives the category picker, menu visibility and workspace
' folders for the main window. ActiveFormCode is the state the methods share: each Show method
' sets it, then UpdateMenuVisibility and LoadCategoryItems read it to choose menus, the status
' label prefix, the saved category key and the CategoryList options. ShowBudgetCategory must call
' CreateRecord before LoadCategoryItems when no record exists, so the picker has an entry to bind.
' PrepareWorkspace and SelectDataFolder work out the encrypted, template, temp and module paths
' from the database path and profile, saving the results through SettingsStore. Option Compare
' Text makes the = and <> string comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports System.Text

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an XML string with five main categories, each holding sub-categories and their
    ''' fields, all labelled from localized text. Sub ids run from 1 to 16 across all mains. Each
    ''' field is an f element with a t code (0, 3 or 4) and an encoded label.
    ''' </summary>
    Private Function BuildCategoryXml() As String
        Dim labels As New Dictionary(Of String, String)
        ' The localized list is split by position, so its nth entry labels the nth key below. It
        ' needs at least as many entries as the key list, or the indexing in the loop throws.
        Dim texts = Split(Localization.GetText("w2910"), ",")
        Dim c_s_val As String = "w0560,w0566,w0583,w0584,w0585,w0586,w0567,w0583,w0587,w0585,w0586,w2589,w0568,w0583,w0584,w0585,w0586,w0569,w0583,w2590,w0585,w0586,w0561,w0570,w2591,w0592,w2593,w2594,w2595,w2596,w2591,w0592,w2593,w2686,w2595,w0571,w2591,w0584,w0585,w0586,w0572,w2597,w0598,w0599,w0600,w0601,w0573,w2597,w2602,w2591,w2603,w0562,w0574,w0604,w0584,w0585,w0586,w2605,w0575,w2606,w0607,w2608,w0584,w0576,w2606,w2608,w2609,w2610,w0577,w2611,w2613,w2609,w2614,w0601,w0563,w0578,w0615,w2616,w0598,w2617,w0579,w2618,w2620,w2621,w0584,w0564,w0580,w0607,w0604,w2622,w0623,w0581,w0583,w0607,w2624,w2619"
        ' The key list repeats keys such as w0583. Only the first occurrence is added, so a
        ' repeated key keeps the text at its first position, and later texts for it are skipped.
        Dim cats = Split(c_s_val, ",")
        For i As Integer = 0 To cats.Length - 1
            If Not labels.ContainsKey(cats(i)) Then labels.Add(cats(i), texts(i))
        Next
        Dim sb As New Text.StringBuilder
        ' Builds the document by string concatenation, not with an XML writer. Each label
        ' therefore goes through XmlConvert.EncodeName, which escapes characters not allowed in
        ' XML names; a space, for example, becomes _x0020_.
        sb.Append("<maincats>")

        ' Main category labels are upper-cased after encoding, so any escape sequences added by
        ' EncodeName are upper-cased along with the text.
        sb.Append("<main id=""1""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0560")).ToUpper & "</c>")
        sb.Append("<subcats>")
        sb.Append("<sub id=""1""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0566")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0583")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""2""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0567")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0583")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0587")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2589")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""3""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0568")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0583")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""4""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0569")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0583")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2590")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("</subcats>")
        sb.Append("</main>")

        sb.Append("<main id=""2""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0561")).ToUpper & "</c>")
        sb.Append("<subcats>")
        sb.Append("<sub id=""5""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0570")) & "</c>")
        sb.Append("<fields>")
        ' The last two fields of this sub use fixed literal labels, not localized ones, and still
        ' go through EncodeName; the slash in the first one is escaped.
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2591")) & "</c></f><f><t>4</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0592")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2593")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2686")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2595")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName("BIC/SWIFT") & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName("IBAN") & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""6""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0571")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2591")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""7""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0572")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2597")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0598")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0599")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0600")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0601")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""8""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0573")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2597")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2602")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2591")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2603")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("</subcats>")
        sb.Append("</main>")

        sb.Append("<main id=""3""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0562")).ToUpper & "</c>")
        sb.Append("<subcats>")
        sb.Append("<sub id=""9""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0574")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0604")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0585")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0586")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2605")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""10""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0575")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2606")) & "</c></f><f><t>4</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0607")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2608")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""11""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0576")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2606")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2608")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2609")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2610")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""12""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0577")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2611")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2613")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2609")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2614")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0601")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("</subcats>")
        sb.Append("</main>")

        sb.Append("<main id=""4""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0563")).ToUpper & "</c>")
        sb.Append("<subcats>")
        sb.Append("<sub id=""13""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0578")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0615")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2616")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0598")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2617")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""14""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0579")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2618")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2620")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2621")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0584")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("</subcats>")
        sb.Append("</main>")

        sb.Append("<main id=""5""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0564")).ToUpper & "</c>")
        sb.Append("<subcats>")
        sb.Append("<sub id=""15""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0580")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0607")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0604")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2622")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0623")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("<sub id=""16""><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0581")) & "</c>")
        sb.Append("<fields>")
        sb.Append("<f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0583")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w0607")) & "</c></f><f><t>0</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2624")) & "</c></f><f><t>3</t><c>" & System.Xml.XmlConvert.EncodeName(labels.Item("w2619")) & "</c></f>")
        sb.Append("</fields>")
        sb.Append("</sub>")
        sb.Append("</subcats>")
        sb.Append("</main>")

        ' Closing the root only after all five mains keeps the string well-formed. Every Item
        ' lookup above throws if a key is not in the key list.
        sb.Append("</maincats>")
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Shows only the menu item whose code matches formCode. Any other code, including 0 or 13,
    ''' hides all six. In read-only mode nothing changes, and the items keep their previous
    ''' visibility.
    ''' </summary>
    Private Sub UpdateMenuVisibility(formCode As Byte)
        If AppSettings.IsReadOnly Then Return
        BudgetMenuItem.Visible = formCode = 17
        CalendarMenuItem.Visible = formCode = 12
        ContactsMenuItem2.Visible = formCode = 11
        ArchiveMenuItem.Visible = formCode = 15
        ExportAllMenuItem.Visible = formCode = 14
        ClassMenuItem.Visible = formCode = 16
    End Sub

    ''' <summary>
    ''' Switches the main window to form code 17, makes sure at least one record of that kind
    ''' exists, then binds the picker and restores the saved selection.
    ''' </summary>
    Private Sub ShowBudgetCategory(sender As Object, e As EventArgs) Handles AlignLeftButton.Click
        ' The rights check and the database check both return before SuspendLayout, so no early
        ' exit leaves layout suspended.
        If AppSettings.FeatureRights(17) = 0 Then Return
        If Not ValidateDatabaseSelected() Then Return
        Me.SuspendLayout()
        Dim frm As Form = BudgetForm
        HideFeatureButtons()
        AlignLeftButton.Checked = True
        Me.ActiveFormCode = 17
        UpdateMenuVisibility(ActiveFormCode)
        ' Counts records with p=10 and q=17. When there are none, CreateRecord inserts one with
        ' the same p and q, so the LoadCategoryItems call below finds something to list.
        Dim i As Integer = Database.CountRows("p=10 and q=" & 17)
        If i = 0 Then CreateRecord()
        Dim xid As Integer = LoadCategoryItems()
        If CategoryCombo.Items.Count > 0 Then
            CategoryCombo.Visible = True
            EditButton.Visible = Not AppSettings.IsReadOnly
            StatusLabel3.Visible = True
            OpenChildForm(frm)
            ' This overwrites the id returned by LoadCategoryItems with the saved CatBudget value,
            ' default "1". CInt throws if the stored text is not numeric.
            xid = CInt(SettingsStore.GetValue("CatBudget", AppConfig.DigitOneText, AppSettings.UserSection, False))
            ' The id is set as text. If no item has that value, SelectedIndex stays -1 and the
            ' next line falls back to the first entry.
            CategoryCombo.ComboBox.SelectedValue = xid.ToString
            If CategoryCombo.SelectedIndex = -1 Then CategoryCombo.SelectedIndex = 0
        Else
            ' With an empty picker, a user who can write gets the editable view so an entry can be
            ' added. Anyone else is sent to the overview with the toolbar enabled.
            If AppSettings.CanWrite Then
                SetViewState(True, False)
                AppSettings.StartupValues(2) = AppConfig.DigitZeroText
            Else
                SetViewState(False, False)
                ShowOverview(Nothing, Nothing)
                MainToolStrip2.Enabled = True
            End If
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Budget without an account: the category picker and its edit button follow editable, so an
    ''' account can be added; busy keeps the view bar locked.
    ''' </summary>
    Private Sub SetViewState(editable As Boolean, busy As Boolean)
        CategoryCombo.Visible = editable
        ' And evaluates both operands, so in read-only mode the edit button stays hidden even when
        ' editable is True.
        EditButton.Visible = editable And Not AppSettings.IsReadOnly
        MainToolStrip2.Enabled = Not busy
    End Sub

    ''' <summary>
    ''' Inserts one record of kind q=17 under p=10, holding an encrypted user/label payload and an
    ''' encrypted single-main category XML. Both are keyed by the same stamp.
    ''' </summary>
    Sub CreateRecord()
        Dim encryptor As New EncryptionHelper
        Dim xid As ULong = Database.GetNowStamp
        Dim d As Long = Database.GetTimestamp(0)
        ' Four values joined by Chr(17): the current user id, two zero digits and the localized
        ' text w2038.
        Dim xi1 As String = AppSettings.CurrentUserId.ToString & Chr(17) & AppConfig.DigitZeroText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w2038")
        ' Uses the same maincats/main/subcats shape as BuildCategoryXml, with one main of id 0 and
        ' no sub-categories.
        Dim xi2 As String = "<maincats><main id=""0""><c>" & System.Xml.XmlConvert.EncodeName(Localization.GetText("w2038")) & "</c><subcats></subcats></main></maincats>"
        Dim nf As String = encryptor.EncryptWithMetadata(xi1, xid, -1, Nothing)
        Dim na As String = encryptor.EncryptWithMetadata(xi2, xid, -1, Nothing)
        ' The hash covers the stamp, the timestamp, both ciphertexts and four empty values.
        ' Changing any of these inputs means the stored t value has to be computed again.
        Dim nt As String = Database.ComputeRecordHash(xid, d, nf, na, "", "", "", "")
        ' The ciphertexts and hash are placed inside quotes directly in the SQL text. BuildSaveSql
        ' receives the stamp, the kind 10 and the timestamp.
        Dim sql As String = Database.BuildSaveSql("q=" & 17 & ",b='" & nf & "', f='" & na & "', t='" & nt & "',g=-1", xid, 10, 0, d)
        Database.Execute(sql, False, "")
    End Sub

    ''' <summary>
    ''' Returns to form code 0. The picker loses its data source, and UpdateMenuVisibility(0) hides
    ''' all six code-specific menu items unless read-only mode is on.
    ''' </summary>
    Public Sub ShowOverview(sender As Object, e As EventArgs) Handles ExtraToolButton.Click, AboutMenuItem3.Click
        Dim frm As Form = OverviewForm
        HideFeatureButtons()
        ExtraToolButton.Checked = True
        Me.ActiveFormCode = 0
        ' Clearing DataSource empties the picker, so GetSelectedId fails to convert and returns -1
        ' until the picker is bound again.
        CategoryCombo.ComboBox.DataSource = Nothing
        UpdateMenuVisibility(0)
        OpenChildForm(frm)
    End Sub


    ''' <summary>
    ''' Binds the picker for the current form code and returns a category id. The id is the saved
    ''' setting for that code, or the only real entry when the list is that small.
    ''' </summary>
    Public Function LoadCategoryItems() As Integer
        Dim xid As String = "9999"
        Dim c As Boolean = True
        Select Case ActiveFormCode
            Case 13
                StatusLabel3.Text = Localization.GetText("w0034") & ":  "
            Case 12
                StatusLabel3.Text = Localization.GetText("w0030") & ":  "
            Case 15
                StatusLabel3.Text = Localization.GetText("w0702", "Checklist") & ":  "
            Case 17
                StatusLabel3.Text = Localization.GetText("w0772", "Account") & ":  "
            Case Else
                StatusLabel3.Text = Localization.GetText("w0024") & ":  "
        End Select
        ' Codes with no case here, such as 0, keep the default "9999". Codes 12 and 13 default to
        ' "0", 16 to "1", and the rest to "9999".
        Select Case ActiveFormCode
            Case 11
                xid = SettingsStore.GetValue("CatContacts", "9999", AppSettings.UserSection, False)
            Case 15
                xid = SettingsStore.GetValue("CatTasks", "9999", AppSettings.UserSection, False)
            Case 13
                xid = SettingsStore.GetValue("CatDiary", AppConfig.DigitZeroText, AppSettings.UserSection, False)
            Case 14
                xid = SettingsStore.GetValue("CatMemo", "9999", AppSettings.UserSection, False)
            Case 12
                xid = SettingsStore.GetValue("CatCalendar", AppConfig.DigitZeroText, AppSettings.UserSection, False)
            Case 16
                xid = SettingsStore.GetValue("CatClass", AppConfig.DigitOneText, AppSettings.UserSection, False)
                ' An empty stored value for code 16 becomes "1". Other codes pass an empty value
                ' on to CInt, which throws.
                If xid = "" Then xid = AppConfig.DigitOneText
            Case 17
                xid = SettingsStore.GetValue("CatBudget", "9999", AppSettings.UserSection, False)
        End Select
        ' The chosen id is also stored in AppConfig.RetryCount before any list is bound. CInt
        ' throws on non-numeric text.
        AppConfig.RetryCount = CInt(xid)
        ' c is never changed from True, so all three picker controls are always shown here. The
        ' edit button still respects read-only mode.
        CategoryCombo.Visible = c
        EditButton.Visible = c And Not AppSettings.IsReadOnly
        StatusLabel3.Visible = c
        Dim idx As Integer = -1
        ' Binding a data source to a ComboBox raises selection-change events. The flag is True
        ' only during the binding, so code that reads it can tell these events apart from user
        ' choices.
        IsLoadingCategories = True
        With CategoryCombo.ComboBox
            ' The option flags come from the form code. For 17 the 4th, 5th and 7th arguments are
            ' False. For 11 all three are True. For 13 only the 5th is True. For 16 only the 7th
            ' is True.
            .DataSource = New CategoryList(10, ActiveFormCode, idx, ActiveFormCode <> 17 And ActiveFormCode <> 13 And ActiveFormCode <> 16, ActiveFormCode <> 17 And ActiveFormCode <> 16, True, ActiveFormCode = 11 Or ActiveFormCode = 14 Or ActiveFormCode = 16, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
        End With
        IsLoadingCategories = False
        ' Codes 11 and 14 treat two items as a single real entry, while other codes use one item.
        ' For example, code 12 with one item returns that item's c3999, whatever the saved setting
        ' says.
        Dim i As Integer = CategoryCombo.ComboBox.Items.Count
        Select Case ActiveFormCode
            Case 11, 14
                If i = 2 Then xid = DirectCast(CategoryCombo.ComboBox.Items(0), CategoryItem).c3999
            Case Else
                If i = 1 Then xid = DirectCast(CategoryCombo.ComboBox.Items(0), CategoryItem).c3999
        End Select
        Return CInt(xid)
    End Function

    ''' <summary>
    ''' Returns the selected value as an Integer, or -1 if the conversion throws. With
    ''' treatAllAsZero, 9999 is reported as 0.
    ''' </summary>
    Public Function GetSelectedId(Optional treatAllAsZero As Boolean = False) As Integer
        Dim xid As Integer = 0
        Try
            xid = CInt(CategoryCombo.ComboBox.SelectedValue)
            If treatAllAsZero Then If xid = 9999 Then xid = 0
        Catch ex As Exception
            xid = -1
        End Try
        Return xid
    End Function

    ''' <summary>
    ''' Selects by value. The default 9999 matches the id used as the fallback for most form codes
    ''' in LoadCategoryItems.
    ''' </summary>
    Public Sub SelectItemById(Optional itemId As Integer = 9999)
        With CategoryCombo
            ' The id is passed as text, the same way ShowBudgetCategory sets SelectedValue. If
            ' nothing matches, the selection stays as the ComboBox leaves it.
            .ComboBox.SelectedValue = itemId.ToString
        End With
    End Sub

    ''' <summary>
    ''' Returns the chosen .mydb path, or "" if the dialog is not confirmed with OK.
    ''' </summary>
    Private Function ShowOpenDatabaseDialog() As String
        Dim ofd As New OpenFileDialog
        ofd.Filter = Localization.GetText("w2168") & " (*.mydb)|*.mydb"
        ofd.Title = Localization.GetText("w2648")
        Dim v As String = ""
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            v = ofd.FileName
        End If
        Return v
    End Function


    ''' <summary>
    ''' Opens in DataFolder with a default file name and a filter suffix taken from AppConfig
    ''' constants. Returns "" on cancel.
    ''' </summary>
    Private Function ShowSaveDatabaseDialog() As String
        Dim sfd As New SaveFileDialog
        sfd.InitialDirectory = AppSettings.DataFolder
        sfd.Filter = Localization.GetText("w2168") & AppConfig.GetConstantText(327)
        sfd.Title = Localization.GetText("w2647")
        sfd.FileName = AppConfig.GetConstantText(326)
        If sfd.ShowDialog = DialogResult.OK Then Return sfd.FileName Else Return ""
    End Function

    ''' <summary>
    ''' Creates DataFolder and ProfilesFolder when missing and ignores any failure, so callers
    ''' cannot assume either folder exists afterwards.
    ''' </summary>
    Private Sub EnsureDataFolders()
        If Not System.IO.Directory.Exists(AppSettings.DataFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.DataFolder)
            Catch ex As Exception

            End Try
        End If
        If Not System.IO.Directory.Exists(AppSettings.ProfilesFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.ProfilesFolder)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the per-profile workspace paths for a database and creates the folders. Each folder
    ''' step swallows its own errors, so a failure in one does not stop the others.
    ''' </summary>
    Private Sub PrepareWorkspace(ByVal databasePath As String, profileName As String, Optional ByVal isNew As Boolean = False)
        Dim dir As String = IO.Path.GetDirectoryName(databasePath)
        Dim db As String = Path.GetFileNameWithoutExtension(databasePath)

        Dim tk As String = AppConfig.GetConstantText(328)
        ' Stores the database's folder under the key from constant 328 only when it differs from
        ' the saved value, compared without regard to case. The saved value defaults to the local
        ' application data folder.
        Dim dk As String = SettingsStore.GetValue(tk, System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "", False)
        If dir <> dk Then SettingsStore.SetValue(tk, dir, "", False)

        ' Per-database folder name: profile "main" with database "notes.mydb" gives "main_notes".
        Dim r1 As String = profileName & "_" & db

        tk = AppConfig.GetConstantText(329)
        AppSettings.EncryptedFolder = DateHelper.CollapseBackslashes(SettingsStore.GetValue(tk, "", "", False))
        ' A saved encrypted folder is kept only if it contains \main_notes\enc (for that example).
        ' A path saved for another profile or database is discarded, which prompts for a new
        ' location.
        If InStr(AppSettings.EncryptedFolder, "\" & r1 & "\enc", CompareMethod.Text) = 0 Then AppSettings.EncryptedFolder = ""
        If AppSettings.EncryptedFolder = "" Then
            AppSettings.EncryptedFolder = SelectDataFolder()
            If AppSettings.EncryptedFolder = "" Then
                ' If no folder was chosen, the path becomes DataFolder\main_notes\enc\. Otherwise
                ' r1 and enc are appended to the chosen folder, for example
                ' D:\Data\Dralano\main_notes\enc\. Doubled backslashes are collapsed before the
                ' path is saved.
                AppSettings.EncryptedFolder = AppSettings.DataFolder & "\" & r1 & "\enc\"
            Else
                AppSettings.EncryptedFolder = AppSettings.EncryptedFolder & r1 & "\enc\"
            End If
            AppSettings.EncryptedFolder = DateHelper.CollapseBackslashes(AppSettings.EncryptedFolder)
            SettingsStore.SetValue(tk, AppSettings.EncryptedFolder, "", False)
        End If

        ' These paths are set on every call, whether or not the encrypted folder was re-chosen.
        ' TempFolder and ModulesFolder sit inside WorkFolder.
        AppSettings.TemplateFolder = Application.StartupPath & "\tplt\"
        AppSettings.WorkFolder = AppSettings.ProfilesFolder & "\" & profileName & "\"
        AppSettings.TempFolder = AppSettings.WorkFolder & "temp\"
        AppSettings.ModulesFolder = AppSettings.WorkFolder & "mod\"

        Try
            ' The profile's log.txt is removed on each workspace setup, and errors such as a
            ' missing folder are ignored.
            System.IO.File.Delete(AppSettings.WorkFolder & "log.txt")
        Catch ex As Exception

        End Try

        ' The hidden attribute is set only when the encrypted folder is newly created; existing
        ' folders are left as they are.
        If Not System.IO.Directory.Exists(AppSettings.EncryptedFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.EncryptedFolder)
                ' Removing \enc\ from D:\Data\Dralano\main_notes\enc\ gives
                ' D:\Data\Dralano\main_notes, so the parent folder is hidden as well as the enc
                ' folder.
                Dim d As New DirectoryInfo(AppSettings.EncryptedFolder.Replace("\enc\", ""))
                If (d.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then
                    d.Attributes = d.Attributes Or FileAttributes.Hidden
                End If
                d = New DirectoryInfo(AppSettings.EncryptedFolder)
                If (d.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then
                    d.Attributes = d.Attributes Or FileAttributes.Hidden
                End If
            Catch ex As Exception

            End Try
        End If

        If Not System.IO.Directory.Exists(AppSettings.TemplateFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.TemplateFolder)
                ' The template path contains no \enc\, so this Replace leaves it unchanged, and
                ' both DirectoryInfo objects refer to the template folder itself.
                Dim d As New DirectoryInfo(AppSettings.TemplateFolder.Replace("\enc\", ""))
                If (d.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then
                    d.Attributes = d.Attributes Or FileAttributes.Hidden
                End If
                d = New DirectoryInfo(AppSettings.TemplateFolder)
                If (d.Attributes And FileAttributes.Hidden) <> FileAttributes.Hidden Then
                    d.Attributes = d.Attributes Or FileAttributes.Hidden
                End If
            Catch ex As Exception

            End Try
        End If

        ' Temp and module folders are created without changing their attributes.
        If Not System.IO.Directory.Exists(AppSettings.TempFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.TempFolder)
            Catch ex As Exception

            End Try
        End If
        If Not System.IO.Directory.Exists(AppSettings.ModulesFolder) Then
            Try
                System.IO.Directory.CreateDirectory(AppSettings.ModulesFolder)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows an explanatory message, then asks for a folder. Always returns a path ending in
    ''' Dralano\ with exactly one trailing backslash.
    ''' </summary>
    Private Function SelectDataFolder() As String
        ' The message form is shown modally and then disposed, so a later use of HtmlMessageForm
        ' gets a new default instance.
        With HtmlMessageForm
            .BodyHtml = Localization.GetText("w4100")
            .BringToFront()
            .ShowDialog()
            .Dispose()
        End With


        Dim v As String = ""
        If CloudFolderForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Member access binds tighter than &, so the Replace acts only on the one-backslash
            ' literal and v is DataFolder plus a backslash. Doubled separators are collapsed at
            ' the end.
            v = AppSettings.DataFolder & "\".Replace("\\", "\")
        ElseIf Not AppSettings.DataFolder = "" AndAlso Directory.Exists(AppSettings.DataFolder) Then
            v = AppSettings.DataFolder & "\".Replace("\\", "\")
        Else
            ' The last fallback is the user's Personal (documents) folder, used when the dialog is
            ' not confirmed and DataFolder is empty or missing.
            v = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\"
        End If
        ' String.Replace is case-sensitive, unlike the Option Compare Text comparisons elsewhere.
        ' Stripping an existing \Dralano\ before appending one makes D:\Data\ and
        ' D:\Data\Dralano\ both give D:\Data\Dralano\.
        v = v.Replace("\Dralano\", "\") & "Dralano\"
        ' Appending a backslash and then collapsing doubles leaves exactly one trailing separator:
        ' ...\Dralano\ plus \ becomes ...\Dralano\.
        Return Replace(v & "\", "\\", "\")

    End Function


    ''' <summary>
    ''' Closing the main form raises its normal FormClosing and FormClosed events.
    ''' </summary>
    Private Sub OnExitClicked(sender As Object, e As EventArgs) Handles UndoMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns False and shows a message when no database path is set or PrimaryTable is Nothing.
    ''' ShowBudgetCategory calls it before changing any view state.
    ''' </summary>
    Private Function ValidateDatabaseSelected() As Boolean
        Dim v As Boolean = True
        ' Or evaluates both conditions; either one alone makes the result False.
        If AppSettings.DatabasePath = "" Or AppSettings.PrimaryTable Is Nothing Then
            v = False
            MsgBox(Localization.GetText("w2160"))
        End If
        Return v
    End Function

    ''' <summary>
    ''' Opens the category editor for the current form code and then rebinds the picker. Form code 0
    ''' does nothing.
    ''' </summary>
    Private Sub EditCurrentItem(sender As Object, e As EventArgs) Handles EditButton.Click
        Dim x As UShort = 0
        Dim b As Boolean = True
        Dim c As Boolean = True
        Dim cs As CategoryList = DirectCast(CategoryCombo.ComboBox.DataSource, CategoryList)
        ' This holds the selected entry's value, not its index, with "-1" as the fallback. Code 16
        ' uses it to restore the selection after reloading.
        Dim selectedIndex As String = cs.GetValueAt(CategoryCombo.ComboBox.SelectedIndex, "-1")
        Dim i As Integer = 0
        Select Case Me.ActiveFormCode
            Case 0
                Exit Sub
            ' Codes 16 and 17 need write access. The editor starts with ParentId 0, or -1 for code
            ' 17, and its ParentId is read back after OK.
            Case 16, 17
                If Not AppSettings.CanWrite Then Exit Sub

                With CategoryForm
                    .CategoryType = Me.ActiveFormCode
                    .ParentId = 0
                    If ActiveFormCode = 17 Then .ParentId = -1
                    If .ShowDialog = DialogResult.Cancel Then Exit Sub
                    i = .ParentId
                End With
                If ActiveFormCode = 16 Then
                    ' Code 16 reloads through LoadCategories and reselects the previous value,
                    ' then exits without running LoadCategoryItems below.
                    LoadCategories()
                    Try
                        With CategoryCombo.ComboBox
                            ' Clearing the index first makes sure the value assignment changes the
                            ' selection. If the value no longer exists, any error is ignored and
                            ' the selection stays cleared.
                            .SelectedIndex = -1
                            .SelectedValue = selectedIndex
                        End With
                    Catch ex As Exception
                    End Try
                    Exit Sub
                End If
                b = False
                c = False
            Case Else
                ' For other codes the dialog is disposed whether it is cancelled or confirmed.
                ' Only a confirmed dialog goes on to the reload.
                With CategoryForm
                    .CategoryType = Me.ActiveFormCode
                    If .ShowDialog = DialogResult.Cancel Then
                        .Dispose()
                        Exit Sub
                    End If
                    .Dispose()
                End With
                If ActiveFormCode = 13 Then b = False

        End Select
        ' Rebinding uses the current form code and discards the returned id. Code 17 also
        ' refreshes the budget form so it shows the edited accounts.
        LoadCategoryItems()
        If ActiveFormCode = 17 Then BudgetForm.RefreshCategoryBudget()
    End Sub

End Class
