''' <summary>
''' A modal picker for a positive whole quantity. Each of the ten preset buttons stores its number
''' in _selectedQuantity, sets DialogResult to OK and closes. The text box path parses what was
''' typed and closes only when the result is above zero. Callers read _selectedQuantity once
''' ShowDialog returns OK.
''' </summary>
Public Class QuantityDialog

    ''' <summary>
    ''' Starts at 1, but a rejected custom entry overwrites it, so it can hold 0 if the dialog is
    ''' then cancelled.
    ''' </summary>
    Friend _selectedQuantity As Integer = 1
    Private Sub QuantityDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Integer 1 is converted to the text "1", so pressing Enter straight away picks 1.
        CustomQuantityTextBox.Text = 1
    End Sub

    Private Sub Key1Button_Click(sender As Object, e As EventArgs) Handles Key1Button.Click
        _selectedQuantity = 1
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Key2Button_Click(sender As Object, e As EventArgs) Handles Key2Button.Click
        _selectedQuantity = 2
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Key3Button_Click(sender As Object, e As EventArgs) Handles Key3Button.Click
        _selectedQuantity = 3
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Key4Button_Click(sender As Object, e As EventArgs) Handles Key4Button.Click
        _selectedQuantity = 4
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key5Button_Click(sender As Object, e As EventArgs) Handles Key5Button.Click
        _selectedQuantity = 5
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key6Button_Click(sender As Object, e As EventArgs) Handles Key6Button.Click
        _selectedQuantity = 6
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key7Button_Click(sender As Object, e As EventArgs) Handles Key7Button.Click
        _selectedQuantity = 7
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key8Button_Click(sender As Object, e As EventArgs) Handles Key8Button.Click
        _selectedQuantity = 8
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key9Button_Click(sender As Object, e As EventArgs) Handles Key9Button.Click
        _selectedQuantity = 9
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Key10Button_Click(sender As Object, e As EventArgs) Handles Key10Button.Click
        _selectedQuantity = 10
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub AddQuantityButton_Click(sender As Object, e As EventArgs) Handles AddQuantityButton.Click
        ' Val reads leading digits and returns a Double: "12" gives 12, and empty text gives 0. A
        ' digit string beyond the Integer range makes the conversion throw.
        _selectedQuantity = Val(Trim(CustomQuantityTextBox.Text))
        ' A result of zero or less keeps the dialog open with no OK result.
        If _selectedQuantity > 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub CustomQuantityTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CustomQuantityTextBox.KeyPress
        ' Control characters pass so Backspace works. Ctrl+V also passes, so pasted text is not
        ' filtered here.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CustomQuantityTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles CustomQuantityTextBox.KeyDown
        ' Enter goes through the same check as the button.
        If e.KeyCode = Keys.Enter Then
            AddQuantityButton.PerformClick()
        End If
    End Sub
End Class
