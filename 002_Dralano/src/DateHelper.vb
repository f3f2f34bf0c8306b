''' <summary>
''' The organiser's all-purpose helpers: date numbers, the rights and licence gates, passphrase
''' prompts and rating, the look of the borderless forms, and a few file and connection checks.
''' </summary>
Module DateHelper

#Region "Date numbers"
    ' Days and five-minute slots count from the base date each caller passes. The arithmetic is
    ' the reminder's (DateTimeHelpers), so both programs read the same numbers from column k, i, j
    ' and l. The "no end" of a rule is the day number of 12/7/2452 from 4/28/1989, 169331.

    Public Function ToDayNumber(value As Date, baseDate As Date) As Integer
        Return DateTimeHelpers.CountDaysBetween(value, baseDate)
    End Function

    Public Function FromDayNumber(dayNumber As Integer, baseDate As Date) As Date
        Return baseDate.AddDays(dayNumber)
    End Function

    Public Function ToTimeIndex(value As Date, baseDate As Date) As Integer
        Return DateTimeHelpers.CountFiveMinuteSlots(value, baseDate)
    End Function

    Public Function FromTimeIndex(slots As Integer, baseDate As Date) As Date
        Return DateTimeHelpers.AddFiveMinuteSlots(slots, baseDate)
    End Function

    ''' <summary>The rate files date their rates as yyyy-MM-dd.</summary>
    Public Function ParseDate(text As String) As Date
        Return Date.ParseExact(text, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>First day of the month.</summary>
    Public Function c1560(value As Date) As Date
        Return New Date(value.Year, value.Month, 1)
    End Function

    ''' <summary>Last day of the month.</summary>
    Public Function c0348(value As Date) As Date
        Return c1560(value).AddMonths(1).AddDays(-1)
    End Function
#End Region

