' Maintains the designation list. It loads non-deleted designation names on a background worker
' and shows them in a grid, inserts new names, and soft-deletes rows by setting a Deleted flag.
' LoadGridWorker's DoWork fills a fresh DataTable, and the completed handler binds that table to
' the grid, so every successful save or delete calls ReloadDesignations to refresh. Grid clicks
' and keys store the chosen row's Id in a public field before the edit form is shown or
' DeleteDesignation runs. Closing is split three ways: FormClosing defers a close while a load
' runs, Closing checks for unsaved typing, and the worker's completion reissues the deferred
' close.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class DesignationMasterForm
    ''' <summary>
    ''' Read once when the form is built; the worker, save and delete each open their own connection
    ''' from it.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString
    ''' <summary>
    ''' Shared connection opened and closed on each DesignationExists call; the save and delete
    ''' catch blocks also close it if it is open.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Replaced on every load and bound as the grid's DataSource; the grid shows its columns after
    ''' its own first column, so Cells(1) holds the name and Cells(2) the Id.
    ''' </summary>
    Private _designations As New DataTable
    ''' <summary>
    ''' Id of the row last clicked or chosen by key, kept as text; it is set before the edit form
    ''' opens or a delete runs, and cleared on close.
    ''' </summary>
    Public _selectedDesignationId As String
    ''' <summary>
    ''' Trimmed text of the name box captured at load; Closing compares it with _currentText to
    ''' decide whether to ask before discarding input.
    ''' </summary>
    Private _initialText As StringBuilder = New StringBuilder
    Private _currentText As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Set by FormClosing when a close arrives during a load; RunWorkerCompleted reads it and
    ''' resets it.
    ''' </summary>
    Dim _closeRequested As Boolean = False
    Private Sub DesignationMasterForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without View rights the form closes at once; the worker has not started, so Closing runs
        ' its normal checks.
        If UserRights.IsAllowed("designation_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' The snapshot is taken before the user can type, so only later edits count as changes
        ' when the form closes.
        _initialText.Append(Trim(DesignationNameTextBox.Text))
        ReloadDesignations()
    End Sub
    ''' <summary>
    ''' Runs on a worker thread and touches no controls, only _designations; any exception ends up
    ''' in e.Error in the completed handler. The query does not poll for cancellation, so a deferred
    ''' close waits for the fill to finish. Ordering by Id descending lists the newest designations
    ''' first.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Using connection As New SqlCeConnection(Me._connectionString)
            Using command As New SqlCeCommand("SELECT DesignationName, Id from DesignationMaster WHERE Deleted = 0 Order By Id Desc", connection)
                Using adapter As New SqlCeDataAdapter(command)
                    ' A new table is created before Fill so that rows from the previous load are
                    ' not kept alongside the new ones.
                    _designations = New DataTable
                    adapter.Fill(Me._designations)
                End Using
            End Using
        End Using
    End Sub
    Private Sub LoadGridWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' A close requested during a load was cancelled in FormClosing. It is reissued here, after
        ' the worker has finished and is no longer busy, with the form enabled again, since Mono
        ' does not close a disabled form. If that close is cancelled, the grid is rebound.
        If _closeRequested = True Then
            Me.Enabled = True
            Me.Close()
            _closeRequested = False
            ' If the reissued close went through, the form is gone and nothing is bound; if
            ' Closing cancelled it because the user kept the input, the handler goes on to show
            ' the grid.
            If Me.IsDisposed OrElse Me.Visible = False Then
                Exit Sub
            End If
        End If
        LoadingImage.Visible = False
        ' On error the grid stays hidden, as ReloadDesignations left it, and the no-records image
        ' is not shown.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' An empty result shows the no-records image in place of the grid, but the empty table is
        ' still bound below.
        If Me._designations.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DesignationGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            DesignationGrid.Visible = True

        End If
        DesignationGrid.RowTemplate.Height = 35
        DesignationGrid.DataSource = Me._designations
        DesignationGrid.ClearSelection()
        ' Column 2 is the Id; it is hidden but still read by the click, key and menu handlers.
        DesignationGrid.Columns(2).Visible = False
    End Sub
    ''' <summary>
    ''' RunWorkerAsync throws if the worker is already busy, so a second request only shows a
    ''' warning. Otherwise the grid is hidden behind the loading image until RunWorkerCompleted.
    ''' </summary>
    Sub ReloadDesignations()
        If LoadGridWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            DesignationGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Writes a 1-based serial number into column 0 as each row paints; for example, row index 4
    ''' shows 5. The value is compared first so that repeated paints do not rewrite a cell that is
    ''' already correct.
    ''' </summary>
    Private Sub DesignationGrid_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles DesignationGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(DesignationGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(DesignationGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DesignationGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' A click on any data row opens the row menu; header clicks have RowIndex -1 and are ignored.
    ''' The mouse position is converted to form-relative coordinates by subtracting the form
    ''' location and fixed offsets.
    ''' </summary>
    Private Sub DesignationGrid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DesignationGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuPosition As New Point(menuX, menuY)
            RowContextMenu.Show(Me, menuPosition)
            ' ContextMenuStrip.Show returns at once, so the Id is stored before the user can pick
            ' Edit or Delete from the menu.
            _selectedDesignationId = DesignationGrid.Rows(e.RowIndex).Cells(2).Value.ToString
        End If
    End Sub
    ''' <summary>
    ''' Normalizing on focus loss shows the user the title-cased name that a save would store.
    ''' </summary>
    Private Sub DesignationNameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DesignationNameTextBox.LostFocus
        DesignationNameTextBox.Text = AppUtilities.ToTitleCase(Trim(DesignationNameTextBox.Text))
    End Sub
    ''' <summary>
    ''' The order is: Add right, normalize, required check, optional confirmation, duplicate check,
    ''' then the insert in a transaction, after which the box is cleared and the list reloaded.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If UserRights.IsAllowed("designation_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Normalized again here because Enter in the name box calls PerformClick without focus
        ' leaving the box.
        DesignationNameTextBox.Text = AppUtilities.ToTitleCase(Trim(DesignationNameTextBox.Text))
        Dim designationName As String = Trim(DesignationNameTextBox.Text)
        If designationName = "" Then
            MessageBox.Show("Designation name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DesignationNameTextBox.Focus()
            Exit Sub
        End If
        ' The confirmation prompt appears only when the dashboard's ConfirmActions is set.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show(String.Format("Are you sure to save designation name '{0}'?", designationName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The check runs on the title-cased name against non-deleted rows only, so a name that was
        ' soft-deleted can be added again.
        If DesignationExists(designationName) = True Then
            MessageBox.Show("Designation name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DesignationNameTextBox.Focus()
            Exit Sub
        End If
        Dim sql As String = String.Empty
        sql &= "INSERT INTO DesignationMaster (DesignationName, CreatedBy, CreatedOn) "
        sql &= "VALUES (@DesignationName, @CreatedBy, @CreatedOn)"
        Using connection As New SqlCeConnection(_connectionString)
            connection.Open()
            Dim transaction As SqlCeTransaction = connection.BeginTransaction
            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    With .Parameters
                        .AddWithValue("@DesignationName", designationName)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' Typed as DateTime and set to the local time of the save.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                        ' CommitMode.Immediate flushes the change to the database file before the
                        ' call returns.
                        transaction.Commit(CommitMode.Immediate)
                        connection.Close()
                        MessageBox.Show(String.Format("Designation Name '{0}' Added Successfully!!", designationName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("New designation name '{0}' added successfully", designationName), "User", "Designation Master Save")
                        DesignationNameTextBox.Text = ""
                        DesignationNameTextBox.Focus()
                        ' The reload runs only after a successful commit, so a failed insert
                        ' leaves the grid as it was.
                        ReloadDesignations()
                    Catch ex As Exception
                        ' If the rollback itself fails, only the rollback error is logged and the
                        ' method exits without logging the original exception.
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Designation Master Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Only the first 250 characters of the exception text are logged.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Designation Master Save")
                    End Try
                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reports whether a non-deleted row has exactly this name. It opens the shared connection, so
    ''' that connection must be closed on entry. Both normal paths close the reader and connection
    ''' themselves; the Finally guards do the work only when ExecuteReader or Read throws.
    ''' </summary>
    Function DesignationExists(designationName As String) As Boolean
        _connection.Open()
        Dim reader As SqlCeDataReader = Nothing
        Try
            Dim sql As String = "select DesignationName from DesignationMaster where DesignationName = @DesignationName and Deleted = 0"
            Dim command As SqlCeCommand = New SqlCeCommand(sql, _connection)
            command.Parameters.AddWithValue("DesignationName", designationName)
            reader = command.ExecuteReader()
            If reader.Read() Then
                reader.Close()
                _connection.Close()
                Return True
            Else
                reader.Close()
                _connection.Close()
                Return False
            End If
        Finally
            If reader IsNot Nothing AndAlso reader.IsClosed = False Then
                reader.Close()
            End If
            If _connection.State <> ConnectionState.Closed Then
                _connection.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Escape hands focus back to the dashboard before closing, and the close may still be deferred
    ''' or cancelled. Ctrl+S matches only when Control is the sole modifier, so Ctrl+Shift+S does
    ''' nothing. PageDown moves focus into the grid.
    ''' </summary>
    Private Sub DesignationMasterForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DesignationGrid.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Relies on _selectedDesignationId having been set by the CellClick that opened the menu. The
    ''' single My.Forms instance is shown only when it is not already visible.
    ''' </summary>
    Private Sub EditDesignationMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EditDesignationMenuItem.Click
        If UserRights.IsAllowed("designation_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If My.Forms.EditDesignationForm.Visible = False Then
            My.Forms.EditDesignationForm.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the edit form for the current row and sets Handled, so the grid does not also
    ''' move to the next row. Delete passes the Id from column 2 and the name from column 1.
    ''' </summary>
    Private Sub DesignationGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DesignationGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DesignationGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.EditDesignationForm.Visible = False Then
                    If UserRights.IsAllowed("designation_master", "Update") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        _selectedDesignationId = DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                        My.Forms.EditDesignationForm.Show(Me)
                    End If
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            If DesignationGrid.CurrentCell.RowIndex >= 0 Then
                _selectedDesignationId = DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                DeleteDesignation(_selectedDesignationId, DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order: Delete right, the protected default "Personal Trainer" row, a
    ''' confirmation defaulting to No, then the passcode. The row is marked Deleted instead of being
    ''' removed.
    ''' </summary>
    Private Sub DeleteDesignation(designationId As String, designationName As String)
        If UserRights.IsAllowed("designation_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If designationName = "Personal Trainer" Then
            MessageBox.Show("Oops!! It seems that you are attempting to delete default designation which is not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to delete designation name '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", designationName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        ' OrElse short-circuits, so the passcode dialog appears only when the dashboard has a
        ' non-empty ApprovalCode; it must then return OK.
        If My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then
            Dim sql As String = String.Empty
            ' Setting Deleted hides the row from the grid query and from DesignationExists.
            ' UpdatedBy and UpdatedOn take values from the parameters named @CreatedBy and
            ' @CreatedOn.
            sql &= "UPDATE DesignationMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            Using connection As New SqlCeConnection(_connectionString)
                connection.Open()
                Dim transaction As SqlCeTransaction = connection.BeginTransaction
                Using command As New SqlCeCommand
                    With command
                        .Transaction = transaction
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        With .Parameters
                            ' Bound from the field, which both callers set to the same Id they
                            ' pass as designationId.
                            .AddWithValue("@Id", _selectedDesignationId)
                            .AddWithValue("@Deleted", True)
                            .AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            .ExecuteNonQuery()
                            transaction.Commit(CommitMode.Immediate)
                            connection.Close()
                            MessageBox.Show(String.Format("Designation Name '{0}' Deleted Successfully!!", designationName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Designation name '{0}' deleted successfully", designationName), "User", "Designation Master Delete")
                            ' The list is reloaded only after the commit, as in SaveButton_Click.
                            ReloadDesignations()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch rollbackEx As Exception
                                DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Designation Master Delete RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Designation Master Delete")
                        End Try
                    End With
                End Using
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Follows the same path as Enter in the grid: the Update right is checked only when the edit
    ''' form is not already open, and the Id is stored before showing it.
    ''' </summary>
    Private Sub DesignationGrid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DesignationGrid.CellDoubleClick
        If DesignationGrid.CurrentCell.RowIndex >= 0 Then
            If My.Forms.EditDesignationForm.Visible = False Then
                If UserRights.IsAllowed("designation_master", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                _selectedDesignationId = DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                My.Forms.EditDesignationForm.Show(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the current cell, which the click that opened the menu made current.
    ''' </summary>
    Private Sub DeleteDesignationMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteDesignationMenuItem.Click
        If DesignationGrid.CurrentCell.RowIndex >= 0 Then
            _selectedDesignationId = DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteDesignation(_selectedDesignationId, DesignationGrid.Rows(DesignationGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Shown fires after the first display, when focus can actually move to the name box.
    ''' </summary>
    Private Sub DesignationMasterForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DesignationNameTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Enter saves straight from the name box and sets Handled to stop further processing of the
    ''' key.
    ''' </summary>
    Private Sub DesignationNameTextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DesignationNameTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub DesignationMasterForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While a load runs, FormClosing defers the close, so the check and release wait for the
        ' reissued close.
        If LoadGridWorker.IsBusy = True Then
            Exit Sub
        End If
        ' The builder is reused, so it is cleared before the text at close is captured.
        _currentText.Clear()
        _currentText.Append(Trim(DesignationNameTextBox.Text))
        ' Any difference from the snapshot taken at load asks for confirmation; answering No
        ' cancels the close and keeps the input.
        If AppUtilities.AreStringBuildersDifferent(_initialText, _currentText) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        ' References are released only once the close is confirmed.
        _designations = Nothing
        _selectedDesignationId = Nothing
        _currentText = Nothing
        _initialText = Nothing
    End Sub
    ''' <summary>
    ''' When a load is running, the close is cancelled and recorded, and the form is disabled to
    ''' block input until RunWorkerCompleted reissues the close.
    ''' </summary>
    Private Sub DesignationMasterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadGridWorker.IsBusy = True Then
            _closeRequested = True
            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
