''' <summary>
''' A reminder dialog that reports the user's choice through DialogResult, Cancel for cancelling and
''' Retry for snoozing, and closes either way so a ShowDialog caller can read the result.
''' </summary>
Public Class ReminderForm

    Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.Reminder
    End Sub 'New

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SnoozeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SnoozeButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub
End Class
