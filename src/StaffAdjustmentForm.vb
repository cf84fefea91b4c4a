' Records debit or credit adjustments against the staff account open in StaffAccountForm, and lets
' the user edit or delete earlier ones. On load the form checks rights and takes the staff ID from
' StaffAccountForm. It then starts a BackgroundWorker that fills the shared table dt, and the
' completion handler binds that table to the grid. Saving and deleting each run two statements in
' one transaction on the shared dbconn, and the AccountAdjustments row is linked to its
' AccountRegister row through the new Id, which is stored as TranId with TranType "Adjustments".
' When the form closes, it compares the amount and remarks with a snapshot taken at load, and it
' puts the close off while the worker is still running.
Imports System.Text
Imports System.Data.SqlServerCe

''' <summary>
''' Adds debit or credit adjustments to the staff account open in StaffAccountForm. Each
''' adjustment is written as a row in AccountAdjustments plus a matching AccountRegister row, and
''' past adjustments can be edited or deleted.
''' </summary>
Public Class StaffAdjustmentForm
    ''' <summary>
    ''' Connection string used both by the worker's own connection and by dbconn.
    ''' </summary>
    Dim connstr As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' Shared connection for save and delete. Each of those opens it, runs its transaction and
    ''' closes it again, so it is closed between operations.
    ''' </summary>
    Dim dbconn As New SqlCeConnection(connstr)
    ''' <summary>
    ''' Replaced with a new table on every load. The worker thread fills it and the completion
    ''' handler reads it on the UI thread.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Staff ID copied from StaffAccountForm at load and used as AccountId in every query.
    ''' </summary>
    Dim empid As String

    ''' <summary>
    ''' Baseline of amount plus remarks taken at load. It is compared with strBuilderBakCheck when
    ''' the form is closing.
    ''' </summary>
    Dim strBuilderCheck As New StringBuilder
    Dim strBuilderBakCheck As New StringBuilder
    ''' <summary>
    ''' Set when the user closes the form while the worker is running, so that the completion
    ''' handler finishes the close.
    ''' </summary>
    Dim closingRequested As Boolean = False
    ''' <summary>
    ''' Id of the grid row clicked last. The Edit and Delete menu items act on it.
    ''' </summary>
    Dim tempSelId As String = String.Empty

    Private Sub frmstaffacadjust_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user with the global_date_lock View right gets a disabled picker, and its current
        ' value is used unedited as the adjustment date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        ' Without the View right the form shows the denial and closes before any data is loaded.
        If UserRights.IsAllowed("staff_account_adj", "View") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' The form needs a staff account already open in StaffAccountForm. Without one it
        ' closes without a message.
        If StaffAccountForm.StaffId = String.Empty Then
            Me.Close()
            Exit Sub
        End If
        CurrencyLabel.Text = Defaults.CurrencySymbol

        empid = StaffAccountForm.StaffId
        Me.Text = StaffAccountForm.StaffName & " (ID : " & StaffAccountForm.StaffId & ") - Staff Account Adjustment"

        ' Loading runs in the background, and the grid stays hidden behind LoadingImage until the
        ' completion handler runs.
        RefreshGrid()

        ' The baseline is taken here, before any user input. Any text typed into either box later
        ' makes Closing ask before it discards the data.
        GenerateList()

        ReverseRadio.Focus()
    End Sub

    ''' <summary>
    ''' Appends without clearing, so it gives a correct baseline only when it runs once per form
    ''' instance. GenerateListBack clears its builder first and so can run on every close attempt.
    ''' </summary>
    Private Sub GenerateList()
        strBuilderCheck.Append(Trim(AmountBox.Text))
        strBuilderCheck.Append(Trim(RemarksBox.Text))
    End Sub

    Private Sub GenerateListBack()
        strBuilderBakCheck.Clear()
        strBuilderBakCheck.Append(Trim(AmountBox.Text))
        strBuilderBakCheck.Append(Trim(RemarksBox.Text))
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it uses its own connection instead of dbconn and touches no
    ''' controls. Rows come newest first, and rows flagged Deleted are left out.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Using connection As New SqlCeConnection(connstr)
            Using command As New SqlCeCommand("SELECT AdjType, AdjAmt, AdjDate, Remarks, Id from AccountAdjustments WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 Order BY Id DESC", connection)
                With command.Parameters
                    .AddWithValue("@AccountType", "EMPLOYEE")
                    .AddWithValue("@AccountId", empid)
                End With

                Using adapter As New SqlCeDataAdapter(command)
                    ' A fresh table is made on each run, so the table the grid currently shows is
                    ' not changed while it is on screen.
                    dt = New DataTable
                    adapter.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' A close was put off in FormClosing and is tried again now that the worker has finished.
        ' The Closed handler disposes the form, so once Close succeeds the grid code below must be
        ' skipped.
        If closingRequested Then
            Me.Enabled = True
            Me.Close()
            closingRequested = False
            ' If the close is cancelled again, for example when the discard prompt is answered No,
            ' the form stays open and the grid is bound as usual.
            If Me.IsDisposed Then Exit Sub
        End If

        LoadingImage.Visible = False
        ' An empty result shows NoRecordsImage in place of the grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            AdjustmentGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            AdjustmentGrid.Visible = True
        End If
        ' Column 2 is AdjDate in the SELECT order (AdjType, AdjAmt, AdjDate, Remarks, Id), and its
        ' values are formatted with the en-IN culture.
        AdjustmentGrid.Columns(2).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        AdjustmentGrid.RowTemplate.Height = 35

        AdjustmentGrid.DataSource = dt
        AdjustmentGrid.ClearSelection()

        ' Column 4 is the Id. It is hidden, but the click handlers read it from Cells(4), so the
        ' column order in the SELECT must stay as it is.
        AdjustmentGrid.Columns(4).Visible = False


    End Sub

    Public Sub RefreshGrid()
        ' Only one load can run at a time. A request made while the worker is busy is dropped with
        ' a warning and is not queued.
        If LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            AdjustmentGrid.Visible = False
            ' Start the asynchronous operation.
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Checks run in this order: account enabled, Add right, amount not empty, then an optional
        ' confirmation. Any failure exits before the database is touched.
        If StaffAccountForm.AccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If UserRights.IsAllowed("staff_account_adj", "Add") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Only emptiness is checked here. AmountBox.KeyPress limits which keys can be typed.
        If Trim(AmountBox.Text) = "" Then
            ErrorAmtIcon.Visible = True
            ' ConfirmActions controls both this message and the confirmation below. When it is
            ' off, the error icon and the focus change are the only feedback.
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Adjustment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            AmountBox.Focus()
            Exit Sub
        Else
            ErrorAmtIcon.Visible = False
        End If

        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to save account adjustment entry for staff?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If


        Dim doctype As String = "EMPLOYEE"
        Dim docid As String = empid
        Dim entry_type As String = String.Empty
        ' The amount goes to the database as a string parameter, not as a number.
        Dim amt As String = Trim(AmountBox.Text)
        Dim remark As String = Trim(RemarksBox.Text)
        ' ReverseRadio is the debit choice: whenever CreditNoteRadio is not checked, the entry is
        ' saved as "Debit Amount".
        If CreditNoteRadio.Checked = True Then
            entry_type = "Credit Amount"
        Else
            entry_type = "Debit Amount"
        End If

        ' Both inserts share one transaction, so either both rows are kept or a rollback drops the
        ' first one too.
        dbconn.Open()
        Dim tblid As Integer
        Dim transaction As SqlCeTransaction = dbconn.BeginTransaction()
        Dim query As String = String.Empty
        query += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
        query += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

        Using command2 As New SqlCeCommand()
            command2.Transaction = transaction
            command2.Connection = dbconn
            command2.CommandType = CommandType.Text
            command2.CommandText = query

            With command2.Parameters
                .AddWithValue("@AccountType", doctype)
                .AddWithValue("@AccountId", docid)
                .AddWithValue("@AdjType", entry_type)
                .AddWithValue("@AdjAmt", amt)
                ' Only the date part of the picker value is stored, while CreatedOn keeps the full
                ' current time.
                .Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .AddWithValue("@Remarks", remark)
                .AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                command2.ExecuteNonQuery()
                ' @@IDENTITY on the same connection returns the Id just generated for the
                ' AccountAdjustments row. That Id becomes TranId in the register row, and delete
                ' later uses it to find that row.
                command2.CommandText = "Select @@IDENTITY"
                tblid = Convert.ToInt32(command2.ExecuteScalar())
            Catch ex As Exception
                Try
                    ' On failure the transaction is rolled back and the connection is closed
                    ' before the message is shown. Only the first 250 characters of the exception
                    ' text are logged.
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Staff Adjustment RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If dbconn.State = ConnectionState.Open Then
                    dbconn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Adjustment Save")
                Exit Sub
            End Try
        End Using

        query = String.Empty

        ' The two queries differ only in the amount column. A credit writes CrAmt and a debit
        ' writes DrAmt, and the other column is not named in the INSERT.
        If CreditNoteRadio.Checked = True Then
            query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        Else
            query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        End If


        Using command2 As New SqlCeCommand()
            With command2
                .Transaction = transaction
                .Connection = dbconn
                .CommandType = CommandType.Text
                .CommandText = query
            End With

            With command2.Parameters
                .AddWithValue("@AccountType", doctype)
                .AddWithValue("@AccountId", docid)
                .Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                ' The description repeats the entry type text, for example "Credit Amount".
                .AddWithValue("@Description", entry_type)
                If CreditNoteRadio.Checked = True Then
                    .AddWithValue("@CrAmt", amt)
                    .AddWithValue("@DrAmt", DBNull.Value)
                Else
                    .AddWithValue("@DrAmt", amt)
                    .AddWithValue("@CrAmt", DBNull.Value)
                End If
                .AddWithValue("@TranType", "Adjustments")
                ' Example: if the adjustment row got Id 42, the register row gets TranId "42" and
                ' TranType "Adjustments".
                .AddWithValue("@TranId", tblid.ToString)
                .AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                command2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' This rollback also undoes the AccountAdjustments insert made by the first
                    ' command.
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Staff Adjustment 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If dbconn.State = ConnectionState.Open Then
                    dbconn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Adjustment 2 Save")
                Exit Sub
            End Try
        End Using

        ' Immediate mode flushes the committed changes to the database file before the call
        ' returns.
        transaction.Commit(CommitMode.Immediate)

        If dbconn.State = ConnectionState.Open Then
            dbconn.Close()
        End If

        ' The fields go back to debit with an empty amount and remarks. Then this grid and
        ' StaffAccountForm's details and grid reload, so the new entry shows in both places.
        ResetData()
        RefreshGrid()

        StaffAccountForm.ReloadAccountDetails()
        StaffAccountForm.LoadGrid()
        ' Tells StaffAccountForm that account data changed while this form was open.
        StaffAccountForm.HasChanges = True
        MessageBox.Show(String.Format("'{0}' Added Successfully", entry_type), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' added successfully", entry_type), "User", "Staff Adjustment Save")
    End Sub

    Private Sub ResetData()
        ' Debit is the default type after each save.
        ReverseRadio.Checked = True
        AmountBox.Text = ""
        RemarksBox.Text = ""
        ReverseRadio.Focus()
    End Sub

    Private Sub rbreverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReverseRadio.CheckedChanged
        ' The hint text follows whichever radio becomes checked, and the uncheck event of the
        ' other radio changes nothing.
        If ReverseRadio.Checked Then
            TypeHintLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the staff account will be in debit by 100."
        End If
    End Sub

    Private Sub rbcreditnote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteRadio.CheckedChanged
        If CreditNoteRadio.Checked Then
            TypeHintLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the staff account will be in credit by 100."
        End If
    End Sub

    Private Sub txtamt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AmountBox.KeyPress
        ' Allows digits, control keys such as Backspace and a decimal point. The checks below then
        ' limit input to one point and at most two digits after it.
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." Then
        Else
            e.Handled = True
            Exit Sub
        End If
        ' A second decimal point is refused.
        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Example: with "12.50" the point is at index 2 and 5 − 2 = 3. A digit typed with the
        ' caret after the point is refused, while one typed before the point still gives "112.50".
        If AmountBox.Text.Contains(".") AndAlso _
                Char.IsNumber(e.KeyChar) AndAlso _
                    AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") AndAlso _
                        AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmstaffacadjust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape returns focus to StaffAccountForm and then closes this form, so the closing
        ' checks still run.
        If e.KeyCode = Keys.Escape Then
            StaffAccountForm.Focus()
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        ' Ctrl+S goes through SaveButton, so every save check still applies.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.PageDown Then
            AdjustmentGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub frmstaffacadjust_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' A snapshot is taken now and compared with the baseline from load. Any difference in
        ' amount or remarks brings up a prompt, and answering No cancels the close.
        GenerateListBack()
        If AppUtilities.AreStringBuildersDifferent(strBuilderCheck, strBuilderBakCheck) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        ' While the worker is running, dt is left in place because the completion handler still
        ' reads it. FormClosing puts the close off in that case.
        If LoadWorker.IsBusy Then Exit Sub
        dt = Nothing

        strBuilderBakCheck = Nothing
        strBuilderCheck = Nothing
    End Sub

    Private Sub frmstaffacadjust_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Disposes the form once it has closed. This is why the completion handler checks
        ' IsDisposed.
        MyBase.Dispose()
    End Sub

    Private Sub ReverseRadio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ReverseRadio.KeyDown
        ' The Enter key moves from the debit radio to the amount box, from the amount box to
        ' remarks, and from remarks it triggers save.
        If e.KeyCode = Keys.Enter Then
            AmountBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtamt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AmountBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RemarksBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtremarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RemarksBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmstaffacadjust_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While the worker runs, the close is cancelled and the form is disabled. The completion
        ' handler re-enables the form and calls Close again because closingRequested is set.
        If LoadWorker.IsBusy Then
            closingRequested = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AdjustmentGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a form-relative point by subtracting the form's
            ' location and fixed offsets, so the row menu opens near the pointer.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim loc As Point = New Point(x, y)
            RowMenu.Show(Me, loc)
            ' The Id is stored after the menu is shown, and the Edit and Delete menu items act on
            ' it.
            tempSelId = AdjustmentGrid.Rows(e.RowIndex).Cells(4).Value.ToString
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AdjustmentGrid.CellDoubleClick
        ' The detail form finds its row through DashboardForm.DocumentNumber. A second open is
        ' skipped while it is visible.
        If e.RowIndex >= 0 AndAlso StaffAdjustmentEditForm.Visible = False Then
            DashboardForm.DocumentNumber = AdjustmentGrid.Rows(e.RowIndex).Cells(4).Value.ToString
            StaffAdjustmentEditForm.Show(Me)
        End If
    End Sub

    Private Sub ToolStripMenuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        ' Edit uses tempSelId from the last single click, while the double-click handler sets
        ' DocumentNumber from its own row.
        If StaffAdjustmentEditForm.Visible = False Then
            DashboardForm.DocumentNumber = tempSelId
            StaffAdjustmentEditForm.Show(Me)
        End If
    End Sub

    Private Sub ToolStripMenuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        ' Checks run in this order: account enabled, Delete right, a confirmation that defaults to
        ' No, then the passcode dialog when an approval code is set.
        If StaffAccountForm.AccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If UserRights.IsAllowed("staff_account_adj", "Delete") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to delete selected adjustment entry?" & System.Environment.NewLine & System.Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' A non-empty ApprovalCode requires PasscodeForm to return OK, and cancelling that dialog
        ' stops the delete.
        If DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() = DialogResult.OK Then
            Else
                Exit Sub
            End If
        End If


        dbconn.Open()
        Dim transaction As SqlCeTransaction = dbconn.BeginTransaction()

        Dim query As String = String.Empty

        ' The row is removed outright rather than flagged Deleted, in the same transaction as the
        ' register delete.
        query = "Delete from AccountAdjustments WHERE Id = @Id"

        Using command2 As New SqlCeCommand()
            command2.Transaction = transaction
            command2.Connection = dbconn
            command2.CommandType = CommandType.Text
            command2.CommandText = query

            With command2.Parameters
                .AddWithValue("@Id", tempSelId)
            End With
            Try
                command2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Staff Adj Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If dbconn.State = ConnectionState.Open Then
                    dbconn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Adj Del")
                Exit Sub
            End Try
        End Using

        query = String.Empty
        ' Matches the register row written at save, which holds the adjustment Id as TranId with
        ' TranType "Adjustments".
        query = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType"

        Using command2 As New SqlCeCommand()
            command2.Transaction = transaction
            command2.Connection = dbconn
            command2.CommandType = CommandType.Text
            command2.CommandText = query

            With command2.Parameters
                .AddWithValue("@TranType", "Adjustments")
                .AddWithValue("@TranId", tempSelId)
            End With

            Try
                command2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' This rollback restores the AccountAdjustments row removed by the first
                    ' command.
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Staff Adj Del 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If dbconn.State = ConnectionState.Open Then
                    dbconn.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Adj Del 2")
                Exit Sub
            End Try
        End Using

        transaction.Commit(CommitMode.Immediate)

        If dbconn.State = ConnectionState.Open Then
            dbconn.Close()
        End If

        ' StaffAccountForm is flagged and reloaded so that its balance and grid drop the deleted
        ' entry.
        StaffAccountForm.HasChanges = True
        MessageBox.Show(String.Format("Selected Adjustment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' adjustment deleted successfully in '{1}' staff account", tempSelId, StaffAccountForm.StaffName), "User", "Staff Adj Delete")

        StaffAccountForm.ReloadAccountDetails()
        StaffAccountForm.LoadGrid()


        RefreshGrid()

    End Sub

    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' The picker swallows Home, End, Up and Down, so these keys do not change the date.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
