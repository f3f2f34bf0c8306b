' Lets the user choose where the data folder lives: one of three cloud folders under the user
' profile, or any other folder. On load, the stored AppSettings.DataFolder (or a default) decides
' which radio button is checked. The CheckedChanged handlers and the browse dialog keep
' selectedFolder in step with the current choice, and only OK writes it back. Option Compare Text
' makes the = and <> string comparisons here case-insensitive.
Option Compare Text

Public Class CloudFolderForm

    ''' <summary>
    ''' Last custom path, kept apart from selectedFolder so that switching to a cloud option and
    ''' back restores it.
    ''' </summary>
    Dim customFolder As String = ""
    Dim selectedFolder As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_NCHITTEST As Integer = &H84
        Const HTCLIENT As Integer = 1
        Const HTCAPTION As Integer = 2
        Select Case m.Msg
            Case WM_NCHITTEST
                MyBase.WndProc(m)
                ' Treating hits on the form's own client area as caption hits lets the user drag
                ' the form from any empty spot.
                If m.Result = New IntPtr(HTCLIENT) Then m.Result = New IntPtr(HTCAPTION)
                Return
        End Select
        MyBase.WndProc(m)
    End Sub

    Private Sub ApplyLanguage()
        InstructionLabel.Text = Localization.GetText(4517, InstructionLabel.Text)
        TipLabel.Text = Localization.GetText(4518, TipLabel.Text)
        OtherFolderRadio.Text = Localization.GetText(4519, OtherFolderRadio.Text)

        ToolTip.SetToolTip(CancelButton, Localization.GetText("w0020", ""))
        ToolTip.SetToolTip(OkButton, Localization.GetText("w0019", ""))
    End Sub

    Private Sub CloudFolderForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        DropboxRadio.Enabled = AppSettings.IsCloudFolderAvailable(AppSettings.DropboxFolderName)
        OneDriveRadio.Enabled = AppSettings.IsCloudFolderAvailable(AppSettings.OneDriveFolderName)
        GoogleDriveRadio.Enabled = AppSettings.IsCloudFolderAvailable(AppSettings.GoogleDriveFolderName)
        PathTextBox.Visible = False
        BrowseButton.Visible = False

        DateHelper.RoundCorners(Me, 15)

        If AppSettings.DataFolder <> "" Then
            customFolder = AppSettings.DataFolder
            ' Removing the profile path plus a backslash leaves only the folder name for a cloud
            ' folder. For example, profile path P and DataFolder P\ followed by DropboxFolderName
            ' reduce to DropboxFolderName. A path outside the profile stays whole and falls
            ' through to the Other case.
            Dim relativeFolder = AppSettings.DataFolder.Replace(AppSettings.UserProfilePath & "\", "")
            If relativeFolder = AppSettings.DropboxFolderName Then
                DropboxRadio.Checked = True
            ElseIf relativeFolder = AppSettings.OneDriveFolderName Then
                OneDriveRadio.Checked = True
            ElseIf relativeFolder = AppSettings.GoogleDriveFolderName Then
                GoogleDriveRadio.Checked = True
            Else
                OtherFolderRadio.Checked = True
                PathTextBox.Text = customFolder
            End If
        Else
            ' When no folder is stored, the first available cloud folder is preselected in the
            ' order Dropbox, OneDrive, Google Drive. If none is available, Documents\Dralano is
            ' used.
            customFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Dralano"
            If DropboxRadio.Enabled Then
                DropboxRadio.Checked = True
            ElseIf OneDriveRadio.Enabled Then
                OneDriveRadio.Checked = True
            ElseIf GoogleDriveRadio.Enabled Then
                GoogleDriveRadio.Checked = True
            Else
                OtherFolderRadio.Checked = True
                PathTextBox.Text = customFolder
            End If
        End If
        ' Sets visibility explicitly in case no Checked assignment above actually changed state
        ' and raised CheckedChanged.
        UpdateOtherFolderVisibility()
    End Sub

    Private Sub UpdateOtherFolderVisibility()
        PathTextBox.Visible = OtherFolderRadio.Checked
        BrowseButton.Visible = OtherFolderRadio.Checked
    End Sub

    Private Sub CloudRadio_CheckedChanged(sender As Object, e As EventArgs) Handles GoogleDriveRadio.CheckedChanged, OneDriveRadio.CheckedChanged, DropboxRadio.CheckedChanged
        UpdateOtherFolderVisibility()
        Dim radio = DirectCast(sender, RadioButton)
        ' The folder is picked by the control's Name, so renaming a radio button in the designer
        ' breaks this mapping.
        If radio.Name = "DropboxRadio" Then
            selectedFolder = AppSettings.UserProfilePath & "\" & AppSettings.DropboxFolderName
        ElseIf radio.Name = "OneDriveRadio" Then
            selectedFolder = AppSettings.UserProfilePath & "\" & AppSettings.OneDriveFolderName
        ElseIf radio.Name = "GoogleDriveRadio" Then
            selectedFolder = AppSettings.UserProfilePath & "\" & AppSettings.GoogleDriveFolderName
        End If
    End Sub

    Private Sub OtherFolderRadio_CheckedChanged(sender As Object, e As EventArgs) Handles OtherFolderRadio.CheckedChanged
        PathTextBox.Text = customFolder
        ' Choosing Other resets the selection to the remembered custom path, not to whatever cloud
        ' folder was selected before.
        selectedFolder = customFolder
        UpdateOtherFolderVisibility()
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Assigns only on change, so confirming the stored folder leaves the setting untouched.
        If selectedFolder <> AppSettings.DataFolder Then AppSettings.DataFolder = selectedFolder
        Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Close()
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        FolderDialog.Reset()
        FolderDialog.SelectedPath = customFolder
        ' The queued keystrokes are handled once ShowDialog runs its message loop, so they act on
        ' the dialog rather than on this form.
        SendKeys.Send("{TAB}{TAB}{RIGHT}")
        ' On cancel, selectedFolder, the text box and customFolder all keep their previous values.
        If FolderDialog.ShowDialog = DialogResult.Cancel Then Return
        selectedFolder = FolderDialog.SelectedPath
        PathTextBox.Text = selectedFolder
        ' Remembered so the next browse starts here and reselecting Other restores it.
        customFolder = selectedFolder
    End Sub
End Class
