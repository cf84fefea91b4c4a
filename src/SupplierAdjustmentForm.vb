' Lets a user record, list, edit and delete manual debit or credit adjustments for the supplier
' currently chosen on AccountsForm. On load the form copies that supplier's id into acid. It then
' starts a BackgroundWorker that reads the supplier's non-deleted AccountAdjustments rows into dt,
' and binds them to RecentGrid when the worker completes. Saving writes one AccountAdjustments row
' and a matching AccountRegister row in a single transaction, linked by storing the new adjustment
' Id as TranId; deleting removes both rows through that same Id. After either change the grid is
' reloaded and AccountsForm is asked to refresh its ledger and balance.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Text

Public Class SupplierAdjustmentForm

    Dim ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by save and delete, which each open it and close it again; the background loader
    ''' opens its own connection instead, so the two never share connection state.
    ''' </summary>
    Dim con As New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' Replaced with a new table on every background load and bound to RecentGrid when that load
    ''' completes.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Supplier id captured at load; it filters the load query and is written as AccountId on every
    ''' insert.
    ''' </summary>
    Private acid As String
    ''' <summary>
    ''' Snapshot of the trimmed amount and remarks taken once at load; the closing handler compares
    ''' it with strBuildercompare to detect unsaved input.
    ''' </summary>
    Dim strBuilder As New StringBuilder
    Dim strBuildercompare As New StringBuilder
    ''' <summary>
    ''' Set when a close is requested while the loader is still running, so RunWorkerCompleted knows
    ''' to finish that close instead of showing the grid.
    ''' </summary>
    Dim IsFormClosing As Boolean = False
    ''' <summary>
    ''' Id of the last row clicked in the grid (hidden column 4), read later by the Edit and Delete
    ''' menu items.
    ''' </summary>
    Private rowIdAlertS As String = String.Empty

    Private Sub SupplierAdjustmentForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'CHECK FOR DATE LOCK AND VIEW RIGHTS
        If UserRights.IsAllowed("global_date_lock", "View") Then
            ' Users whose rights include the global date lock cannot pick another adjustment date,
            ' so saves use whatever value the picker already holds.
            DatePicker.Enabled = False
        End If

        If UserRights.IsAllowed("supplier_account_adj", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Without view rights the form closes before acid is set or any data is loaded.
            Me.Close()
            Exit Sub
        End If

        SignLabel.Text = Defaults.CurrencySymbol

        'CLOSE IF NO SUPPLIER IS SELECTED
        If AccountsForm._supplierId = String.Empty Then
            Me.Close()
            Exit Sub
        End If

        ' Must be assigned before LoadAdjustments, because the worker's query reads acid.
        acid = AccountsForm._supplierId

        Me.Text = AccountsForm._supplierName & " (ID : " & AccountsForm._supplierId & ") - Supplier Account Adjustments"

        'CALL THE METHOD TO GET DATA INTO A DATATABLE FOR TAKING CARE OF GRID
        LoadAdjustments()

        'TRAP INITIAL VALUES IN A STRING BUILDER---changes
        NewInsertedValues()

        'FOCUS ON FIRST RADIO BUTTON 
        DebitRadio.Focus()
    End Sub

    ''' <summary>
    ''' The two values are appended with no separator, so only the combined text is compared later;
    ''' for example amount 250 and remarks Freight give 250Freight.
    ''' </summary>
    Private Sub NewInsertedValues()
        strBuilder.Append(Trim(AmountTextBox.Text))
        strBuilder.Append(Trim(RemarksTextBox.Text))
    End Sub

    ''' <summary>
    ''' Clearing first matters because Closing can run more than once when the user cancels a close,
    ''' and appending again would make the texts never match.
    ''' </summary>
    Private Sub newvalues()

        'TRAP CHANGES AFTER USER CHANGES IN FORM INPUTS---changes()
        strBuildercompare.Clear()
        strBuildercompare.Append(Trim(AmountTextBox.Text))
        strBuildercompare.Append(Trim(RemarksTextBox.Text))

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls, only the dt field. RunWorkerCompleted
    ''' does the UI work afterwards.
    ''' </summary>
    Private Sub BackgroundLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoader.DoWork
        Using con As New SqlCeConnection(ConnectionString)
            ' Newest entries come first because of Id DESC. Id is selected last, making it column
            ' 4, which the click handlers read as the row key.
            Using cmd As New SqlCeCommand("SELECT AdjType, AdjAmt, AdjDate, Remarks, Id from AccountAdjustments WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 Order BY Id DESC", con)

                With cmd
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", acid)
                End With

                Using dta As New SqlCeDataAdapter(cmd)
                    ' A fresh table each run keeps rows from an earlier load from carrying over
                    ' into the new result.
                    dt = New DataTable
                    dta.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. If a close was deferred while loading, it completes
    ''' that close here. The worker is no longer busy at this point, so FormClosing lets it through
    ''' and Closing performs its unsaved-input check.
    ''' </summary>
    Private Sub BackgroundLoader_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted

        'Once user closes the form this block will execute
        If IsFormClosing Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' Reset so that, if the user cancels the close in the Closing handler, later loads
            ' display the grid normally.
            IsFormClosing = False
            Return
        End If

        LoadingImage.Visible = False

        ' An empty result shows the no-records image in place of the grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RecentGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RecentGrid.Visible = True
        End If

        ' Formatting and row height are set before DataSource is assigned, so the rows created by
        ' binding already use them.
        RecentGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        RecentGrid.RowTemplate.Height = 35
        RecentGrid.DataSource = dt
        RecentGrid.ClearSelection()
        ' Column 4 carries the row Id; it stays readable through Cells(4) while hidden.
        RecentGrid.Columns(4).Visible = False

    End Sub

    ''' <summary>
    ''' Public entry point for refreshing the list. While a load is running it does not queue
    ''' another; it shows a message, and the grid keeps its previous contents.
    ''' </summary>
    Public Sub LoadAdjustments()
        If Not BackgroundLoader.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RecentGrid.Visible = False
            BackgroundLoader.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Checks the account state, add rights and the amount, asks for confirmation, then writes the
    ''' adjustment and its register entry in one transaction before refreshing this form and
    ''' AccountsForm.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If AccountsForm._accountActive = True Then MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        'CHECK FOR ADD RIGHTS
        If UserRights.IsAllowed("supplier_account_adj", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(AmountTextBox.Text) = "" Then

            ' An empty amount shows the error icon. The message box appears only when
            ' DashboardForm.ConfirmActions is on, but the save stops either way.
            ErrorAmountIcon.Visible = True

            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Adjustment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            AmountTextBox.Focus()
            Exit Sub
        Else
            ErrorAmountIcon.Visible = False
        End If

        'CONFIRM SAVE AND CONTINUE ONLY IF THE USER DOES NOT ANSWER NO
        If DashboardForm.ConfirmActions = True AndAlso MessageBox.Show("Are you sure to save account adjustment entry for supplier?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'INITIALIZING ALL VARIABLES
        Dim AccountType As String = "SUPPLIER"
        Dim AccountId As String = acid
        Dim AdjType As String = String.Empty
        ' Passed to the database as text. The KeyPress handler limits typed input to digits and
        ' one decimal point with at most two decimals.
        Dim AdjAmt As String = Trim(AmountTextBox.Text)
        Dim remarks As String = Trim(RemarksTextBox.Text)


        ' Only a checked CreditNoteRadio gives a Credit Note; every other state saves a Debit
        ' Note.
        If CreditNoteRadio.Checked Then
            AdjType = "Credit Note"
        Else
            AdjType = "Debit Note"
        End If

        ' Both inserts use this connection and one transaction, so the adjustment and its register
        ' entry are committed together or rolled back together.
        con.Open()
        Dim insertedid As Integer
        Dim tran As SqlCeTransaction
        tran = con.BeginTransaction()
        Dim insertquery As String = String.Empty

        insertquery += "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
        insertquery += "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = tran
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = insertquery
            End With

            With cmd.Parameters
                .AddWithValue("@AccountType", AccountType)
                .AddWithValue("@AccountId", AccountId)
                .AddWithValue("@AdjType", AdjType)
                .AddWithValue("@AdjAmt", AdjAmt)
                ' Date strips the time part, so the stored adjustment date is midnight of the
                ' picked day.
                .Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .AddWithValue("@Remarks", remarks)
                .AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
                'GET ID OF THE INSERTED ROW TO USE IN THE ACCOUNT REGISTER
                cmd.CommandText = "Select @@IDENTITY"
                ' Read on the same connection and transaction right after the insert, this returns
                ' the Id just generated. If the new adjustment gets Id 57, the register row is
                ' written with TranId "57", which the delete handler later matches.
                insertedid = Convert.ToInt32(cmd.ExecuteScalar())

            Catch ex1 As Exception

                'HANDLE ROLLBACK ISSUES AS THEY SHOULD NOT CONFUSE THE USER
                Try : tran.Rollback() : Catch ex As Exception
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Adjustment RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'CLOSE THE CONNECTION BEFORE DISPLAYING THE MESSAGEBOX
                If con.State = ConnectionState.Open Then con.Close()

                'SHOW MESSAGEBOX TO USER
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'LOG EXCEPTION IN DB
                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Adjustment Save")
                ' The rollback has already undone the insert, so nothing from this attempt
                ' remains.
                Exit Sub

            End Try

        End Using

        insertquery = String.Empty

        ' A credit note fills CrAmt and a debit note fills DrAmt; the other amount column is left
        ' out of the insert.
        If CreditNoteRadio.Checked Then
            'INSERT CREDIT
            insertquery += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            insertquery += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        Else
            'INSERT DEBIT
            insertquery += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            insertquery += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        End If

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = tran
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = insertquery
                .Parameters.AddWithValue("@AccountType", AccountType)
                .Parameters.AddWithValue("@AccountId", AccountId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", AdjType)

                ' Both amount parameters are added, with the unused one set to DBNull, although
                ' the chosen query text names only one of them.
                If CreditNoteRadio.Checked Then
                    .Parameters.AddWithValue("@CrAmt", AdjAmt)
                    .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DrAmt", AdjAmt)
                    .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                End If

                .Parameters.AddWithValue("@TranType", "Adjustments")
                ' Stored as text, the same form the delete handler passes for TranId.
                .Parameters.AddWithValue("@TranId", insertedid.ToString)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
            End With

            Try
                cmd.ExecuteNonQuery()

            Catch ex1 As Exception
                'HANDLE ROLLBACK ISSUES AS THEY SHOULD NOT CONFUSE THE USER
                Try : tran.Rollback() : Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Adjustment 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'CLOSE THE CONNECTION BEFORE DISPLAYING THE MESSAGEBOX
                If con.State = ConnectionState.Open Then con.Close()

                'SHOW MESSAGEBOX TO USER
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Adjustment 2 Save")
                Exit Sub

            End Try

        End Using


        ' Reached only when both inserts succeeded; CommitMode.Immediate flushes the changes to
        ' the database file at once.
        tran.Commit(CommitMode.Immediate)

        If con.State = ConnectionState.Open Then con.Close()

        'CLEAR EXISTING VALUES
        ClearInsertInputs()

        ' If a load is still running, this shows the busy message and the grid is not refreshed
        ' for this save.
        LoadAdjustments()

        'INVOKE REFRESH METHOD SO THAT DATA IS FRESH ON THE BALANCE SHEET
        AccountsForm.RefreshLedger()

        'RELOAD SUPPLIER BALANCE SHEET PASSING SUPPLIER ID
        AccountsForm.ShowBalance(AccountId)

        'CONFIRMATION OF SUCCESSFULLY SAVED FUNCTION
        AccountsForm._refreshRequired = True

        'SHOW MESSAGE TO USER
        MessageBox.Show(String.Format("'{0}' Added Successfully", AdjType), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' The success is logged only after the commit and all refresh calls.
        DatabaseLogging.LogEvent(String.Format("'{0}' added successfully", AdjType), "User", "Supplier Adjustment Save")

    End Sub

    ' ClearInsertInputs clears the values in controls and focus it
    Private Sub ClearInsertInputs()
        ' Checking DebitRadio raises its CheckedChanged handler, which resets the explanation
        ' label. The load-time snapshot in strBuilder is not retaken here.
        DebitRadio.Checked = True
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        DatePicker.Value = Now
        DebitRadio.Focus()
    End Sub

    Private Sub DebitRadio_CheckedChanged(sender As Object, e As EventArgs) Handles DebitRadio.CheckedChanged
        If DebitRadio.Checked = True Then
            ' Only the radio that becomes checked updates the label, so one CheckedChanged event
            ' per switch sets the text.
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the supplier account will be in debit by 100."
        End If
    End Sub

    Private Sub CreditNoteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadio.CheckedChanged
        If CreditNoteRadio.Checked = True Then
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the supplier account will be in credit by 100."
        End If
    End Sub

    ''' <summary>
    ''' For example, with "12.34" in the box and the caret after the point, typing a digit gives 5 -
    ''' 2 = 3 and is blocked. With the caret before the point, the digit is allowed and "112.34"
    ''' results. Control keys such as Backspace always pass.
    ''' </summary>
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        'ACCEPTS ONLY NUMBERS AND ONE DECIMAL POINT, TWO DECIMAL PLACES
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            ' Exiting here keeps the decimal checks below from running for characters that are
            ' already rejected.
            e.Handled = True
            Exit Sub
        End If

        ' A second decimal point is refused once the text already holds one.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso
       AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso
       AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub SupplierAdjustmentForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape returns focus to AccountsForm before closing, so the closing checks still apply.
        If e.KeyCode = Keys.Escape Then
            AccountsForm.Focus()
            Me.Close()
            e.Handled = True
        End If

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does nothing. PerformClick runs
        ' the same checks as the Save button.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

        If e.KeyCode = Keys.PageDown Then
            RecentGrid.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Skips the unsaved-input check while the loader runs; FormClosing then cancels that close,
    ''' and the check runs when the deferred close is retried.
    ''' </summary>
    Private Sub SupplierAdjustmentForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        If BackgroundLoader.IsBusy Then Exit Sub
        newvalues()
        ' Compares the current amount and remarks with the load-time snapshot; answering No
        ' cancels the close and keeps the form open.
        If AppUtilities.AreStringBuildersDifferent(strBuilder, strBuildercompare) Then
            Dim confirmDeleteDialog As DialogResult = MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If confirmDeleteDialog = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Return
            End If
        Else
            'RETURN FOCUS TO THE SUPPLIER DETAILS
            AccountsForm.Focus()
        End If

        ' Reached only when the loader is idle, which is the same condition under which
        ' FormClosing lets the close go ahead. The fields are released just before the form
        ' closes.
        dt = Nothing
        strBuildercompare = Nothing
        strBuilder = Nothing

    End Sub

    Private Sub SupplierAdjustmentForm_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        ' Disposes the form once it has closed, so its controls and components are released.
        MyBase.Dispose()
    End Sub

    Private Sub AmountTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountTextBox.KeyDown
        ' Enter moves on through the inputs: DebitRadio to amount, then amount to remarks, and
        ' Enter in remarks saves.
        If e.KeyCode = Keys.Enter Then
            RemarksTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub RemarksTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Saves through PerformClick, so the same rights, amount and confirmation checks apply
            ' as for the button.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub DebitRadio_KeyDown(sender As Object, e As KeyEventArgs) Handles DebitRadio.KeyDown
        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While the loader runs, the close is cancelled and the form is disabled. RunWorkerCompleted
    ''' then re-enables it and closes again. DoWork never reads CancellationPending, so the query
    ''' runs to the end before that happens.
    ''' </summary>
    Private Sub SupplierAdjustmentForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If BackgroundLoader.IsBusy Then
            IsFormClosing = True
            If BackgroundLoader.IsBusy Then
                BackgroundLoader.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 is the header row, so clicks on headers open no menu.
    ''' </summary>
    Private Sub RecentGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecentGrid.CellClick
        If e.RowIndex >= 0 Then

            'COORDINATES FOR CONTEXT MENU
            Dim coordinatecalx As Integer = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            ' Subtracts the form's screen position from the pointer's screen position, plus fixed
            ' offsets, to place the menu near the pointer in form coordinates.
            Dim coordinatecaly As Integer = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim p1 As New System.Drawing.Point(coordinatecalx, coordinatecaly)
            'OPEN CONTEXT MENU
            RowContextMenu.Show(Me, p1)
            ' The Edit and Delete menu items act on whichever row this click stored.
            rowIdAlertS = RecentGrid.Rows.Item(e.RowIndex).Cells(4).Value.ToString
        End If
    End Sub

    Private Sub RecentGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecentGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Opens the edit form only when it is not already showing. The row Id is handed over
            ' through DashboardForm.DocumentNumber.
            If SupplierAdjustmentEditForm.Visible = False Then
                ' The edit form's default instance reads the row Id from
                ' DashboardForm.DocumentNumber; while that form is already visible, a double-click
                ' does nothing.
                DashboardForm.DocumentNumber = RecentGrid.Rows.Item(e.RowIndex).Cells(4).Value.ToString
                SupplierAdjustmentEditForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        If SupplierAdjustmentEditForm.Visible = False Then
            ' Uses the Id captured by the most recent cell click rather than the current grid
            ' selection.
            DashboardForm.DocumentNumber = rowIdAlertS
            SupplierAdjustmentEditForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the adjustment in rowIdAlertS and its register entry in one transaction, after the
    ''' account check, delete rights, a confirmation that defaults to No, and an optional passcode.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        If AccountsForm._accountActive = True Then MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        'CHECK FOR DELETE RIGHTS
        If UserRights.IsAllowed("supplier_account_adj", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If DashboardForm.ConfirmActions = True AndAlso MessageBox.Show("Are you sure to delete selected adjustment entry?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'SHOW PASSCODE FORM AND ALLOW DELETION ONLY IF IT IS CONFIRMED BY THE USER
        If DashboardForm.ApprovalCode <> String.Empty Then

            'DONT EXECUTE DELETE UNLESS THE PASSCODE FORM RETURNS OK
            Dim adminPasswordForm As New PasscodeForm()
            ' The passcode dialog appears only when DashboardForm.ApprovalCode is not empty; any
            ' result other than OK stops the delete.
            Dim passcodeResult As Windows.Forms.DialogResult = adminPasswordForm.ShowDialog

            If passcodeResult <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

        End If

        'DELETE RECORD FROM DB IF USER CONFIRMS
        con.Open()
        ' Both deletes share this transaction, so an adjustment never loses its register entry
        ' alone.
        Dim tran As SqlCeTransaction
        tran = con.BeginTransaction()
        Dim delquery As String = String.Empty

        ' Removes the row itself; the load query's Deleted = 0 filter plays no part here.
        delquery = "Delete from AccountAdjustments WHERE Id = @Id"

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = tran
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = delquery
                .Parameters.AddWithValue("@Id", rowIdAlertS)
            End With

            Try
                cmd.ExecuteNonQuery()

            Catch ex1 As Exception

                'HANDLE ROLLBACK ISSUES AS THEY SHOULD NOT CONFUSE THE USER
                Try : tran.Rollback() : Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Payment Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'CLOSE THE CONNECTION BEFORE SHOWING THE MESSAGEBOX
                If con.State = ConnectionState.Open Then con.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment Del")

                Exit Sub
            End Try
        End Using

        delquery = String.Empty
        ' Matches the pair written by Save: TranId equals the adjustment Id and TranType is
        ' "Adjustments". Register rows of other transaction types with the same TranId are kept.
        delquery = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType"

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = tran
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = delquery
                .Parameters.AddWithValue("@TranType", "Adjustments")
                .Parameters.AddWithValue("@TranId", rowIdAlertS)
            End With

            Try
                cmd.ExecuteNonQuery()

            Catch ex1 As Exception

                'HANDLE ROLLBACK ISSUES AS THEY SHOULD NOT CONFUSE THE USER
                Try : tran.Rollback() : Catch ex As Exception
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Adj Del 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                'CLOSE THE CONNECTION BEFORE SHOWING THE MESSAGEBOX
                If con.State = ConnectionState.Open Then con.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Adj Del 2")

                Exit Sub
            End Try
        End Using

        ' Runs only after both deletes succeeded and flushes them to the file immediately.
        tran.Commit(CommitMode.Immediate)

        If con.State = ConnectionState.Open Then con.Close()

        ' Flags AccountsForm that its data changed, as Save does.
        AccountsForm._refreshRequired = True

        'CONFIRMATION MESSAGEBOX AFTER SUCCESSFULL DELETION
        MessageBox.Show(String.Format("Selected Adjustment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' adjustment deleted successfully in '{1}' supplier account", rowIdAlertS, AccountsForm._supplierName), "User", "Supp Adj Delete")

        'REFRESH SUPPLIER DETAILS
        AccountsForm.RefreshLedger()

        'RELOAD SUPPLIER BALANCE SHEET PASSING SUPPLIER ID
        AccountsForm.ShowBalance(AccountsForm._supplierId)


        'REFRESH LOADDATA
        LoadAdjustments()


    End Sub

    Private Sub DatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Marks Home, End, Up and Down as handled so the picker does not act on them; other keys
        ' still reach it.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

End Class
