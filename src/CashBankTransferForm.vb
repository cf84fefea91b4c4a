' Records a transfer between cash and a bank account as two rows in AccountAdjustments, a credit
' and a matching debit, written inside one SQL Server Compact transaction. The caller must set
' _sourceAccount before the form loads. Load then reads the dashboard's DocumentType once to pick
' the book mode, and clears it afterwards. In DAY BOOK and CASH BOOK mode the user picks a target
' bank from a combo box, so the bank is credited and cash is debited. In BANK BOOK mode the target
' is always cash, so cash is credited and the source bank is debited. A successful save sets
' _transferCompleted, and closing the form then refreshes the matching ledger form.
Imports System.Data.SqlServerCe
Imports System.Text

Public Class CashBankTransferForm
    Dim connectionString As String = BillingData.GetConnectionString
    ''' <summary>
    ''' Shared by the save handler, which opens this connection for each save and closes it on
    ''' success and on the handled failure paths.
    ''' </summary>
    Dim connection As New SqlCeConnection(connectionString)
    Dim accountsTable As New DataTable
    Dim queryText As String
    Dim queryBuilder As StringBuilder = New StringBuilder
    Dim logBuilder As StringBuilder = New StringBuilder
    Dim isBusy As Boolean = False
    Dim statusText As String = String.Empty

    ''' <summary>
    ''' Bank that money leaves in BANK BOOK mode, set by the caller before Show. Load closes the
    ''' form at once if it is still empty.
    ''' </summary>
    Friend _sourceAccount As String = String.Empty
    Friend _targetAccount As String = String.Empty
    Friend _transferNote As String = String.Empty
    ''' <summary>
    ''' Set only after the transaction commits. The closing handler reads it to decide whether a
    ''' ledger needs refreshing.
    ''' </summary>
    Friend _transferCompleted As Boolean = False

    ''' <summary>
    ''' Filled only in Load from the dashboard's DocumentType. It stays empty when no DocumentType
    ''' was set or none of the three modes matched.
    ''' </summary>
    Dim bookType As String = String.Empty

    Private Sub frmbankcashtransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user with View rights on global_date_lock cannot change the date, so the transfer is
        ' dated today, as set below.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        ' Exit Sub keeps the rest of Load from running on a form that is already closing.
        If _sourceAccount = String.Empty Then Me.Close() : Exit Sub


        CurrencySignLabel.Text = Defaults.CurrencySymbol
        DatePicker.Value = Now.Date

        ' The dashboard value is cleared after it is read, so each opening of the form uses it
        ' only once.
        If My.Forms.DashboardForm.DocumentType <> String.Empty Then
            Select Case My.Forms.DashboardForm.DocumentType
                Case "DAY BOOK"
                    bookType = "DAY BOOK"
                    LoadBankAccounts()
                    AccountComboBox.Visible = True
                    CashLabel.Visible = False

                Case "CASH BOOK"
                    bookType = "CASH BOOK"
                    LoadBankAccounts()
                    AccountComboBox.Visible = True
                    CashLabel.Visible = False
                Case "BANK BOOK"
                    bookType = "BANK BOOK"
                    AccountComboBox.Visible = False
                    CashLabel.Visible = True
            End Select

            My.Forms.DashboardForm.DocumentType = String.Empty
        End If
        ' The amount box takes focus whatever mode was chosen.
        AmountTextBox.Focus()
    End Sub

    Private Sub frmbankcashtransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes the form. Ctrl+S runs the same path as clicking Save.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmcashAccountExpense_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only BANK BOOK and CASH BOOK have a ledger to refresh. DAY BOOK falls to Case Else and
        ' nothing is refreshed.
        If bookType <> String.Empty And _transferCompleted = True Then
            Select Case bookType
                Case "BANK BOOK"
                    My.Forms.BankAccountForm.RefreshLedger()

                Case "CASH BOOK"
                    My.Forms.CashBookReportForm.RefreshLedger()

                Case Else
                    Exit Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Filters keystrokes so the amount has digits, at most one dot and at most two decimals.
    ''' Control keys such as Backspace pass.
    ''' </summary>
    Private Sub checking(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' For example, with "12.34" the dot is at index 2 and 5 - 2 = 3, so a digit typed after
        ' the dot is rejected. A digit typed before the dot (SelectionStart <= 2) is still
        ' accepted. With "12.3" the result is 4 - 2 = 2, so a second decimal is allowed.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso ((AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Index 0 holds the "Select" placeholder, and save treats SelectedIndex 0 as no bank chosen.
    ''' Bank names come from the first column of the "bank" lookup table.
    ''' </summary>
    Private Sub LoadBankAccounts()
        Dim banks As DataTable = BillingData.LoadLookupTable("bank")
        AccountComboBox.Items.Add("Select")
        For i As Integer = 0 To banks.Rows.Count - 1
            AccountComboBox.Items.Add(banks.Rows(i)(0).ToString)
        Next
        AccountComboBox.SelectedIndex = 0
    End Sub
    Private Sub save(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Access is refused only when the user lacks the Add right on both bank_book and
        ' cash_book. Either right alone is enough.
        If UserRights.IsAllowed("bank_book", "Add") = False And UserRights.IsAllowed("cash_book", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case bookType
            Case "DAY BOOK"

                ' Each missing field gets its own error icon, and the icon of a filled field is
                ' hidden. The alert box appears only when ConfirmActions is on, but the save stops
                ' either way.
                If Trim(AmountTextBox.Text) = "" OrElse AccountComboBox.SelectedIndex = 0 Then
                    If Trim(AmountTextBox.Text) = "" Then
                        AmountErrorPicture.Visible = True
                    Else
                        AmountErrorPicture.Visible = False
                    End If
                    If AccountComboBox.SelectedIndex = 0 Then
                        AccountErrorPicture.Visible = True
                    Else
                        AccountErrorPicture.Visible = False
                    End If
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("All fields are mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                Else
                    AmountErrorPicture.Visible = False
                    AccountErrorPicture.Visible = False
                End If

            Case "CASH BOOK"

                ' Same checks as DAY BOOK, because both modes move cash into a chosen bank.
                If Trim(AmountTextBox.Text) = "" OrElse AccountComboBox.SelectedIndex = 0 Then
                    If Trim(AmountTextBox.Text) = "" Then
                        AmountErrorPicture.Visible = True
                    Else
                        AmountErrorPicture.Visible = False
                    End If
                    If AccountComboBox.SelectedIndex = 0 Then
                        AccountErrorPicture.Visible = True
                    Else
                        AccountErrorPicture.Visible = False
                    End If
                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("All fields are mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                Else
                    AmountErrorPicture.Visible = False
                    AccountErrorPicture.Visible = False
                End If

            Case "BANK BOOK"
                ' Only the amount is required here, because the target is fixed to cash and the
                ' source bank comes from _sourceAccount.
                If Trim(AmountTextBox.Text) = "" Then
                    If Trim(AmountTextBox.Text) = "" Then
                        AmountErrorPicture.Visible = True
                    Else
                        AmountErrorPicture.Visible = False
                    End If

                    If My.Forms.DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("Please enter amount to transfer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                Else
                    AmountErrorPicture.Visible = False
                End If


        End Select

        ' The amount goes to the database as the trimmed text, and the key filter keeps it numeric
        ' with at most two decimals.
        Dim amount As String = Trim(AmountTextBox.Text)
        Dim toAccount As String = String.Empty
        Dim remarks As String = String.Empty
        Dim fromAccount As String = _sourceAccount
        Dim formatArg As String = String.Empty
        Dim adjAmount As String = Trim(AmountTextBox.Text)
        ' The remarks are shared by both rows. In BANK BOOK mode they name the source bank, and in
        ' the other modes they name the target bank.
        If bookType = "BANK BOOK" Then
            toAccount = "CASH"
            remarks = "Cash transferred from " & fromAccount
        Else
            toAccount = AccountComboBox.SelectedItem
            remarks = "Cash transferred to " & toAccount
        End If


        ' The Yes/No prompt is shown only when ConfirmActions is on.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to transfer " & Defaults.CurrencySymbol & " " & amount & " to '" & toAccount & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Both inserts below run on this one transaction, so either both rows are stored or, when
        ' an insert fails, the rollback undoes what was written.
        connection.Open()
        Dim transaction As SqlCeTransaction = connection.BeginTransaction
        Dim sql As String = String.Empty

        sql += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
        sql += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

        ' First row, the credit side. For example, moving 500 from the bank "Main" in BANK BOOK
        ' mode gives Account CASH/Cash credited 500. In CASH BOOK mode it gives BANK/<chosen bank>
        ' credited 500.
        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = connection
                .CommandType = CommandType.Text
                .CommandText = sql
                If bookType = "BANK BOOK" Then
                    .Parameters.AddWithValue("@AccountType", "CASH")
                    .Parameters.AddWithValue("@AccountId", "Cash")
                Else
                    .Parameters.AddWithValue("@AccountType", "BANK")
                    .Parameters.AddWithValue("@AccountId", toAccount)
                End If
                .Parameters.AddWithValue("@AdjType", "Credit Amount")
                .Parameters.AddWithValue("@AdjAmt", adjAmount)
                ' AdjDate keeps only the picker's date part, while CreatedOn records the full
                ' current time.
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Cash2Bank 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection.State = ConnectionState.Open Then connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cash2Bank 1 Save")
                Exit Sub
            End Try
        End Using

        ' Second row, the debit side, reusing the same SQL text with a new command. Continuing the
        ' example, BANK/Main is debited 500 in BANK BOOK mode, and CASH/Cash is debited 500 in the
        ' other modes.
        Using command As New SqlCeCommand
            With command
                .Transaction = transaction
                .Connection = connection
                .CommandType = CommandType.Text
                .CommandText = sql
                If bookType = "BANK BOOK" Then
                    .Parameters.AddWithValue("@AccountType", "BANK")
                    .Parameters.AddWithValue("@AccountId", fromAccount)
                Else
                    .Parameters.AddWithValue("@AccountType", "CASH")
                    .Parameters.AddWithValue("@AccountId", "Cash")
                End If
                .Parameters.AddWithValue("@AdjType", "Debit Amount")
                .Parameters.AddWithValue("@AdjAmt", adjAmount)
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Cash2Bank 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection.State = ConnectionState.Open Then connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cash2Bank 2 Save")
                Exit Sub
            End Try
        End Using

        ' The commit is reached only after both inserts succeed. CommitMode.Immediate flushes the
        ' changes to the database file before the call returns.
        transaction.Commit(CommitMode.Immediate)

        If connection.State = ConnectionState.Open Then connection.Close()

        ' Setting the flag before Me.Close lets the closing handler refresh the ledger of the
        ' current mode.
        _transferCompleted = True
        MessageBox.Show(String.Format("Amount " & Defaults.CurrencySymbol & " " & amount & " successfully transferred to '" & toAccount & "'", formatArg), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The same success text is written to the log with category "User".
        DatabaseLogging.LogEvent(String.Format("Amount " & Defaults.CurrencySymbol & " " & amount & " successfully transferred to '" & toAccount & "'", formatArg), "User", "Cash2Bank Save")
        Me.Close()

    End Sub

End Class