#Region "Keys"
    ''' <summary>A key as the session keeps it: the same Base64 text the user record stores.</summary>
    Public Function ToKeyString(key As Byte()) As String
        Return Convert.ToBase64String(key)
    End Function

    Public Function DecodeKey(keyText As String) As Byte()
        Return Convert.FromBase64String(If(keyText, ""))
    End Function
#End Region

#Region "Rights and licence gates"
    ' A rights mask has four bits per function: read own data, write own data, read all data,
    ' write all data. The stored form is three hex digits per function, two for the function id
    ' and one for the mask: "0A5" is function 10 with read own and read all.
    Private Const WriteOwn As Integer = 2
    Private Const WriteAll As Integer = 8

    ''' <summary>Every function of the rights grid with the same mask; 15 is full rights.</summary>
    Public Function DefaultAuthLevels(mask As Integer) As Dictionary(Of Integer, Integer)
        Dim levels As New Dictionary(Of Integer, Integer)
        For Each entry As KeyValuePair(Of Integer, Integer) In AppSettings.FunctionMap
            If entry.Key > 0 Then levels(entry.Key) = mask
        Next
        Return levels
    End Function

    ''' <summary>
    ''' Reads a stored rights string; functions the string does not name get missingMask.
    ''' </summary>
    Public Function AuthStr2AuthDicc(rights As String, missingMask As Integer) As Dictionary(Of Integer, Integer)
        Dim levels As Dictionary(Of Integer, Integer) = DefaultAuthLevels(missingMask)
        For index As Integer = 0 To rights.Length - 3 Step 3
            levels(Convert.ToInt32(rights.Substring(index, 2), 16)) = Convert.ToInt32(rights.Substring(index + 2, 1), 16)
        Next
        Return levels
    End Function

    Public Function SerializeRights(levels As Dictionary(Of Integer, Integer)) As String
        Dim rights As New Text.StringBuilder
        For Each entry As KeyValuePair(Of Integer, Integer) In levels
            rights.Append(entry.Key.ToString("X2")).Append(entry.Value.ToString("X1"))
        Next
        Return rights.ToString
    End Function

    ''' <summary>
    ''' Whether a new record may be added to a function: the unlicensed (or user-chosen) read-only
    ''' mode allows none, and the user's mask for the function must hold a write bit.
    ''' </summary>
    Public Function HasPermission(functionId As Integer) As Boolean
        Dim mask As Integer = 0
        AppSettings.AuthLevels.TryGetValue(functionId, mask)
        Return Not AppSettings.IsReadOnly AndAlso (mask And (WriteOwn Or WriteAll)) <> 0
    End Function

    Public Sub ShowPermissionDenied()
        MessageBox.Show("Adding entries here is not possible: the database is read-only or your rights do not allow it.", AppConfig.AppTitle)
    End Sub

    ''' <summary>
    ''' A record's sensitivity level (0 eye, 1 crossed eye, 2 crown, 3 users): level 0 is always
    ''' shown, the others only while private records are shown (the session log-in).
    ''' </summary>
    Public Function IsLevelAllowed(level As String) As Boolean
        Return Val(level) = 0 OrElse AppSettings.IsLoggedIn
    End Function

    ''' <summary>Only the database's owner (user number 1) may manage its licence.</summary>
    Public Function ConfirmAccess(showMessage As Boolean) As Boolean
        If AppSettings.IsAdmin Then Return True
        If showMessage Then MessageBox.Show("Only the owner of this database can manage its licence.", AppConfig.AppTitle)
        Return False
    End Function

    ''' <summary>Asks the sensitivity level of imported files; Cancel keeps defaultLevel.</summary>
    Public Function DefineFileSensitivity(defaultLevel As Integer) As Integer
        Using dialog As New PromptDialog
            dialog.InputBox.g_iDefault = defaultLevel
            If dialog.ShowDialog() = DialogResult.OK Then Return dialog.InputBox.GetSelectedIndex()
        End Using
        Return defaultLevel
    End Function
#End Region

#Region "Passphrases"
    ''' <summary>
    ''' Asks a passphrase with PassphraseDialog: title, prompt, a background colour name ("" keeps
    ''' the dialog's), whether it is typed twice, whether it is rated, whether it shows in clear.
    ''' Cancel gives an empty array.
    ''' </summary>
    Public Function PromptPassword(title As String, prompt As String, colorName As String, confirm As Boolean, checkStrength As Boolean, showClear As Boolean) As Byte()
        Using dialog As New PassphraseDialog
            dialog.DatabaseTitle = title
            dialog.PromptText = prompt
            dialog.chkConfirm.Checked = confirm
            dialog.chkCheckStrength.Checked = checkStrength
            ' The dialog's own Load handler sets its colour and clears the clear-text box first.
            AddHandler dialog.Load, Sub()
                                        If colorName <> "" Then dialog.BackColor = Color.FromName(colorName)
                                        dialog.chkShowClear.Checked = showClear
                                    End Sub
            If dialog.ShowDialog() = DialogResult.OK AndAlso dialog.PassphraseBytes IsNot Nothing Then Return dialog.PassphraseBytes
        End Using
        Return New Byte() {}
    End Function

    ''' <summary>At least minLength characters, and at least the given counts of upper-case
    ''' letters, lower-case letters, digits and other characters.</summary>
    Public Function CheckPasswordRules(password As String, minLength As Integer, minUpper As Integer, minLower As Integer, minDigits As Integer, minOther As Integer) As Boolean
        Dim lower As String = AppConfig.GetConstantText(304)
        Dim digits As String = AppConfig.GetConstantText(305)
        Return password.Length >= minLength AndAlso
            password.Count(Function(c) lower.ToUpper.Contains(c)) >= minUpper AndAlso
            password.Count(Function(c) lower.Contains(c)) >= minLower AndAlso
            password.Count(Function(c) digits.Contains(c)) >= minDigits AndAlso
            Text.RegularExpressions.Regex.Matches(password, AppConfig.GetConstantText(303)).Count >= minOther
    End Function

    ''' <summary>
    ''' Strength 0-100: the bits of a random passphrase of this length drawn from the kinds of
    ''' characters it uses, 100 and more counting as 100. Below 40 is weak.
    ''' </summary>
    Public Function GetStrength(password As String) As Integer
        Dim lower As String = AppConfig.GetConstantText(304)
        Dim digits As String = AppConfig.GetConstantText(305)
        Dim pool As Integer = 0
        If password.Any(Function(c) lower.Contains(c)) Then pool += 26
        If password.Any(Function(c) lower.ToUpper.Contains(c)) Then pool += 26
        If password.Any(Function(c) digits.Contains(c)) Then pool += 10
        If Text.RegularExpressions.Regex.IsMatch(password, AppConfig.GetConstantText(303)) Then pool += 33
        If pool = 0 Then Return 0
        Return CInt(Math.Min(100, password.Length * Math.Log(pool, 2)))
    End Function

    Public Function GetStrengthText(strength As Integer) As String
        Select Case strength
            Case Is < 40 : Return "Weak"
            Case Is < 60 : Return "Fair"
            Case Is < 80 : Return "Good"
            Case Else : Return "Strong"
        End Select
    End Function

    Public Function GetStrengthColor(strength As Integer) As Color
        Select Case strength
            Case Is < 40 : Return Color.Red
            Case Is < 60 : Return Color.Orange
            Case Is < 80 : Return Color.Gold
            Case Else : Return Color.LimeGreen
        End Select
    End Function
