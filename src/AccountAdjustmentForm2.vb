' Lists, adds, edits and deletes manual debit or credit adjustments for one bank or cash account
' stored in a SQL Server Compact table. The caller sets the account fields before showing the
' form. Load closes at once if the id is empty; otherwise it starts a background worker that reads
' the account's undeleted rows, and the worker's completion handler binds them to the grid. Save
' and delete each run in their own transaction on the shared connection, then reload through the
' same worker. Closing compares a text snapshot taken at load with one taken at close, and the
' close is put off while a load is running.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Text

Public Class AccountAdjustmentForm2

    ''' <summary>
    ''' ConString feeds both the shared connection used by save and delete and the separate
    ''' connection the background load opens on each run.
    ''' </summary>
    Private ConString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Save and delete open this connection themselves and close it on their normal and most error
    ''' paths, so it is not held open between actions.
    ''' </summary>
    Private cn As New SqlCeConnection(ConString)
    ''' <summary>
    ''' The worker replaces this table on each load, and the UI thread reads it only after the
    ''' worker completes.
    ''' </summary>
    Private dt As New DataTable
    Private userid As String

    ''' <summary>
    ''' changed holds the amount and remarks text as it stood at load. changed2 is rebuilt at close,
    ''' and the two are compared to detect unsaved edits.
    ''' </summary>
    Private changed As New StringBuilder
    Private changed2 As New StringBuilder
    ''' <summary>
    ''' Set when a close arrives during a load, so the load's completion handler knows to close the
    ''' form again.
    ''' </summary>
    Private closeRequested As Boolean = False
    ''' <summary>
    ''' Id of the last grid row clicked, read later by the context menu's Edit and Delete items.
    ''' </summary>
    Private pSelId As String = String.Empty
    ''' <summary>
    ''' Set by the opening code before the form is shown; an empty value makes Load close the form.
    ''' </summary>
    Friend _accountId As String = String.Empty
    Friend _accountName As String = String.Empty
    Friend _accountType As String = String.Empty
    ''' <summary>
    ''' Set after any save, edit or delete. At FormClosing it decides whether the cash or bank
    ''' ledger that opened this form is refreshed.
    ''' </summary>
    Friend _dataChanged As Boolean = False

