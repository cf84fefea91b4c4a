''' <summary>
''' Collects credentials for one of three SMS gateways and turns them into a send URL and a
''' balance-check URL. The combo box index (0, 1 or 2) picks which input panel is shown. The same
''' index then picks which fields are checked and which URL templates are filled. The three Create
''' buttons share one routine: it confirms, checks that the required fields are filled, builds the
''' URLs and closes with DialogResult.OK. The URLs are stored in _sendUrl and _balanceUrl, so the
''' code that opened the dialog should read them only after an OK result.
''' </summary>
Public Class SmsApiConfigForm

    ''' <summary>
    ''' Stays empty until a Create succeeds. Friend so code elsewhere in the assembly can read it
    ''' after the dialog returns.
    ''' </summary>
    Friend _sendUrl As String = String.Empty
    Friend _balanceUrl As String = String.Empty

    ''' <summary>
    ''' Setting index 0 raises SelectedIndexChanged, so the first layout matches the first provider
    ''' without repeating the sizing code here.
    ''' </summary>
    Private Sub frmsmsapiconfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        ProviderComboBox.SelectedIndex = 0
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Each case shows one panel at (16, 44) and hides the others. The form height is set per case
    ''' (319, 219 or 253) because the panels hold different numbers of fields, while the width stays
    ''' 427.
    ''' </summary>
    Private Sub cmbprovider_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProviderComboBox.SelectedIndexChanged
        Select Case ProviderComboBox.SelectedIndex
            Case 0
                Me.Width = 427
                Me.Height = 319

                TextGuruPanel.Location = New Point(16, 44)

                BulkSmsPanel.Visible = False
                TextGuruPanel.Visible = True
                TextLocalPanel.Visible = False
            Case 1
                Me.Width = 427
                Me.Height = 219

                BulkSmsPanel.Visible = False
                TextGuruPanel.Visible = False
                TextLocalPanel.Visible = True
                TextLocalPanel.Location = New Point(16, 44)
            Case 2
                Me.Width = 427
                Me.Height = 253

                BulkSmsPanel.Location = New Point(16, 44)

                BulkSmsPanel.Visible = True
                TextGuruPanel.Visible = False
                TextLocalPanel.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' All three buttons run the same routine, which works from the combo box index rather than
    ''' from which button was clicked.
    ''' </summary>
    Private Sub btntextlocal_Click(sender As Object, e As EventArgs) Handles TextLocalCreateButton.Click
        SMSAPIClickEventSubroutine()
    End Sub

    Private Sub btnbulksms_Click(sender As Object, e As EventArgs) Handles BulkSmsCreateButton.Click
        SMSAPIClickEventSubroutine()
    End Sub

    Private Sub btntextguru_Click(sender As Object, e As EventArgs) Handles TextGuruCreateButton.Click
        SMSAPIClickEventSubroutine()
    End Sub

    Private Sub SMSAPIClickEventSubroutine()
        ' When ConfirmActions is False the question is skipped entirely. Otherwise the routine
        ' goes on for any answer other than No.
        If My.Forms.DashboardForm.ConfirmActions = False OrElse MessageBox.Show(String.Format("Are you sure to create {0} SMS API?", ProviderComboBox.SelectedItem), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then

            If ProviderComboBox.SelectedIndex = 0 Then
                ' Trim makes whitespace-only input count as empty. Each error label is then set on
                ' its own, so a label left visible by an earlier failed attempt is cleared once
                ' its field is filled.
                If Trim(TextGuruUsernameTextBox.Text) = "" OrElse Trim(TextGuruPasswordTextBox.Text) = "" OrElse Trim(TextGuruEntityIdTextBox.Text) = "" OrElse Trim(TextGuruHeaderIdTextBox.Text) = "" OrElse Trim(TextGuruSenderIdTextBox.Text) = "" Then
                    If Trim(TextGuruUsernameTextBox.Text) = "" Then
                        TextGuruUsernameError.Visible = True
                    Else
                        TextGuruUsernameError.Visible = False
                    End If
                    If Trim(TextGuruEntityIdTextBox.Text) = "" Then
                        TextGuruEntityIdError.Visible = True
                    Else
                        TextGuruEntityIdError.Visible = False
                    End If
                    If Trim(TextGuruHeaderIdTextBox.Text) = "" Then
                        TextGuruHeaderIdError.Visible = True
                    Else
                        TextGuruHeaderIdError.Visible = False
                    End If
                    If Trim(TextGuruPasswordTextBox.Text) = "" Then
                        TextGuruPasswordError.Visible = True
                    Else
                        TextGuruPasswordError.Visible = False
                    End If
                    If Trim(TextGuruSenderIdTextBox.Text) = "" Then
                        TextGuruSenderIdError.Visible = True
                    Else
                        TextGuruSenderIdError.Visible = False
                    End If
                    ' The warning box is tied to the same ConfirmActions setting as the
                    ' confirmation. With it off, only the error labels show what is missing, but
                    ' the routine still exits without building URLs.
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
                Else
                    ' All fields passed, so every error label for this provider is hidden before
                    ' the URLs are built.
                    TextGuruUsernameError.Visible = False
                    TextGuruEntityIdError.Visible = False
                    TextGuruHeaderIdError.Visible = False
                    TextGuruPasswordError.Visible = False
                    TextGuruSenderIdError.Visible = False
                End If
            End If
            If ProviderComboBox.SelectedIndex = 1 Then
                If Trim(TextLocalApiKeyTextBox.Text) = "" OrElse Trim(TextLocalSenderIdTextBox.Text) = "" Then
                    If Trim(TextLocalApiKeyTextBox.Text) = "" Then
                        TextLocalApiKeyError.Visible = True
                    Else
                        TextLocalApiKeyError.Visible = False
                    End If
                    If Trim(TextLocalSenderIdTextBox.Text) = "" Then
                        TextLocalSenderIdError.Visible = True
                    Else
                        TextLocalSenderIdError.Visible = False
                    End If
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
                Else
                    TextLocalApiKeyError.Visible = False
                    TextLocalSenderIdError.Visible = False
                End If
            End If
            If ProviderComboBox.SelectedIndex = 2 Then
                If Trim(BulkSmsUsernameTextBox.Text) = "" OrElse Trim(BulkSmsPasswordTextBox.Text) = "" OrElse Trim(BulkSmsSenderIdTextBox.Text) = "" Then
                    If Trim(BulkSmsUsernameTextBox.Text) = "" Then
                        BulkSmsUsernameError.Visible = True
                    Else
                        BulkSmsUsernameError.Visible = False
                    End If
                    If Trim(BulkSmsPasswordTextBox.Text) = "" Then
                        BulkSmsPasswordError.Visible = True
                    Else
                        BulkSmsPasswordError.Visible = False
                    End If
                    If Trim(BulkSmsSenderIdTextBox.Text) = "" Then
                        BulkSmsSenderIdError.Visible = True
                    Else
                        BulkSmsSenderIdError.Visible = False
                    End If
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Exit Sub
                Else
                    BulkSmsUsernameError.Visible = False
                    BulkSmsPasswordError.Visible = False
                    BulkSmsSenderIdError.Visible = False
                End If
            End If
            ' This runs only after the block for the current index has passed, because each failed
            ' check exits the routine.
            Select Case ProviderComboBox.SelectedIndex
                Case 0
                    ' Username and password are URL-escaped; the sender, entity and header IDs are
                    ' inserted as trimmed text. Format slots 5, 6 and 7 receive the literal
                    ' strings {mobile}, {dlttemplateid} and {message}, so the stored URL keeps
                    ' those tokens as placeholders. The mobile slot is preceded by a fixed 91. For
                    ' example, username "a b" becomes username=a%20b, followed later by
                    ' dmobile=91{mobile}.
                    _sendUrl = String.Format("https://www.txtguru.in/imobile/api.php?username={0}&password={1}&source={2}&dmobile=91{5}&dltentityid={3}&dltheaderid={4}&dlttempid={6}&message={7}", Uri.EscapeDataString(Trim(TextGuruUsernameTextBox.Text)), Uri.EscapeDataString(Trim(TextGuruPasswordTextBox.Text)), Trim(TextGuruSenderIdTextBox.Text), Trim(TextGuruEntityIdTextBox.Text), Trim(TextGuruHeaderIdTextBox.Text), "{mobile}", "{dlttemplateid}", "{message}")
                    _balanceUrl = String.Format("https://www.txtguru.in/imobile/balancecheckapi.php?username={0}&password={1}", Uri.EscapeDataString(Trim(TextGuruUsernameTextBox.Text)), Uri.EscapeDataString(Trim(TextGuruPasswordTextBox.Text)))
                Case 1
                    ' The argument order differs from the query order: {1} is the sender and lands
                    ' at the end, while {2} and {3} are the {mobile} and {message} placeholder
                    ' tokens. The API key and sender are not escaped.
                    _sendUrl = String.Format("https://api.textlocal.in/send/?apikey={0}&numbers={2}&message={3}&sender={1}", Trim(TextLocalApiKeyTextBox.Text), Trim(TextLocalSenderIdTextBox.Text), "{mobile}", "{message}")
                    _balanceUrl = String.Format("https://api.textlocal.in/balance/?apikey={0}", Trim(TextLocalApiKeyTextBox.Text))
                Case 2
                    ' The argument mapping is {2} sender, {3} mobile token, {4} message token and
                    ' {5} template token. The type=3 parameter is fixed text in both of these
                    ' URLs.
                    _sendUrl = String.Format("http://api.bulksmsgateway.in/sendmessage.php?&user={0}&password={1}&mobile={3}&message={4}&sender={2}&type=3&template_id={5}", Uri.EscapeDataString(Trim(BulkSmsUsernameTextBox.Text)), Uri.EscapeDataString(Trim(BulkSmsPasswordTextBox.Text)), Trim(BulkSmsSenderIdTextBox.Text), "{mobile}", "{message}", "{dlttemplateid}")
                    _balanceUrl = String.Format("http://login.bulksmsgateway.in/userbalance.php?user={0}&password={1}&type=3", Uri.EscapeDataString(Trim(BulkSmsUsernameTextBox.Text)), Uri.EscapeDataString(Trim(BulkSmsPasswordTextBox.Text)))
            End Select
            ' Setting DialogResult before Close lets a ShowDialog caller tell a successful create
            ' apart from a dialog closed any other way.
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Cancels any typed character that is not a letter, digit or control character, so sender IDs
    ''' stay alphanumeric while keys such as Backspace still work. The same rule is repeated for the
    ''' other two providers below.
    ''' </summary>
    Private Sub senderidbulksms_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BulkSmsSenderIdTextBox.KeyPress
        If Not Char.IsLetter(e.KeyChar) And Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub senderidtextguru_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextGuruSenderIdTextBox.KeyPress
        If Not Char.IsLetter(e.KeyChar) And Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub senderidtextlocal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextLocalSenderIdTextBox.KeyPress
        If Not Char.IsLetter(e.KeyChar) And Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
