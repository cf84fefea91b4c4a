' Shows one supplier's ledger with a running balance, its payment history for a date range and its
' ten latest purchases, and lets a user disable, enable or soft-delete the supplier. The ledger
' loads on the AccountsLoader worker: LoadLedgerData fills supplierData, moves each amount to its
' display column by transaction type and computes balances, OnLedgerLoaded binds the table, and
' ColorBalanceCells reads the same table to colour the balance column. Payment history is queried
' on the UI thread, with _fromDate and toDate set by the tab-entry and search handlers before
' LoadPaymentGrid reads them. Deletion runs four soft-delete updates in one transaction on
' _connection and commits only when none of them failed.
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class AccountsForm
    Inherits Form

    ''' <summary>
    ''' End of the payment history range; written by SetLastMonthRange and ApplyDateRange just
    ''' before LoadPaymentGrid reads it.
    ''' </summary>
    Dim toDate As DateTime
    Dim IsAppClosed As Boolean

    ''' <summary>
    ''' Set to True after a successful status change or deletion; it is public, so code outside this
    ''' form can read it.
    ''' </summary>
    Public IsDisabled As Boolean

    ''' <summary>
    ''' Replaced with a new table on each ledger load. It is filled on the worker thread and read on
    ''' the UI thread by OnLedgerLoaded and ColorBalanceCells.
    ''' </summary>
    Dim supplierData As DataTable
    ''' <summary>
    ''' Holds the recent purchases query result; a new table is created on each run of
    ''' LoadRecentPurchases.
    ''' </summary>
    Dim transactiondata As DataTable

    ''' <summary>
    ''' Runs on the worker thread, so it only builds supplierData and touches no controls. Any
    ''' exception here reaches OnLedgerLoaded as e.Error.
    ''' </summary>
    Private Sub LoadLedgerData(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _
        AccountsLoader.DoWork
        Using con As New SqlCeConnection(_connectionString)
            ' Rows with Deleted = 0 are the only ones read. Ordering by TranDate and then Id fixes
            ' the order of same-day entries, and the running balance below is accumulated in that
            ' order.
            Using cmd As New SqlCeCommand("SELECT TranDate, Description, CrAmt, DrAmt, TranType from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 Order BY TranDate ASC, Id ASC", con)
                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", _supplierId)
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    supplierData = New DataTable
                    da.Fill(supplierData)
                End Using
            End Using
        End Using

        ' Balance is not a query column. It is added after Fill as a Decimal column and starts as
        ' DBNull on each row.
        supplierData.Columns.Add("Balance", GetType(Decimal))
        Dim tot As Decimal = 0.0
        Dim c As Integer = 0

        'Get Running Total
        If supplierData.Rows.Count > 0 Then
            ' Each listed type has its amount moved to the column the ledger shows, and the other
            ' column is set to DBNull. Purchase, PR Payment and Indirect Expense move DrAmt into
            ' CrAmt; the payment, return and expense-payment types move CrAmt into DrAmt. Other
            ' types keep their stored columns. For example, a Purchase stored with DrAmt 500 ends
            ' with CrAmt 500 and DrAmt empty.
            For Each dr As DataRow In supplierData.Rows
                'swap value only if it is purhase,purchase pay,return
                Select Case dr("TranType").ToString()
                    Case "Purchase"
                        supplierData.Rows(c)("CrAmt") = dr("DrAmt").ToString()
                        supplierData.Rows(c)("DrAmt") = DBNull.Value

                    Case "PR Payment"
                        supplierData.Rows(c)("CrAmt") = dr("DrAmt").ToString()
                        supplierData.Rows(c)("DrAmt") = DBNull.Value

                    Case "Payments"
                        supplierData.Rows(c)("DrAmt") = dr("CrAmt").ToString()
                        supplierData.Rows(c)("CrAmt") = DBNull.Value

                    Case "Purchase Payment"
                        supplierData.Rows(c)("DrAmt") = dr("CrAmt").ToString()
                        supplierData.Rows(c)("CrAmt") = DBNull.Value

                    Case "Purchase Return"
                        supplierData.Rows(c)("DrAmt") = dr("CrAmt").ToString()
                        supplierData.Rows(c)("CrAmt") = DBNull.Value

                    Case "PO Payment"
                        supplierData.Rows(c)("DrAmt") = dr("CrAmt").ToString()
                        supplierData.Rows(c)("CrAmt") = DBNull.Value

                    Case "Indirect Expense"
                        supplierData.Rows(c)("CrAmt") = dr("DrAmt").ToString()
                        supplierData.Rows(c)("DrAmt") = DBNull.Value

                    Case "Indirect Exp Payment"
                        supplierData.Rows(c)("DrAmt") = dr("CrAmt").ToString()
                        supplierData.Rows(c)("CrAmt") = DBNull.Value

                End Select
                ' c follows dr's position, because For Each visits Rows in index order, so Rows(c)
                ' is the current row. Only field values change, never the collection itself.
                c += 1
            Next


        End If

        ' Once TranType is dropped, the table's columns are TranDate, Description, CrAmt, DrAmt
        ' and Balance, in that order.
        supplierData.Columns.Remove("TranType")

        'Calculate Running Total
        c = 0
        ' tot adds each CrAmt and subtracts each DrAmt, and Balance stores the negation of tot.
        ' For example, a Purchase with CrAmt 500 gives tot 500 and Balance -500; a later payment
        ' with DrAmt 200 gives tot 300 and Balance -300.
        If supplierData.Rows.Count > 0 Then
            For Each dr As DataRow In supplierData.Rows
                ' The side is chosen by which column is empty. If both are empty, CDec of an empty
                ' string throws, the worker ends with an error, and OnLedgerLoaded shows the error
                ' box.
                If dr("CrAmt").ToString() = "" Then
                    tot = tot - CDec(dr("DrAmt").ToString())
                    supplierData.Rows(c)("Balance") = tot * (-1)
                End If

                If dr("DrAmt").ToString() = "" Then
                    tot = tot + CDec(dr("CrAmt").ToString())
                    supplierData.Rows(c)("Balance") = tot * (-1)
                End If

                c += 1
            Next
        End If

        c = 0

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after LoadLedgerData finishes, whether it succeeded or threw.
    ''' </summary>
    Private Sub OnLedgerLoaded(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _
        AccountsLoader.RunWorkerCompleted

        ' When a close was deferred while this load ran (issaved), the finished load closes the
        ' form instead of showing the grid, and the flag is cleared.
        If issaved = True Then

            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()

            issaved = False

            Return
        End If
        'Show Grid
        ImageLoadingAc.Visible = False

        ' After a failed load, the loading image is already hidden and the grid stays hidden,
        ' which leaves an empty view behind the message.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' An empty ledger shows the no-records image in place of the grid, but the table is still
        ' bound below.
        If supplierData.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            AccountsDataGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            AccountsDataGrid.Visible = True
        End If
        ' Columns 2 to 4 are CrAmt, DrAmt and Balance, and they format numbers with the en-IN
        ' culture.
        AccountsDataGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        AccountsDataGrid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        AccountsDataGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        AccountsDataGrid.RowTemplate.Height = 35

        ' Selection is cleared after binding so that no row is highlighted when the ledger first
        ' shows.
        AccountsDataGrid.DataSource = supplierData
        AccountsDataGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Starts a new ledger load. The IsBusy guard is needed because calling RunWorkerAsync on a
    ''' worker that is still running throws InvalidOperationException. The grid and no-records image
    ''' are hidden until OnLedgerLoaded decides which one to show.
    ''' </summary>
    Public Sub RefreshLedger()

        If Not AccountsLoader.IsBusy Then
            ImageLoadingAc.Visible = True
            NoRecordsImage.Visible = False
            AccountsDataGrid.Visible = False

            AccountsLoader.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' The balance is read from supplierData.DefaultView, which is the view a DataGridView uses
    ''' when bound to a DataTable. That keeps grid row indexes matched to view rows even after the
    ''' grid is sorted.
    ''' </summary>
    Private Sub ColorBalanceCells(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles _
        AccountsDataGrid.CellFormatting

        'This function required for showing running total red/green

        Dim row As Integer = e.RowIndex

        ' The bounds check skips header cells (RowIndex -1) and any grid row that has no matching
        ' table row.
        If row >= 0 AndAlso row <= supplierData.Rows.Count - 1 Then
            ' Any leading currency symbol followed by a space is stripped before CDec. A plain
            ' Decimal balance has no such prefix, so Replace leaves it as it is.
            Dim bal As Decimal = CDec(supplierData.DefaultView(row)("Balance").ToString().Replace(Defaults.CurrencySymbol & " ", ""))

            'Show running total as red when negative else green
            If bal < 0 Then
                ' Cell 4 is the Balance column. A zero balance falls to the else branch and shows
                ' green.
                AccountsDataGrid.Rows(row).Cells(4).Style.ForeColor = Color.Red
            Else
                AccountsDataGrid.Rows(row).Cells(4).Style.ForeColor = Color.Green
            End If

        End If
    End Sub

    ''' <summary>
    ''' The payment form is shown, owned by this form, only when it is not already visible, so
    ''' repeated clicks do not show it again.
    ''' </summary>
    Private Sub PaymentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentButton.Click

        If PaymentForm3.Visible = False Then
            PaymentForm3.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Runs on every entry to the payment history tab. It resets the range to the 30 days ending
    ''' now, which discards any range searched earlier.
    ''' </summary>
    Private Sub SetLastMonthRange(ByVal sender As Object, ByVal e As EventArgs) Handles PaymentHistoryTab.Enter

        'Set temp default from and to dates
        _fromDate = AppUtilities.AddDaysTo(System.DateTime.[Now], -30)
        ' Both bounds are taken from the clock, and LoadPaymentGrid later drops their time parts.
        toDate = System.DateTime.[Now]

        PaymentFromDatePicker.Value = _fromDate
        PaymentToDatePicker.Value = toDate

        'Set header
        PaymentHistoryGroup.Text = "Payment History" & " (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(toDate, "dd-MM-yyyy") & ")"

        'Load Grid
        LoadPaymentGrid()

    End Sub

    ''' <summary>
    ''' Uses the two pickers exactly as set. A From date later than the To date matches no rows, so
    ''' the no-records image is shown.
    ''' </summary>
    Private Sub ApplyDateRange(ByVal sender As Object, ByVal e As EventArgs) Handles PaymentSearchButton.Click

        'Set from and to dates
        _fromDate = PaymentFromDatePicker.Value
        toDate = PaymentToDatePicker.Value

        'Set header
        PaymentHistoryGroup.Text = "Payment History" & " (" & Format(_fromDate, "dd-MM-yyyy") & " to " & Format(toDate, "dd-MM-yyyy") & ")"

        'Load Grid
        LoadPaymentGrid()

    End Sub

    ''' <summary>
    ''' Runs synchronously on the UI thread, reading _supplierId, _fromDate and toDate.
    ''' </summary>
    Private Sub LoadPaymentGrid()

        Dim dt1 As New DataTable

        Using sqlcon As New SqlCeConnection(_connectionString)
            ' Only non-deleted payments inside the range are returned, newest Id first.
            Using sqlcmd As New SqlCeCommand( _
              "SELECT TranDate, Description, Amount, Remarks, Id from PaymentRegister " _
              & "where AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Deleted = 0 " _
              & "Order By Id Desc",
              sqlcon)


                With sqlcmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", _supplierId)
                    ' Both bounds are cut to midnight. A payment stamped 10:00 on the To day is
                    ' therefore later than the To bound and is left out, unless TranDate values
                    ' are stored at midnight.
                    .Parameters.AddWithValue("@From", _fromDate.Date)
                    .Parameters.AddWithValue("@To", toDate.Date)
                End With

                Using da As New SqlCeDataAdapter(sqlcmd)

                    da.Fill(dt1)

                End Using

            End Using

        End Using

        ' When nothing matches, the grid is only hidden, so its previous DataSource stays bound.
        If dt1.Rows.Count <= 0 Then
            ImageNoPayHisRecords.Visible = True
            PaymentHistoryDataGrid.Visible = False
        Else
            ImageNoPayHisRecords.Visible = False
            PaymentHistoryDataGrid.Visible = True
            PaymentHistoryDataGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            PaymentHistoryDataGrid.RowTemplate.Height = 35

            PaymentHistoryDataGrid.DataSource = dt1
            ' Column 4 is Id; it stays in the bound table but is not shown.
            PaymentHistoryDataGrid.Columns(4).Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Clears the selection after every binding, including each rebinding caused by a new search.
    ''' </summary>
    Private Sub OnPaymentGridBound(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles PaymentHistoryDataGrid.DataBindingComplete
        PaymentHistoryDataGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' The button text decides the direction: text containing "Disable" means disable, anything
    ''' else means enable. The text is read again for the status value and for the UI update, and it
    ''' is changed only after a commit, so all three reads agree within one click.
    ''' </summary>
    Private Sub ToggleAccountStatus(ByVal sender As Object, ByVal e As EventArgs) Handles DisableButton.Click
        'Check Permissions
        If Not UserRights.IsAllowed("supplier", "Update") Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If DisableButton.Text.Contains("Disable") Then
            ' Button2 makes No the default choice, so pressing Enter on the prompt cancels.
            If MessageBox.Show(String.Format("Are you sure to disable supplier '{0}' account?", _supplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return
            End If
        Else
            If MessageBox.Show(String.Format("Are you sure to enable supplier '{0}' account?", _supplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return
            End If
        End If

        'Disable Supplier
        Dim listsql As [String] = [String].Empty
        ' Sets only the status and the audit columns; UpdatedBy receives Defaults.CompanyName.
        listsql += "UPDATE SupplierRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        'update supplier register 
        Using con As New SqlCeConnection(_connectionString)
            con.Open()
            ' A single UPDATE runs inside its own transaction on this local connection.
            Dim transaction As SqlCeTransaction = con.BeginTransaction()

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = transaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = listsql
                    .Parameters.AddWithValue("@Id", _supplierId)

                    If DisableButton.Text.Contains("Disable") Then
                        .Parameters.AddWithValue("@Status", "INACTIVE")
                    Else
                        .Parameters.AddWithValue("@Status", "ACTIVE")
                    End If

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = System.DateTime.[Now]

                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' With CommitMode.Immediate, SQL Server Compact writes the committed change to
                    ' the database file during the call.
                    transaction.Commit(CommitMode.Immediate)


                    con.Close()


                    ' Set on both paths, so it records that the status changed in either
                    ' direction.
                    IsDisabled = True

                    ' The label, its colour and the button text are flipped, so the next click
                    ' performs the opposite action.
                    If DisableButton.Text.Contains("Disable") Then
                        AccountStatusLabel.Text = "INACTIVE"
                        AccountStatusLabel.ForeColor = Color.Red
                        DisableButton.Text = "Enable A/c"
                        _accountActive = True
                        MessageBox.Show(String.Format("'{0}' Supplier Account Disabled Successfully!!", _supplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("'{0}' supplier account disabled successfully", _supplierName), "User", "Supplier Disable")
                    Else
                        AccountStatusLabel.Text = "ACTIVE"
                        AccountStatusLabel.ForeColor = Color.Green
                        DisableButton.Text = "Disable A/c"
                        _accountActive = False
                        MessageBox.Show(String.Format("'{0}' Supplier Account Enabled Successfully!!", _supplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("'{0}' supplier account enabled successfully", _supplierName), "User", "Supplier Disable")
                    End If

                Catch exe As Exception
                    ' If the rollback itself fails, the handler logs it, shows the error and
                    ' returns, skipping the general failure logging below.
                    Try
                        transaction.Rollback()

                    Catch ex As [Exception]
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Supplier Disable RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(exe.ToString().Substring(0, 250), "Error", "Supplier Disable")

                End Try

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Soft-deletes the supplier and all of its ledger, adjustment and payment rows, and then
    ''' closes the form. It asks for permission, confirmation and, when an approval code is set, a
    ''' passcode before touching the database.
    ''' </summary>
    Private Sub DeleteSupplier(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click

        'Check Permissions
        If Not UserRights.IsAllowed("supplier", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If MessageBox.Show(String.Format("Are you sure to delete supplier '{0}' account ?", _supplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' The passcode dialog is required only when DashboardForm.ApprovalCode is non-empty.
        ' Cancelling it stops the deletion before any database work.
        If DashboardForm.ApprovalCode <> [String].Empty Then
            Dim pwd As New PasscodeForm()
            If pwd.ShowDialog() <> DialogResult.OK Then
                Return
            End If

        End If

        ' All four commands below run on _connection under this one transaction, so a failure in
        ' any of them can roll back the earlier ones.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

        Dim listsql As [String] = [String].Empty
        ' Deleted = 0 in the WHERE clause means that a repeated delete updates no rows and raises
        ' no error.
        listsql = "UPDATE SupplierRegister SET Deleted = @Deleted, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id and Deleted = 0"
        'update supplier register 
        Using con As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = listsql
                With cmd
                    .Parameters.AddWithValue("@Id", _supplierId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@Status", "INACTIVE")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = System.DateTime.[Now]

                End With

                ' On failure the transaction is rolled back, the connection is closed, the error
                ' is shown and logged, and the method returns before Commit, so none of the four
                ' updates is kept.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exe As [Exception]
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(exe.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 1")
                    Return
                End Try



            End Using

        End Using

        ' With Deleted set on these rows, LoadLedgerData's Deleted = 0 filter hides them from the
        ' ledger.
        listsql = "UPDATE AccountRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        'update account register
        Using con As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = listsql
                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", _supplierId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = System.DateTime.[Now]

                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exe As [Exception]
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(exe.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 2")
                    Return
                End Try


            End Using

        End Using

        ' Adjustment rows for this supplier are soft-deleted inside the same transaction.
        listsql = "UPDATE AccountAdjustments SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        'update adjustment register
        Using con As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = listsql
                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", _supplierId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = System.DateTime.[Now]

                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exe As [Exception]
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(exe.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 3")
                    Return
                End Try


            End Using

        End Using

        ' This is the last of the four updates. The payment rows it marks are excluded by
        ' LoadPaymentGrid's Deleted = 0 filter.
        listsql = "UPDATE PaymentRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        'update payment register
        Using con As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                cmd.Transaction = transaction
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = listsql
                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", _supplierId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = System.DateTime.[Now]

                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch exe As [Exception]
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(exe.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Supplier Dashboard Delete 4")
                    Return
                End Try


            End Using

        End Using

        'Commit all db queries
        transaction.Commit(CommitMode.Immediate)

        ' The shared connection is closed once the commit has succeeded, so later code that opens
        ' it starts from a closed state.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

        ' The flag is set only after the commit, so it is never True after a deletion that failed.
        IsDisabled = True

        MessageBox.Show(String.Format("'{0}' Supplier Account Deleted Successfully!!", _supplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' supplier account deleted successfully", _supplierName), "User", "Supplier Dashboard Delete")

        'Close dashboard
        Me.Close()

    End Sub


    ''' <summary>
    ''' Escape closes this form. When the owner is the supplier search form, that form gets focus
    ''' first. Handled is set so that the key is not processed any further.
    ''' </summary>
    Private Sub HandleEscapeKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.[Escape] Then
            ' The owner is recognised by comparing its Name with a lower-case string, and the
            ' comparison is case-sensitive.
            If Owner IsNot Nothing AndAlso Owner.Name = "frmsearchsupplier" Then
                SupplierSearchForm.Focus()

            End If

            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every entry to the Recent Purchases tab, not only on first load.
    ''' </summary>
    Private Sub RecentPurchasesTab_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles RecentPurchasesTab.Enter
        StartLoadingPurchases()
    End Sub

    ''' <summary>
    ''' Runs on the BackgroundLoadPurchases worker thread. It fetches the supplier's ten newest
    ''' non-deleted purchases, by descending Id, into a new transactiondata table on each run.
    ''' </summary>
    Private Sub LoadRecentPurchases(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _
        BackgroundLoadPurchases.DoWork
        Using connection1 As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand("SELECT TOP 10 PurchaseType, PBillNo, PurchaseDate, SubTotal, CGST, SGST, IGST, ShippingAmt, RoundOff, TotalAmount, Remarks, PurchaseId from ProductPurchases P " _
              & "WHERE Deleted = 0 and SupplierId = @SupplierId Order By Id Desc", connection1)
                command.Parameters.AddWithValue("SupplierId", _supplierId)
                Using da As New SqlCeDataAdapter(command)
                    transactiondata = New DataTable
                    da.Fill(transactiondata)
                End Using
            End Using
        End Using
    End Sub
End Class
