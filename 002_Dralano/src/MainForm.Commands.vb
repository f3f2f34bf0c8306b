' Runs the main window's commands. CheckLicense decides from the account card, and from an online
' lookup when one is due, whether the session proceeds normally (1), stays limited (0) or hands
' over to the licence screen (2). UpdateToolbarVisibility shows tool buttons and menu items from
' per-function rights. OpenChildForm swaps the single docked MDI child and updates title, tooltip
' and category controls. LoadCategories decrypts a category XML record into CategoryCombo,
' creating the record through CreateDatabase when none exists. Option Compare Text makes every
' string comparison here case-insensitive, including the date-string test in CheckLicense and the
' Select Case on form names.
Option Compare Text

Imports System.Text
Imports System.Xml
Imports System.Data.SQLite

Partial Public Class MainForm
    Inherits Form

    ' 0=no mdi
    ' original title of the form + username

    'reloads all combo's

    Private Function CheckLicense() As Integer
        ' check my account card for paid credits
        ' 1 = valid (paid or trial time left)
        ' 0 = expired, not renewed: the caller opens the database read-only
        ' 2 = the licence form was opened: the caller skips backup and timers
        Dim result As Integer = 0
        Dim message As String = ""
        ' The new Header2 is replaced straight away by the card that ReadAccountCard returns.
        Dim card As New Header2
        card = CipherHelper.ReadAccountCard()
        Dim paidUntil As Date
        ' card.Flags holds a day number; the date made from it drives every later branch and may
        ' be overwritten by the server's date below.
        paidUntil = ValueConverter.DayNumberToDate(card.Flags) 'get until when the MA is covered
        Dim checkCounter As Integer = CipherHelper.GetCheckCounter
        Dim isOnline As Boolean, client As LicenseClient, storedValue As String
        ' The server is asked only when the paid date is less than 15 days ahead (or already
        ' past), when card.Length is 1, or when the group maps to kind 0 and the check counter has
        ' run down to 0. Any other call only counts the counter down, so a counter reset to 15
        ' lets 15 quiet calls pass before the kind-0 condition can trigger again.
        If paidUntil < DateAdd(DateInterval.Day, 15, Now.Date) Or card.Length = 1 Or (AppConfig.MapGroupToKind(card.Offset) = 0 And checkCounter = 0) Then
            isOnline = DateHelper.IsOnline(False)
            If isOnline = True Then
                client = New LicenseClient
                ' The reply is parsed below as "yyyy-MM-dd", optionally followed by "@" and an
                ' offset.
                storedValue = client.GetExpiryDate(paidUntil, card.Offset)
                Dim parts As String()
                Dim datePart As String
                Dim storedOffset As Integer
                client = Nothing
                ' A reply shorter than 10 characters cannot hold a full date, so it is ignored and
                ' the card's own date stands.
                If storedValue.Length > 9 Then
                    ' did we already store the pay ?
                    If storedValue.Substring(0, 10) < Format(paidUntil, "yyyy-MM-dd") Then
                        ' we have not paid yet
                        ' store actual data
                        Dim storeClient As LicenseClient
                        storeClient = New LicenseClient
                        storeClient.SetExpiryDate(paidUntil, card.Offset, False) ' store it
                        ' storedValue is rebuilt in the server's format, so the parsing below
                        ' reads the card's own date and offset.
                        storedValue = Format(paidUntil, "yyyy-MM-dd") & "@" & card.Offset.ToString
                    End If
                    ' For example, "yyyy-MM-dd@3" gives a date part and an offset of 3. Without an
                    ' "@" the offset stays 0.
                    parts = Split(storedValue, "@")
                    datePart = parts(0)
                    storedOffset = 0
                    If parts.Length = 2 Then
                        ' bp N date is stored
                        Try
                            ' A non-numeric offset is swallowed, and storedOffset keeps 0.
                            storedOffset = CType(parts(1), Integer)
                        Catch ex As Exception
                        End Try
                    End If
                    Try
                        ' The substrings at 0–3, 5–6 and 8–9 expect separators at positions 4 and
                        ' 7. A date that cannot be parsed falls back to three months after today's
                        ' UTC date.
                        paidUntil = DateSerial(CType(datePart.Substring(0, 4), Integer), CType(datePart.Substring(5, 2), Integer), CType(datePart.Substring(8, 2), Integer))
                    Catch ex3 As Exception
                        paidUntil = DateAdd(DateInterval.Month, 3, System.DateTime.UtcNow.Date)
                    End Try
                    ' The card is rewritten only when the server's offset or date differs from it.
                    ' The counter is then set back to 15, which delays the next online check as
                    ' described above.
                    If card.Offset <> storedOffset Or card.Flags <> ValueConverter.DateToDayNumber(paidUntil) Then
                        ' store it
                        Dim recordId As ULong = Database.QueryId(AppConfig.ParamThreeFilter, "", False)
                        CipherHelper.SaveAccountCard(recordId, ValueConverter.DateToDayNumber(paidUntil), storedOffset, 15)
                        ' store locally
                        CipherHelper.SetCheckCounter(15)
                    End If
                End If
            End If
        Else
            ' The counter never goes below zero.
            If checkCounter > 0 Then checkCounter -= 1
            CipherHelper.SetCheckCounter(checkCounter)
        End If
        Dim openAccount As Boolean = False
        ' The order of the cases matters: a past date would also match the 15-day case, so it has
        ' to be tested first.
        Select Case paidUntil
            Case Is < Now.Date
                ' set failed
                message = Localization.GetText("w2164", "")
                If MessageBox.Show(message, Localization.GetText("w0041", ""), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    ' Declining here returns 0 with AppSettings.ExpiryDate left unset.
                    Exit Function
                Else
                    openAccount = True
                End If
            Case Is < DateAdd(DateInterval.Day, 15, Now.Date)
                message = Localization.GetText("w2165", "")
                ' "[1]" is replaced by the days left. For example, a paid date 10 days ahead shows
                ' 10.
                message = message.Replace("[1]", DateDiff(DateInterval.Day, Now.Date, paidUntil).ToString)
                If MessageBox.Show(message, Localization.GetText("w0041", ""), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    openAccount = True
                End If
        End Select
        ' When the user asked to open the account screen but the machine is offline, the result is
        ' 1 only while the paid date is not yet past. An expired licence offline returns 0.
        If openAccount Then
            If DateHelper.IsOnline(True) = False Then
                If paidUntil >= Now.Date Then
                    result = 1
                End If
            Else
                ' LicenseForm replaces the current child, and the caller sees 2.
                OpenChildForm(LicenseForm)
                result = 2
            End If
        Else
            ' set expired data
            AppSettings.ExpiryDate = paidUntil
            ' Only this path records the paid date in AppSettings.ExpiryDate.
            result = 1
        End If
        Return result
    End Function

    Public Sub UpdateToolbarVisibility()
        'visibiliy of buttons
        Dim userRights As String = AppSettings.Values(36).ToString
        Dim rights As Dictionary(Of Integer, Integer)

        If AppSettings.UseAdvancedRights = True Then
            'advanced permissions
            rights = AppSettings.c0096(userRights.Substring(1))
            ' A module the user's group has no right to stays hidden, whatever his own list says.
            For Each code As Integer In AppSettings.FunctionMap.Keys
                ' Writing through the Dictionary indexer adds the code when it is missing. Every
                ' code read below (11–17, 30, 70) must be present, or the read throws.
                If AppSettings.FeatureRights(code) = 0 Then rights(code) = 0
            Next
            ' In advanced mode an item shows only when its value is exactly 1. Each code drives
            ' one button and one menu item: 12 drives FeatureToolButton12 and ExportMenuItem2, 11
            ' drives HighlightToggleButton, 14 drives BoldButton, and 17 drives AlignLeftButton.
            FeatureToolButton12.Visible = rights(12) = 1
            HighlightToggleButton.Visible = rights(11) = 1
            FeatureToolButton15.Visible = rights(15) = 1
            BoldButton.Visible = rights(14) = 1
            ' Code 13 also needs ExtendedMode, both here and for its menu item.
            FeatureToolButton13.Visible = rights(13) = 1 And AppSettings.ExtendedMode = True
            FeatureToolButton16.Visible = rights(16) = 1
            AlignLeftButton.Visible = rights(17) = 1
            FeatureToolButton70.Visible = rights(70) = 1
            FeatureToolButton30.Visible = rights(30) = 1

            ExportMenuItem2.Visible = rights(12) = 1
            FeatureMenuItem11.Visible = rights(11) = 1
            FeatureMenuItem15.Visible = rights(15) = 1
            FeatureMenuItem14.Visible = rights(14) = 1
            FeatureMenuItem13.Visible = rights(13) = 1 And AppSettings.ExtendedMode = True
            FeatureMenuItem16.Visible = rights(16) = 1
            FeatureMenuItem17.Visible = rights(17) = 1
            FeatureMenuItem70.Visible = rights(70) = 1
            FeatureMenuItem30.Visible = rights(30) = 1
        Else
            'filter : 16=new encrypted
            FeatureToolButton12.Visible = AppSettings.FeatureRights(12) > 0
            HighlightToggleButton.Visible = AppSettings.FeatureRights(11) > 0
            FeatureToolButton15.Visible = AppSettings.FeatureRights(15) > 0
            BoldButton.Visible = AppSettings.FeatureRights(14) > 0
            FeatureToolButton13.Visible = AppSettings.FeatureRights(13) > 0 And AppSettings.ExtendedMode = True
            FeatureToolButton16.Visible = AppSettings.FeatureRights(16) > 0
            AlignLeftButton.Visible = AppSettings.FeatureRights(17) > 0
            FeatureToolButton70.Visible = AppSettings.FeatureRights(70) > 0
            FeatureToolButton30.Visible = AppSettings.FeatureRights(30) > 0

            ExportMenuItem2.Visible = AppSettings.FeatureRights(12) > 0
            FeatureMenuItem11.Visible = AppSettings.FeatureRights(11) > 0
            FeatureMenuItem15.Visible = AppSettings.FeatureRights(15) > 0
            FeatureMenuItem14.Visible = AppSettings.FeatureRights(14) > 0
            FeatureMenuItem13.Visible = AppSettings.FeatureRights(13) > 0 And AppSettings.ExtendedMode = True
            FeatureMenuItem16.Visible = AppSettings.FeatureRights(16) > 0
            FeatureMenuItem17.Visible = AppSettings.FeatureRights(17) > 0
            FeatureMenuItem70.Visible = AppSettings.FeatureRights(70) > 0
            FeatureMenuItem30.Visible = AppSettings.FeatureRights(30) > 0
        End If
        AboutMenuItem.Visible = AppSettings.IsAdmin
        ExportMenuItem.Visible = AppSettings.IsAdmin
        ' The separator is visible exactly when the admin-only export item is.
        FooterSeparator.Visible = ExportMenuItem.Visible
        'remote control
        ' we are software server or we have permission to remote
        AdminMenuItem.Visible = (AppSettings.IsSoftwareServer = True Or (AppSettings.FeatureRights(7) And 8) = 8) And AppSettings.UseAdvancedRights = True
    End Sub

    Private Sub OnUserManagementClick(sender As Object, e As EventArgs) Handles AdminMenuItem.Click
        ' user management
        AuthGroupsForm.ShowDialog()
        ' Close runs only after the modal dialog has returned.
        AuthGroupsForm.Close()
    End Sub

    Public Sub ExitApplication()
        ' Both values are cleared before End, because End stops the process without running any
        ' further Visual Basic code, including form closing handlers.
        AppSettings.PrimaryTable = Nothing 'diCrSys

        AppSettings.DataEncryptionKey = ""
        End ' end app
    End Sub

    Private Sub OnNewDatabaseClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim dialog As New SaveFileDialog
        dialog.Title = Localization.GetText("w2647", "New database")
        dialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' The filter alternates description and pattern, separated by "|". The localized text
        ' becomes the description of the *.txt pattern.
        dialog.Filter = Localization.GetText("w2169", "") & " (*.txt)|*.txt|All Files (*.*)|*.*"
        If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim fileName As String = dialog.FileName
        End If
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs) Handles BulletButton.Click
        'exit button
        Me.Close()
    End Sub

    Private Sub OnPlaceholderClick(sender As Object, e As EventArgs) Handles WindowMenuItem.Click
        'cut button
    End Sub

    Private Sub OnCopyClick(sender As Object, e As EventArgs) Handles HelpTopicsMenuItem.Click
        'copy button
        If ActiveFormCode = 14 Then
            ' Copy acts only when ActiveFormCode is 14. It runs the HTML document's Copy command
            ' on NotesForm's browser.
            NotesForm.NoteBrowser.Document.ExecCommand("Copy", False, Nothing)
        End If
    End Sub

    Private Sub OnBlankClick(sender As Object, e As EventArgs) Handles CheckForUpdatesMenuItem.Click
        'paste button
    End Sub

    Private Sub OnOptionsClick(sender As Object, e As EventArgs)
        'pki pub import button
        If AppSettings.PrimaryTable Is Nothing Then Exit Sub
        KeyImportForm.ShowDialog()
    End Sub

    Private Sub OnToolBarMenuToggle(sender As Object, e As EventArgs) Handles ToolStripMenuToggle.Click
        'toolbar show button
        MainToolStrip.Visible = ToolStripMenuToggle.Checked
    End Sub

    Private Sub OnStatusBarMenuToggle(sender As Object, e As EventArgs) Handles LanguageMenuItem2.Click
        'statusbar show button
        StatusBar.Visible = LanguageMenuItem2.Checked
    End Sub

    Private Sub OnCascadeClick(sender As Object, e As EventArgs)
        'Cascade button
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub OnTileVerticalClick(sender As Object, e As EventArgs)
        'TDiffV button
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub OnTileHorizontalClick(sender As Object, e As EventArgs)
        'TDiffH button
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub OnArrangeIconsClick(sender As Object, e As EventArgs)
        'arrange
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub OnCloseAllChildrenClick(sender As Object, e As EventArgs)
        'close all
        For Each child As Form In Me.MdiChildren
            child.Close()
        Next
    End Sub

    Private Sub HideFeatureButtons()
        'cleanup tool
        OptionalButton.Visible = False
        ModeButtonA.Visible = False
        ModeButtonB.Visible = False
        ModeButtonC.Visible = False
        CloseButton.Visible = False
        ModeButtonE.Visible = False
        ModeButtonF.Visible = False
        'uncheck all
        If FeatureToolButton12.Checked Then FeatureToolButton12.Checked = False
        If FeatureToolButton15.Checked Then FeatureToolButton15.Checked = False
        If HighlightToggleButton.Checked Then HighlightToggleButton.Checked = False
        If BoldButton.Checked Then BoldButton.Checked = False
        If FeatureToolButton13.Checked Then FeatureToolButton13.Checked = False
        If FeatureToolButton16.Checked Then FeatureToolButton16.Checked = False
        If AlignLeftButton.Checked Then AlignLeftButton.Checked = False
        If ExtraToolButton.Checked Then ExtraToolButton.Checked = False
        If FeatureToolButton70.Checked Then FeatureToolButton70.Checked = False
        If FeatureToolButton30.Checked Then FeatureToolButton30.Checked = False
    End Sub

    Private Sub CloseActiveChild(formToShow As Form)
        'close prev screen and set form
        Dim activeChild As Form = Me.ActiveMdiChild
        If activeChild IsNot Nothing Then
            ' Reopening the screen already shown returns early, so the active child is neither
            ' closed nor disposed.
            If formToShow Is activeChild Then Exit Sub
            Try
                ' The old child is closed and disposed. Failures are swallowed so that the switch
                ' to the new screen still goes ahead.
                activeChild.Close()
                activeChild.Dispose()
            Catch ex As Exception
            End Try
        End If

    End Sub

    Public Sub OpenChildForm(ByRef formToShow As Form)
        ' show a screen
        Dim title As String = ""
        ' textId 1 is the default for forms not listed. Localization.GetText falls back to the
        ' form's own Text.
        Dim textId As Integer = 1
        CloseActiveChild(formToShow)
        ' Thanks to Option Compare Text, names match here regardless of case.
        Select Case formToShow.Name
            Case "CalendarForm" : textId = 30
            Case "ContactsForm" : textId = 31
            Case "TaskListForm" : textId = 32
            Case "NotesForm" : textId = 33
            Case "DiaryForm" : textId = 34
            Case "AuthForm" : textId = 35
            Case "BudgetForm" : textId = 37
            Case "CustomerForm" : textId = 4500
            Case "EncryptionSetupForm" : textId = 1 ' init encrypt
            Case "LicenseForm" : textId = 1 ' my account
        End Select
        With formToShow
            .MdiParent = Me
            .Dock = DockStyle.Fill
            title = UCase(Localization.GetText(textId, formToShow.Text))
            ' The window title becomes BaseTitle, two spaces, a dash, two spaces, then the
            ' upper-cased screen name.
            Me.Text = BaseTitle & "  -  " & title
            FontLabel.Text = title & "   "
            Select Case formToShow.Name
                Case "CalendarForm" : EditButton.ToolTipText = Localization.GetText(2137, "")
                Case "BudgetForm" : EditButton.ToolTipText = Localization.GetText(2138, "")
                Case Else : EditButton.ToolTipText = Localization.GetText(2136, "")
            End Select
            Dim showCategories As Boolean = True
            ' This reads ActiveFormCode as it currently stands, not anything derived from
            ' formToShow. Codes 0, 30 and 70 hide the category controls.
            Select Case ActiveFormCode
                Case 0, 30, 70
                    showCategories = False
            End Select
            StatusLabel3.Visible = showCategories
            CategoryCombo.Visible = showCategories
            ' In read-only mode the edit button stays hidden even where categories are shown.
            EditButton.Visible = showCategories And Not AppSettings.IsReadOnly
            .Show()
        End With
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' help
        ShowOverview(Nothing, Nothing)
    End Sub

    Private Sub OnHighlightCheckedChanged(sender As Object, e As EventArgs) Handles HighlightToggleButton.CheckStateChanged
        'button : scroll pattern
        With HighlightToggleButton
            ' An unchecked button takes MainToolStrip2's background colour, so it blends back into
            ' that strip.
            If .Checked = True Then .BackColor = Color.Red Else .BackColor = MainToolStrip2.BackColor
        End With
    End Sub

    Public Sub LoadCategories()
        ' reload maincat
        Dim recordId As ULong = Database.QueryId("p=10 and q=" & ActiveFormCode & " and d=0", "", False)
        ' A missing record comes back as 0. CreateDatabase then inserts one and returns its id, so
        ' decryption always has a record id to use.
        If recordId = Nothing Then recordId = CreateDatabase() ' base not confirmed yet
        Dim xmlText As String = ""
        Dim encrypted As String = Database.QueryScalar("f", "a=" & recordId.ToString, "")
        Dim crypto As New EncryptionHelper
        ' The f column of that record is decrypted. An empty result leaves the combo as it was.
        xmlText = crypto.DecryptWithMetadata(encrypted, -1, recordId)
        crypto = Nothing
        If xmlText = "" Then Exit Sub
        Try
            Dim categories As CategoryList
            categories = New CategoryList
            Dim categoryId As String = ""
            ' parse main cats
            Dim xmlDoc As New XmlDocument
            ' Malformed XML throws into the outer Try, which also leaves the combo unchanged.
            xmlDoc.LoadXml(xmlText)
            '-----------------------------------------
            '  <maincats>
            '    <main id = "4641153">
            '      <name805 xml:lang="und">XML</name805>
            '      <name805 xml:lang="und">e4006474</name805>
            Dim nodes As XmlNodeList = xmlDoc.SelectNodes("/maincats/main")
            For Each node As XmlNode In nodes
                categoryId = node.Attributes.GetNamedItem("id").Value
                ' Each main node needs an id attribute and at least two children. The first
                ' child's text is decoded with XmlConvert.DecodeName, and the second child's full
                ' XML is passed along. A malformed node aborts the whole reload through the outer
                ' Try.
                categories.Add(System.Xml.XmlConvert.DecodeName(node.ChildNodes.Item(0).InnerText), categoryId, node.ChildNodes(1).OuterXml)
            Next
            ' The flag is raised while the combo is rebound, so code that checks
            ' IsLoadingCategories can tell reload-driven selection changes from user ones.
            IsLoadingCategories = True
            With CategoryCombo.ComboBox
                ' The DataSource is set to Nothing first, which clears the old binding before the
                ' new list is attached.
                .DataSource = Nothing 'clears the box (if re-loading)
                .DataSource = categories
                Try
                    ' Failures in setting the member names are ignored, and the list stays bound.
                    .DisplayMember = "c1375"
                    .ValueMember = "c3999"
                Catch ex As Exception
                End Try
            End With
            IsLoadingCategories = False
        Catch ex As Exception
        End Try
    End Sub

    Private Function CreateDatabase() As ULong
        'insert the new base
        Dim crypto As New EncryptionHelper
        ' The record id comes from GetNowStamp, while GetTimestamp(0) supplies the value stored in
        ' columns c and e.
        Dim recordId As ULong = Database.GetNowStamp()
        Dim names As String = ""
        Dim categoryXml As String = ""
        Dim timestamp As Long = Database.GetTimestamp(0)
        ' Chr(17) separates the fields: the user id first, then five triples of number text, zero
        ' text and an upper-cased localized label. Entries 4 and 5 use literal digits.
        names = AppSettings.CurrentUserId.ToString & Chr(17) & AppConfig.DigitOneText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0560", "").ToUpper
        names &= "" & Chr(17) & AppConfig.DigitTwoText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0561", "").ToUpper
        names &= "" & Chr(17) & AppConfig.DigitThreeText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0562", "").ToUpper
        names &= "" & Chr(17) & "4" & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0563", "").ToUpper
        names &= "" & Chr(17) & "5" & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0564", "").ToUpper
        categoryXml = BuildCategoryXml()
        Dim encryptedNames, encryptedXml, recordHash, sql As String
        ' Both texts are encrypted against the new record id. ComputeRecordHash then covers the
        ' id, the timestamp and both ciphertexts.
        encryptedNames = crypto.EncryptWithMetadata(names, recordId, -1, Nothing)
        encryptedXml = crypto.EncryptWithMetadata(categoryXml, recordId, -1, Nothing)
        recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedNames, encryptedXml, "", "", "", "")
        ' With SQLite's "insert or ignore", a row that conflicts with a uniqueness constraint is
        ' skipped without an error. The values follow the column order c,e,a,p,q,g,i,b,f,t, and p
        ' and q are fixed at 10 and 16.
        sql = "insert or ignore into tt(c,e,a,p,q,g,i,b,f,t) values ("
        sql &= timestamp & "," & timestamp & "," & recordId & ",10,16,0," & AppSettings.CurrentUserId & ",'" & encryptedNames & "','" & encryptedXml & "','" & recordHash & "');" & vbCrLf
        Database.Execute(sql, False, "")
        Return recordId ' record cat
    End Function

    Private Sub SeedSampleRecords()
        'insert default settings
        Dim recordId As ULong = Database.QueryId("d=0 and p=10 and q=" & 15, "", False)
        If recordId = Nothing Then ' make it
            Dim sqlBuilder As New System.Text.StringBuilder
            Dim crypto = New EncryptionHelper
            Dim packet As CipherHelper.PacketData
            packet = New CipherHelper.PacketData
            ' Every sample row takes the next id after this header id. For example, from base N,
            ' three remarks give N+1 to N+3, and the three examples give N+4 to N+6.
            recordId = Database.GetNowStamp()
            Dim timestamp As Long = Database.GetTimestamp(0)
            Dim names, encryptedNames, recordHash, unusedText As String
            names = AppSettings.CurrentUserId.ToString & Chr(17) & AppConfig.DigitOneText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w0693", "") '"My Videos"
            names &= "" & Chr(17) & AppConfig.DigitTwoText & Chr(17) & AppConfig.DigitZeroText & Chr(17) & Localization.GetText("w2692", "") ' Podcasts
            encryptedNames = crypto.EncryptWithMetadata(names, recordId, -1, Nothing)
            recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedNames, "", "", "", "", "")
            ' The header row stores the two Chr(17)-separated entries, with an empty f.
            sqlBuilder.Append(Database.BuildSaveSql("q=" & 15 & ",b='" & encryptedNames & "', f='',t='" & recordHash & "', g=0", recordId, 10, 0, timestamp))
            Dim encryptedFields As String = ""
            Dim fieldsHash As String = ""
            ' insert
            ' Userid:Password:Remarks:Website(s):
            packet.Fields(0) = AppConfig.DigitOneText
            ' Fields 0 and 1 stay fixed for every sample row. Field 2 changes per row, and field 3
            ' is blank for the remark rows.
            packet.Fields(1) = AppConfig.DigitZeroText
            Dim remarksText As String = Localization.GetText("w2694", "")
            ' Each comma-separated item becomes one row. Empty text still yields one row, because
            ' Split returns a single empty element.
            Dim remarks() As String = Split(remarksText, ",")
            packet.Fields(3) = "" ' website
            For index As Integer = 0 To remarks.Length - 1
                packet.Fields(2) = remarks(index)
                recordId += 1
                encryptedFields = CipherHelper.EncryptRecord(packet.Fields, packet.KeyBytes, recordId, Nothing)
                ' f holds fields 0 to 2 concatenated and encrypted against the same record id.
                fieldsHash = CipherHelper.EncryptField(packet.Fields(0) & packet.Fields(1) & packet.Fields(2), recordId, -1, Nothing)
                recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedFields, fieldsHash, "", "", "", "")
                sqlBuilder.Append(Database.BuildSaveSql("b='" & encryptedFields & "', f='" & fieldsHash & "',t='" & recordHash & "', x=0, k=0, i=0, j=0, y=0, q=0, g=2", recordId, 15, 0, timestamp))
            Next
            Dim examplePrefix As String = Localization.GetText(4579, "") & ": "
            packet.Fields(2) = examplePrefix & Localization.GetText("w2695", "") '"Constructor"
            packet.Fields(3) = Localization.GetText("w2696", "") & " AA50505"
            recordId += 1
            encryptedFields = CipherHelper.EncryptRecord(packet.Fields, packet.KeyBytes, recordId, Nothing)
            fieldsHash = CipherHelper.EncryptField(packet.Fields(0) & packet.Fields(1) & packet.Fields(2), recordId, -1, Nothing)
            recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedFields, fieldsHash, "", "", "", "")
            ' k is a day number counted from the date literal passed in, here for a date 14 days
            ' ahead. The next example uses 60 days ahead.
            sqlBuilder.Append(Database.BuildSaveSql("b='" & encryptedFields & "', f='" & fieldsHash & "',t='" & recordHash & "', x=1, k=" & DateHelper.ToDayNumber(DateAdd(DateInterval.Day, 14, Now.Date), #4/28/1989#) & ", i=0, j=0, y=1, q=2, g=1", recordId, 15, 0, timestamp))
            packet.Fields(2) = examplePrefix & Localization.GetText("w2697", "") '"Secret code"
            packet.Fields(3) = Localization.GetText("w2698", "") & " 123456"
            recordId += 1
            encryptedFields = CipherHelper.EncryptRecord(packet.Fields, packet.KeyBytes, recordId, Nothing)
            fieldsHash = CipherHelper.EncryptField(packet.Fields(0) & packet.Fields(1) & packet.Fields(2), recordId, -1, Nothing)
            recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedFields, fieldsHash, "", "", "", "")
            sqlBuilder.Append(Database.BuildSaveSql("b='" & encryptedFields & "', f='" & fieldsHash & "',t='" & recordHash & "', x=1, k=" & DateHelper.ToDayNumber(DateAdd(DateInterval.Day, 60, Now.Date), #4/28/1989#) & ", i=0, j=0, y=1, q=1, g=1", recordId, 15, 0, timestamp))
            packet.Fields(2) = examplePrefix & Localization.GetText("w2699", "") '"Credit Agency"
            packet.Fields(3) = "AXA, " & Localization.GetText("w2700", "") & " 2323232323"
            recordId += 1
            encryptedFields = CipherHelper.EncryptRecord(packet.Fields, packet.KeyBytes, recordId, Nothing)
            fieldsHash = CipherHelper.EncryptField(packet.Fields(0) & packet.Fields(1) & packet.Fields(2), recordId, -1, Nothing)
            recordHash = Database.ComputeRecordHash(recordId, timestamp, encryptedFields, fieldsHash, "", "", "", "")
            'debt close every 2th month
            sqlBuilder.Append(Database.BuildSaveSql("b='" & encryptedFields & "', f='" & fieldsHash & "',t='" & recordHash & "', x=1, k=" & DateHelper.ToDayNumber(DateSerial(Now.Year, Now.Month + 1, 1), #4/28/1989#) & ", i=0, j=0, y=1, q=2, g=1", recordId, 15, 0, timestamp))
            ' All the built statements run together in a single Execute call.
            Database.Execute(sqlBuilder.ToString(), True, "")
        End If
    End Sub
End Class