#Region "DAY CASH BANK BOOK"

    ''' <summary>
    ''' Records which book opened this form, copied once from the dashboard during Load.
    ''' </summary>
    Private under_tag As String = String.Empty

#End Region

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub ALOADER(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Holding the View right on the global date lock disables the picker, so the adjustment
        ' date can't be changed here.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If

        ' Closing here happens before any query runs.
        If _accountId = String.Empty Then

            Me.Close()
            Exit Sub

        End If

        ' Account types other than BANK and CASH keep the designer title.
        If _accountType = "BANK" Then

            Text = "Bank Adjustment" & " - " & _accountName

        End If

        If _accountType = "CASH" Then

            Text = "Cash Adjustment"

        End If

        RefreshAdjustments()

        ' DocumentType is a one-shot hand-off. It is read here and reset to empty so another form
        ' doesn't pick up the same value. Only the three book names are kept; any other value
        ' leaves under_tag empty.
        If My.Forms.DashboardForm.DocumentType <> String.Empty Then

            Select Case My.Forms.DashboardForm.DocumentType

                Case "DAY BOOK"
                    under_tag = "DAY BOOK"

                Case "CASH BOOK"
                    under_tag = "CASH BOOK"

                Case "BANK BOOK"
                    under_tag = "BANK BOOK"

            End Select
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        ' The baseline snapshot is taken from the fields' initial text. Example: empty fields give
        ' "", and typing 100 with remarks fee gives "100fee" at close, so the two differ.
        getdefaultdata()
        DebitRadioButton.Focus()

    End Sub

    Private Sub getdefaultdata()

        ' The values are joined with no separator, so "10" plus "0x" and "100" plus "x" both give
        ' "100x" and count as unchanged.
        changed.Append(Trim(AmountTextBox.Text))
        changed.Append(Trim(RemarksTextBox.Text))

    End Sub

    Private Sub getdata()

        ' Cleared first because the closing handler can run twice during a deferred close, and
        ' appending again would double the text.
        changed2.Clear()
        changed2.Append(Trim(AmountTextBox.Text))
        changed2.Append(Trim(RemarksTextBox.Text))

    End Sub
    ''' <summary>
    ''' Runs on a worker thread. It touches no controls and uses its own connection, and it hands
    ''' its result back only through dt.
    ''' </summary>
    Private Sub loaddatagrid(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork


        Using cnn As New SqlCeConnection(ConString)
            ' Ordering by Id lists entries in insertion order. Column positions matter: the grid
            ' later formats column 2 (AdjDate) and hides column 4 (Id).
            Using cmm As New SqlCeCommand("SELECT AdjType, AdjAmt, AdjDate, Remarks, Id from AccountAdjustments WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 Order BY Id ASC", cnn)
                With cmm
                    .Parameters.AddWithValue("@AccountType", _accountType)
                    .Parameters.AddWithValue("@AccountId", _accountId)
                End With

                Using dad As New SqlCeDataAdapter(cmm)

                    ' A fresh table on each run means the previous DataSource is never refilled
                    ' from the background thread.
                    dt = New DataTable
                    dad.Fill(dt)
                End Using


            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. A deferred close is retried first, and if that disposes the
    ''' form, nothing below may touch its controls.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        If closeRequested = True Then

            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closeRequested = False
            If Me.IsDisposed Then Exit Sub

        End If
        LoadingImage.Visible = False
        If dt.Rows.Count <= 0 Then

            NoRecordsImage.Visible = True
            AdjustmentsGrid.Visible = False


        Else
            NoRecordsImage.Visible = False
            AdjustmentsGrid.Visible = True

        End If

        ' Column 2 is AdjDate, formatted with the Indian English culture.
        AdjustmentsGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        AdjustmentsGrid.RowTemplate.Height = 35
        AdjustmentsGrid.DataSource = dt
        AdjustmentsGrid.ClearSelection()
        ' Column 4 holds the Id. It stays in the grid but hidden, so click handlers can read it.
        AdjustmentsGrid.Columns(4).Visible = False


    End Sub
    ''' <summary>
    ''' Only one load runs at a time. A request made while the worker is busy is refused with a
    ''' message, not queued.
    ''' </summary>
    Public Sub RefreshAdjustments()

        If LoadWorker.IsBusy <> True Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            AdjustmentsGrid.Visible = False
            LoadWorker.RunWorkerAsync()

        Else

            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If

    End Sub


    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' Account types other than BANK and CASH pass both checks without any rights test.
        If _accountType = "BANK" AndAlso UserRights.IsAllowed("bank_book", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _accountType = "CASH" AndAlso UserRights.IsAllowed("cash_book", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Only emptiness is checked here; the key filter below limits which characters can be
        ' typed.
        If Trim(AmountTextBox.Text) = "" Then

            AmountErrorIcon.Visible = True
            ' ConfirmActions also governs this message, while the icon and focus still mark the
            ' field either way.
            If My.Forms.DashboardForm.ConfirmActions Then MessageBox.Show("Adjustment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AmountTextBox.Focus()
            Exit Sub

        End If

        AmountErrorIcon.Visible = False

        If My.Forms.DashboardForm.ConfirmActions Then

            If MessageBox.Show("Are you sure to save account adjustment entry?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

        End If

        Dim p_acctype As String = _accountType
        Dim p_acc As String = _accountId

        Dim p_changetype As String = String.Empty
        Dim p_amount As String = Trim(AmountTextBox.Text)
        Dim p_remarks As String = Trim(RemarksTextBox.Text)
        ' Debit is used whenever Credit is not checked.
        If CreditRadioButton.Checked Then
            p_changetype = "Credit Amount"
        Else
            p_changetype = "Debit Amount"
        End If

        ' The shared connection is opened for this save only. The success path closes it after the
        ' commit below.
        cn.Open()
        Dim tr As SqlCeTransaction = cn.BeginTransaction
        Dim sql As String = String.Empty
        sql &= "INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, CreatedBy, CreatedOn) "
        sql &= "VALUES (@AccountType, @AccountId, @AdjType, @AdjAmt, @AdjDate, @Remarks, @CreatedBy, @CreatedOn)"
        Using cm As New SqlCeCommand

            With cm
                .Transaction = tr
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = sql
                With .Parameters
                    .AddWithValue("@AccountType", p_acctype)
                    .AddWithValue("@AccountId", p_acc)
                    .AddWithValue("@AdjType", p_changetype)
                    ' The amount is passed as the trimmed text, not as a parsed number.
                    .AddWithValue("@AdjAmt", p_amount)
                    ' Only the date part is stored. Example: a picker value of 14:30 on a day is
                    ' saved as midnight of that same day.
                    .Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .AddWithValue("@Remarks", p_remarks)
                    .AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' CreatedOn takes the local clock time of the save, independent of the chosen
                    ' AdjDate.
                    .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try

                    .ExecuteNonQuery()

                Catch ex As Exception

                    ' A failed insert is rolled back before the connection is closed. If the
                    ' rollback itself throws, that error is logged and the method returns from
                    ' there.
                    Try
                        tr.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Adjustment RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Adjustment Save")
                    Exit Sub

                End Try
            End With
        End Using
        ' Immediate tells SQL Server Compact to write the commit to the database file at once
        ' rather than deferring the flush.
        tr.Commit(CommitMode.Immediate)

        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If



        ' The baseline snapshot is not retaken. Example: with a baseline of "", the cleared fields
        ' give "" again, so closing after a save doesn't prompt.
        clear_values()
        RefreshAdjustments()
#If False Then
        My.Forms.CurrentStaffAccount.akde()
        My.Forms.CurrentStaffAccount.akbk(p_acc)
        My.Forms.CurrentStaffAccount.ajzf = True
#End If
        ' Makes the opening cash or bank ledger refresh when this form closes.
        _dataChanged = True

        MessageBox.Show(String.Format("'{0}' Added Successfully", p_changetype), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' added successfully", p_changetype), "User", "Ac Adjustment Save")

    End Sub
    Private Sub clear_values()

        ' Checking Credit fires its CheckedChanged handler, which restores the credit explanation
        ' text.
        CreditRadioButton.Checked = True
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        CreditRadioButton.Focus()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button being checked and the one being unchecked, so each
    ''' handler rewrites the text only when its own button becomes checked.
    ''' </summary>
    Private Sub rbreverse_changed(sender As Object, e As EventArgs) Handles DebitRadioButton.CheckedChanged

        If DebitRadioButton.Checked = True Then
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the account will be in debit by 100."
        End If

    End Sub

    Private Sub rbcreditnote_changed(sender As Object, e As EventArgs) Handles CreditRadioButton.CheckedChanged

        If CreditRadioButton.Checked = True Then
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the account will be in credit by 100."
        End If

    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single dot, with at most two digits after the dot.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second dot is refused, but the method continues, and the check below then does nothing
        ' for a dot key.
        If (AmountTextBox.Text.Contains(".")) And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then

                ' Example: for "12.34", the length 5 minus the dot index 2 equals 3. A digit typed
                ' after the dot is refused, while one typed before the dot is still accepted.
                If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form through the usual closing checks, Ctrl+S saves, and Page Down moves
    ''' focus into the grid.
    ''' </summary>
    Private Sub form_key(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            Me.Close()
            e.Handled = True
            Exit Sub

        End If

        ' Comparing Modifiers for equality means Ctrl must be the only modifier held, so
        ' Ctrl+Shift+S is ignored.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub

        End If

        If e.KeyCode = Keys.Next Then

            AdjustmentsGrid.Focus()
            e.Handled = True

        End If

    End Sub

    Private Sub form_closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Declining the discard prompt cancels the close and returns focus to the form.
        getdata()
        If AppUtilities.AreStringBuildersDifferent(changed, changed2) AndAlso MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

            e.Cancel = True
            Focus()
            Exit Sub

        End If

        ' While the grid loads, FormClosing puts the close off and the load's end closes again,
        ' running this handler a second time with the same snapshots.
        If LoadWorker.IsBusy Then Exit Sub
        ' Fields are released only when no load is running, because a deferred close runs this
        ' handler again and needs the builders intact.
        dt = Nothing
        changed2 = Nothing
        changed = Nothing

    End Sub

    Private Sub form_closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' Disposes the form's controls and components as soon as it has closed.
        Dispose()

    End Sub

    ''' <summary>
    ''' Enter moves focus from Debit to Amount to Remarks, and Enter in Remarks saves.
    ''' </summary>
    Private Sub rbreverse_KeyDown(sender As Object, e As KeyEventArgs) Handles DebitRadioButton.KeyDown

        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub txtamt_KeyDown(sender As Object, e As KeyEventArgs) Handles AmountTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            RemarksTextBox.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub txtremark_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' If a load is running, the first close is cancelled, cancellation is requested and the form
    ''' is disabled. The completion handler then closes again with closeRequested set.
    ''' </summary>
    Private Sub frmbankadjust_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LoadWorker.IsBusy = True Then

            closeRequested = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If

        ' Only a form opened from the cash or bank book refreshes its ledger, and only after a
        ' change. An opening from the day book refreshes nothing here.
        If under_tag <> String.Empty And _dataChanged = True Then

            Select Case under_tag

                Case "CASH BOOK"
                    My.Forms.CashBookReportForm.RefreshLedger()

                Case "BANK BOOK"
                    My.Forms.BankAccountForm.RefreshLedger()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Header cells report row -1 and are ignored. The dialog receives the Id from hidden column 4,
    ''' and only an OK result reloads and marks the data as changed.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles AdjustmentsGrid.CellDoubleClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If _accountType = "BANK" AndAlso UserRights.IsAllowed("bank_book", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _accountType = "CASH" AndAlso UserRights.IsAllowed("cash_book", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Dim edit_bankedit As New AdjustmentEditForm2 With {._adjustmentId = AdjustmentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString}
        If edit_bankedit.ShowDialog = DialogResult.OK Then
            RefreshAdjustments()
            _dataChanged = True
        End If


    End Sub


    ''' <summary>
    ''' A single click on a data row shows the row menu near the pointer and stores that row's Id
    ''' for the menu items.
    ''' </summary>
    Private Sub AdjustmentsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles AdjustmentsGrid.CellClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Screen pointer coordinates are shifted by the form's screen location and fixed offsets
        ' to get a point relative to the form.
        Dim xxx As Integer = MousePosition.X - Me.Location.X - 5
        Dim yyy As Integer = MousePosition.Y - Me.Location.Y - 23
        Dim pnt1 As New Point(xxx, yyy)
        RowContextMenu.Show(Me, pnt1)
        ' The menu's Show returns without waiting for a choice, so the Id is stored before the
        ' user can pick Edit or Delete.
        pSelId = AdjustmentsGrid.Rows(e.RowIndex).Cells(4).Value.ToString


    End Sub

    ''' <summary>
    ''' Uses the Id stored by the last cell click, under the same Update rights check as a
    ''' double-click.
    ''' </summary>
    Private Sub editclick(sender As Object, e As EventArgs) Handles EditMenuItem.Click

        If _accountType = "BANK" AndAlso UserRights.IsAllowed("bank_book", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _accountType = "CASH" AndAlso UserRights.IsAllowed("cash_book", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim edit_bankedit As New AdjustmentEditForm2 With {._adjustmentId = pSelId}

        If edit_bankedit.ShowDialog = DialogResult.OK Then
            RefreshAdjustments()
            _dataChanged = True
        End If

    End Sub

    ''' <summary>
    ''' Requires the Delete right, an optional confirmation that defaults to No, and a passcode when
    ''' the dashboard has an approval code.
    ''' </summary>
    Private Sub deleteclick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        If _accountType = "BANK" AndAlso UserRights.IsAllowed("bank_book", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If _accountType = "CASH" AndAlso UserRights.IsAllowed("cash_book", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If My.Forms.DashboardForm.ConfirmActions Then

            If MessageBox.Show("Are you sure to delete selected adjustment entry?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' OrElse keeps the passcode dialog from opening when ApprovalCode is empty.
        If (My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse (New PasscodeForm).ShowDialog() = DialogResult.OK) Then

            cn.Open()
            Dim trn As SqlCeTransaction = cn.BeginTransaction()
            Dim sql As String = String.Empty

            ' Removes the row by Id outright.
            sql = "Delete from AccountAdjustments WHERE Id = @Id"
            Using cmm As New SqlCeCommand

                With cmm
                    .Transaction = trn
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", pSelId)
                    Try


                        .ExecuteNonQuery()
                    Catch ex As Exception

                        Try
                            trn.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Adj Del RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Adj Del")

                        Exit Sub

                    End Try
                End With
            End Using

            ' The commit happens only if the delete ran without an exception, since every catch
            ' path above exits first.
            trn.Commit(CommitMode.Immediate)


            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

#If False Then
            My.Forms.CurrentStaffAccount.ajzf = True
#End If
            _dataChanged = True

            MessageBox.Show(String.Format("Selected Adjustment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The log entry records both the adjustment Id and the account id, because pSelId
            ' alone doesn't show which account it belonged to.
            DatabaseLogging.LogEvent(String.Format("ID : '{0}' adjustment deleted successfully in '{1}' adj account", pSelId, _accountId), "User", "Adj Delete")


            RefreshAdjustments()

        End If
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are swallowed so the keyboard can't step the picker's date; other
    ''' keys still reach the control.
    ''' </summary>
    Private Sub handlekeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown

        If e.KeyCode = Keys.Home OrElse
           e.KeyCode = Keys.End OrElse
           e.KeyCode = Keys.Down OrElse
           e.KeyCode = Keys.Up Then
            e.Handled = True
        End If

    End Sub

End Class
