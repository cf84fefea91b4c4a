' Records and deletes payments made to one supplier, the one whose id AccountsForm holds when the
' form loads. Loading checks rights, fills the payment-mode list and starts LoadWorker, which
' reads the supplier's PaymentRegister rows on a background thread into paymentsTable; the
' completion handler then binds that table to PaymentGrid. Saving writes a PaymentRegister row and
' a matching AccountRegister row in one transaction on the shared connection. Deleting removes
' both rows and may reset a linked purchase to UNPAID; save and delete both reload the grid and
' refresh AccountsForm afterwards. Closing compares a snapshot of the entry fields taken at load
' with a fresh one, and a close requested during a load is deferred until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Text

Public Class PaymentForm3

    ''' <summary>
    ''' Kept as a field so the background loader can open its own connection with it instead of
    ''' sharing the one below.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used on the UI thread by save and delete, each of which opens it and
    ''' closes it after a commit or after a rolled-back failure.
    ''' </summary>
    Dim connection As SqlCeConnection = New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Replaced by each background load and read by the completion handler on the UI thread;
    ''' released when a close is confirmed.
    ''' </summary>
    Dim paymentsTable As DataTable = New DataTable
    ''' <summary>
    ''' Copied from AccountsForm at load and used as the AccountId for loading and saving.
    ''' </summary>
    Dim supplierId As String
    ''' <summary>
    ''' Snapshot of transaction id, amount and remarks taken once at load; compared with currentData
    ''' on close to decide whether to ask before discarding edits.
    ''' </summary>
    Dim originalData As StringBuilder = New StringBuilder
    Dim currentData As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Set when a close arrives while LoadWorker is busy, so the completion handler performs the
    ''' close instead of binding the grid.
    ''' </summary>
    Dim closePending As Boolean = False
    ''' <summary>
    ''' Id of the row last clicked in the grid, read from the hidden column 4, and used by the
    ''' context menu's edit and delete items.
    ''' </summary>
    Dim selectedPaymentId As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order matters: rights are checked and the supplier id is validated before any data is
    ''' read, and the snapshot is taken last so it reflects the fields after the payment mode has
    ''' been selected.
    ''' </summary>
    Private Sub PaymentForm3_Load(sender As Object, e As EventArgs) Handles Me.Load

        'SETTING ICON
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'LOCK DATE
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            ' With the date lock right granted, the picker is disabled so the user cannot change
            ' the payment date.
            DatePicker.Enabled = False
        End If
        'CHECKING PERMISSION
        If UserRights.IsAllowed("supplier_payment", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Exit Sub is needed after Close because closing from Load does not stop the rest of
            ' this handler.
            Close()
            Exit Sub
        End If

        SignLabel.Text = Defaults.CurrencySymbol

        ' Without a selected supplier the form closes before any load starts, and supplierId is
        ' never set.
        If AccountsForm._supplierId = String.Empty Then Close() : Exit Sub
        supplierId = AccountsForm._supplierId

        Text = AccountsForm._supplierName & " (ID : " & AccountsForm._supplierId & ")" & " - Supplier Payment"

        ' Only starts the asynchronous load; the grid is bound later in
        ' LoadWorker_RunWorkerCompleted, not here.
        RefreshPayments()

        LoadPaymentModes()
        ' The list always has at least the five fixed items, so index 0 exists. It is the first
        ' bank name when the lookup table has rows, otherwise Cheque. Setting it raises
        ' PaymentModeCombo_SelectedIndexChanged, which sets the reference label and clears the
        ' transaction id box.
        PaymentModeCombo.SelectedIndex = 0

        ' Taken after the mode change above, so the cleared transaction id is part of the
        ' baseline.
        AppendOriginalData()

    End Sub

    ''' <summary>
    ''' Appends the fields with no separator; the order must match AppendCurrentData for the two
    ''' strings to be comparable.
    ''' </summary>
    Private Sub AppendOriginalData()

        originalData.Append(TranIdTextBox.Text)
        originalData.Append(Trim(AmountTextBox.Text))
        originalData.Append(Trim(RemarksTextBox.Text))

    End Sub

    ''' <summary>
    ''' Clear comes first so a second close attempt after a declined discard does not append onto
    ''' the previous text.
    ''' </summary>
    Private Sub AppendCurrentData()

        currentData.Clear()
        currentData.Append(TranIdTextBox.Text)
        currentData.Append(Trim(AmountTextBox.Text))
        currentData.Append(Trim(RemarksTextBox.Text))

    End Sub

    ''' <summary>
    ''' Bank names from the first column of the "bank" lookup table come first, followed by five
    ''' fixed modes. SaveButton_Click and PaymentModeCombo_SelectedIndexChanged match the fixed
    ''' names as literal text, so renaming one here means changing both Select Case blocks as well.
    ''' </summary>
    Private Sub LoadPaymentModes()

        Dim bankTable As DataTable = BillingData.LoadLookupTable("bank")

        For rowIndex As Integer = 0 To bankTable.Rows.Count - 1
            PaymentModeCombo.Items.Add(bankTable.Rows(rowIndex).Item(0).ToString)
        Next

        PaymentModeCombo.Items.Add("Cheque")
        PaymentModeCombo.Items.Add("Card Payment")
        PaymentModeCombo.Items.Add("Mobile Wallet")
        PaymentModeCombo.Items.Add("Demand Draft")
        PaymentModeCombo.Items.Add("Bank Transfer")

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches no controls and uses its own connection rather than
    ''' the shared one that save and delete use.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork


        Using loadConnection As New SqlCeConnection(connectionString)

            ' Newest payments come first by Id. The column order here fixes the grid indexes used
            ' later: Amount is column 2 and Id is column 4.
            Using command As New SqlCeCommand("SELECT TranDate, Description, Amount, Remarks, Id from PaymentRegister WHERE AccountType = @AccountType and AccountId = @AccountId Order BY Id DESC", loadConnection)

                With command
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", supplierId)
                End With

                Using adapter As New SqlCeDataAdapter(command)

                    ' Each load creates a new table, so rows from a previous load never
                    ' accumulate.
                    paymentsTable = New DataTable
                    adapter.Fill(paymentsTable)

                End Using

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork has finished, which is why it can bind paymentsTable to
    ''' the grid and change control visibility.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' A close requested during loading is completed here. The worker is no longer busy at this
        ' point, so FormClosing lets the close through. A disabled form does not close under Mono.
        If closePending = True Then Enabled = True : Close() : closePending = False : Exit Sub

        LoadingImage.Visible = False

        ' An empty result shows the placeholder image instead of the grid.
        If paymentsTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            PaymentGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            PaymentGrid.Visible = True
        End If
        ' Amount values are formatted with the en-IN culture.
        PaymentGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PaymentGrid.RowTemplate.Height = 35
        PaymentGrid.DataSource = paymentsTable
        PaymentGrid.ClearSelection()
        ' The Id column is hidden but still exists, and the click handlers read it through
        ' Cells(4).
        PaymentGrid.Columns(4).Visible = False

    End Sub

    ''' <summary>
    ''' Called at load and after each save and delete. If a load is already running, it shows a
    ''' warning and does not queue another, so the grid keeps its earlier rows until a later
    ''' refresh.
    ''' </summary>
    Public Sub RefreshPayments()

        If LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            PaymentGrid.Visible = False

            ' DoWork runs on a thread-pool thread, and RunWorkerCompleted is raised back on the UI
            ' thread.
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Validation runs in a fixed order: account state, the Add right, a non-empty amount, then an
    ''' optional confirmation. Only after that is the description built and the two inserts run in
    ''' one transaction, which is committed only after both succeed.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        'validation for disable
        If AccountsForm._accountActive = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("supplier_payment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only emptiness is checked here; the KeyPress filter limits what can be typed. The
        ' message appears only when ConfirmActions is on, but the error icon and the focus change
        ' always happen.
        If Trim(AmountTextBox.Text) = "" Then
            ErrorAmountIcon.Visible = True
            If DashboardForm.ConfirmActions = True Then MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AmountTextBox.Focus()
            Exit Sub
        Else
            ErrorAmountIcon.Visible = False
        End If

        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to save payment for supplier?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If


        '----------------------CREATE QUERY----------------------------

        Dim accountType As String = "SUPPLIER"
        Dim accountId As String = supplierId
        Dim paymentRef As String = Trim(TranIdTextBox.Text)
        Dim description As String = String.Empty
        Dim remarks As String = Trim(RemarksTextBox.Text)
        Dim amount As String = Trim(AmountTextBox.Text)
        Dim paymentMode As String = String.Empty

        Dim paymentId As Integer

        ' Builds the stored mode and the ledger description. For example, Cheque with reference
        ' 004512 gives mode "Cheque" and description "Cheque Payment (Cheque No. : 004512)"; a
        ' blank reference leaves the bracketed suffix off.
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                description = "Cash Payment"
                paymentMode = "Cash"
            Case "Cheque"
                paymentMode = "Cheque"
                description = "Cheque Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (Cheque No. : " & paymentRef & ")"
            Case "Card Payment"
                paymentMode = "Card"
                description = "Card Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (Ending with " & paymentRef & ")"
            Case "Mobile Wallet"
                paymentMode = "Mobile Wallet"
                description = "Mobile Wallet Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (Txn. ID : " & paymentRef & ")"
            Case "Demand Draft"
                paymentMode = "Demand Draft"
                description = "Demand Draft Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (DD No. : " & paymentRef & ")"
            Case "Bank Transfer"
                paymentMode = "Bank Transfer"
                description = "Bank Transfer Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (Txn. ID : " & paymentRef & ")"
            Case Else
                ' Any other item, such as a bank name from the lookup table, is stored with its
                ' own text as the mode and described as a bank payment.
                paymentMode = PaymentModeCombo.SelectedItem.ToString
                description = "Bank Payment"
                If Trim(TranIdTextBox.Text) <> "" Then description &= " (Txn. ID : " & paymentRef & ")"
        End Select


        ' Opened here on the UI thread; a failure below rolls back the transaction and then closes
        ' the connection before returning.
        connection.Open()

        Dim transaction As SqlCeTransaction
        ' Both inserts run in this transaction, and the commit after the second insert makes them
        ' visible together.
        transaction = connection.BeginTransaction()
        Dim sql As String = String.Empty

        'PAYMENT REGISTER ENTRY
        sql = String.Empty
        sql &= "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, Amount, Remarks, CreatedBy, CreatedOn) "
        sql &= "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @CreatedBy, @CreatedOn)"

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = sql

            With command

                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@AccountType", accountType)
                .Parameters.AddWithValue("@AccountId", accountId)
                .Parameters.AddWithValue("@PaymentMode", paymentMode)
                .Parameters.AddWithValue("@PaymentRef", paymentRef)
                .Parameters.AddWithValue("@Description", description)
                ' The amount goes in as trimmed text, leaving conversion to the column type to the
                ' database.
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

            End With

            Try

                ' On failure the transaction is rolled back, the connection closed and the first
                ' 250 characters of the exception logged; the method then returns without
                ' resetting the form.
                command.ExecuteNonQuery()

                ' Reuses the same command, still inside the transaction, to read the identity
                ' generated by the insert. That id becomes the AccountRegister TranId, which links
                ' the ledger row to the payment.
                command.CommandText = "Select @@IDENTITY"

                paymentId = Convert.ToInt32(command.ExecuteScalar())

            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Payment RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Payment Save")
                Exit Sub

            End Try

        End Using

        'ACCOUNT REGISTER ENTRY
        sql = String.Empty
        ' The ledger entry credits the supplier with the same amount and description. TranType
        ' "Payments" is the value DeleteMenuItem_Click matches for payments with no linked
        ' purchase document.
        sql &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
        sql &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = sql

            With command

                .Parameters.AddWithValue("@AccountType", accountType)
                .Parameters.AddWithValue("@AccountId", accountId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", description)
                .Parameters.AddWithValue("@CrAmt", amount)
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", paymentId.ToString)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

            End With

            Try

                command.ExecuteNonQuery()

            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Payment 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Payment 2 Save")
                Exit Sub

            End Try

        End Using

        ' Immediate commit mode makes SQL Server Compact flush the changes to the database file
        ' before returning.
        transaction.Commit(CommitMode.Immediate)

        If connection.State = ConnectionState.Open Then
            connection.Close()
        End If

        'RESETING FORM
        ResetForm()
        ' Form fields are cleared first and the grid is reloaded after; if the loader is still
        ' busy, the warning appears and the new row shows only after a later refresh.
        RefreshPayments()

        'SUPPLIER FORM REFRESH
        AccountsForm.RefreshLedger()
        AccountsForm.ShowBalance(accountId)
        AccountsForm._refreshRequired = True

        'LOG
        DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully", description), "User", "Supplier Payment Save")

        MessageBox.Show(String.Format("'{0}' Payment Added Successfully", description), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 also clears the transaction id through the mode handler. The date
    ''' goes back to the current time even when the picker is disabled.
    ''' </summary>
    Private Sub ResetForm()

        PaymentModeCombo.SelectedIndex = 0
        TranIdTextBox.Text = ""
        DatePicker.Value = Now
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        AmountTextBox.Focus()

    End Sub

    Private Sub SaveButton_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from amount to remarks, and Enter in remarks triggers save, so keyboard entry
    ''' runs amount, Enter, remarks, Enter.
    ''' </summary>
    Private Sub AmountTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            RemarksTextBox.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub RemarksTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single dot, and allows at most two
    ''' decimals when typing after the dot. For example, with "12.34" and the caret after the dot,
    ''' length 5 minus dot index 2 is 3, so another digit is rejected; with the caret before the
    ''' dot, digits are still accepted.
    ''' </summary>
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, which goes through the discard check. Ctrl+S saves only when Control
    ''' is the sole modifier, and PageDown moves focus to the grid.
    ''' </summary>
    Private Sub PaymentForm3_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            PaymentGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While the loader is busy, this handler skips the prompt and leaves the deferral to the
    ''' FormClosing handler. Otherwise it asks before discarding changed fields, and declining
    ''' cancels the close.
    ''' </summary>
    Private Sub PaymentForm3_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If LoadWorker.IsBusy Then Exit Sub

        AppendCurrentData()

        If AppUtilities.AreStringBuildersDifferent(originalData, currentData) = True Then

            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()

                Exit Sub
            End If

        Else
            ' When nothing has changed, focus returns to AccountsForm without a prompt.
            AccountsForm.Focus()
        End If

        ' Released only after the close is confirmed, because a cancelled close leaves the form in
        ' use with these objects still needed.
        paymentsTable = Nothing
        currentData = Nothing
        originalData = Nothing

    End Sub

    ''' <summary>
    ''' Disposes the form as soon as it has closed.
    ''' </summary>
    Private Sub PaymentForm3_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Cancels the close while a load is running, disables the form and sets closePending;
    ''' LoadWorker_RunWorkerCompleted then re-enables the form and closes it. The load still runs to
    ''' its end, since DoWork does not read the cancellation flag.
    ''' </summary>
    Private Sub PaymentForm3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LoadWorker.IsBusy = True Then
            closePending = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clicks on the header row, which has RowIndex -1, are ignored. The menu position is the
    ''' screen mouse position minus the form's location and fixed offsets, and the clicked row's Id
    ''' is stored for the menu items.
    ''' </summary>
    Private Sub PaymentGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles PaymentGrid.CellClick
        If e.RowIndex >= 0 Then

            Dim menuX As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim menuPosition As New System.Drawing.Point(menuX, menuY)
            GridContextMenu.Show(Me, menuPosition)

            selectedPaymentId = PaymentGrid.Rows(e.RowIndex).Cells(4).Value.ToString()

        End If

    End Sub

    ''' <summary>
    ''' The Visible check keeps the edit form's default instance from opening twice. The payment id
    ''' reaches it through DashboardForm.DocumentNumber.
    ''' </summary>
    Private Sub PaymentGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles PaymentGrid.CellDoubleClick

        If e.RowIndex >= 0 Then
            If PaymentEditForm2.Visible = False Then
                DashboardForm.DocumentNumber = PaymentGrid.Rows(e.RowIndex).Cells(4).Value.ToString()
                PaymentEditForm2.Show(Me)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like a double-click but uses the id saved by the last cell click, which is the row
    ''' clicked to open the menu.
    ''' </summary>
    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click

        If PaymentEditForm2.Visible = False Then
            DashboardForm.DocumentNumber = selectedPaymentId
            PaymentEditForm2.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: account state, the Delete right, a confirmation that defaults to No,
    ''' then a passcode when an approval code is set. The method then reads which documents the
    ''' payment is linked to, deletes the payment row and its ledger row in one transaction, and
    ''' marks a linked purchase bill UNPAID.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        'validation for disable
        If AccountsForm._accountActive = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("supplier_payment", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to delete selected payment entry?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        'UNLOCK Password
        If DashboardForm.ApprovalCode <> String.Empty Then
            ' The dialog must return OK; cancelling or closing it ends the delete.
            Dim passcodeDialog As New PasscodeForm
            If passcodeDialog.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim pPBillId As String = String.Empty
        Dim pPReturnId As String = String.Empty
        Dim pPOrderId As String = String.Empty
        Dim pIndirectExpId As String = String.Empty
        Dim PayHasId As Boolean = False

        ' The links are read before the transaction starts. If the id matches no row, every link
        ' id stays empty and the payment is treated as a general payment.
        connection.Open()

        Dim sql As String = "Select PBillId, PReturnId, POrderId, IndirectExpId from PaymentRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(sql, connection)
        cmd.Parameters.AddWithValue("Id", selectedPaymentId)
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader()
        If rdr.Read Then
            If rdr("PBillId") IsNot DBNull.Value Then
                pPBillId = rdr("PBillId").ToString()
                PayHasId = True
            End If
            If rdr("PReturnId") IsNot DBNull.Value Then
                pPReturnId = rdr("PReturnId").ToString()
                PayHasId = True
            End If
            If rdr("POrderId") IsNot DBNull.Value Then
                pPOrderId = rdr("POrderId").ToString()
                PayHasId = True
            End If
            If rdr("IndirectExpId") IsNot DBNull.Value Then
                pIndirectExpId = rdr("IndirectExpId").ToString()
                PayHasId = True
            End If
        End If
        ' Closed so the reader no longer holds the connection when the transaction begins on it.
        rdr.Close()

        'Delete Payment Register Query 1
        Dim transaction As SqlCeTransaction
        transaction = connection.BeginTransaction()

        sql = String.Empty
        sql = "Delete from PaymentRegister WHERE Id = @Id"

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = sql

            With command
                .Parameters.AddWithValue("@Id", selectedPaymentId)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Payment Del")
                Exit Sub

            End Try
        End Using

        'Delete Account Register Query 2

        Dim TranTypeName As String = String.Empty

        ' Later checks overwrite earlier ones, so indirect expense wins, then purchase return,
        ' then purchase order, then purchase bill. For example, a row with both PBillId and
        ' POrderId gives PURCHASE ORDER PAYMENT and deletes the ledger row typed "PO Payment".
        If PayHasId = False Then
            TranTypeName = "GENERAL PAYMENT"
        Else
            If pPBillId <> String.Empty Then
                TranTypeName = "PURCHASE PAYMENT"
            End If
            If pPOrderId <> String.Empty Then
                TranTypeName = "PURCHASE ORDER PAYMENT"
            End If
            If pPReturnId <> String.Empty Then
                TranTypeName = "PURCHASE RETURN PAYMENT"
            End If
            If pIndirectExpId <> String.Empty Then
                TranTypeName = "INDIRECT EXPENSE PAYMENT"
            End If
        End If

        sql = String.Empty

        ' Each case chooses which TranType parameter the WHERE clause uses. "Payments" is the
        ' value SaveButton_Click writes for payments entered on this form.
        Select Case TranTypeName
            Case "GENERAL PAYMENT"
                sql = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType1"
            Case "PURCHASE PAYMENT"
                sql = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType2"
            Case "PURCHASE ORDER PAYMENT"
                sql = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType4"
            Case "PURCHASE RETURN PAYMENT"
                sql = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType3"
            Case "INDIRECT EXPENSE PAYMENT"
                sql = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType5"
            Case Else
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Unrecognized payment found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        End Select

        Using command As SqlCeCommand = New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = sql

            ' All five parameters are added whatever the case; only the one named in the SQL text
            ' filters rows.
            With command
                .Parameters.AddWithValue("@TranType1", "Payments")
                .Parameters.AddWithValue("@TranType2", "Purchase Payment")
                .Parameters.AddWithValue("@TranType3", "PR Payment")
                .Parameters.AddWithValue("@TranType4", "PO Payment")
                .Parameters.AddWithValue("@TranType5", "Indirect Exp Payment")
                .Parameters.AddWithValue("@TranId", selectedPaymentId)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment Del 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Payment Del 2")
                Exit Sub

            End Try
        End Using

        ' Only a linked purchase bill has its status changed. Order, return and expense links only
        ' decide which ledger row is removed.
        If pPBillId <> String.Empty Then
            'reset status in purchases to unpaid
            sql = "Update ProductPurchases set Status = @Status WHERE Id = @TranId"

            Using command As SqlCeCommand = New SqlCeCommand()
                command.Transaction = transaction
                command.Connection = connection
                command.CommandType = CommandType.Text
                command.CommandText = sql

                With command
                    .Parameters.AddWithValue("@Status", "UNPAID")
                    .Parameters.AddWithValue("@TranId", pPBillId)
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception

                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment Del 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Payment Del 3")
                    Exit Sub

                End Try
            End Using
        End If


        ' Reached only when every statement above succeeded; the delete and the status reset
        ' become visible together.
        transaction.Commit(CommitMode.Immediate)

        If connection.State = ConnectionState.Open Then
            connection.Close()
        End If

        ' The caller form is flagged and refreshed after the commit, so it shows the balance
        ' without the deleted payment.
        AccountsForm._refreshRequired = True

        MessageBox.Show(String.Format("Selected Payment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' payment deleted successfully in '{1}' supplier account", selectedPaymentId, AccountsForm._supplierName), "User", "Supp Payment Delete")

        AccountsForm.RefreshLedger()
        AccountsForm.ShowBalance(AccountsForm._supplierId)

        'Reload payment grid
        RefreshPayments()

    End Sub

    ''' <summary>
    ''' Adjusts the reference label and entry box to the chosen mode. Every branch clears the box,
    ''' so switching modes discards a typed reference; Cash disables entry, and all other modes
    ''' allow up to 20 characters.
    ''' </summary>
    Private Sub PaymentModeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeCombo.SelectedIndexChanged
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"

                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.Enabled = False
                TranIdTextBox.Text = ""

            Case "Cheque"
                TranIdLabel.Text = "Cheque No."

                TranIdTextBox.Enabled = True
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Text = ""

            Case "Card Payment"
                TranIdLabel.Text = "Last 5 Digit"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""

            Case "Mobile Wallet"
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""

            Case "Demand Draft"
                TranIdLabel.Text = "D.D. No."
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""

            Case "Bank Transfer"
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Enabled = True
                TranIdTextBox.Text = ""

            Case Else
                TranIdLabel.Text = "Txn. ID"
                TranIdTextBox.Enabled = True
                TranIdTextBox.MaxLength = 20
                TranIdTextBox.Text = ""

        End Select
    End Sub

    ''' <summary>
    ''' Blocks Home, End, Up and Down in the date picker so these keys cannot step the date.
    ''' </summary>
    Private Sub DatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.[End] OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

End Class
