' Shows a start-up dialog offering three database actions: create, open, or restore from the
' cloud. Clicking a button and pressing Ctrl+N, Ctrl+O or Ctrl+R both go through
' ChoiceButton_Click. It stores 1, 2 or 3 in SelectedChoice, sets DialogResult to OK and hides the
' form, so the caller reads the field afterwards. WndProc lets the window be dragged from its
' client area.
Option Compare Text
Public Class DatabaseChoiceForm
    ''' <summary>
    ''' Stays 0 if the dialog is dismissed without any button being chosen.
    ''' </summary>
    Public SelectedChoice As Integer = 0   '...  return value

    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_NCHITTEST As Integer = &H84
        Const HTCLIENT As Integer = 1
        Const HTCAPTION As Integer = 2

        Select Case m.Msg
            Case WM_NCHITTEST
                MyBase.WndProc(m)
                ' Reporting client-area hits as caption hits lets Windows move the form when it is
                ' dragged by empty background.
                If (m.Result = New IntPtr(HTCLIENT)) Then m.Result = New IntPtr(HTCAPTION)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Private Sub LocalizeTexts()
        CreateDatabaseButton.Text = Localization.GetText("w2647", CreateDatabaseButton.Text)
        OpenDatabaseButton.Text = Localization.GetText("w2648", OpenDatabaseButton.Text)
        RestoreCloudButton.Text = Localization.GetText("w0108", RestoreCloudButton.Text)
    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Modifiers must equal Control exactly, so Ctrl+Shift+N does not match.
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            ChoiceButton_Click(CreateDatabaseButton, Nothing)
        ElseIf e.KeyCode = Keys.O AndAlso e.Modifiers = Keys.Control Then
            ChoiceButton_Click(OpenDatabaseButton, Nothing)
        ElseIf e.KeyCode = Keys.R AndAlso e.Modifiers = Keys.Control Then
            ChoiceButton_Click(RestoreCloudButton, Nothing)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateHelper.RoundCorners(Me, 15)
        LocalizeTexts()
    End Sub
    Private Sub ChoiceButton_Click(sender As Object, e As EventArgs) Handles CreateDatabaseButton.Click, OpenDatabaseButton.Click, RestoreCloudButton.Click
        ' Option Compare Text makes these name matches case-insensitive.
        Select Case DirectCast(sender, Button).Name
            Case "CreateDatabaseButton" : SelectedChoice = 1
            Case "OpenDatabaseButton" : SelectedChoice = 2
            Case "RestoreCloudButton" : SelectedChoice = 3
        End Select
        Me.DialogResult = DialogResult.OK
        ' Hide rather than Close keeps the instance alive, so the caller can still read
        ' SelectedChoice.
        Me.Hide()
    End Sub
End Class
