' Manages the holidays kept in the HolidayMaster table of a SQL Server Compact database. It loads
' non-deleted rows into a grid on a background worker, inserts new holidays from a name box and a
' date picker, and soft-deletes rows by setting their Deleted flag. Saves and deletes both end by
' calling LoadHolidays, which starts LoadGridWorker. LoadGridValues then fills localDt off the UI
' thread, and RunWorkerCompleted binds it to the grid. Grid clicks, Enter, double-click and the
' context menu store the chosen row's Id in _selectedHolidayId before an edit or delete. A text
' snapshot taken at load and compared at close decides whether to warn about discarding input, and
' closing is deferred while a load is running.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.ComponentModel

Public Class HolidayMasterForm

    '---------- This form uses the global dbconnection to operate with database. Confirm whether its open before execution ----------
    Private localDbConString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' This shared connection is used only by HolidayNameExists, which opens and closes it on each
    ''' call; it must be closed between calls because opening an already open connection throws.
    ''' </summary>
    Private localDbConnection As New SqlCeConnection(localDbConString)
    ''' <summary>
    ''' Replaced by a fresh DataTable on every load on the worker thread, and bound to the grid only
    ''' in RunWorkerCompleted on the UI thread.
    ''' </summary>
    Private localDt As New DataTable

    '----------Modify Variable---------------
    Public _selectedHolidayId As String

    ''' <summary>
    ''' Holds the load-time snapshot: the date formatted as dd/MM/yyyy followed directly by the
    ''' trimmed holiday name, with no separator between them.
    ''' </summary>
    Private StringBuilder1 As New StringBuilder    ''--To Hold Value in table AT LOAD TIME 
    ''' <summary>
    ''' Holds the same pair taken at close time by Events2, so the two builders can be compared.
    ''' </summary>
    Private StringBuilder2 As New StringBuilder

    'To know if user want to unload the form
    Private BackgroundWorkerWantsToClose As Boolean = False

    Private Sub HolidayMasterForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath())
        ' Without View rights the form closes before any data is read. Events still runs first, so
        ' the close-time comparison has a real snapshot instead of an empty builder.
        If Not (UserRights.IsAllowed("holiday_master", "View")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Events()
            Me.Close()
            Exit Sub
        End If
        ''Fetch data and display
        Events()
        ' The snapshot is taken before loading, while the inputs still hold their initial values.
        LoadHolidays()
    End Sub
    ''' <summary>
    ''' Appends rather than replaces, so it must run only once per form instance; Load is its only
    ''' caller.
    ''' </summary>
    Private Sub Events()
        '-------------------------------------------------------------------------DO NOT CHANGE ANY VALUE OF THE CODING------------------------------------------------------------------------
        StringBuilder1.Append(Format((HolidayDatePicker.Value), "dd/MM/yyyy"))
        StringBuilder1.Append(Trim(HolidayNameTextBox.Text))
    End Sub
    Private Sub Events2()
        ' Cleared first so that repeated close attempts, for example after answering No, compare
        ' only the current values and never an accumulation.
        StringBuilder2.Clear()
        StringBuilder2.Append(Format((HolidayDatePicker.Value), "dd/MM/yyyy"))
        StringBuilder2.Append(Trim(HolidayNameTextBox.Text))
    End Sub
    ''' <summary>
    ''' Runs on the worker thread, so it touches no controls and only fills localDt. Exceptions
    ''' thrown here reach RunWorkerCompleted through e.Error. The ascending HDate order sets the
    ''' display order, which also fixes the serial numbers painted in RowPrePaint.
    ''' </summary>
    Private Sub LoadGridValues(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Using gridConnection As New SqlCeConnection(localDbConString)
            Using localDbCommand As New SqlCeCommand("SELECT HolidayName, HDate, Id from HolidayMaster WHERE Deleted = 0 Order By HDate ASC", gridConnection)
                Using localDbAdapter As New SqlCeDataAdapter(localDbCommand)
                    ' Builds a new table rather than clearing the current one, so the table bound
                    ' to the grid is never modified from the worker thread.
                    localDt = New DataTable()
                    localDbAdapter.Fill(localDt)
                End Using
            End Using
        End Using
    End Sub
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' A close was deferred because the worker was busy, so the form, enabled again since Mono
        ' does not close a disabled form, closes now. The flag is cleared so a cancelled close
        ' does not repeat on the next load; if the close is cancelled, the grid is bound.
        If BackgroundWorkerWantsToClose Then
            Me.Enabled = True
            Me.Close()
            BackgroundWorkerWantsToClose = False
            ' If the deferred close went through, the form is disposed or hidden and its controls
            ' must not be touched. If a Closing handler cancelled it, execution continues and
            ' binds the fresh data.
            If Me.IsDisposed OrElse Me.Visible = False Then
                Return
            End If
        End If
        LoadingImage.Visible = False
        ' On a load failure the grid and the no-records image stay hidden, as LoadHolidays left
        ' them; only the loading image is removed.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' For example, with zero non-deleted rows the no-records image replaces the grid, but the
        ' empty table is still bound below.
        If localDt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            HolidayGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            HolidayGrid.Visible = True
        End If
        'Apply graphical manipulations to grid
        '-----------------------------------
        HolidayGrid.RowTemplate.Height = 35
        ' The template height is set before this binding so that the rows it creates take the
        ' 35-pixel height.
        HolidayGrid.DataSource = localDt
        HolidayGrid.ClearSelection()
        ' Column index 3 holds the Id that the click, key and menu handlers read from Cells(3). It
        ' is hidden after binding so it serves only for lookups.
        HolidayGrid.Columns(3).Visible = False
    End Sub
    'reload grid
    Public Sub LoadHolidays()
        ' A second request during a running load is refused with a message rather than queued,
        ' since RunWorkerAsync throws on a busy worker.
        If LoadGridWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            HolidayGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' The value is written only when it differs, so painting does not keep setting the same cell
    ''' value on every repaint.
    ''' </summary>
    Private Sub HolidayGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles HolidayGrid.RowPrePaint
        'handle sno. increment
        If e.RowIndex >= 0 AndAlso Not Equals(HolidayGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            ' SerialNo has no DataPropertyName, so it is filled here at paint time from the row
            ' position. The numbers always run 1..n in display order.
            If Not Equals(HolidayGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then HolidayGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    Private Sub HolidayGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles HolidayGrid.CellClick
        'handle auto contextmenustrip display on cellclick
        If (e.RowIndex >= 0) Then
            ' Screen mouse coordinates are made form-relative by subtracting the form's screen
            ' location, with small fixed offsets, so the menu opens near the pointer.
            Dim contextMenuLocX = Control.MousePosition.X - Me.Location.X - 5
            Dim contextMenuLocY = Control.MousePosition.Y - Me.Location.Y - 23
            Dim contextMenuLoc = New Point(contextMenuLocX, contextMenuLocY)
            GridContextMenu.Show(Me, contextMenuLoc)
            ' Show returns without waiting for a menu choice, so the Id is stored before Edit or
            ' Delete can run from the menu. Header clicks (row index -1) neither open the menu nor
            ' change the stored Id.
            _selectedHolidayId = HolidayGrid.Rows(e.RowIndex).Cells(3).Value.ToString()
        End If
    End Sub
    Private Sub HolidayNameTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HolidayNameTextBox.LostFocus
        ' Normalizing on leaving the box shows the user the stored form of the name before saving.
        HolidayNameTextBox.Text = AppUtilities.ToTitleCase(Trim(HolidayNameTextBox.Text))
    End Sub
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If Not (UserRights.IsAllowed("holiday_master", "Add")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The save can be triggered by Ctrl+S while the name box still has focus, so its LostFocus
        ' normalization may not have run yet.
        HolidayNameTextBox.Text = AppUtilities.ToTitleCase(Trim(HolidayNameTextBox.Text))
        Dim holidayName As String = Trim(HolidayNameTextBox.Text)

        'SAVE Validation       
        If holidayName = "" Then
            NameErrorImage.Visible = True
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Holiday name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            HolidayNameTextBox.Focus()
            Exit Sub
        End If
        NameErrorImage.Visible = False

        'CONFIRMATION MESSAGE
        If DashboardForm.ConfirmActions AndAlso MessageBox.Show("Are you sure to save holiday '" & holidayName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        'Unique constraint check
        If (HolidayNameExists(holidayName) = True) Then
            MessageBox.Show("Holiday name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            HolidayNameTextBox.Focus()
            Exit Sub
        End If

        Dim insertquery As String = String.Empty
        insertquery += "INSERT INTO HolidayMaster (HolidayName, HDate, CreatedBy, CreatedOn) "
        insertquery += "VALUES (@HolidayName, @HDate, @CreatedBy, @CreatedOn)"

        'Open DB connection and initiate transactions
        Using saveConnection As New SqlCeConnection(localDbConString)
            saveConnection.Open()
            Dim localDbTransaction As SqlCeTransaction = saveConnection.BeginTransaction()

            Using localDbCommand As New SqlCeCommand()
                localDbCommand.Transaction = localDbTransaction
                localDbCommand.Connection = saveConnection
                localDbCommand.CommandType = CommandType.Text
                localDbCommand.CommandText = insertquery

                With localDbCommand
                    .Parameters.AddWithValue("@HolidayName", holidayName)
                    ' Only the date part is stored, so HDate holds midnight of the picked day;
                    ' CreatedOn keeps the full current time.
                    .Parameters.Add("@HDate", SqlDbType.DateTime).Value = HolidayDatePicker.Value.Date
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    '----execute insert statement
                    Try
                        localDbCommand.ExecuteNonQuery()
                        ' CommitMode.Immediate writes the change to the database file as part of
                        ' the commit rather than leaving it for a later flush.
                        localDbTransaction.Commit(CommitMode.Immediate)
                        saveConnection.Close()

                        MessageBox.Show("Holiday '" & holidayName & "' Added Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent("Holiday name '" & holidayName & "' added successfully", "User", "Holiday Master Save")
                        HolidayNameTextBox.Text = ""
                        HolidayDatePicker.Value = Now
                        HolidayNameTextBox.Focus()
                        ' If a previous load is still running this reload is refused with a
                        ' message, but the insert is already committed by then.
                        LoadHolidays()
                    Catch ex As Exception
                        Try
                            ' If the rollback itself fails, that failure is logged in place of the
                            ' insert error and the method returns. Logged text is cut to its first
                            ' 250 characters.
                            localDbTransaction.Rollback()
                        Catch exRollBack As Exception
                            DatabaseLogging.LogEvent(exRollBack.ToString.Substring(0, 250), "Error", "Holiday Master Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If localDbConnection.State = ConnectionState.Open Then localDbConnection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Holiday Master Save")
                        Exit Sub
                    End Try
                    '----execute insert statement
                End With
            End Using
        End Using
    End Sub
    '------ Unique Value Check
    Public Function HolidayNameExists(ByVal holname As String) As Boolean
        '------- open dbconnection
        localDbConnection.Open()
        ' The Open sits before the Try, and the Finally closes the shared connection on every
        ' path, including an exception from the reader, so the next call can open it again.
        Try
        '-------Duplication Checking
        Dim query As String = "select HolidayName from HolidayMaster where HolidayName = @HolidayName and Deleted = 0"
        Dim cmd_str As New SqlCeCommand(query, localDbConnection)
        cmd_str.Parameters.AddWithValue("HolidayName", holname)
        Dim dbadapt As SqlCeDataReader
        dbadapt = cmd_str.ExecuteReader()
        ' Any returned row is enough: Read returning True means at least one live holiday already
        ' has this name, as matched by the database's own comparison.
        If dbadapt.Read() Then
            dbadapt.Close()
            localDbConnection.Close()
            Return True
        Else
            dbadapt.Close()
            localDbConnection.Close()
            Return False
        End If
        Finally
            localDbConnection.Close()
        End Try
    End Function
    Private Sub HolidayMasterForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through the normal close path, so the discard prompt and the load deferral
        ' still apply.
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        ' Ctrl+S reuses SaveButton's click handler, including its permission check and validation.
        If (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        ' Keys.Next is the Page Down key; it moves focus to the grid.
        If (e.KeyCode = Keys.Next) Then
            HolidayGrid.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub HolidayMasterForm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' While the grid loads, FormClosing defers the close to RunWorkerCompleted.
        If LoadGridWorker.IsBusy Then Exit Sub
        ' The current-values snapshot is taken only after the busy check, when the close is
        ' actually going ahead.
        Events2()
        ' For example, if the name box was empty at load and now holds "Holi", the snapshots
        ' differ and the user must confirm the discard.
        If AppUtilities.AreStringBuildersDifferent(StringBuilder1, StringBuilder2) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        ' Reached only when the close proceeds: the worker is idle and any discard prompt was
        ' answered Yes.
        localDt = Nothing
        _selectedHolidayId = Nothing

        StringBuilder2 = Nothing
        StringBuilder1 = Nothing
    End Sub
    Private Sub EditHolidayMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditHolidayMenuItem.Click
        If Not (UserRights.IsAllowed("holiday_master", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' No Id is read here; _selectedHolidayId keeps the value stored by the last grid cell
        ' click. The form is shown with this form as owner, and a second open is skipped while it
        ' is visible.
        If (HolidayEditForm.Visible = False) Then
            HolidayEditForm.Show(Me)
        End If

    End Sub
    Private Sub HolidayGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles HolidayGrid.KeyDown
        ' Update rights are checked only when the edit form is not already visible, and the Id is
        ' stored only once that check passes.
        If (e.KeyCode = Keys.Enter AndAlso HolidayGrid.CurrentCell.RowIndex >= 0) Then
            If (HolidayEditForm.Visible = False) Then
                If Not (UserRights.IsAllowed("holiday_master", "Update")) Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    _selectedHolidayId = HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(3).Value.ToString()
                    HolidayEditForm.Show(Me)
                End If
            End If
            e.Handled = True
        End If
        ' Delete reads the Id from column 3 and the display name from column 1; the name appears
        ' in the confirmation and log messages.
        If (e.KeyCode = Keys.Delete AndAlso HolidayGrid.CurrentCell.RowIndex >= 0) Then
            _selectedHolidayId = HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(3).Value.ToString()
            DeleteRecord(_selectedHolidayId, HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes one holiday after three gates in order: Delete rights, then a confirmation
    ''' whose default button is No, then, when DashboardForm.ApprovalCode is set, a PasscodeForm
    ''' dialog that must return OK.
    ''' </summary>
    Private Sub DeleteRecord(ByVal recordId As String, ByVal recordName As String)

        'Check authorization
        If Not (UserRights.IsAllowed("holiday_master", "Delete")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Ask for user confirmation
        If MessageBox.Show("Are you sure to delete holiday '" & recordName & "'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        'Authorize user
        If (DashboardForm.ApprovalCode <> String.Empty AndAlso New PasscodeForm().ShowDialog() <> DialogResult.OK) Then Exit Sub

        Dim deletequery As String = String.Empty
        ' Only the Deleted flag and the audit columns change. The row stays in the table but drops
        ' out of the grid query and the duplicate-name check, since both filter on Deleted = 0.
        ' The audit values reuse the parameter names @CreatedBy and @CreatedOn.
        deletequery += "UPDATE HolidayMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        'soft delete holiday
        Using deleteConnection As New SqlCeConnection(localDbConString)
            deleteConnection.Open()
            Dim localDbTransaction As SqlCeTransaction = deleteConnection.BeginTransaction()

            Using localDbCommand As New SqlCeCommand()
                localDbCommand.Transaction = localDbTransaction
                localDbCommand.Connection = deleteConnection
                localDbCommand.CommandType = CommandType.Text
                localDbCommand.CommandText = deletequery

                With localDbCommand
                    ' @Id is bound from _selectedHolidayId, not recordId. Both callers set that
                    ' field just before the call to the same value they pass as recordId.
                    .Parameters.AddWithValue("@Id", _selectedHolidayId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    '--execute delete statement                    
                    Try
                        localDbCommand.ExecuteNonQuery()
                        localDbTransaction.Commit(CommitMode.Immediate)
                        deleteConnection.Close()

                        'db transaction successful                    
                        MessageBox.Show("Holiday '" & recordName & "' Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent("Holiday '" & recordName & "' deleted successfully", "User", "Holiday Master Delete")
                        ' The reload removes the soft-deleted row from the grid and renumbers the
                        ' serial column.
                        LoadHolidays()
                    Catch ex As Exception
                        Try
                            localDbTransaction.Rollback()
                        Catch exRollBack As Exception
                            DatabaseLogging.LogEvent(exRollBack.ToString.Substring(0, 250), "Error", "Holiday Master Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If localDbConnection.State = ConnectionState.Open Then localDbConnection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Holiday Master Delete")
                        Exit Sub
                    End Try
                    '--execute delete statement

                End With
            End Using
        End Using
    End Sub

    Private Sub HolidayGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles HolidayGrid.CellDoubleClick
        ' The row comes from the grid's current cell, not from e.RowIndex, and the Id is stored
        ' only after the Update rights check passes.
        If (HolidayGrid.CurrentCell.RowIndex >= 0 AndAlso HolidayEditForm.Visible = False) Then
            If Not (UserRights.IsAllowed("holiday_master", "Update")) Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            _selectedHolidayId = HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(3).Value.ToString()
            HolidayEditForm.Show(Me)
        End If
    End Sub

    Private Sub DeleteHolidayMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteHolidayMenuItem.Click
        ' The menu acts on the grid's current row, which the cell click that opened the menu also
        ' made current. Rights, confirmation and approval are all left to DeleteRecord.
        If (HolidayGrid.CurrentCell.RowIndex >= 0) Then
            _selectedHolidayId = HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(3).Value.ToString()
            DeleteRecord(_selectedHolidayId, HolidayGrid.Rows(HolidayGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub HolidayMasterForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set here rather than in Load because controls cannot take focus before the form
        ' is visible.
        HolidayNameTextBox.Focus()
    End Sub

    Private Sub HolidayNameTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles HolidayNameTextBox.KeyDown
        ' Enter moves from the name box to the date picker, and Enter there triggers the save, so
        ' a holiday can be entered without the mouse.
        If (e.KeyCode = Keys.Enter) Then
            HolidayDatePicker.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub HolidayDatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles HolidayDatePicker.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub HolidayMasterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If (LoadGridWorker.IsBusy = True) Then
            ' This flag tells RunWorkerCompleted to close the form once the load ends.
            BackgroundWorkerWantsToClose = True

            If LoadGridWorker.IsBusy Then
                LoadGridWorker.CancelAsync()
                ' Cancelling keeps the form open until the worker completes, and disabling it
                ' blocks user input in the meantime.
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
