' Handles the customer account form's action buttons: soft-deleting the customer, opening the SMS,
' e-mail, quotation and invoice windows, writing off a negative balance, and closing on Escape.
' Most handlers first set _suppressReload, then run guard checks in a fixed order (feature flags,
' user rights, IsAccountDisabled, confirmation), leaving early with a message when one fails.
' Delete and write-off write through SQL Server Compact transactions: delete opens its own
' connection from _connectionString, while write-off uses the form's shared _connection. Other
' windows get the customer context through shared DashboardForm properties that are set before
' they open, and boolDeleted records a committed delete or write-off.
Imports System.Data.SqlServerCe

Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

#Region "Local Variables"

    ''' <summary>
    ''' Set to True only after a delete or write-off has been committed; nothing here resets it to
    ''' False.
    ''' </summary>
    Friend boolDeleted As Boolean

#End Region

#Region "Delete Client"

    ''' <summary>
    ''' Soft-deletes the customer by flagging the ClientRegister row as Deleted and INACTIVE instead
    ''' of removing it. The steps run in order: rights check, confirmation, optional passcode, then
    ''' the update in a transaction.
    ''' </summary>
    Private Sub OnDeleteClick(sender As Object, e As EventArgs) Handles DeleteButton.Click

        'Set Continue Edit Flag
        _suppressReload = True

        'Check User Access Rights
        If Not UserRights.IsAllowed("customer", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim DialogResult2 As New DialogResult

        ' Button2 makes No the default, so pressing Enter cancels. With YesNo buttons, any result
        ' other than No means Yes.
        DialogResult2 = MessageBox.Show("Are you sure to delete customer '" & _clientName & "' account ?" _
                                        & Environment.NewLine & Environment.NewLine _
                                        & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If DialogResult2 = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'Check Admin User
        If DashboardForm.ApprovalCode <> String.Empty Then

            Dim xfrm As New PasscodeForm
            ' Any result other than OK, including closing the passcode window, abandons the
            ' delete.
            If xfrm.ShowDialog <> Windows.Forms.DialogResult.OK Then

                Exit Sub
            End If
        End If

        Dim strQuery As String = String.Empty

        'Update Client Account
        strQuery += "UPDATE ClientRegister Set Deleted = @Deleted, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE ClientId = @Id"

        Using conn As New SqlCeConnection(_connectionString)
            conn.Open()

            ' The update runs inside a transaction, so a failure can be rolled back before
            ' anything is committed.
            Dim trnsx As SqlCeTransaction = conn.BeginTransaction

            Using cmd As New SqlCeCommand
                cmd.Transaction = trnsx
                cmd.Connection = conn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strQuery

                With cmd
                    ' UpdatedBy receives Defaults.CompanyName rather than a user name, and
                    ' UpdatedOn receives the full local date and time.
                    .Parameters.AddWithValue("@Id", _clientId2)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@Status", "INACTIVE")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try

                    cmd.ExecuteNonQuery()

                    ' CommitMode.Immediate flushes the change to the database file when the commit
                    ' runs, rather than deferring the write.
                    trnsx.Commit(CommitMode.Immediate)

                    conn.Close()
                    cmd.Dispose()
                    trnsx.Dispose()

                    ' Set only after the commit, so a failed update never marks the customer as
                    ' deleted.
                    boolDeleted = True

                    MessageBox.Show(String.Format("'{0}' Customer Account Deleted Successfully!!", _clientName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("'{0}' client account deleted successfully", _clientName), "User", "Client Dashboard Delete")
                    ' The form closes only on success; on failure it stays open so the user can
                    ' retry.
                    Me.Close()

                Catch ex As Exception

                    ' The rollback has its own Try: if the rollback itself fails, only the
                    ' rollback error is logged and the handler exits.
                    Try
                        trnsx.Rollback()
                        cmd.Dispose()
                        trnsx.Dispose()

                    Catch ex1 As Exception
                        cmd.Dispose()
                        trnsx.Dispose()

                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Dashboard Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK,
                                               MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    cmd.Dispose()
                    trnsx.Dispose()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                    ' The original update error is logged after the user has seen the message.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Dashboard Delete")
                    Exit Sub

                End Try

            End Using
        End Using
    End Sub

#End Region

#Region "Send SMS"

    ''' <summary>
    ''' Opens the SMS sender for this customer. It checks the vendor route, the SmsEnabled and
    ''' IsLicensed flags, the user's rights and the account state, in that order, and the first
    ''' failure shows its own message.
    ''' </summary>
    Private Sub OnSmsClick(sender As Object, e As EventArgs) Handles SmsButton.Click

        'Set Continue Edit Flag
        _suppressReload = True

        If Defaults.VendorCode = "HITECH" Then
            MessageBox.Show("Presently this function is not available for HITECH SMS route!!" & Environment.NewLine _
                              & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert",
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not DashboardForm.SmsEnabled Then
            MessageBox.Show("SMS Feature Not Available!!" & Environment.NewLine _
                              & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert",
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not DashboardForm.IsLicensed Then
            MessageBox.Show("SMS Feature Not Active!!" & Environment.NewLine _
                              & Environment.NewLine & "You need to activate this feature in SMS Management.", "User Alert",
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Check User Access Rights
        If Not UserRights.IsAllowed("global_allow_sms", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check If Account Enabled
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The customer context is passed through DashboardForm properties rather than to the new
        ' form directly, and both are set before the dialog is shown.
        DashboardForm.DocumentType = "CLIENT"
        DashboardForm.DocumentNumber = _clientId2

        Dim xfrm As New SmsSenderForm
        ' Shown modally, so this form waits until the SMS window closes.
        xfrm.ShowDialog()
    End Sub

#End Region

#Region "Send E-Mail"

    ''' <summary>
    ''' Opens the e-mail window addressed to this customer after the feature, rights and
    ''' account-state checks pass.
    ''' </summary>
    Private Sub OnEmailClick(sender As Object, e As EventArgs) Handles EmailButton.Click

        'Set Continue Edit Flag
        _suppressReload = True

        If Not DashboardForm.EmailFeatureAvailable Then
            MessageBox.Show("Email Feature Not Available!!" & Environment.NewLine _
                            & Environment.NewLine & "You need to contact vendor to purchase this feature.", "User Alert",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not DashboardForm.EmailFeatureActive Then
            MessageBox.Show("Email Feature Not Active!!" & Environment.NewLine _
                            & Environment.NewLine & "You need to activate this feature in Email Management.", "User Alert",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Check User Access Rights
        If Not UserRights.IsAllowed("global_allow_email", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check If Account Enabled
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' If the e-mail window is already open, nothing happens, so it is not switched to this
        ' customer.
        If Not SendEmailForm.Visible Then
            SendEmailForm.Show(Me)
            ' The recipient is set after Show, with "CLIENT" as the type and the remaining
            ' arguments left empty.
            SendEmailForm.ShowForRecipient(_clientId2, "CLIENT", "", "", "", "", String.Empty)
        End If
    End Sub

#End Region

#Region "Open Quotation"

    Private Sub OnOpenQuotationClick(sender As Object, e As EventArgs) Handles QuotationButton.Click

        'Set Continue Edit Flag
        _suppressReload = True

        'Check If Account Enabled
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' SelectedId is updated even when the quotation window is already open, although that
        ' window is not shown again here.
        DashboardForm.SelectedId = _clientId2

        If Not QuotationForm.Visible Then
            QuotationForm.Show(Me)
        End If
    End Sub

#End Region

#Region "Open Invoice"

    ''' <summary>
    ''' Opens the invoice window that matches DashboardForm.BusinessType: "General" uses
    ''' InvoiceForm2 and "Professional" uses InvoiceForm.
    ''' </summary>
    Private Sub OnOpenInvoiceClick(sender As Object, e As EventArgs) Handles InvoiceButton.Click

        'Set Continue Edit Flag
        _suppressReload = True

        'Check If Account Enabled
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DashboardForm.SelectedId = _clientId2

        ' Any other business type falls through the Select, and no window opens.
        Select Case DashboardForm.BusinessType
            Case "General"
                If Not InvoiceForm2.Visible Then
                    InvoiceForm2.Show(Me)
                End If
                Exit Sub

            Case "Professional"
                If Not InvoiceForm.Visible Then
                    InvoiceForm.Show(Me)
                End If
                Exit Sub

        End Select

    End Sub

#End Region

#Region "Client Writeoff"

    ''' <summary>
    ''' Writes off a negative balance by posting a credit equal to the amount owed. Unlike the other
    ''' handlers it does not set _suppressReload, and it checks the account state before the user's
    ''' rights.
    ''' </summary>
    Private Sub OnWriteOffClick(sender As Object, e As EventArgs) Handles WriteOffButton.Click

        Dim decAmount As Decimal
        Dim strAcctType As String
        Dim strAcctId As String
        Dim strAmt As Decimal

        'Check If Account Enabled
        If IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert",
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check User Access Rights
        If Not UserRights.IsAllowed("customer_account_adj", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim DialogResult2 As New DialogResult

        DialogResult2 = MessageBox.Show("Are you sure to write-off customer '" & _clientName & "' account?" _
                                        & Environment.NewLine & Environment.NewLine _
                                        & "Warning : You won't be able to undo this change.", "User Confirmation",
                                        MessageBoxButtons.YesNo,
                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If DialogResult2 = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The balance is read only after the user confirms. A zero or positive balance ends the
        ' handler silently, with no message.
        decAmount = BillingData.GetAccountBalance(_clientId2, "CLIENT")
        If decAmount >= 0 Then
            Exit Sub
        End If

        strAcctType = "CLIENT"
        strAcctId = _clientId2
        ' Because non-negative balances have already returned, the branch below always runs, and
        ' strAmt never stays at 0 when it is posted.
        strAmt = 0

        If decAmount < 0 Then
            ' Makes the credit equal to the size of the debt, so that adding it to the account
            ' brings the balance to zero. For example, a balance of -125.50 gives a CrAmt of
            ' 125.50. The amount is passed as a Decimal, whatever the culture.
            strAmt = decAmount * -1
        End If

        'Insert Account Entry Into Account Register For Adjustment To Account Balance To Zero
        Dim strInsertQuery As String = String.Empty

        ' Unlike the delete, this uses the form's shared _connection, which is opened here and
        ' closed again after the commit.
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        myTrans = _connection.BeginTransaction()
        strInsertQuery = String.Empty
        ' Only CrAmt is supplied, so the entry is a pure credit. For a balance of -40.00 it posts
        ' a CrAmt of 40.00.
        strInsertQuery += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, CreatedBy, CreatedOn) "
        strInsertQuery += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @CreatedBy, @CreatedOn)"

        Using cmd1 As New SqlCeCommand
            cmd1.Transaction = myTrans
            cmd1.Connection = _connection
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = strInsertQuery

            With cmd1
                .Parameters.AddWithValue("@AccountType", strAcctType)
                .Parameters.AddWithValue("@AccountId", strAcctId)
                ' TranDate keeps only the date, at midnight, while CreatedOn keeps the full time
                ' of the posting.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@Description", "Account Write-Off")
                .Parameters.AddWithValue("@CrAmt", strAmt)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd1.ExecuteNonQuery()

            Catch ex As Exception

                Try
                    ' If the rollback fails, the handler logs that error and exits without closing
                    ' _connection.
                    myTrans.Rollback()
                Catch ex1 As Exception

                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Writeoff RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then _connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Writeoff Save")
                Exit Sub
            End Try
        End Using

        ' The commit is reached only when the insert succeeded, because every failure path above
        ' exits the handler.
        myTrans.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then _connection.Close()
        myTrans.Dispose()

        ' The write-off sets the same flag as a delete.
        boolDeleted = True

        'Reload Account History And Balance
        LoadAccountHistory()
        RefreshBalance(strAcctId)
        MessageBox.Show("Account Write-off Completed Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' account writeoff completed successfully", _clientName), "User", "Client Writeoff Save")
    End Sub

#End Region

#Region "Close Form"

    ''' <summary>
    ''' On Escape, returns focus to SearchCustomersForm when this form's owner is named
    ''' "frmsearchmembers" (exact match), then closes the form. Setting e.Handled stops further
    ''' handling of the key.
    ''' </summary>
    Private Sub OnEscapeKeyPressed(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                If Not Me.Owner Is Nothing Then
                    If Me.Owner.Name = "frmsearchmembers" Then
                        SearchCustomersForm.Focus()
                    End If
                End If
                Me.Close()
                e.Handled = True
        End Select
    End Sub

#End Region


End Class
