' Records credit and debit note adjustments against the customer account chosen in
' CustomerAccountForm, lists that account's 500 newest adjustments, and lets the user edit or
' delete them. The list is loaded on a BackgroundWorker: DoWork fills FrmData on a separate
' connection, and RunWorkerCompleted binds it to the grid on the UI thread. Saving writes an
' AccountAdjustments row and then an AccountRegister row inside one transaction on the shared
' connection cn. The register row is linked by TranId, which is the new adjustment Id, and
' TranType "Adjustments"; deleting removes both rows by that link. Text snapshots taken at load
' and at closing drive the discard-changes prompt.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Globalization
Imports System.Text

Public Class AccountAdjustmentForm
    ''' <summary>
    ''' The connection string is read once, when the form is constructed, and is used both by cn and
    ''' by the loader's own connection.
    ''' </summary>
    Private constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' cn serves only the save and delete handlers on the UI thread, each of which opens it and
    ''' closes it around a single transaction; the background loader never touches it.
    ''' </summary>
    Private cn As SqlCeConnection = New SqlCeConnection(constr)
    ''' <summary>
    ''' FrmData is written by the worker thread and read by RunWorkerCompleted. Each load replaces
    ''' it with a new table rather than refilling the old one.
    ''' </summary>
    Private FrmData As DataTable = New DataTable
    ''' <summary>
    ''' The loader query filters on this field, which is copied from CustomerAccountForm in the Load
    ''' handler.
    ''' </summary>
    Private clientid As String
    ''' <summary>
    ''' Frm1 holds the trimmed amount and remarks as they stood at load, and Frm2 holds them at
    ''' closing. Both are built the same way so AppUtilities.AreStringBuildersDifferent can compare
    ''' them.
    ''' </summary>
    Private Frm1 As New StringBuilder
    Private Frm2 As New StringBuilder
    ''' <summary>
    ''' AdjustmentId is the Id, read from hidden grid cell 4, of the row last clicked. CellClick
    ''' sets it and the Edit and Delete menu items consume it. It stays empty until a row is
    ''' clicked.
    ''' </summary>
    Private AdjustmentId As String = String.Empty

    Private Sub AccountAdjustmentForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user holding the "View" right on "global_date_lock" gets a disabled date picker, so
        ' the adjustment date can't be changed from its current value.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            Me.DatePicker.Enabled = False
        End If

        ' The client's Id and name come from CustomerAccountForm fields, so that form must have
        ' set them before this form loads.
        Me.clientid = CustomerAccountForm._clientId2
        Me.Text = CustomerAccountForm._clientName & " (ID : " & CustomerAccountForm._clientId2 & ") - Customer Account Adjustments"

        ' This only starts the background load, so the grid is still empty when Load returns and
        ' is filled later by RunWorkerCompleted.
        RefreshRecentAdjustments()

        ' Prepare Form Data
        PrepareFormData()

        ' Focus starts on the debit option, which is the first stop in the Enter-key chain of
        ' radio, amount, remarks and then save.
        Me.DebitNoteRadio.Focus()

        CurrencySignLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Appends to Frm1 without clearing it, so it must run exactly once; calling it again would
    ''' double the snapshot and make the closing check always see a change.
    ''' </summary>
    Private Sub PrepareFormData()

        Frm1.Append(Trim(AmountTextBox.Text))
        Frm1.Append(Trim(RemarksTextBox.Text))

    End Sub

    ''' <summary>
    ''' Frm2 is cleared first because Closing can run several times if the user cancels the close,
    ''' and each run must compare fresh text.
    ''' </summary>
    Private Sub PrepareFormData2()

        Frm2.Clear()
        Frm2.Append(Trim(AmountTextBox.Text))
        Frm2.Append(Trim(RemarksTextBox.Text))

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and opens its own connection, so it never competes with cn. It
    ''' returns only "CLIENT" rows for this client, newest Id first, capped at 500.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Using sqlConnection As New SqlCeConnection(constr)
            Using sqlCommand As New SqlCeCommand("SELECT Top 500 AdjType, AdjAmt, AdjDate, Remarks, Id from AccountAdjustments WHERE AccountType = @AccountType and AccountId = @AccountId Order BY Id DESC", sqlConnection)
                With sqlCommand
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", Me.clientid)
                End With
                Using sda As New SqlCeDataAdapter(sqlCommand)
                    ' A new table on each run means the grid receives a fresh DataSource rather
                    ' than a table that is being filled while it is bound.
                    FrmData = New DataTable
                    sda.Fill(FrmData)
                End Using
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes. An empty result shows the no-records picture in
    ''' place of the grid.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        If (FrmData.Rows.Count <= 0) Then
            Me.NoRecordsPicture.Visible = True
            Me.RecentAdjustmentsGrid.Visible = False
        Else
            Me.NoRecordsPicture.Visible = False
            Me.RecentAdjustmentsGrid.Visible = True
        End If

        ' Column positions follow the SELECT order (AdjType, AdjAmt, AdjDate, Remarks, Id), so
        ' index 2 is the date and index 4 is the Id.
        Me.RecentAdjustmentsGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.RecentAdjustmentsGrid.RowTemplate.Height = 35
        Me.RecentAdjustmentsGrid.DataSource = FrmData
        Me.RecentAdjustmentsGrid.ClearSelection()
        ' The Id column is hidden but stays bound, because CellClick and CellDoubleClick still
        ' read it from Cells(4).
        Me.RecentAdjustmentsGrid.Columns(4).Visible = False
    End Sub

    ''' <summary>
    ''' If a load is already running the request is dropped, not queued. A refresh asked for during
    ''' a load therefore doesn't trigger a second pass.
    ''' </summary>
    Public Sub RefreshRecentAdjustments()
        If Me.LoadGridWorker.IsBusy <> True Then
            ' Start the asynchronous operation.
            Me.LoadGridWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: account enabled, "Add" right on customer_account_adj, non-empty amount,
    ''' then an optional confirmation. Only after all of them does it write the two rows in one
    ''' transaction.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        If CustomerAccountForm.IsAccountDisabled Then

            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        Else

            If UserRights.IsAllowed("customer_account_adj", "Add") = False Then

                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            Else

                ' Only emptiness is checked here; AmountTextBox_KeyPress limits which characters
                ' can be typed, and the amount is then passed to the database as text.
                If Trim(AmountTextBox.Text) = "" Then
                    AmountErrorPicture.Visible = True
                    ' ConfirmActions decides only whether the message box appears; the error
                    ' picture is shown and the save is stopped either way.
                    If DashboardForm.ConfirmActions = True Then
                        MessageBox.Show("Adjustment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                    AmountTextBox.Focus()
                    Exit Sub
                Else

                    AmountErrorPicture.Visible = False

                    If DashboardForm.ConfirmActions = True Then
                        ' Answering No leaves the form untouched, so the user can correct the
                        ' entries and try again.
                        If MessageBox.Show("Are you sure to save account adjustment for customer '" & CustomerAccountForm._clientName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If


                    ' AccountId is taken from CustomerAccountForm at save time rather than from
                    ' the clientid field that the list query uses.
                    Dim AccountType As String = "CLIENT"
                    Dim AccountId As String = CustomerAccountForm._clientId2
                    Dim AdjType As String = String.Empty
                    Dim AdjAmt As String = Trim(AmountTextBox.Text)
                    Dim Remarks As String = Trim(RemarksTextBox.Text)

                    ' Any state other than credit checked counts as a debit, so the type always
                    ' gets one of the two values.
                    If CreditNoteRadio.Checked = True Then
                        AdjType = "Credit Note"
                    Else
                        AdjType = "Debit Note"
                    End If


                    ' Insert in accountadjustment table

                    cn.Open()

                    ' Receives the identity of the new adjustment row, which becomes the register
                    ' row's TranId.
                    Dim getlastid As Integer
                    ' Both inserts share this transaction, so they are committed together or
                    ' rolled back together.
                    Dim tr As SqlCeTransaction = cn.BeginTransaction

                    Dim query As String = String.Empty
                    query &= "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
                    query &= "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"

                    Using sqlCommand As New SqlCeCommand
                        With sqlCommand
                            .Transaction = tr
                            .Connection = cn
                            .CommandType = CommandType.Text
                            .CommandText = query
                            .Parameters.AddWithValue("@AccountType", AccountType)
                            .Parameters.AddWithValue("@AccountId", AccountId)
                            .Parameters.AddWithValue("@AdjType", AdjType)
                            .Parameters.AddWithValue("@AdjAmt", AdjAmt)
                            ' .Date drops the time, so AdjDate is stored at midnight of the chosen
                            ' day, while CreatedOn keeps the full current time.
                            .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = Me.DatePicker.Value.Date
                            .Parameters.AddWithValue("@Remarks", Remarks)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With


                        Try
                            sqlCommand.ExecuteNonQuery()

                            ' The same command, connection and transaction are reused so that
                            ' @@IDENTITY returns the identity created by the insert just run on
                            ' this connection. The leftover parameters are ignored by this text.
                            sqlCommand.CommandText = "Select @@IDENTITY"

                            getlastid = Convert.ToInt32(sqlCommand.ExecuteScalar)

                        Catch ex1 As Exception
                            ' A rollback that throws is logged and ends the handler at that point;
                            ' otherwise the connection is closed and the first error is reported.
                            Try
                                tr.Rollback()
                            Catch ex2 As Exception
                                ' Only the first 250 characters of the exception text are logged.
                                DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Adjustment RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Adjustment Save")
                            Exit Sub
                        End Try
                    End Using

                    ' The two statements differ only in the amount column: a credit fills CrAmt
                    ' and a debit fills DrAmt, so each register row carries exactly one side.
                    query = String.Empty
                    If CreditNoteRadio.Checked = True Then

                        query &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        query &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                    Else

                        query &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        query &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"

                    End If

                    Using sqlCommand As New SqlCeCommand
                        With sqlCommand
                            .Transaction = tr
                            .Connection = cn
                            .CommandType = CommandType.Text
                            .CommandText = query
                            .Parameters.AddWithValue("@AccountType", AccountType)
                            .Parameters.AddWithValue("@AccountId", AccountId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Me.DatePicker.Value.Date
                            ' The register Description stores the adjustment type text, for
                            ' example "Credit Note".
                            .Parameters.AddWithValue("@Description", AdjType)
                            If CreditNoteRadio.Checked = True Then
                                .Parameters.AddWithValue("@CrAmt", AdjAmt)
                            Else
                                .Parameters.AddWithValue("@DrAmt", AdjAmt)
                            End If
                            ' TranType "Adjustments" together with TranId is the key that
                            ' DeleteMenuItem_Click uses to find and remove this register row.
                            .Parameters.AddWithValue("@TranType", "Adjustments")
                            .Parameters.AddWithValue("@TranId", getlastid.ToString())
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            sqlCommand.ExecuteNonQuery()
                        Catch ex1 As Exception
                            Try
                                tr.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Adjustment 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Adjustment 2 Save")
                            Exit Sub
                        End Try
                    End Using

                    ' The commit runs only after both inserts have succeeded; CommitMode.Immediate
                    ' writes the changes at commit time.
                    tr.Commit(CommitMode.Immediate)

                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If


                    ' Reset form
                    ResetForm()

                    ' Reload data grid
                    RefreshRecentAdjustments()

                    ' Flags the parent form as edited and reloads its history and balance so that
                    ' it reflects the new entry.
                    CustomerAccountForm.isEdited = True
                    CustomerAccountForm.LoadAccountHistory()
                    CustomerAccountForm.RefreshBalance(AccountId)

                    MessageBox.Show(String.Format("'{0}' Added Successfully", AdjType), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("'{0}' added successfully in '{1}' account", AdjType, CustomerAccountForm._clientName), "User", "Client Adjustment Save")
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Restores the entry fields to their defaults. Frm1 keeps the snapshot taken at load, so after
    ''' a reset the closing check compares empty fields against that snapshot.
    ''' </summary>
    Private Sub ResetForm()
        DebitNoteRadio.Checked = True
        AmountTextBox.Text = ""
        DatePicker.Value = Now
        RemarksTextBox.Text = ""
        CreditNoteRadio.Focus()
    End Sub

    ''' <summary>
    ''' The label is updated only when this option becomes checked, so it always describes the
    ''' option currently selected.
    ''' </summary>
    Private Sub DebitNoteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles DebitNoteRadio.CheckedChanged

        If DebitNoteRadio.Checked = True Then
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the customer account. i.e. If 100 is entered then the account will be in debit by 100."
        End If

    End Sub

    Private Sub CreditNoteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadio.CheckedChanged

        If CreditNoteRadio.Checked = True Then
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the customer account. i.e. If 100 is entered then the account will be in credit by 100."
        End If

    End Sub

    ''' <summary>
    ''' Filters keystrokes in three passes: only digits, control keys and "." are allowed; a second
    ''' "." is refused; and a digit is blocked after two decimals. For example, with "12.34" and the
    ''' caret after the period, a length of 5 minus the index 2 gives 3, so the digit is blocked.
    ''' With the caret at 1 it is allowed and gives "152.34".
    ''' </summary>
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        '-------------------------------------------------------------------------------

        'check each input character for validity.
        '-------------------------------------------------------------------------------
        If Not Char.IsNumber(e.KeyChar) AndAlso
        Not Char.IsControl(e.KeyChar) AndAlso
        e.KeyChar.ToString() <> "." Then

            e.Handled = True
        End If

        '--------------------------------------------------------------------------
        'ensure only one period is allowed in the textbox.
        '--------------------------------------------------------------------------
        If AmountTextBox.Text.Contains(".") And
           e.KeyChar.ToString() = "." Then

            e.Handled = True

        End If
        '-------------------------------------------------------------------------------

        'ensure that no character is entered past the one hundredths place 
        '-------------------------------------------------------------------------------
        If AmountTextBox.Text.Contains(".") AndAlso
           (Char.IsNumber(e.KeyChar)) AndAlso
           (AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".")) AndAlso
           ((AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3) Then

            e.Handled = True

        End If
        '-------------------------------------------------------------------------------

    End Sub


    ''' <summary>
    ''' Escape closes the form, which still passes through the unsaved-changes check. Ctrl+S
    ''' triggers Save only when Control is the sole modifier. PageDown moves focus to the grid.
    ''' </summary>
    Private Sub AccountAdjustmentForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            RecentAdjustmentsGrid.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds Frm2 and compares it with the snapshot taken at load. If they differ and the user
    ''' answers No, the close is cancelled. Otherwise focus returns to the parent and the form's
    ''' data references are released.
    ''' </summary>
    Private Sub AccountAdjustmentForm_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing

        PrepareFormData2()
        If AppUtilities.AreStringBuildersDifferent(Frm1, Frm2) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        CustomerAccountForm.Focus()
        FrmData = Nothing
        Frm2 = Nothing
        Frm1 = Nothing

    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed, so each opening works on a fresh instance.
    ''' </summary>
    Private Sub AccountAdjustmentForm_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Pressing Enter advances along the chain of debit option, amount, remarks and save; the
    ''' credit option has no Enter handler.
    ''' </summary>
    Private Sub DebitNoteRadio_KeyDown(sender As Object, e As KeyEventArgs) Handles DebitNoteRadio.KeyDown
        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RemarksTextBox.Focus()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Pressing Enter in the remarks box saves through the button, so all of the button's checks
    ''' still apply.
    ''' </summary>
    Private Sub RemarksTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any click on a data row opens the row menu and records that row's Id for the Edit and Delete
    ''' items. Header clicks have RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub RecentAdjustmentsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecentAdjustmentsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Set the loc variable to the current mouse location
            Dim columnindex As Integer = MousePosition.X - Location.X - 5
            ' The menu position is the screen mouse position minus the form's Location and fixed
            ' offsets.
            Dim rowindex As Integer = MousePosition.Y - Location.Y - 23
            Dim loc As Point = New Point(columnindex, rowindex)

            ' Show context menu strip at the mouse point
            RowContextMenu.Show(Me, loc)

            ' Store ID
            AdjustmentId = RecentAdjustmentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString()

        End If

    End Sub


    ''' <summary>
    ''' Double-clicking opens the edit form directly with the clicked row's Id, without going
    ''' through AdjustmentId. The Visible check keeps it to one edit window at a time.
    ''' </summary>
    Private Sub RecentAdjustmentsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecentAdjustmentsGrid.CellDoubleClick
        'Edit Entries
        If e.RowIndex >= 0 Then
            If AdjustmentEditForm.Visible = False Then
                ' The edit form reads the selected adjustment Id from DashboardForm.DocumentNumber,
                ' so it must be set before Show.
                DashboardForm.DocumentNumber = RecentAdjustmentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString()
                AdjustmentEditForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the Id that CellClick stored when it opened this menu.
    ''' </summary>
    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        'Edit Entries
        If AdjustmentEditForm.Visible = False Then
            DashboardForm.DocumentNumber = AdjustmentId
            AdjustmentEditForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the save guards, using the "Delete" right and a confirmation that defaults to No. It
    ''' then optionally asks for a passcode and removes the adjustment row and its register rows in
    ''' one transaction.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        'Account disabled check
        If CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If UserRights.IsAllowed("customer_account_adj", "Delete") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If DashboardForm.ConfirmActions = True Then
                    If MessageBox.Show("Are you sure to delete selected adjustment entry?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' Ask for password if require
                If DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then

                    ' Reached when no approval code is set, or when the passcode dialog returned
                    ' OK; because of OrElse, the dialog is created only when a code exists.
                    cn.Open()
                    Dim tr As SqlCeTransaction = cn.BeginTransaction

                    ' Delete from accountadjustments table
                    Dim updatequery As String = String.Empty
                    updatequery = "Delete from AccountAdjustments WHERE Id = @Id"

                    Using sqlCommand As New SqlCeCommand
                        With sqlCommand
                            .Transaction = tr
                            .Connection = cn
                            .CommandType = CommandType.Text
                            .CommandText = updatequery
                            .Parameters.AddWithValue("@Id", AdjustmentId)
                        End With

                        Try
                            sqlCommand.ExecuteNonQuery()
                        Catch ex1 As Exception
                            Try
                                tr.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Payment Del RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Payment Del")
                            Exit Sub
                        End Try

                    End Using

                    ' Delete from accountregister table
                    updatequery = String.Empty
                    ' Removes every register row with this TranId and TranType "Adjustments"; rows
                    ' of other transaction types that share the same TranId are left alone.
                    updatequery = "Delete from AccountRegister WHERE TranId = @TranId and TranType = @TranType"
                    Using sqlCommand As New SqlCeCommand
                        With sqlCommand
                            .Transaction = tr
                            .Connection = cn
                            .CommandType = CommandType.Text
                            .CommandText = updatequery
                            .Parameters.AddWithValue("@TranType", "Adjustments")
                            .Parameters.AddWithValue("@TranId", AdjustmentId)
                        End With

                        Try
                            sqlCommand.ExecuteNonQuery()
                        Catch ex1 As Exception
                            Try
                                tr.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Adj Del 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If cn.State = ConnectionState.Open Then
                                cn.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Adj Del 2")
                            Exit Sub
                        End Try
                    End Using

                    ' The commit runs only after both deletes have succeeded, so the adjustment
                    ' and its register entry disappear together.
                    tr.Commit(CommitMode.Immediate)

                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If

                    ' Set global flag to refresh the client details form if any updates happens
                    CustomerAccountForm.isEdited = True

                    MessageBox.Show(String.Format("Selected Adjustment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("ID : '{0}' adjustment deleted successfully in '{1}' client account", AdjustmentId, CustomerAccountForm._clientName), "User", "Client Adj Delete")

                    ' Reloads the parent's history and balance, then the dashboard's client
                    ' balances, and finally this form's own list.
                    CustomerAccountForm.LoadAccountHistory()

                    CustomerAccountForm.RefreshBalance(CustomerAccountForm._clientId2)

                    DashboardForm.RefreshClientBalances()
                    RefreshRecentAdjustments()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' These four keys are marked handled so they can't step the date from the keyboard.
    ''' </summary>
    Private Sub DatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub
End Class
