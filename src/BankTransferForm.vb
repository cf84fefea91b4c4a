' Records a transfer between two bank ledgers as two rows in AccountAdjustments, written inside
' one SQL Server Compact transaction. Before the form loads, the caller must set _fromAccount to
' the source account, or the form closes itself at once. On load, when the dashboard holds a
' pending DocumentType, cbLedger becomes "BANK BOOK" and the destination list is filled with every
' bank except the source. Saving checks user rights and input, confirms when the dashboard asks
' for it, inserts a credit for the destination and a debit for the source, and commits. It then
' sets _transferSaved, so closing the form refreshes the bank account ledger.
Imports System.Data.SqlServerCe
Imports System.Text

Public Class BankTransferForm
    Dim connString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form instance; the save handler opens it and closes it again on each path
    ''' that ends after commit or rollback.
    ''' </summary>
    Dim conn As New SqlCeConnection(connString)
    Dim dt As New DataTable
    Dim lastSql As String
    Dim logString As New StringBuilder
    Dim logString2 As New StringBuilder
    Dim isSaved As Boolean = False
    Dim ledgerGroup As String = String.Empty
    Friend _fromAccount As String = String.Empty
    Friend _pendingRemark As String = String.Empty
    Friend _placeholder As String = String.Empty
    ''' <summary>
    ''' Set only after a successful commit; FormClosing reads it to decide whether the bank ledger
    ''' needs a refresh.
    ''' </summary>
    Friend _transferSaved As Boolean = False
    ''' <summary>
    ''' The only ledger value handled is "BANK BOOK"; it picks the validation branch in the save
    ''' handler and the ledger refreshed on close.
    ''' </summary>
    Dim cbLedger As String = String.Empty

    Private Sub frmbankbanktransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user with the View right on "global_date_lock" cannot change the date, so transfers
        ' keep today's date, set below.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If

        ' With no source account there is nothing to transfer, so the form closes before any
        ' control is prepared.
        If (_fromAccount = String.Empty) Then
            Me.Close()
            Exit Sub
        End If

        CurrencySignLabel.Text = Defaults.CurrencySymbol
        DatePicker.Value = Now.Date

        ' DocumentType is cleared after it is read, so it affects only this opening of the form.
        If My.Forms.DashboardForm.DocumentType = String.Empty Then
        Else
            cbLedger = "BANK BOOK"
            setacc()
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        AmountBox.Focus()

    End Sub

    Private Sub frmbankbanktransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmbankbanktransfer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The refresh runs only when a ledger was chosen and a transfer was committed; closing
        ' without saving leaves the ledger view as it is.
        If Not cbLedger = String.Empty And _transferSaved Then
            Select Case cbLedger
                Case "BANK BOOK"
                    My.Forms.BankAccountForm.RefreshLedger()
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Filters typed keys to digits, control keys and a single dot, with at most two digits after
    ''' the dot. Example: for "12.34" the dot is at index 2 and 5 - 2 = 3, so another digit with the
    ''' caret after the dot is refused. Digits before the dot are still accepted.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' A second dot is refused because the text already has one.
        If (AmountBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If

        If (AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) Then
            If (AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") AndAlso AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub setacc()

        ' The first column of each row of the "bank" lookup table is used as the account name.
        Dim getBanks As DataTable = BillingData.LoadLookupTable("bank")

        ' "Select" sits at index 0, and the save handler treats index 0 as "no account chosen".
        AccountCombo.Items.Add("Select")

        For i = 0 To getBanks.Rows.Count - 1
            If Not _fromAccount = getBanks.Rows(i).Item(0).ToString Then ''' WE WILL NOT SHOW THE SOURCE LEDGER
                AccountCombo.Items.Add(getBanks.Rows(i).Item(0).ToString)
            End If
        Next
        AccountCombo.SelectedIndex = 0

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Saving needs the Add right on at least one of bank_book or cash_book.
        If Not UserRights.IsAllowed("bank_book", "Add") And Not UserRights.IsAllowed("cash_book", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case cbLedger
            Case "BANK BOOK"
                ' Both fields are checked together so each error icon shows its own field's
                ' current state. The alert box appears only when the dashboard's ConfirmActions is
                ' on.
                If Trim(AmountBox.Text) = "" Or AccountCombo.SelectedIndex = 0 Then
                    If Trim(AmountBox.Text) = "" Then
                        AmountErrorIcon.Visible = True
                    Else
                        AmountErrorIcon.Visible = False
                    End If

                    If (AccountCombo.SelectedIndex = 0) Then
                        AccountErrorIcon.Visible = True
                    Else
                        AccountErrorIcon.Visible = False
                    End If

                    If My.Forms.DashboardForm.ConfirmActions Then
                        MessageBox.Show("Please enter amount to transfer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                Else
                    AmountErrorIcon.Visible = False
                End If


        End Select

        Dim oldamt As String = Trim(AmountBox.Text)
        Dim toLedger As String = String.Empty
        Dim remarksdetail As String = String.Empty

        '' VARIABLE SPECIALLY CREATED REQUIREMENTS OF BANK TO BANK TRANSFER
        Dim fromLedger As String = _fromAccount
        Dim remarksdetail2 As String = String.Empty
        ' The amount stays as the trimmed text and is passed as is to the AdjAmt parameter.
        Dim newAmount As String = oldamt

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        toLedger = CStr(AccountCombo.SelectedItem)
        remarksdetail = "Amount transferred from " & fromLedger & " to " & toLedger

        If My.Forms.DashboardForm.ConfirmActions Then
            ' Answering No leaves the form open with its input unchanged, and nothing is written.
            If MessageBox.Show("Are you sure to transfer " & Defaults.CurrencySymbol & " " & oldamt & " to '" + toLedger + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        conn.Open()
        ' Both inserts share this transaction, so both rows are kept or neither is.
        Dim transaction As SqlCeTransaction = conn.BeginTransaction()

        Dim sql As String = String.Empty
        sql += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
        sql += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql

            With cmd
                .Parameters.AddWithValue("@AccountType", "BANK")
                ' The destination account gets the credit row.
                .Parameters.AddWithValue("@AccountId", toLedger) ''' PUTTING TO LEDGER IN SOURCE LEDGER POSITION
                .Parameters.AddWithValue("@AdjType", "Credit Amount")
                .Parameters.AddWithValue("@AdjAmt", newAmount)
                ' AdjDate keeps only the picked date, while CreatedOn below records the full
                ' current time.
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarksdetail)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' If the rollback itself fails, the first 250 characters of that error are
                    ' logged and the handler leaves at once.
                    transaction.Rollback()
                Catch exRollback As Exception
                    DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Bank2Bank 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The first 250 characters of the insert error are written to the log under a tag
                ' that names the failing step.
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Bank2Bank 1 Save")

                Exit Sub
            End Try
        End Using

        Using cmd As New SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql

            With cmd
                .Parameters.AddWithValue("@AccountType", "BANK")
                ' The source account gets the matching debit, with the same amount, date and
                ' remark as the credit.
                .Parameters.AddWithValue("@AccountId", fromLedger) ''' PUTTING FROM LEDGER IN DESTINATION LEDGER POSITION
                .Parameters.AddWithValue("@AdjType", "Debit Amount")
                .Parameters.AddWithValue("@AdjAmt", newAmount)
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Remarks", remarksdetail)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exRollback As Exception
                    DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Bank2Bank 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Bank2Bank 2 Save")

                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate makes the commit write to the database file before it returns.
        transaction.Commit(CommitMode.Immediate)

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' Set before Close so the FormClosing handler sees the saved transfer and refreshes the
        ' ledger.
        _transferSaved = True

        ' Shows and logs the same success text; closing the form then starts the ledger refresh.
        MessageBox.Show(String.Format("Amount " + Defaults.CurrencySymbol + " " + oldamt + " successfully transferred to '" + toLedger + "'", remarksdetail2), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("Amount " + Defaults.CurrencySymbol + " " + oldamt + " successfully transferred to '" + toLedger + "'", remarksdetail2), "User", "Bank2Bank Save")
        Me.Close()

    End Sub

End Class