#End Region

#Region "Forms"
    ''' <summary>The fonts of a passphrase box shown in clear and masked (Wingdings draws "l" as a dot); made once, shared by every form.</summary>
    Public ReadOnly PlainFont As New Font("Verdana", 11), MaskedFont As New Font("Wingdings", 11)

    ''' <summary>Rounds the corners of a borderless form for its present size.</summary>
    Public Sub RoundCorners(form As Form, radius As Integer)
        Dim diameter As Integer = radius * 2
        Using outline As New Drawing2D.GraphicsPath
            outline.AddArc(0, 0, diameter, diameter, 180, 90)
            outline.AddArc(form.Width - diameter, 0, diameter, diameter, 270, 90)
            outline.AddArc(form.Width - diameter, form.Height - diameter, diameter, diameter, 0, 90)
            outline.AddArc(0, form.Height - diameter, diameter, diameter, 90, 90)
            outline.CloseFigure()
            form.Region = New Region(outline)
        End Using
    End Sub

    ''' <summary>Keeps a form that has just grown inside its screen, then rounds its corners.</summary>
    Public Sub FitFormToScreen(form As Form, radius As Integer)
        Dim area As Rectangle = Screen.FromControl(form).WorkingArea
        If form.Height > area.Height Then form.Height = area.Height
        If form.Bottom > area.Bottom Then form.Top = area.Bottom - form.Height
        RoundCorners(form, radius)
    End Sub

    ''' <summary>Draws a tab header of an owner-drawn TabControl; an empty colour keeps the page's.</summary>
    Public Sub DrawTab(tabs As TabControl, e As DrawItemEventArgs, backColor As Color)
        Dim page As TabPage = tabs.TabPages(e.Index)
        Using brush As New SolidBrush(If(backColor.IsEmpty, page.BackColor, backColor))
            e.Graphics.FillRectangle(brush, e.Bounds)
        End Using
        Dim style As FontStyle = If(e.Index = tabs.SelectedIndex, FontStyle.Bold, FontStyle.Regular)
        Using font As New Font(e.Font, style)
            TextRenderer.DrawText(e.Graphics, page.Text, font, e.Bounds, page.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Using
    End Sub

    ''' <summary>
    ''' Fits every column but the first (display index 0) to its header, keeping a wider former
    ''' width; the first column is sized by the caller.
    ''' </summary>
    Public Sub AutoSizeColumns(list As ListView)
        For Each column As ColumnHeader In list.Columns
            If column.DisplayIndex <> 0 Then
                Dim formerWidth As Integer = column.Width
                column.AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                If formerWidth > column.Width + 4 Then column.Width = formerWidth
            End If
        Next
    End Sub

    ''' <summary>The values of every input control of a form, to tell whether anything changed.</summary>
    Public Function GetFormState(container As Control) As String
        Dim state As New Text.StringBuilder
        For Each child As Control In container.Controls
            If TypeOf child Is TextBoxBase OrElse TypeOf child Is ComboBox OrElse TypeOf child Is UpDownBase Then
                state.Append(child.Text)
            ElseIf TypeOf child Is CheckBox Then
                state.Append(CType(child, CheckBox).Checked)
            ElseIf TypeOf child Is RadioButton Then
                state.Append(CType(child, RadioButton).Checked)
            ElseIf TypeOf child Is DateTimePicker Then
                state.Append(CType(child, DateTimePicker).Value.ToString("s"))
            End If
            state.Append(ChrW(31)).Append(GetFormState(child))
        Next
        Return state.ToString
    End Function

    ''' <summary>A month calendar with week numbers, to look dates up.</summary>
    Public Sub ShowDatePicker()
        Using picker As New Form
            Dim calendar As New MonthCalendar With {.ShowWeekNumbers = True, .Location = New Point(0, 0)}
            picker.Text = AppConfig.AppTitle
            picker.FormBorderStyle = FormBorderStyle.FixedToolWindow
            picker.StartPosition = FormStartPosition.CenterParent
            picker.ShowInTaskbar = False
            picker.Controls.Add(calendar)
            picker.ClientSize = calendar.Size
            picker.ShowDialog()
        End Using
    End Sub

    ''' <summary>Writes a list as CSV to a file the user picks; fileName is the proposed name.</summary>
    Public Sub c4507(list As ListView, fileName As String)
        Using dialog As New SaveFileDialog
            dialog.FileName = fileName & ".csv"
            dialog.Filter = "CSV (*.csv)|*.csv"
            If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' As the contacts export writes them: non-empty values quoted, inner quotes doubled.
            Dim quote As Func(Of String, String) = Function(value) If(value = "", "", """" & value.Replace("""", """""") & """")
            Dim csv As New Text.StringBuilder
            csv.AppendLine(Join(list.Columns.Cast(Of ColumnHeader).Select(Function(column) quote(column.Text)).ToArray, ","))
            For Each item As ListViewItem In list.Items
                csv.AppendLine(Join(item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) quote(cell.Text)).ToArray, ","))
            Next
            IO.File.WriteAllText(dialog.FileName, csv.ToString, Text.Encoding.UTF8)
        End Using
    End Sub
#End Region

#Region "Files and checks"
    ''' <summary>
    ''' Collapses each "\\" in a folder path to "\" after the first character, so a share path
    ''' keeps its leading "\\": "C:\Data\\" becomes "C:\Data\", "\\srv\share\" stays as it is.
    ''' </summary>
    Public Function CollapseBackslashes(path As String) As String
        Return Strings.Left(path, 1) & Mid(path, 2).Replace("\\", "\")
    End Function

    ''' <summary>The local backup folder from Settings, by default "bkp" beside the database file.</summary>
    Public Function BackupFolder(fileName As String) As String
        Return SettingsStore.GetValue(AppConfig.GetConstantText(301), IO.Path.Combine(IO.Path.GetDirectoryName(fileName), "bkp"), "", False)
    End Function

    ''' <summary>
    ''' Copies a database file ("" is the open one) as name.yyMMddHHmmss, beside it (as before an
    ''' upgrade) or into the local backup folder from Settings. A failure is always reported,
    ''' success only when confirm is set.
    ''' </summary>
    Public Sub BackupFile(fileName As String, confirm As Boolean, besideDatabase As Boolean)
        If fileName = "" Then fileName = AppSettings.DatabasePath
        Dim folder As String = If(besideDatabase, IO.Path.GetDirectoryName(fileName), BackupFolder(fileName))
        Dim copyName As String = IO.Path.Combine(folder, IO.Path.GetFileName(fileName) & "." & Now.ToString("yyMMddHHmmss"))
        Try
            IO.Directory.CreateDirectory(folder)
            IO.File.Copy(fileName, copyName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, AppConfig.AppTitle)
            Exit Sub
        End Try
        If confirm Then MessageBox.Show(copyName, AppConfig.AppTitle)
    End Sub

    ''' <summary>
    ''' False when the computer's clock stands more than an hour before the newest change stored
    ''' in the database, i.e. it was turned back.
    ''' </summary>
    Public Function CheckClock(showMessage As Boolean) As Boolean
        Dim newest As String = Database.QueryScalar("max(e)", "e>0")
        ' Stamps count tenths of a second, so an hour is 36000.
        If newest = "" OrElse CLng(newest) <= Database.GetTimestamp() + 36000 Then Return True
        If showMessage Then MessageBox.Show("The computer's clock is set earlier than the last change to this database. Please correct the date and time.", AppConfig.AppTitle)
        Return False
    End Function

    ''' <summary>Whether the backend answers at its address (AppConfig key 308) within 3 seconds.</summary>
    Public Function IsOnline(showMessage As Boolean) As Boolean
        Dim online As Boolean = False
        Try
            Dim backend As New Uri(AppConfig.GetConstantText(308))
            Using client As New Net.Sockets.TcpClient
                online = client.ConnectAsync(backend.Host, backend.Port).Wait(3000) AndAlso client.Connected
            End Using
        Catch ex As Exception
            online = False
        End Try
        If Not online AndAlso showMessage Then MessageBox.Show("The server cannot be reached. Please check the internet connection.", AppConfig.AppTitle)
        Return online
    End Function

    ''' <summary>The sync log, a text file in the temporary folder.</summary>
    Public ReadOnly Logg As New SyncLog

    Public Class SyncLog
        Public Sub Log(text As String)
            SyncLock Me
                Try
                    IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "Dralano.log"), Now.ToString("yyyy-MM-dd HH:mm:ss ") & text & Environment.NewLine)
                Catch ex As Exception
                End Try
            End SyncLock
        End Sub
    End Class
#End Region

End Module
