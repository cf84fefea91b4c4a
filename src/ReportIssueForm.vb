''' <summary>
''' Handles input on a form for reporting an issue. Each hint label hides once its text box has
''' text, Escape closes the form, and the mobile field ignores typed keys other than numbers and
''' control characters.
''' </summary>
Public Class ReportIssueForm
    Private Sub ReportIssueForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Starts with the first priority entry selected rather than none.
        PriorityComboBox.SelectedIndex = 0
    End Sub

    Private Sub IssueTextBox_TextChanged(sender As Object, e As EventArgs) Handles IssueTextBox.TextChanged
        If IssueTextBox.TextLength > 0 Then
            IssueLabel.Visible = False
        Else
            IssueLabel.Visible = True
        End If
    End Sub

    Private Sub MobileTextBox_TextChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        If MobileTextBox.TextLength > 0 Then
            MobileLabel.Visible = False
        Else
            MobileLabel.Visible = True
        End If
    End Sub

    Private Sub ReportIssueForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub MobileTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        ' Char.IsControl lets Backspace through, and Char.IsNumber also accepts numeric characters
        ' outside ASCII.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
