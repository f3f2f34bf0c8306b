' Asks whether an edit to a recurring event applies to this occurrence only, to this and the
' following ones, or to all of them, or cancels. Button clicks and the Esc, 1, 2 and 3 keys all go
' through ChoiceButton_Click. It stores 0 to 3 in SelectedChoice and closes the form. Holding the
' left button while moving the mouse drags the window.
Option Compare Text
Public Class EditRecurringEventForm
    Public SelectedChoice As Integer = 0  '... return value
    ''' <summary>
    ''' Screen position from the previous MouseMove, so each move shifts the form only by the delta;
    ''' from (100,100) to (105,98) the form moves by (5,-2).
    ''' </summary>
    Dim lastMousePosition As Point
  
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then
            Me.Location += (MousePosition - lastMousePosition)
        End If
        lastMousePosition = MousePosition
    End Sub
    Private Sub LocalizeTexts()
        OnlyThisEventButton.Text = Localization.GetText("w0711", OnlyThisEventButton.Text)
        FollowingEventsButton.Text = Localization.GetText("w0712", FollowingEventsButton.Text)
        AllEventsButton.Text = Localization.GetText("w0713", AllEventsButton.Text)
        ' Tooltip texts fall back to empty when no translation exists.
        HoverTips.SetToolTip(OnlyThisEventButton, Localization.GetText("w0714", ""))
        HoverTips.SetToolTip(FollowingEventsButton, Localization.GetText("w0715", ""))
        HoverTips.SetToolTip(AllEventsButton, Localization.GetText("w0716", ""))
        HoverTips.SetToolTip(CancelButton, Localization.GetText("w0020", ""))
    End Sub
    Private Sub ChoiceButton_Click(sender As Object, e As EventArgs) Handles OnlyThisEventButton.Click, FollowingEventsButton.Click, AllEventsButton.Click, CancelButton.Click
        Select Case DirectCast(sender, Button).Name
            Case "CancelButton" : SelectedChoice = 0
            Case "OnlyThisEventButton" : SelectedChoice = 1
            Case "FollowingEventsButton" : SelectedChoice = 2
            Case "AllEventsButton" : SelectedChoice = 3
        End Select
        ' DialogResult is never set here, so after a modal close it reads Cancel for every button;
        ' callers must check SelectedChoice instead.
        Me.Close()
    End Sub
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' D1 to D3 are the top-row digits; numeric keypad keys do not match.
        If e.KeyCode = Keys.Escape Then : ChoiceButton_Click(CancelButton, Nothing)
        ElseIf e.KeyCode = Keys.D1 Then : ChoiceButton_Click(OnlyThisEventButton, Nothing)
        ElseIf e.KeyCode = Keys.D2 Then : ChoiceButton_Click(FollowingEventsButton, Nothing)
        ElseIf e.KeyCode = Keys.D3 Then : ChoiceButton_Click(AllEventsButton, Nothing)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateHelper.RoundCorners(Me, 20)
        LocalizeTexts()
    End Sub
End Class
