' Collects a bank account's name, bank, number and opening balance, and inserts one BankMaster row
' for it. The name is title-cased when its box loses focus and again on save. The opening balance
' box takes only digits and one decimal point. Saving runs in a fixed order: the user's Add right
' on bank_book, a non-empty name, a check against existing and reserved names, and only then the
' insert. A failed insert shows an error, logs it and leaves the dialog open for another try.
Imports System.Data.SqlServerCe

''' <summary>
''' Adds a bank account to BankMaster with its opening balance. The caller reloads its list when the
''' dialog returns OK.
''' </summary>
Public Class AddBankAccountForm
    Dim connstring As String = BillingData.GetConnectionString()

    Private Sub AddBankAccountForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Selecting index 0 ensures SelectedItem is set when SaveButton_Click calls ToString on
        ' it.
        BalanceTypeComboBox.SelectedIndex = 0
        AccountNameTextBox.Focus()
    End Sub

    Private Sub AccountNameTextBox_Leave(sender As Object, e As EventArgs) Handles AccountNameTextBox.Leave
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))
    End Sub

    Private Sub OpeningBalanceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles OpeningBalanceTextBox.KeyPress
        ' Setting Handled drops the key from the box, so a second "." is refused once the text
        ' already holds one.
        If Not AppUtilities.IsDecimalKeyAllowed(OpeningBalanceTextBox, e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If UserRights.IsAllowed("bank_book", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If Trim(AccountNameTextBox.Text) = "" Then
            ErrorAccountNamePictureBox.Visible = True
            AccountNameTextBox.Focus()
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Hides an error mark that an earlier blank-name attempt may have left showing.
        ErrorAccountNamePictureBox.Visible = False

        ' Title case is applied again because Ctrl+S saves without the Leave handler running.
        AccountNameTextBox.Text = AppUtilities.ToTitleCase(Trim(AccountNameTextBox.Text))
        Dim accountName As String = Trim(AccountNameTextBox.Text)

        ' Bank account names share one namespace with the built-in and other ledgers.
        If DatabaseChecks.IsValidAccountName(accountName) Then
            MessageBox.Show("Account name already exist or is a reserved name!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AccountNameTextBox.Focus()
            Return
        End If

        Dim query As String = "INSERT INTO BankMaster (AccountName, BankName, AccountNo, OpeningBalance, BalanceType, CreatedBy, CreatedOn) " &
                              "VALUES (@AccountName, @BankName, @AccountNo, @OpeningBalance, @BalanceType, @CreatedBy, @CreatedOn)"
        Using conn As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand(query, conn)
                cmd.Parameters.AddWithValue("@AccountName", accountName)
                cmd.Parameters.AddWithValue("@BankName", Trim(BankNameTextBox.Text))
                cmd.Parameters.AddWithValue("@AccountNo", Trim(AccountNoTextBox.Text))
                ' Val reads only the leading number of the text, so an empty box stores 0 and
                ' "12.5" stores 12.5.
                cmd.Parameters.AddWithValue("@OpeningBalance", CDec(Val(OpeningBalanceTextBox.Text)))
                cmd.Parameters.AddWithValue("@BalanceType", BalanceTypeComboBox.SelectedItem.ToString)
                cmd.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                cmd.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    conn.Open()
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The logged text is cut to at most 250 characters; Math.Min keeps Substring
                    ' in range for shorter exception texts.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, Math.Min(250, ex.ToString.Length)), "Error", "Add Bank Account 1")
                    Return
                End Try
            End Using
        End Using

        ' Set only on this success path, after the insert has run, so a dialog closed by Escape or
        ' after an error does not return OK.
        DialogResult = DialogResult.OK
        MessageBox.Show(String.Format("Bank Account '{0}' Added Successfully !!", accountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub AddBankAccountForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' PerformClick runs the same handler as the button, so Ctrl+S passes through the
            ' rights, blank-name and duplicate-name checks too.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
End Class
