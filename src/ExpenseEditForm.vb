' Renames one ExpenseMaster row, the one whose id ExpenseMasterForm.SelectedExpenseId holds. On
' load the name is read through the shared connection and a trimmed snapshot of it is stored. On
' closing, that snapshot is compared with the current text, and the user is asked before edits are
' discarded. Saving runs in this order: Update-right check, title-casing, empty check, optional
' confirmation, duplicate check, then a transactional update on its own connection. A successful
' save retakes the snapshot and clears the selected id, so the close that follows does not prompt.
Imports System.Data.SqlServerCe
Imports System.Text

Public Class ExpenseEditForm

    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by LoadExpense and ExpenseNameExists, which each open and close it, so it must be
    ''' closed again before either one is called.
    ''' </summary>
    Dim connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Name as loaded from the database; the confirmation, success message and log all show this
    ''' old name, not the new one.
    ''' </summary>
    Dim originalName As String
    ''' <summary>
    ''' Trimmed name text, snapshotted at load and after a save, then compared with currentState
    ''' when the form closes.
    ''' </summary>
    Dim initialState As New StringBuilder
    Dim currentState As New StringBuilder

    Private Sub ExpenseEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' With no selected id the form closes at once, and the Return skips taking the initial
        ' snapshot.
        If ExpenseMasterForm.SelectedExpenseId <> String.Empty Then
            LoadExpense(ExpenseMasterForm.SelectedExpenseId)
        Else
            Me.Close()
            Return
        End If

        ' Taken after LoadExpense has filled the text box, so an untouched form compares equal on
        ' close.
        CaptureInitialState()

    End Sub

    Private Sub CaptureInitialState()

        initialState.Clear()

        initialState.Append(Trim(NameTextBox.Text))

    End Sub

    Private Sub CaptureCurrentState()

        currentState.Clear()

        currentState.Append(Trim(NameTextBox.Text))

    End Sub

    Private Sub LoadExpense(ByVal id As String)

        connection.Open()

        Dim query As String = "select ExpenseName from ExpenseMaster where Id = @Id"

        Dim cmd As New SqlCeCommand(query, connection)
        cmd.Parameters.AddWithValue("@Id", id)

        Dim reader As SqlCeDataReader

        reader = cmd.ExecuteReader()

        If reader.Read() Then

            ' A NULL name leaves both the text box and originalName as they were.
            If reader("ExpenseName") IsNot DBNull.Value Then
                NameTextBox.Text = reader("ExpenseName").ToString
                originalName = NameTextBox.Text
            End If

        End If

        reader.Close()

        connection.Close()

        NameTextBox.Focus()

    End Sub

    Private Sub NameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.LostFocus
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub

    Private Sub ExpenseEditForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ExpenseMasterForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

            NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))

            SaveButton.PerformClick()

            e.Handled = True

        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        ' The rights check comes before any validation, so a denied user gets only the access
        ' message and nothing is changed.
        If UserRights.IsAllowed("expense_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))

        Dim expenseName As String = Trim(NameTextBox.Text)

        If expenseName = "" Then
            MessageBox.Show("Expense name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NameTextBox.Focus()
            Return
        End If

        ' The confirmation is asked only when ConfirmActions is set; answering No leaves the form
        ' open with its edits.
        If DashboardForm.ConfirmActions Then

            If MessageBox.Show(String.Format("Are you sure to update expense name '{0}'?", originalName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If

        End If

        ' The query excludes this row's own Id, so saving the unchanged name passes. It also
        ' counts only rows with Deleted = 0, so a name held only by a deleted row is allowed.
        If ExpenseNameExists(expenseName) = True Then
            MessageBox.Show("Expense name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NameTextBox.Focus()
            Return
        End If

        Dim sql As String = String.Empty

        sql += "Update ExpenseMaster set "
        sql += "ExpenseName = @ExpenseName, "

        ' The CreatedBy/CreatedOn parameter names fill the Updated columns: UpdatedBy gets
        ' Defaults.CompanyName and UpdatedOn gets the local time.
        sql += "UpdatedBy = @CreatedBy, "
        sql += "UpdatedOn = @CreatedOn "

        sql += "where Id = @Id"

        ' A separate connection is used, so the shared connection stays closed during the save.
        Using cn As SqlCeConnection = New SqlCeConnection(connectionString)

            cn.Open()

            Dim trans As SqlCeTransaction = cn.BeginTransaction

            Using cmd As SqlCeCommand = New SqlCeCommand

                cmd.Transaction = trans

                cmd.Connection = cn

                cmd.CommandType = CommandType.Text

                cmd.CommandText = sql

                With cmd

                    .Parameters.AddWithValue("@ExpenseName", expenseName)

                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    .Parameters.AddWithValue("@Id", ExpenseMasterForm.SelectedExpenseId)

                End With

                Try

                    cmd.ExecuteNonQuery()

                    trans.Commit(CommitMode.Immediate)

                    cn.Close()

                    MessageBox.Show(String.Format("Expense Name '{0}' Updated Successfully!!", originalName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    DatabaseLogging.LogEvent(String.Format("Expense name '{0}' updated successfully", originalName), "User", "Expense Master Edit Save")

                    ExpenseMasterForm.ReloadGrid()

                    ExpenseMasterForm.Focus()

                    ' Retaking the snapshot makes it equal the current text, so the Close below
                    ' passes through the Closing handler without the discard prompt.
                    CaptureInitialState()

                    ' Cleared so the edit form cannot be reopened on this id without a new
                    ' selection.
                    ExpenseMasterForm.SelectedExpenseId = String.Empty

                    Me.Close()


                Catch ex As Exception

                    Try
                        ' If the rollback itself fails, only that error is logged, and the Return
                        ' skips logging the original exception.
                        trans.Rollback()

                    Catch ex2 As Exception

                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Expense Master Edit RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Return

                    End Try

                    ' This checks the shared connection, not cn, which the Using block disposes.
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Expense Master Edit Save")

                End Try

            End Using

        End Using

    End Sub

    Public Function ExpenseNameExists(ByVal expenseName As String) As Boolean

        ' The method returns True as soon as one matching row is read. The reader and the
        ' connection are closed on both branches, leaving the shared connection ready for later
        ' calls.
        connection.Open()

        Dim query As String

        query = "select ExpenseName from ExpenseMaster where ExpenseName = @ExpenseName and Deleted = 0 and Not Id = @Id"

        Dim cmd As SqlCeCommand = New SqlCeCommand(query, connection)
        cmd.Parameters.AddWithValue("ExpenseName", expenseName)
        cmd.Parameters.AddWithValue("Id", ExpenseMasterForm.SelectedExpenseId)

        Dim reader As SqlCeDataReader = cmd.ExecuteReader()

        If reader.Read Then
            reader.Close()
            connection.Close()
            Return True
        Else
            reader.Close()
            connection.Close()
            Return False
        End If

    End Function

    Private Sub NameTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NameTextBox.KeyDown
        If e.KeyCode = Keys.Escape Then
            ExpenseMasterForm.Focus()
            Me.Close()
            e.Handled = True
        End If

        ' Enter goes through SaveButton.PerformClick, so it takes exactly the same checks as a
        ' click.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    Private Sub ExpenseEditForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' If the text differs from the snapshot, answering No cancels the close and returns.
        ' Otherwise the close proceeds and the master form gets focus only when nothing changed.
        CaptureCurrentState()

        If AppUtilities.AreStringBuildersDifferent(initialState, currentState) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Return
            End If
        Else
            ExpenseMasterForm.Focus()
        End If

        ' Reached only when the close goes ahead, because the cancel path returns before this
        ' point.
        currentState = Nothing
        initialState = Nothing

    End Sub

End Class
