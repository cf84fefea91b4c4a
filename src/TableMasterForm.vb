' Lists the non-deleted rows of TableMaster in a grid, adds new table names, marks rows deleted
' and opens TableEditForm for the chosen row. ReloadTables starts LoadWorker, DoWork fills dgTest
' off the UI thread, and RunWorkerCompleted binds it to RecordsGrid. Grid clicks, keys and menu
' items store the row's Id in _selectedId before editing or calling DeleteTable. Each action first
' checks UserRights for "table_master". Closing works with the worker: FormClosing cancels while a
' load runs and sets shouldclose so the completion handler closes again, and Closing warns when
' the textbox differs from its value at load.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class TableMasterForm
    ''' <summary>
    ''' Read once per form instance; the worker, save and delete each open their own connection with
    ''' it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by TableNameExists, which opens and closes it on each call.
    ''' </summary>
    Dim connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' DoWork replaces this with a new table on every load, so the grid keeps showing the previous
    ''' table until the completion handler rebinds.
    ''' </summary>
    Dim dgTest As New DataTable
    ''' <summary>
    ''' Id text of the row last picked in the grid; being public, code outside this form can read
    ''' it.
    ''' </summary>
    Public _selectedId As String
    ''' <summary>
    ''' strBefore holds the trimmed textbox text at load and strAfter the text at closing; Closing
    ''' compares them to detect unsaved input.
    ''' </summary>
    Dim strBefore As New StringBuilder
    Dim strAfter As New StringBuilder
    ''' <summary>
    ''' Set when a close is requested during a load, so the completion handler closes the form
    ''' instead of binding the grid.
    ''' </summary>
    Dim shouldclose As Boolean = False

    Private Sub formload(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without View rights the form closes from Load before anything is queried.
        If Not UserRights.IsAllowed("table_master", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Snapshot for the unsaved-changes check in form_close.
        strBefore.Append(Trim(TableNameTextBox.Text))
        ReloadTables()
    End Sub

    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        ' Runs on the worker thread, so it uses its own connection and touches no controls; an
        ' exception here reaches the completion handler as e.Error. Newest Ids come first.
        Using sqlConn As New SqlCeConnection(connectionString)
            Using cmd2 As New SqlCeCommand("SELECT TableName, Id from TableMaster WHERE Deleted = 0 Order By Id Desc", sqlConn)
                Using da As New SqlCeDataAdapter(cmd2)
                    dgTest = New DataTable()
                    da.Fill(dgTest)
                End Using
            End Using
        End Using
    End Sub
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' A close was deferred by Me_FormClosing; binding is skipped because form_close may
        ' already have set dgTest to Nothing.
        If shouldclose Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' Reset so a later completion does not close the form again.
            shouldclose = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On error only the spinner is hidden; the grid stays hidden as ReloadTables left it.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' An empty result shows the no-records image in place of the grid.
        If dgTest.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RecordsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RecordsGrid.Visible = True
        End If
        RecordsGrid.RowTemplate.Height = 35
        RecordsGrid.DataSource = dgTest
        RecordsGrid.ClearSelection()
        ' Column 2 holds the Id that selection handlers read from the cells; it is hidden but
        ' keeps its values.
        RecordsGrid.Columns(2).Visible = False
    End Sub
    Public Sub ReloadTables()
        ' RunWorkerAsync throws if the worker is already running, so a second request is refused
        ' with a message and the grid is not refreshed.
        If Not LoadWorker.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RecordsGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Datagrid1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles RecordsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Writes the 1-based row position into column 0 while painting, so row index 4 shows
            ' 5; the Equals check avoids setting the same value on every repaint.
            If Not Equals(RecordsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then RecordsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub Datagrid1_Click(sender As Object, e As DataGridViewCellEventArgs) Handles RecordsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into form coordinates with fixed offsets so the row
            ' menu opens near the click.
            Dim scrX As Integer = (MousePosition.X - Me.Location.X) - 5
            Dim scrY As Integer = (MousePosition.Y - Me.Location.Y) - 23
            Dim pt As New Point(scrX, scrY)
            RowMenu.Show(Me, pt)
            ' Edit and Delete menu items rely on this Id and on the current cell that the click
            ' set.
            _selectedId = RecordsGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
        End If
    End Sub
    Private Sub txtbrandname_LostFocus(sender As Object, e As EventArgs) Handles TableNameTextBox.LostFocus
        ' Title-cases the name whenever the box loses focus, matching what btnsave stores.
        TableNameTextBox.Text = AppUtilities.ToTitleCase(Trim(TableNameTextBox.Text))
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Not UserRights.IsAllowed("table_master", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Normalizing before validation means the empty check, duplicate check and insert all use
        ' the same text the user sees.
        TableNameTextBox.Text = AppUtilities.ToTitleCase(Trim(TableNameTextBox.Text))
        Dim TableName As String = Trim(TableNameTextBox.Text)

        If TableName = "" Then
            MessageBox.Show("Table name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TableNameTextBox.Focus()
            Exit Sub
        End If
        ' The confirmation is asked only when the dashboard's ConfirmActions setting is on.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show($"Are you sure to save table name '{TableName}'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim nameExists As Boolean
        ' If the lookup itself fails, the save stops rather than risk a duplicate.
        Try
            nameExists = TableNameExists(TableName)
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' TableNameExists matches only rows with Deleted = 0, so a deleted name can be added
        ' again.
        If nameExists Then
            MessageBox.Show("Table name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TableNameTextBox.Focus()
            Exit Sub
        End If

        Dim txtCommand As String = String.Empty
        txtCommand += "INSERT INTO TableMaster (TableName, CreatedBy, CreatedOn) "
        txtCommand += "VALUES (@TableName, @CreatedBy, @CreatedOn)"

        ' A fresh connection per save keeps the transaction separate from the shared connection
        ' field.
        Using con As New SqlCeConnection(connectionString)
            con.Open()
            Dim tran As SqlCeTransaction = con.BeginTransaction
            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = txtCommand
                With cmd
                    .Parameters.AddWithValue("@TableName", TableName)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    cmd.ExecuteNonQuery()
                    ' Immediate commit mode writes the change out before the success message is
                    ' shown.
                    tran.Commit(CommitMode.Immediate)
                    con.Close()
                    MessageBox.Show($"Table Name '{TableName}' Added Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent($"Table name '{TableName}' added successfully", "User", "Table Master Save")
                    ' Clearing the box before reloading lets the next name be typed at once.
                    TableNameTextBox.Text = ""
                    TableNameTextBox.Focus()
                    ReloadTables()
                Catch ex As Exception
                    ' If rollback fails, the error is logged and the method exits without the
                    ' second log entry below.
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Table Master Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Master Save")
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Opens the shared connection and reports whether any non-deleted row has this exact name.
    ''' Finally closes the reader and connection on both Return paths and on an exception, which
    ''' propagates to the caller.
    ''' </summary>
    Public Function TableNameExists(ByVal TableName As String) As Boolean
        Dim dr As SqlCeDataReader = Nothing
        Try
            connection.Open()
            Dim strSelect As String
            Dim cmd As SqlCeCommand
            strSelect = "Select TableName from TableMaster where TableName = @Name and Deleted = 0"
            cmd = New SqlCeCommand(strSelect, connection)
            cmd.Parameters.AddWithValue("Name", TableName)
            dr = cmd.ExecuteReader
            If dr.Read Then
                Return True
            Else
                Return False
            End If
        Finally
            If dr IsNot Nothing Then dr.Close()
            connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Escape closes through the Closing checks, Ctrl+S runs Save, and PageDown moves focus to the
    ''' grid. Modifiers = Control means Ctrl alone, so Ctrl+Shift+S does nothing here.
    ''' </summary>
    Private Sub frmsessionmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            RecordsGrid.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The Id was already stored by the cell click that opened this menu; My.Forms keeps a single
    ''' edit form, shown only if not already visible.
    ''' </summary>
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        If Not UserRights.IsAllowed("table_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If My.Forms.TableEditForm.Visible = False Then My.Forms.TableEditForm.Show(Me)
    End Sub

    ''' <summary>
    ''' Enter opens the edit form for the current row, and Delete removes the current row after
    ''' DeleteTable's own checks.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles RecordsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If RecordsGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.TableEditForm.Visible = False Then
                    If Not UserRights.IsAllowed("table_master", "Update") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        _selectedId = RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                        My.Forms.TableEditForm.Show(Me)
                    End If
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            If RecordsGrid.CurrentCell.RowIndex >= 0 Then
                _selectedId = RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                DeleteTable(_selectedId, RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
            End If
        End If
    End Sub
    ''' <summary>
    ''' Soft delete: sets Deleted on the row so the grid query and the duplicate check stop seeing
    ''' it. The confirmation defaults to No, and when the dashboard has an approval code the
    ''' passcode dialog must return OK. The update uses _selectedId, which every caller sets to the
    ''' row's Id just before calling.
    ''' </summary>
    Private Sub DeleteTable(Id As String, Name As String)
        If Not UserRights.IsAllowed("table_master", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show($"Are you sure to delete table name '{Name}'?{Environment.NewLine}{Environment.NewLine}Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim auth As New PasscodeForm()
            If auth.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If
        Dim txtCommand As String = String.Empty
        ' UpdatedBy and UpdatedOn are filled from parameters named @CreatedBy and @CreatedOn.
        txtCommand += "UPDATE TableMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using con As New SqlCeConnection(connectionString)
            con.Open()
            Dim tran As SqlCeTransaction = con.BeginTransaction
            Using cmd As New SqlCeCommand()
                cmd.Transaction = tran
                cmd.Connection = con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = txtCommand
                With cmd
                    .Parameters.AddWithValue("@Id", _selectedId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    cmd.ExecuteNonQuery()
                    tran.Commit(CommitMode.Immediate)
                    con.Close()
                    MessageBox.Show($"Table Name '{Name}' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent($"Table name '{Name}' deleted successfully", "User", "Table Master Delete")
                    ' Reloading refreshes the grid so the deleted row disappears.
                    ReloadTables()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Table Master Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Table Master Delete")
                End Try
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Uses the current cell, which the double click has made current, to pick the row.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles RecordsGrid.CellDoubleClick
        If RecordsGrid.CurrentCell.RowIndex >= 0 Then
            If My.Forms.TableEditForm.Visible = False Then
                If Not UserRights.IsAllowed("table_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                _selectedId = RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                My.Forms.TableEditForm.Show(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The current row is the one the preceding cell click selected.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If RecordsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            DeleteTable(_selectedId, RecordsGrid.Rows(RecordsGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
        End If
    End Sub

    Private Sub TableMasterForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set once the form is visible so the cursor starts in the name box.
        TableNameTextBox.Focus()
    End Sub

    Private Sub txtbrandname_KeyDown(sender As Object, e As KeyEventArgs) Handles TableNameTextBox.KeyDown
        ' Enter in the name box saves, going through all of btnsave's checks.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub form_close(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Nothing here means an earlier pass already cleared state, as when a deferred close comes
        ' back from the completion handler, so the prompt is not repeated.
        If strAfter Is Nothing Then Exit Sub
        strAfter.Clear()
        strAfter.Append(Trim(TableNameTextBox.Text))
        ' Any difference in trimmed text, such as a name typed but not saved, asks before
        ' discarding.
        If AppUtilities.AreStringBuildersDifferent(strBefore, strAfter) Then
            Dim result = MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        ' Releases the form's data; later passes see strAfter as Nothing and skip this handler.
        dgTest = Nothing
        _selectedId = Nothing
        strAfter = Nothing
        strBefore = Nothing
    End Sub

    ''' <summary>
    ''' While a load runs, this close is cancelled, cancellation is requested and the form is
    ''' disabled against input. DoWork does not poll CancellationPending, so the fill finishes and
    ''' the completion handler then closes the form because shouldclose is set.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If LoadWorker.IsBusy = True Then
            shouldclose = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
