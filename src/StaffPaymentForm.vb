' Records and deletes payments made to one staff account, writing a PaymentRegister row and a
' matching AccountRegister debit row inside one transaction. The staff account form supplies the
' account id, name and disabled flag, and is told to reload after each change. A background worker
' loads the account's payments into a grid; save and delete both call RefreshPayments, which
' refuses to start while a load is still running. A close requested during a load is put off:
' FormClosing cancels and disables the form, and the completion handler closes it again. Snapshots
' of the entry fields taken at load and at close decide whether to ask before discarding edits.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class StaffPaymentForm
    ''' <summary>
    ''' Used by the save and delete connection, and by the worker, which opens its own connection
    ''' from it instead of using cn.
    ''' </summary>
    Private cons As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection, opened and closed inside each save and delete; both commands of one
    ''' operation run on it under one transaction.
    ''' </summary>
    Dim cn As New SqlCeConnection(cons)
    ''' <summary>
    ''' Filled on the worker thread and bound to the grid when the load completes; each load
    ''' replaces it with a new table.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Copied from the staff account form in Load before the first load, because the worker query
    ''' filters on it.
    ''' </summary>
    Private accountID As String
    ''' <summary>
    ''' Holds the transaction id, amount and remarks joined together as they stood at load; the
    ''' close handler compares it with the same fields at close.
    ''' </summary>
    Dim strbeforedit As New StringBuilder
    Dim strafteredit As New StringBuilder
    ''' <summary>
    ''' Set when a close is requested during a load, so the completion handler knows to reissue the
    ''' close.
    ''' </summary>
    Private IsExitConfirmNeeded As Boolean = False
    ''' <summary>
    ''' Id from hidden grid column 4 of the row last clicked, used by the context menu's edit and
    ''' delete.
    ''' </summary>
    Dim syncUniqueId As String = String.Empty

    Private Sub Frmaddemp_Payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users holding the View right on the date lock cannot change the payment date, so their
        ' entries keep whatever date the picker holds.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            PaymentDatePicker.Enabled = False
        End If
        ' Without the View right the form closes before any data is read; Return stops the rest of
        ' Load from running.
        If Not UserRights.IsAllowed("staff_payment", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Return
        End If

        ' The form has nothing to show or save without a selected staff account.
        If StaffAccountForm.StaffId = String.Empty Then
            Me.Close()
            Return
        End If
        CurrencyLabel.Text = Defaults.CurrencySymbol
        ' accountID must be set before RefreshPayments, since DoWork reads it on the worker
        ' thread.
        accountID = StaffAccountForm.StaffId
        Me.Text = StaffAccountForm.StaffName & " (ID : " & StaffAccountForm.StaffId & ")" & " - Staff Payment"
        RefreshPayments()
        ' The snapshot is taken before the user can type; the close handler compares the fields
        ' against it.
        CaptureBeforeEdit()
        filltransactionmode()
        ' Selecting the first entry raises SelectedIndexChanged, which sets the transaction id
        ' label and field for that mode.
        PaymentModeCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Does not clear the builder first, so it is run once; a second call would append to the
    ''' earlier snapshot.
    ''' </summary>
    Private Sub CaptureBeforeEdit()
        strbeforedit.Append(TransactionIdBox.Text)
        strbeforedit.Append(Trim(AmountBox.Text))
        strbeforedit.Append(Trim(RemarksBox.Text))
    End Sub

    Private Sub CaptureAfterEdit()
        ' Cleared so that a close that is cancelled and retried compares only the current field
        ' values.
        strafteredit.Clear()
        strafteredit.Append(TransactionIdBox.Text)
        strafteredit.Append(Trim(AmountBox.Text))
        strafteredit.Append(Trim(RemarksBox.Text))
    End Sub

    Private Sub filltransactionmode()
        ' Rows from the "bank" lookup table are added before the fixed modes; an empty lookup
        ' table adds nothing.
        Dim dt2 As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt2.Rows.Count - 1
            PaymentModeCombo.Items.Add(dt2.Rows(i)(0).ToString())
        Next
        PaymentModeCombo.Items.Add("Cheque")
        PaymentModeCombo.Items.Add("Card Payment")
        PaymentModeCombo.Items.Add("Mobile Wallet")
        PaymentModeCombo.Items.Add("Demand Draft")
        PaymentModeCombo.Items.Add("Bank Transfer")
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and only fills dt; all control updates wait for RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        ' A local connection, so the load never shares cn with a save or delete running on the UI
        ' thread.
        Using cnn As New SqlCeConnection(cons)
            ' Newest first by Id. The column order fixes the grid indices used elsewhere: 2 is
            ' Amount and 4 is Id.
            Using CMD As New SqlCeCommand("SELECT TranDate, Description, Amount, Remarks, Id from PaymentRegister WHERE AccountType = @AccountType and AccountId = @AccountId Order BY Id DESC", cnn)
                With CMD
                    .Parameters.AddWithValue("@AccountType", "EMPLOYEE")
                    .Parameters.AddWithValue("@AccountId", accountID)
                End With
                Using DA As New SqlCeDataAdapter(CMD)
                    ' A new table is assigned instead of refilling the old one, so the table still
                    ' bound to the grid is not changed from the worker thread.
                    dt = New DataTable
                    DA.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' IsBusy is already false here, so a close requested during the load can now pass FormClosing.
    ''' The form that FormClosing disabled is enabled first, as a disabled window ignores Close.
    ''' The flag is cleared afterwards so that a close the user cancels does not repeat after a
    ''' later load.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        If IsExitConfirmNeeded Then
            Me.Enabled = True
            Me.Close()
            IsExitConfirmNeeded = False
            ' If the close went ahead, the form is disposed and its controls must not be touched.
            If Me.IsDisposed Then Return
        End If

        LoadingPicture.Visible = False

        ' An empty result shows the no-records picture in place of the grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsPicture.Visible = True
            PaymentsGrid.Visible = False
        Else
            NoRecordsPicture.Visible = False
            PaymentsGrid.Visible = True
        End If

        ' Numbers in the Amount column (index 2) are formatted under the en-IN culture's rules.
        PaymentsGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        PaymentsGrid.RowTemplate.Height = 35
        PaymentsGrid.DataSource = dt
        PaymentsGrid.ClearSelection()
        ' Hides the Id column, whose value the click handlers still read from cell 4.
        PaymentsGrid.Columns(4).Visible = False

    End Sub

    ''' <summary>
    ''' Public, and called again after each save and delete to reload the grid.
    ''' </summary>
    Public Sub RefreshPayments()
        ' RunWorkerAsync throws when the worker is already running, so a second request only shows
        ' a message.
        If Not BackgroundLoadGrid.IsBusy = True Then
            ' The loading picture shows and the grid hides until RunWorkerCompleted restores them.
            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            PaymentsGrid.Visible = False
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub cmbpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeCombo.SelectedIndexChanged
        ' SelectedItem is compared as a string. Every branch clears the transaction id, so
        ' switching modes discards any reference already typed.
        Select Case PaymentModeCombo.SelectedItem
            ' filltransactionmode adds no "Cash" entry itself; when the combo holds one, it is the
            ' only mode that disables the transaction id field.
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            ' Bank names from the lookup table land here and get an enabled field of up to 20
            ' characters.
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Text = ""
        End Select
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The checks run in order: disabled account, Add right, non-empty amount, then the
        ' optional confirmation. Any failure leaves the database untouched.
        If StaffAccountForm.AccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not UserRights.IsAllowed("staff_payment", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Only emptiness is checked here; the KeyPress filter limits what can be typed into the
        ' amount.
        If Trim(AmountBox.Text) = "" Then
            AmountErrorPicture.Visible = True
            ' The message appears only when confirmations are on; the error picture and focus
            ' always flag the field.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            AmountBox.Focus()
            Exit Sub
        End If

        AmountErrorPicture.Visible = False

        If DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to save payment for staff?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim accountType As String = "EMPLOYEE"
        Dim staffId As String = accountID
        Dim tranId As String = Trim(TransactionIdBox.Text)
        Dim description As String = String.Empty
        Dim remarks As String = Trim(RemarksBox.Text)
        Dim amount As String = Trim(AmountBox.Text)
        Dim tranPMode As String = String.Empty
        Dim isAdvanceMode As Boolean = False

        If AdvanceCheckBox.Checked = True Then
            isAdvanceMode = True
        End If

        ' Example: with advance checked and remarks blank, "Salary advance" is stored; with
        ' remarks typed, those remarks are kept.
        If isAdvanceMode And Trim(RemarksBox.Text) = "" Then
            remarks = "Salary advance"
        End If

        ' Each mode sets the stored payment mode and a description that carries the reference only
        ' when one was entered. Example: Cheque with "00123" gives "Cheque Payment (Cheque No. :
        ' 00123)".
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                description = "Cash Payment"
                tranPMode = "Cash"
            Case "Cheque"
                tranPMode = "Cheque"
                description = "Cheque Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (Cheque No. : " & tranId & ")"
                End If
            Case "Card Payment"
                ' The stored mode is "Card" while the description reads "Card Payment".
                tranPMode = "Card"
                description = "Card Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (Ending with " & tranId & ")"
                End If
            Case "Mobile Wallet"
                tranPMode = "Mobile Wallet"
                description = "Mobile Wallet Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (Txn. ID : " & tranId & ")"
                End If
            Case "Demand Draft"
                tranPMode = "Demand Draft"
                description = "Demand Draft Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (DD No. : " & tranId & ")"
                End If
            Case "Bank Transfer"
                tranPMode = "Bank Transfer"
                description = "Bank Transfer Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (Txn. ID : " & tranId & ")"
                End If
            Case Else
                ' For a lookup bank, the bank name itself is stored as the mode while the
                ' description stays "Bank Payment".
                tranPMode = PaymentModeCombo.SelectedItem.ToString()
                description = "Bank Payment"
                If Not Trim(TransactionIdBox.Text) = "" Then
                    description &= " (Txn. ID : " & tranId & ")"
                End If
        End Select

        ' Both inserts run under one transaction on cn, so a failure in either rolls both back.
        cn.Open()

        Dim cmdtrans As SqlCeTransaction
        cmdtrans = cn.BeginTransaction

        Dim lastID As Integer
        Dim query As String = String.Empty

        query &= "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, IsAdvance, Amount, Remarks, CreatedBy, CreatedOn) "
        query &= "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @IsAdvance, @Amount, @Remarks, @CreatedBy, @CreatedOn)"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cmdtrans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = query
            End With
            With cmd
                ' Only the date part of the picker is stored; CreatedOn keeps the full current
                ' time.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker.Value.Date
                .Parameters.AddWithValue("@AccountType", accountType)
                .Parameters.AddWithValue("@AccountId", staffId)
                .Parameters.AddWithValue("@PaymentMode", tranPMode)
                .Parameters.AddWithValue("@PaymentRef", tranId)
                .Parameters.AddWithValue("@Description", description)
                .Parameters.AddWithValue("@IsAdvance", isAdvanceMode)
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                Try
                    .ExecuteNonQuery()
                    ' @@IDENTITY on the same connection returns the Id the insert just generated,
                    ' which links the ledger row to this payment.
                    .CommandText = "Select @@IDENTITY"
                    lastID = Convert.ToInt32(.ExecuteScalar())
                Catch ex As Exception
                    ' On failure the transaction is rolled back and the connection closed before
                    ' the error is shown and logged; Exit Sub skips the ledger insert.
                    Try
                        cmdtrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Payment RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cn.State = ConnectionState.Open Then cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Save")
                    Exit Sub
                End Try
            End With
        End Using

        query = String.Empty
        ' The ledger row debits the same amount and stores the payment Id as TranId with TranType
        ' "Payments"; delete finds it by exactly that pair. Example: payment Id 57 gives TranId
        ' "57".
        query &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
        query &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cmdtrans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = query
            End With
            With cmd
                .Parameters.AddWithValue("@AccountType", accountType)
                .Parameters.AddWithValue("@AccountId", staffId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = PaymentDatePicker.Value.Date
                .Parameters.AddWithValue("@Description", description)
                .Parameters.AddWithValue("@DrAmt", amount)
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", lastID.ToString())
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cmdtrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Payment 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cn.State = ConnectionState.Open Then cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment 2 Save")
                    Exit Sub
                End Try
            End With
        End Using

        ' Committed only after both inserts succeed; CommitMode.Immediate flushes the commit to
        ' the database file before returning.
        cmdtrans.Commit(CommitMode.Immediate)

        If cn.State = ConnectionState.Open Then cn.Close()

        ' After a save, the entry fields are cleared, the grid is reloaded, and the staff account
        ' form is refreshed and marked as changed.
        Reset_Form()
        RefreshPayments()
        StaffAccountForm.ReloadAccountDetails()
        StaffAccountForm.LoadGrid()
        StaffAccountForm.HasChanges = True
        DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully", description), "User", "Staff Payment Save")
        MessageBox.Show(String.Format("'{0}' Payment Added Successfully", description), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Reset_Form()
        ' Setting index 0 raises SelectedIndexChanged only if the index actually changes, so the
        ' transaction id is also cleared explicitly. The advance box and date keep their values.
        PaymentModeCombo.SelectedIndex = 0
        TransactionIdBox.Text = ""
        AmountBox.Text = ""
        RemarksBox.Text = ""
        AmountBox.Focus()
    End Sub

    Private Sub txtdesc_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            AmountBox.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from amount to remarks, and Enter in remarks triggers Save, so a payment can be
    ''' entered without the mouse.
    ''' </summary>
    Private Sub txtamt_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RemarksBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtremarks_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        ' Lets through digits, control keys such as Backspace, and the decimal point; every other
        ' key is dropped.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' Refuses a second decimal point.
        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Limits decimals to two when typing after the point. Example: "12.3" has length 4 with
        ' the point at 2, giving 2, so a digit is accepted; "12.34" gives 3, so a further digit
        ' after the point is refused. Digits typed before the point are still allowed.
        If AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") Then
                If AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub frmstaffacpayment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to the staff account form before closing; Ctrl+S saves and Page
        ' Down moves into the grid.
        If e.KeyCode = Keys.Escape Then
            StaffAccountForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            PaymentsGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub frmaddemp_payment_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' While a load runs, no change prompt appears here; FormClosing cancels the close, and
        ' RunWorkerCompleted retries it after the load, when this check runs again.
        If BackgroundLoadGrid.IsBusy Then Exit Sub
        CaptureAfterEdit()
        ' If the transaction id, amount or remarks changed since load, the user is asked before
        ' the edits are discarded; answering No cancels the close and keeps the form.
        If AppUtilities.AreStringBuildersDifferent(strbeforedit, strafteredit) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        ' The table and snapshots are released only when the close goes ahead.
        dt = Nothing
        strafteredit = Nothing
        strbeforedit = Nothing
    End Sub

    Private Sub frmaddemp_payment_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' The form is disposed as soon as it has closed.
        MyBase.Dispose()
    End Sub

    Private Sub frmaddemp_payment_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form disabled, so the user cannot act on it while the
        ' load finishes; the flag tells RunWorkerCompleted to close it then.
        If BackgroundLoadGrid.IsBusy = True Then
            IsExitConfirmNeeded = True
            If BackgroundLoadGrid.IsBusy = True Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles PaymentsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form, adjusted by fixed
            ' offsets, so the menu opens at the cursor.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuLocation As New Point(x, y)
            GridContextMenu.Show(Me, menuLocation)
            ' The context menu opens without blocking, so this Id is stored before the user can
            ' pick Edit or Delete.
            syncUniqueId = PaymentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles PaymentsGrid.CellDoubleClick
        ' The Id reaches the edit form through DashboardForm.DocumentNumber, set before Show. Only
        ' one edit form is opened at a time.
        If e.RowIndex >= 0 AndAlso Not PaymentEditForm.Visible Then
            DashboardForm.DocumentNumber = PaymentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString()
            PaymentEditForm.Show(Me)
        End If
    End Sub

    Private Sub ToolStripMenuEdit_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        ' Passes the Id stored by the last cell click, the same way the double-click handler
        ' passes a row's Id.
        If Not PaymentEditForm.Visible Then
            DashboardForm.DocumentNumber = syncUniqueId
            PaymentEditForm.Show(Me)
        End If
    End Sub

    Private Sub ToolStripMenuDelete_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Uses the same gates as Save, but with the Delete right, and a confirmation whose default
        ' button is No.
        If StaffAccountForm.AccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not UserRights.IsAllowed("staff_payment", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to delete selected payment entry?" & Environment.NewLine & Environment.NewLine &
                               "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Without an approval code in the session the passcode dialog is skipped. Otherwise, any
        ' result other than OK cancels the delete.
        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim fpd As New PasscodeForm
            Dim i As DialogResult
            i = fpd.ShowDialog
            If i = DialogResult.OK Then
            Else
                Exit Sub
            End If
        End If

        ' Both deletes share one transaction, so the payment and its ledger row are removed
        ' together or not at all.
        cn.Open()
        Dim cmdtrans As SqlCeTransaction
        cmdtrans = cn.BeginTransaction

        Dim query As String = String.Empty
        query = vbNullString
        query = "Delete from PaymentRegister WHERE Id = @Id"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cmdtrans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = query
            End With
            With cmd
                .Parameters.AddWithValue("@Id", syncUniqueId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cmdtrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cn.State = ConnectionState.Open Then cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Del")
                    Exit Sub
                End Try
            End With
        End Using

        query = vbNullString
        ' Matches the ledger row written by Save, whose TranId is the payment Id and whose
        ' TranType is "Payments".
        query = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = cmdtrans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = query
            End With
            With cmd
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", syncUniqueId)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cmdtrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Del 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cn.State = ConnectionState.Open Then cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Del 2")
                    Exit Sub
                End Try
            End With
        End Using

        ' A plain Commit, unlike the immediate commit used by Save.
        cmdtrans.Commit()
        If cn.State = ConnectionState.Open Then cn.Close()

        ' Marks the staff account form as changed, then reloads it and this grid after the delete.
        StaffAccountForm.HasChanges = True

        MessageBox.Show(String.Format("Selected Payment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' payment deleted successfully in '{1}' staff account", syncUniqueId, StaffAccountForm.StaffName), "User", "Staff Payment Delete")

        StaffAccountForm.ReloadAccountDetails()
        StaffAccountForm.LoadGrid()
        RefreshPayments()
    End Sub

    Private Sub PaymentDatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles PaymentDatePicker.KeyDown
        ' Home, End, Up and Down are swallowed so these keys cannot change the date.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse
            e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
