''' <summary>
''' Keeps placeholder hint labels in step with the feedback and mobile text boxes, limits mobile
''' input to number and control characters, and closes the form on Escape. The feedback hint is
''' hidden on click or typing and shown again when the box empties or is left holding only
''' whitespace.
''' </summary>
Public Class FeedbackForm
	Private Sub FeedbackForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		' The form takes its icon from the running executable's associated icon.
		Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
	End Sub
	Private Sub FeedbackTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles FeedbackTextBox.TextChanged
		' Any character, even a space, hides the hint here; the Leave handler checks trimmed text
		' instead.
		If FeedbackTextBox.TextLength > 0 Then
			FeedbackHintLabel.Visible = False
		Else
			FeedbackHintLabel.Visible = True
		End If
	End Sub
	Private Sub MobileTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles MobileTextBox.TextChanged
		If MobileTextBox.TextLength > 0 Then
			MobileHintLabel.Visible = False
		Else
			MobileHintLabel.Visible = True
		End If
	End Sub
	Private Sub FeedbackForm_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape Then
			Me.Close()
			e.Handled = True
		End If
	End Sub

	Private Sub MobileTextBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MobileTextBox.KeyPress
		' Control characters such as Backspace still pass, so editing keeps working while letters
		' are swallowed.
		If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
			e.Handled = True
		End If
	End Sub

	Private Sub FeedbackHintLabel_Click(sender As System.Object, e As System.EventArgs) Handles FeedbackHintLabel.Click
		' Clicking the hint over an empty box moves focus into it.
		If Trim(FeedbackTextBox.Text) = "" Then
			FeedbackTextBox.Focus()
			FeedbackHintLabel.Visible = False
		End If
	End Sub
	Private Sub FeedbackTextBox_Leave(sender As System.Object, e As System.EventArgs) Handles FeedbackTextBox.Leave
		' Whitespace-only text counts as empty, so the hint returns.
		If Trim(FeedbackTextBox.Text) = "" Then
			FeedbackHintLabel.Visible = True
		End If
	End Sub
End Class
