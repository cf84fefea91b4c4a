' Lists, adds and soft-deletes expense names in the ExpenseMaster table of a SQL Server Compact
' database, and opens an edit form for a chosen row. Reading runs on the LoadWorker background
' worker, which fills dtsample off the UI thread; its completion handler binds that table to the
' grid and switches between the grid, the loading image and the no-records image. Save and delete
' each open their own connection and transaction, then call ReloadGrid so the grid shows the
' change. Each action first asks UserRights for the matching right. Closing compares the name box
' with its text at load, and waits for a running load to finish before the form goes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class ExpenseMasterForm
    ''' <summary>
    ''' Connection string shared by every query on this form; each save, delete and load opens its
    ''' own connection from it.
    ''' </summary>
    Dim cs As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-wide connection used only by ExpenseNameExists, which opens and closes it on each call.
    ''' </summary>
    Dim connect As New SqlCeConnection(cs)
    ''' <summary>
    ''' Filled on the worker thread and bound to the grid when the worker completes; ReloadGrid
    ''' makes a fresh table each time.
    ''' </summary>
    Dim dtsample As New DataTable
    ''' <summary>
    ''' Id of the row last acted on, read from grid cell 2. The delete command binds its WHERE Id
    ''' from this field, so the callers set it from the same row first.
    ''' </summary>
    Public SelectedExpenseId As String
    ''' <summary>
    ''' initialName holds the trimmed name box text at load and currentName the text at close; the
    ''' two are compared to decide whether to warn about discarding changes.
    ''' </summary>
    Dim initialName As New StringBuilder, currentName As New StringBuilder
    ''' <summary>
    ''' Set when the user closes the form during a load; the completion handler then finishes the
    ''' close instead of filling the grid.
    ''' </summary>
    Dim IsBackgroundLoadGridWasCalledBeforeFormClosing As Boolean = False

    Private Sub ExpenseMasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without the View right the form closes at once and no load is started.
        If UserRights.IsAllowed("expense_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Taken before any typing, so any later edit to the name box triggers the discard prompt
        ' when the form closes.
        initialName.Append(Trim(NameTextBox.Text))


        Call ReloadGrid()
    End Sub

    Private Sub LoadWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Using con As New SqlCeConnection(cs)
            ' Soft-deleted rows are filtered out, and the newest Id comes first.
            Using cmd As New SqlCeCommand("SELECT ExpenseName, Id from ExpenseMaster WHERE Deleted = 0 Order By Id Desc", con)
                Using adp As New SqlCeDataAdapter(cmd)
                    ' A new table on each run, so the grid never shows rows left over from an
                    ' earlier load.
                    dtsample = New DataTable
                    adp.Fill(dtsample)
                End Using
            End Using
        End Using
    End Sub

    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' A close was deferred while this load ran: re-enable and close now, skipping the grid
        ' update.
        If IsBackgroundLoadGridWasCalledBeforeFormClosing Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' Reset in case the close is cancelled again, so a later load fills the grid normally.
            IsBackgroundLoadGridWasCalledBeforeFormClosing = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' An empty result shows the no-records image in place of the grid.
        If dtsample.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ExpenseGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ExpenseGrid.Visible = True
        End If

        ' Set before binding, so the rows created from the new data source get this height.
        ExpenseGrid.RowTemplate.Height = 35
        ExpenseGrid.DataSource = dtsample
        ' Binding can leave a row selected; clearing it means nothing looks picked until the user
        ' clicks.
        ExpenseGrid.ClearSelection()
        ' Column 2 holds the Id, kept for lookups but hidden from the user.
        ExpenseGrid.Columns(2).Visible = False
    End Sub

    Public Sub ReloadGrid()
        ' Only one load at a time; a second request while one runs is refused with a message, not
        ' queued.
        If Not LoadWorker.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ExpenseGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ExpenseGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ExpenseGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Serial numbers are written at paint time and are not stored. Row index 0 shows 1,
            ' index 4 shows 5, whatever the Id.
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(ExpenseGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ExpenseGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ExpenseGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ExpenseGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form, shifted by fixed
            ' offsets, so the row menu opens near the pointer.
            Dim x As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim y As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As New System.Drawing.Point(x, y)
            RowContextMenu.Show(Me, p)
            ' The Id is recorded after the menu opens, so the Edit or Delete menu item picks it
            ' up.
            SelectedExpenseId = ExpenseGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
        End If
    End Sub

    Private Sub NameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus
        ' Trimming and title-casing on leaving the box shows the user the exact form that will be
        ' saved.
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub


    Private Sub SaveButtonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButtonControl.Click
        If UserRights.IsAllowed("expense_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The name is normalised the same way as on focus loss, so the duplicate check and the
        ' insert see the same string.
        Dim expense_name As String = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
        If expense_name = "" Then
            MessageBox.Show("Expense name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            NameTextBox.Focus()
            Exit Sub
        End If
        ' The confirmation appears only when the dashboard's ConfirmActions setting is on.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show($"Are you sure to save expense name '{expense_name}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If

        ' Names match only against rows that are not deleted, so a name that was deleted can be
        ' added again.
        If ExpenseNameExists(expense_name) = True Then
            MessageBox.Show("Expense name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            NameTextBox.Focus()
            Exit Sub
        End If
        Dim InsertQuery As String = ""
        InsertQuery &= "INSERT INTO ExpenseMaster (ExpenseName, CreatedBy, CreatedOn) "
        InsertQuery &= "VALUES (@ExpenseName, @CreatedBy, @CreatedOn)"
        Using con As New SqlCeConnection(cs)
            con.Open()
            ' The insert runs inside a transaction and is committed with CommitMode.Immediate, so
            ' the row is written to disk before the success message.
            Dim trans As SqlCeTransaction = con.BeginTransaction()
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = InsertQuery
                    With .Parameters
                        .AddWithValue("@ExpenseName", expense_name)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                        trans.Commit(CommitMode.Immediate)
                        con.Close()
                        MessageBox.Show($"Expense Name '{expense_name}' Successfully Added!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent($"Expense name '{expense_name}' successfully added", "User", "Expense Master Save")
                        ' The box is cleared before the reload, ready for the next name.
                        NameTextBox.Text = ""
                        NameTextBox.Focus()
                        Call ReloadGrid()
                    Catch ex As Exception
                        Try
                            ' If the rollback also fails, that error is logged and the method
                            ' stops without logging the original error.
                            trans.Rollback()
                        Catch rollex As Exception
                            DatabaseLogging.LogEvent(rollex.ToString.Substring(0, 250), "Error", "Expense Master Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If connect.State = ConnectionState.Open Then connect.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Master Save")
                    End Try
                End With
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Returns True when a live row already has exactly this name. It uses the shared connect
    ''' field, so it must not be called while that connection is already open.
    ''' </summary>
    Public Function ExpenseNameExists(ByVal expensename As String) As Boolean
        connect.Open()
        Dim countQuery As String = "select ExpenseName from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0"
        Dim cmd As New SqlCeCommand(countQuery, connect)
        cmd.Parameters.AddWithValue("ExpenseName", expensename)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        Dim result As Boolean
        ' One row read is enough to know a match exists; the rest of the result is never read.
        If dr.Read Then
            result = True
        Else : result = False
        End If
        dr.Close()
        connect.Close()
        Return result
    End Function

    Private Sub ExpenseMasterForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        ' Modifiers must equal Control alone, so Ctrl+Shift+S does not save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Normalised here as well, because a shortcut press skips the box's LostFocus handler.
            NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
            SaveButtonControl.PerformClick()
            e.Handled = True
            Exit Sub
        End If

        ' Keys.Next is Page Down; it moves focus from the entry box to the grid.
        If e.KeyCode = Keys.Next Then
            ExpenseGrid.Focus()
            e.Handled = True
            Exit Sub
        End If
    End Sub


    Private Sub EditMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click

        If UserRights.IsAllowed("expense_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Checking Visible keeps a second press from showing the edit form again while it is open.
        If My.Forms.ExpenseEditForm.Visible = False Then My.Forms.ExpenseEditForm.Show(Me)
    End Sub


    Private Sub ExpenseGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ExpenseGrid.KeyDown
        ' Enter opens the edit form for the current row and is marked handled, so the grid does
        ' not also move to the next row.
        If e.KeyCode = Keys.Enter AndAlso ExpenseGrid.CurrentCell.RowIndex >= 0 Then
            If My.Forms.ExpenseEditForm.Visible = False Then

                If UserRights.IsAllowed("expense_master", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                SelectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()

                My.Forms.ExpenseEditForm.Show(Me)

            End If

            e.Handled = True
        End If

        ' Delete passes the Id from cell 2 and the name from cell 1 of the current row.
        If e.KeyCode = Keys.Delete AndAlso ExpenseGrid.CurrentCell.RowIndex >= 0 Then
            SelectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            DeleteExpense(SelectedExpenseId, ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())

        End If
    End Sub
    ''' <summary>
    ''' Soft-deletes one expense by setting Deleted, so the row stays in the table but drops out of
    ''' the grid and the duplicate check.
    ''' </summary>
    Private Sub DeleteExpense(ByVal expense_id As String, expense_name As String)

        If UserRights.IsAllowed("expense_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' No is the default button, so pressing Enter on this dialog cancels the delete.
        Dim result As DialogResult = MessageBox.Show($"Are you sure to delete expense name '{expense_name}'?{Environment.NewLine}{Environment.NewLine}Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If result = DialogResult.No Then
            Exit Sub
        End If

        ' When the dashboard holds an approval code, the passcode dialog must return OK before the
        ' update runs.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> DialogResult.OK Then Exit Sub
        End If

        Dim UpdateQuery As String = ""
        ' The update also records who made the change and when, reusing the CreatedBy and
        ' CreatedOn parameter names.
        UpdateQuery &= "UPDATE ExpenseMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using con As New SqlCeConnection(cs)
            con.Open()
            Dim trans As SqlCeTransaction = con.BeginTransaction()
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = trans
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = UpdateQuery
                    With .Parameters
                        .AddWithValue("@Id", SelectedExpenseId)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                        ' Committed before the grid reload, so the reload no longer finds the
                        ' deleted row.
                        trans.Commit(CommitMode.Immediate)
                        con.Close()
                        MessageBox.Show($"Expense Name '{expense_name}' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent($"Expense name '{expense_name}' deleted successfully", "User", "Expense Master Delete")
                        Call ReloadGrid()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch rollex As Exception
                            DatabaseLogging.LogEvent(rollex.ToString.Substring(0, 250), "Error", "Expense Master Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If connect.State = ConnectionState.Open Then connect.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Master Delete")
                    End Try
                End With
            End Using
        End Using

    End Sub

    Private Sub ExpenseGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ExpenseGrid.CellDoubleClick
        ' Uses the current cell rather than the clicked cell, so it acts on whichever row the grid
        ' made current.
        If ExpenseGrid.CurrentCell.RowIndex >= 0 Then
            If My.Forms.ExpenseEditForm.Visible = False Then

                If UserRights.IsAllowed("expense_master", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' The Id is recorded only when the edit form is opened; if it is already showing,
                ' the field keeps its old value.
                SelectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()

                My.Forms.ExpenseEditForm.Show(Me)

            End If

        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Acts on the grid's current row, which the earlier cell click made current.
        If ExpenseGrid.CurrentCell.RowIndex >= 0 Then
            SelectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()

            DeleteExpense(SelectedExpenseId, ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())


        End If
    End Sub

    Private Sub ExpenseMasterForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        NameTextBox.Focus()
    End Sub

    Private Sub NameTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles NameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter saves as the Save button would, after normalising the text just as the
            ' shortcut does.
            NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
            SaveButtonControl.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the form's state on close. When a close is deferred during a load, these fields are
    ''' already cleared by the time the completion handler closes the form again, so the early exit
    ''' skips the prompt on that second pass.
    ''' </summary>
    Private Sub ExpenseMasterForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If currentName Is Nothing OrElse initialName Is Nothing Then Exit Sub
        currentName.Clear()
        currentName.Append(Trim(NameTextBox.Text))
        ' Both sides are trimmed, so a change in surrounding spaces alone does not count as an
        ' edit.
        If AppUtilities.AreStringBuildersDifferent(initialName, currentName) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Cancelling here keeps the form open; the FormClosing handler then sees e.Cancel
                ' set and does nothing.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        dtsample = Nothing
        SelectedExpenseId = Nothing
        currentName = Nothing
        initialName = Nothing
    End Sub


    Private Sub ExpenseMasterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs only if the close has not already been cancelled. The close is postponed and the
        ' form disabled until the load completes; the completion handler then closes it.
        If LoadWorker.IsBusy AndAlso Not e.Cancel Then
            IsBackgroundLoadGridWasCalledBeforeFormClosing = True
            If LoadWorker.IsBusy Then
                ' Cancellation is requested only if the worker allows it; either way the
                ' completion handler finishes the close.
                If LoadWorker.WorkerSupportsCancellation Then LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

End Class
