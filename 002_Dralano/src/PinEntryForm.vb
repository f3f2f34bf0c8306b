''' <summary>
''' A modal digit pad that collects a PIN. Digit buttons append their digit, backspace removes the
''' last character, OK copies the box into EnteredPin and Cancel clears it, so callers read
''' EnteredPin once the dialog closes.
''' </summary>
Public Class PinEntryForm

	Public EnteredPin As String = ""

	Private Sub DigitButton_Click(sender As Object, e As EventArgs) Handles _
	DigitButton1.Click, DigitButton2.Click, DigitButton3.Click, DigitButton4.Click, DigitButton5.Click, _
	DigitButton6.Click, DigitButton7.Click, DigitButton8.Click, DigitButton9.Click, DigitButton0.Click
		Dim clicked = DirectCast(sender, Button)
		' The digit comes from the button's name, so renaming a button changes the text it
		' appends; DigitButton7 appends "7".
		PinTextBox.Text &= clicked.Name.Substring("DigitButton".Length)
	End Sub

	Private Sub PinEntryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		EnteredPin = ""
		PinTextBox.Text = ""
		' Keeps a 23:30 width-to-height ratio; a width of 230 gives a height of 300.
		Height = CInt(Width * 30 / 23)
	End Sub

	Private Sub BackspaceButton_Click(sender As Object, e As EventArgs) Handles BackspaceButton.Click
		If PinTextBox.Text.Length > 0 Then
			PinTextBox.Text = PinTextBox.Text.Substring(0, PinTextBox.Text.Length - 1)
		End If
	End Sub

	Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
		EnteredPin = PinTextBox.Text
		' Setting DialogResult before Close lets a ShowDialog caller tell OK from Cancel.
		DialogResult = Windows.Forms.DialogResult.OK
		Close()
	End Sub

	Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
		EnteredPin = ""
		DialogResult = Windows.Forms.DialogResult.Cancel
		Close()
	End Sub

	Private Sub PinTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PinTextBox.KeyPress
		' Chr(0) discards the key, so only characters IsNumeric accepts, and Backspace, reach the box.
		If Not IsNumeric(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then e.KeyChar = Chr(0)
	End Sub

End Class
