' A loan account screen. It lists loan accounts in CategoryGrid and shows the selected account's
' header details and transaction ledger, with the outstanding balance. Load checks view rights and
' then calls myloanload, which fills the list and binds the first account through mybind. mybind
' reads the header row and calls RefreshLedger, which runs the ledger query on
' BackgroundSearchWorker; RunWorkerCompleted binds the result and computes the balance. Payment,
' top-up, charge and edit dialogs call RefreshLedger again when they return OK. Deletes run inside
' SQL CE transactions, and a close requested while the worker is busy is put off until the worker
' completes.
Imports System.Data.SqlServerCe

Public Class LoanAccountForm

    ''' <summary>
    ''' Read once when the form is constructed; every connection this form opens uses it.
    ''' </summary>
    Dim strcon As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection, used only by mybind and DeleteLoanButton_Click, which open and close it
    ''' themselves; the other methods create their own connection in a Using block.
    ''' </summary>
    Dim connection As New SqlCeConnection(strcon)

    ''' <summary>
    ''' While True, myloanload selects and binds the first account and CategoryGrid_CellMouseLeave
    ''' leaves row colours alone. The first row click clears it, and deleting a loan account sets it
    ''' again so the reload picks the first remaining account.
    ''' </summary>
    Dim PrimaryBind As Boolean = True
    ''' <summary>
    ''' Set by every FormClosing; RunWorkerCompleted uses it to finish a close that was put off
    ''' while the worker ran.
    ''' </summary>
    Dim FormClosingBG As Boolean = False
    ''' <summary>
    ''' True from the start of DoWork until RunWorkerCompleted; CategoryGrid_CellClick skips
    ''' rebinding while it is set.
    ''' </summary>
    Dim LoanTblBg As Boolean = False
    ''' <summary>
    ''' Filled on the worker thread and read on the UI thread in RunWorkerCompleted; DoWork assigns
    ''' a new table each run rather than refilling the old one.
    ''' </summary>
    Dim LoanTblDtBind As DataTable = New DataTable
    ''' <summary>
    ''' Opening balance plus top-ups, as summed from the ledger in RunWorkerCompleted.
    ''' </summary>
    Dim TotalLoanBalance As Decimal = 0.0
    Dim TotalLoanEmiPaid As Decimal = 0.0
    ''' <summary>
    ''' TotalLoanBalance minus TotalLoanEmiPaid, the figure shown in BalanceLabel.
    ''' </summary>
    Dim TotalLoanAvailBalance As Decimal = 0.0

    ''' <summary>
    ''' Holds the LoanAcName column of the selected master row, not its LoanAcId. The ledger query
    ''' and the child forms use it as the account key. mybind does not reset it, so a row whose
    ''' LoanAcName is null keeps the previous account's value.
    ''' </summary>
    Dim LoanAcNameId As String = String.Empty
    Dim LoanAcName As String = String.Empty
    Dim LoanAcBankName As String = String.Empty
    Dim LoanAcNo As String = String.Empty
    ''' <summary>
    ''' Both values come from the last ledger row clicked: the hidden register Id and the TranType
    ''' text. The edit and delete menu items act on them.
    ''' </summary>
    Dim SelectedTranId As String = String.Empty
    Dim SelectedTranType As String = String.Empty
    ''' <summary>
    ''' LoanAcId of the account row last bound or clicked in CategoryGrid.
    ''' </summary>
    Dim selectedGroupaandLoanid As String = String.Empty
    ''' <summary>
    ''' Two columns, LoanAcId and Id. Column 1 (Id) is hidden after binding.
    ''' </summary>
    Dim LoanNames As New DataTable

    Private Sub LoanAccountForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Rights are checked before any data loads; on denial the form closes from inside its own
        ' Load handler.
        If UserRights.IsAllowed("loan_account", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            myloanload()
        End If

    End Sub


    Private Sub AddLoanAccountLabel_Click(sender As System.Object, e As System.EventArgs) Handles AddLoanAccountLabel.Click

        Dim f As New AddLoanAccountForm
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The list is reloaded only when the add dialog returns OK. If PrimaryBind is False by
            ' then, the reload keeps the current account's details instead of jumping to the first
            ' row.
            myloanload()
        End If

    End Sub


    Private Sub myloanload()
        Dim NewTable As New DataTable
        Using conn As New SqlCeConnection(strcon)
            Using cmd As New SqlCeCommand("SELECT LoanAcId, Id from LoanAccountMaster Order By Id ASC", conn)

                Using DataAdapterCategory As New SqlCeDataAdapter(cmd)
                    ' A new table on each call, so a reload after an add or delete replaces the
                    ' grid's source outright.
                    LoanNames = New DataTable

                    DataAdapterCategory.Fill(LoanNames)
                End Using

            End Using

        End Using

        ' With no accounts, every account-specific control is hidden and the method returns before
        ' Rows(0) is read, since that row would not exist.
        If LoanNames.Rows.Count <= 0 Then
            AddPaymentButton.Visible = False
            LoanTopUpLink.Visible = False
            ActionPanel.Visible = False
            AddChargesLink.Visible = False
            LoanTopUpLink.Visible = False
            AccountNumberLabel.Visible = False
            BalanceLabel.Visible = False
            LoanNameLabel.Visible = False
            LendingBankLabel.Visible = False
            LoanLedgerGroup.Visible = False
            NoLoanMessage.Visible = True
            Exit Sub
        Else
            AddPaymentButton.Visible = True
            LoanTopUpLink.Visible = True
            ActionPanel.Visible = True
            AddChargesLink.Visible = True
            LoanTopUpLink.Visible = True
            AccountNumberLabel.Visible = True
            BalanceLabel.Visible = True
            LoanNameLabel.Visible = True
            LendingBankLabel.Visible = True
            LoanLedgerGroup.Visible = True
            NoLoanMessage.Visible = False
        End If

        CategoryGrid.RowTemplate.Height = 40
        CategoryGrid.DataSource = LoanNames
        ' Hides the Id column, leaving LoanAcId as the only visible column.
        CategoryGrid.Columns(1).Visible = False


        ' Auto-selection runs only on the first load and after an account deletion.
        If PrimaryBind = True Then
            ' Grey marks the auto-selected row, because DataBindingComplete clears the grid's own
            ' selection highlight.
            CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
            CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)

            selectedGroupaandLoanid = CategoryGrid.Rows(0).Cells(0).Value.ToString()
            mybind(selectedGroupaandLoanid)

        End If
    End Sub

    Private Sub CategoryGrid_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim Xpos As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim Ypos As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim myloc As System.Drawing.Point = New System.Drawing.Point(Xpos, Ypos)
            ' Column 0 is LoanAcId, the key mybind looks up in LoanAccountMaster.
            selectedGroupaandLoanid = CategoryGrid.Rows(e.RowIndex).Cells(0).Value.ToString()
            ' While a ledger load is running, the click updates selectedGroupaandLoanid but does
            ' not rebind. This avoids RefreshLedger's busy message, but the panel keeps showing
            ' the earlier account.
            If LoanTblBg = False Then
                mybind(selectedGroupaandLoanid)
            End If
            PrimaryBind = False
        End If
    End Sub

    Private Sub CategoryGrid_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        ' Clears the default selection so the first row does not look selected before the user
        ' picks one.
        CategoryGrid.ClearSelection()
    End Sub

    Private Sub CategoryGrid_CellMouseEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    Private Sub CategoryGrid_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        ' After the first click, any row the pointer leaves turns white on blue. Nothing resets
        ' that style, so every row hovered over stays coloured.
        If PrimaryBind = False AndAlso e.RowIndex >= 0 Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub mybind(ByVal iddd As String)
        ' Totals reset before the lookup; the real figures only come from RunWorkerCompleted.
        TotalLoanBalance = 0.0
        TotalLoanEmiPaid = 0.0
        TotalLoanAvailBalance = 0.0
        ' Opened here and closed after the reader is read, before the background ledger load
        ' starts.
        connection.Open()
        Dim mycmd As String = "Select * from LoanAccountMaster where LoanAcId = @Id"
        Dim cmdd As New SqlCeCommand(mycmd, connection)
        cmdd.Parameters.AddWithValue("Id", iddd)

        Dim readd As SqlCeDataReader = cmdd.ExecuteReader
        ' If no master row matches, the labels and stored fields keep the previous account's
        ' values.
        If readd.Read Then
            ' A null account name leaves the label and both name fields as they were; the bank and
            ' account number below are blanked instead when null.
            If readd("LoanAcName") IsNot DBNull.Value Then
                LoanNameLabel.Text = "Loan Account : " & readd("LoanAcName").ToString()
                LoanAcNameId = readd("LoanAcName").ToString()
                LoanAcName = LoanAcNameId
            End If

            If readd("LendingBank") IsNot DBNull.Value Then
                LendingBankLabel.Text = "Lending Bank : " & readd("LendingBank").ToString()
                LoanAcBankName = readd("LendingBank").ToString()
            Else
                LendingBankLabel.Text = ""
                LoanAcBankName = ""
            End If

            If readd("LendingAcNo") IsNot DBNull.Value Then
                AccountNumberLabel.Text = "Account No. : " & readd("LendingAcNo").ToString()
                LoanAcNo = readd("LendingAcNo").ToString()
            Else
                AccountNumberLabel.Text = ""
                LoanAcNo = ""
            End If

        End If
        readd.Close()
        connection.Close()
        ' Placeholder until RunWorkerCompleted writes the real balance.
        BalanceLabel.Text = Defaults.CurrencySymbol + " 0.00"
        Me.Text = "Loan Account - " + LoanAcNameId
        ' The ledger is loaded asynchronously, so this method returns before the grid and balance
        ' are filled.
        RefreshLedger()

    End Sub

    Public Sub RefreshLedger()
        ' Only one ledger load runs at a time. A request made while one is running shows a warning
        ' and loads nothing, so the caller's change appears only on a later refresh.
        If BackgroundSearchWorker.IsBusy <> True Then
            ' The loading image stays visible and the grid hidden until RunWorkerCompleted decides
            ' which one to show.
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            LedgerGrid.Visible = False
            BackgroundSearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BackgroundSearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearchWorker.DoWork
        ' Runs on the worker thread. It touches no controls and opens its own connection instead
        ' of the shared one.
        LoanTblBg = True
        Dim SQLQuery As String = String.Empty

        SQLQuery = "SELECT TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, Id from LoanAcRegister WHERE LoanAcId = @Id ORDER BY TranDate ASC"

        Using conn As New SqlCeConnection(strcon)
            Using cmd As New SqlCeCommand(SQLQuery, conn)
                ' Reads LoanAcNameId when the worker runs, so it loads whichever account mybind
                ' last stored.
                cmd.Parameters.AddWithValue("Id", LoanAcNameId)
                Using DataAdapterCategory As New SqlCeDataAdapter(cmd)
                    LoanTblDtBind = New DataTable
                    DataAdapterCategory.Fill(LoanTblDtBind)
                End Using

            End Using

        End Using
    End Sub


    Private Sub BackgroundSearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearchWorker.RunWorkerCompleted
        LoanTblBg = False
        ' FormClosing cancelled the earlier close because the worker was busy, so the close is
        ' finished here. That Close runs FormClosing again, which now finds the worker idle and
        ' lets the form close.
        If FormClosingBG = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            FormClosingBG = False
            Exit Sub
        End If

        LoadingPictureBox.Visible = False
        ' An empty result shows the no-records image in place of the grid.
        If LoanTblDtBind.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            LedgerGrid.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            LedgerGrid.Visible = True
        End If

        ' Columns 2 to 4 are PrincipalAmt, InterestAmt and TotalAmt, formatted with en-IN digit
        ' grouping.
        LedgerGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        LedgerGrid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        LedgerGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        LedgerGrid.RowTemplate.Height = 30
        ' The grid binds to a copy, so the next DoWork run cannot alter the table the grid is
        ' showing.
        LedgerGrid.DataSource = LoanTblDtBind.Copy
        LedgerGrid.ClearSelection()
        LedgerGrid.PerformLayout()
        ' Column 5 is the register Id. It is hidden from view, but LedgerGrid_CellClick still
        ' reads it.
        LedgerGrid.Columns(5).Visible = False

        ' Compute returns DBNull when no row matches, hence the "0" fallback. IIf evaluates both
        ' branches, so each Compute runs twice. Example: Opening Balance 100000 plus Loan Top Up
        ' 20000 gives 120000.
        TotalLoanBalance = CDec(IIf(IsDBNull(LoanTblDtBind.Compute("SUM(TotalAmt)", "TranType = 'Opening Balance' or TranType = 'Loan Top Up'")) = True, "0", LoanTblDtBind.Compute("SUM(TotalAmt)", "TranType = 'Opening Balance' or TranType = 'Loan Top Up'")))

        ' Example: three EMI Paid rows of 5000 give 15000, so the balance is 120000 - 15000 =
        ' 105000, shown as "1,05,000.00" under en-IN. Processing fees and charges are left out of
        ' both sums.
        TotalLoanEmiPaid = CDec(IIf(IsDBNull(LoanTblDtBind.Compute("SUM(TotalAmt)", "TranType = 'EMI Paid'")) = True, "0", LoanTblDtBind.Compute("SUM(TotalAmt)", "TranType = 'EMI Paid'")))

        TotalLoanAvailBalance = TotalLoanBalance - TotalLoanEmiPaid
        BalanceLabel.Text = "Balance : " + Defaults.CurrencySymbol + " " + TotalLoanAvailBalance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub LoanTopUpLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LoanTopUpLink.LinkClicked
        ' The top-up form receives the account key and name; the ledger reloads only if it returns
        ' OK.
        Dim f1 As TopUpForm = New TopUpForm With {._loanAccountId = LoanAcNameId, ._loanAccountName = LoanAcName}
        If f1.ShowDialog() = DialogResult.OK Then
            RefreshLedger()
        End If
    End Sub

    Private Sub AddChargesLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddChargesLink.LinkClicked
        Dim f2 As LoanChargeForm = New LoanChargeForm With {.LoanAccountNo = LoanAcNameId, .LoanAccountName = LoanAcName}
        If f2.ShowDialog() = DialogResult.OK Then
            RefreshLedger()
        End If
    End Sub

    Private Sub AddPaymentButton_Click(sender As System.Object, e As System.EventArgs) Handles AddPaymentButton.Click
        Dim f As New LoanPaymentForm With {._loanAccountCode = LoanAcNameId, ._loanAccountTitle = LoanAcName}
        If f.ShowDialog() = DialogResult.OK Then
            RefreshLedger()
        End If
    End Sub

    Private Sub LedgerGrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LedgerGrid.CellClick

        If e.RowIndex >= 0 Then

            Dim Xpos As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim Ypos As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim myloc As System.Drawing.Point = New System.Drawing.Point(Xpos, Ypos)
            ' Cell 5 is the hidden register Id and cell 1 is TranType; the context menu items read
            ' both values later.
            SelectedTranId = LedgerGrid.Rows(e.RowIndex).Cells(5).Value.ToString()
            SelectedTranType = LedgerGrid.Rows(e.RowIndex).Cells(1).Value.ToString()
            ' A click on column 0 (TranDate) records the row but opens no menu.
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, myloc)
            End If
        End If


    End Sub

    Private Sub EditMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditMenuItem.Click
        ' Opening Balance and Processing Fee rows are read-only. EMI Paid and Loan Top Up open
        ' their own forms in edit mode with the register Id, and every other type opens as a
        ' charge.
        Select Case SelectedTranType
            Case "Opening Balance"
                MessageBox.Show("This transaction cannot be edited!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Case "Processing Fee"
                MessageBox.Show("This transaction cannot be edited!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Case "EMI Paid"
                Dim f As New LoanPaymentForm With {._loanAccountCode = LoanAcNameId, ._loanAccountTitle = LoanAcName, ._loanId = SelectedTranId}
                If f.ShowDialog() = DialogResult.OK Then
                    RefreshLedger()
                End If
            Case "Loan Top Up"
                Dim f As New TopUpForm With {._loanAccountId = LoanAcNameId, ._loanAccountName = LoanAcName, ._recordId = SelectedTranId}
                If f.ShowDialog() = DialogResult.OK Then
                    RefreshLedger()
                End If
            Case Else
                Dim f As New LoanChargeForm With {.LoanAccountNo = LoanAcNameId, .LoanAccountName = LoanAcName, .LoanId = SelectedTranId}
                If f.ShowDialog() = DialogResult.OK Then
                    RefreshLedger()
                End If
        End Select
    End Sub

    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        ' Protected types are refused before the Delete right is checked, so those rows are
        ' blocked even for users who hold it.
        Select Case SelectedTranType
            Case "Opening Balance"
                MessageBox.Show("This transaction cannot be deleted!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Case "Processing Fee"
                MessageBox.Show("This transaction cannot be deleted!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
        End Select
        If UserRights.IsAllowed("loan_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The confirmation defaults to No, so pressing Enter does not delete.
        If MessageBox.Show("Are you sure to delete selected '" + SelectedTranType + "' transaction of this loan account?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The passcode is asked for only when the session has an approval code. Cancelling it
        ' aborts the delete.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim ff As New PasscodeForm
            If ff.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
        End If

        Dim SQLQuery As String = String.Empty

        ' Removes a single register row by its Id; the account row and other transactions stay.
        SQLQuery = "Delete From LoanAcRegister WHERE Id = @Id"
        Using conn As New SqlCeConnection(strcon)
            conn.Open()
            ' CommitMode.Immediate flushes the commit to the database file before Commit returns.
            Dim Transaction As SqlCeTransaction = conn.BeginTransaction()
            Using command As New SqlCeCommand()
                command.Transaction = Transaction
                command.Connection = conn
                command.CommandType = CommandType.Text
                command.CommandText = SQLQuery
                command.Parameters.AddWithValue("@Id", SelectedTranId)
                Try
                    command.ExecuteNonQuery()
                    Transaction.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show("Selected '" + SelectedTranType + "' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent("Selected '" + SelectedTranType + "' deleted successfully", "User", "Loan Item Delete")
                    ' The ledger and balance are reloaded only after a successful commit.
                    RefreshLedger()
                Catch ex As Exception
                    Try

                        ' If the rollback itself fails, that failure is logged and reported and
                        ' the method returns without logging the original error.
                        Transaction.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Loan Item Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub


                    End Try
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Loan Item Delete")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub


    Private Sub DeleteLoanButton_Click(sender As System.Object, e As System.EventArgs) Handles DeleteLoanButton.Click

        If UserRights.IsAllowed("loan_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The prompt names the lending bank, not the account name used as the delete key.
        If MessageBox.Show("Are you sure to delete loan account '" + LoanAcBankName + "' and it all entries" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim ff As New PasscodeForm
            If ff.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Else
                Exit Sub
            End If
        End If

        ' Uses the shared connection. Both deletes run in one transaction, so a failure in the
        ' second rolls back the master delete as well.
        connection.Open()
        Dim Transaction As SqlCeTransaction = connection.BeginTransaction()
        Dim SQLQuery As String = String.Empty

        SQLQuery = "Delete from LoanAccountMaster WHERE LoanAcId = @Id"
        Using command As New SqlCeCommand()
            command.Transaction = Transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = SQLQuery
            ' LoanAcName holds the same value as LoanAcNameId (both are set together in mybind),
            ' so this key matches the one the ledger query uses.
            command.Parameters.AddWithValue("@Id", LoanAcName)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    Transaction.Rollback()

                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "LDel 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "LDel 1 Save")
                Exit Sub
            End Try
        End Using

        SQLQuery = "Delete from LoanAcRegister WHERE LoanAcId = @Id"
        Using command As New SqlCeCommand()
            command.Transaction = Transaction
            command.Connection = connection
            command.CommandType = CommandType.Text
            command.CommandText = SQLQuery
            command.Parameters.AddWithValue("@Id", LoanAcName)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    Transaction.Rollback()

                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "LDel 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "LDel 2 Save")
                Exit Sub
            End Try
        End Using

        ' Commits only after both the master row and all its register rows have been deleted.
        Transaction.Commit(CommitMode.Immediate)

        If connection.State = ConnectionState.Open Then
            connection.Close()
        End If
        MessageBox.Show("Loan Account '" + LoanAcBankName + "' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Resetting PrimaryBind makes the reload select the first remaining account, or show the
        ' empty state when none remain.
        PrimaryBind = True
        myloanload()
    End Sub

    Private Sub ReminderButton_Click(sender As System.Object, e As System.EventArgs) Handles ReminderButton.Click
        Dim f As New ReminderForm
        f.ShowDialog()
    End Sub

    Private Sub CalculatorButton_Click(sender As System.Object, e As System.EventArgs) Handles CalculatorButton.Click
        ' Starts the Windows calculator by executable name through the shell search path.
        Process.Start("calc.exe")
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Flagged on every close attempt so RunWorkerCompleted can tell a close is pending.
        FormClosingBG = True
        ' While a ledger load is running, the close is cancelled and the form disabled. DoWork
        ' never checks for cancellation, so the close waits for the query to finish, and
        ' RunWorkerCompleted then closes the form.
        If BackgroundSearchWorker.IsBusy = True Then
            BackgroundSearchWorker.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub

End Class
