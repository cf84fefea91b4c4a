' Lists the active departments in a grid, adds new department names, and opens an edit form or
' soft-deletes the selected row. LoadDepartments starts LoadWorker; DoWork fills SqlCeDataTable on
' a pool thread, and RunWorkerCompleted binds it to the grid on the UI thread. Grid handlers copy
' the hidden Id from column 2 into _selectedId before they show DepartmentEditForm or call
' DeleteRecord. Closing is a handshake: while a load runs, FormClosing cancels the close and sets
' IsFormClosing, and the completed handler issues the close again. The trimmed name captured at
' Load is compared at Closing to decide whether to ask before discarding.
Imports System.Data.SqlServerCe, System.ComponentModel, System.Text
Public Class DepartmentMasterForm

    ''' <summary>
    ''' Field initializers run before the body of New, so the connection string is read once per
    ''' form instance.
    ''' </summary>
    Dim ReadConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by DepartmentNameExists, which opens and closes it on each call;
    ''' Save and Delete open their own connections.
    ''' </summary>
    Dim SqlCeConnection As New SqlCeConnection(ReadConnectionString)
    ''' <summary>
    ''' DoWork replaces this table instead of refilling it, so each load binds a new table and the
    ''' old binding is simply dropped.
    ''' </summary>
    Dim SqlCeDataTable As New DataTable
    ''' <summary>
    ''' Holds the Id text from grid column 2 for the row last clicked, double-clicked, or acted on
    ''' with Enter or Delete.
    ''' </summary>
    Public _selectedId As String
    ''' <summary>
    ''' formData is the baseline taken at Load; formChangeData is rebuilt at Closing and compared
    ''' against it.
    ''' </summary>
    Dim formData, formChangeData As StringBuilder
    ''' <summary>
    ''' Set when a close arrives while LoadWorker is busy; read and reset by the completed handler.
    ''' </summary>
    Dim IsFormClosing As Boolean
    ''' <summary>
    ''' The builders are created before InitializeComponent so they exist before Load or Closing can
    ''' use them.
    ''' </summary>
    Public Sub New()
        formData = New StringBuilder()
        formChangeData = New StringBuilder()
        IsFormClosing = False
        Me.InitializeComponent()
    End Sub

    Private Sub frmdepartmentmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        ' The View right is checked first; when it is denied the form closes and no load is
        ' started.
        Dim IsPermitted = UserRights.IsAllowed("department_master", "View")
        If IsPermitted = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Baseline for the discard check, taken before the user can type, so it holds the designer
        ' text of the box.
        formData.Append(Trim(DepartmentNameTextBox.Text))
        LoadDepartments()
    End Sub

    ''' <summary>
    ''' Runs on a pool thread, so it touches no controls and uses its own connection. An exception
    ''' here reaches the completed handler as e.Error. Rows come newest first by Id, and the grid
    ''' shows DepartmentName at column 1 and Id at column 2.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Using mySqlConnection As New SqlCeConnection(ReadConnectionString)
            Using mySqlCommand As New SqlCeCommand("SELECT DepartmentName, Id from DepartmentMaster WHERE Deleted = 0 Order By Id Desc", mySqlConnection)
                Using dataAdapter As New SqlCeDataAdapter(mySqlCommand)
                    SqlCeDataTable = New DataTable
                    dataAdapter.Fill(SqlCeDataTable)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' If a close was cancelled while loading, the close is issued again here. The worker is no
    ''' longer busy, so FormClosing lets it through, and the form is enabled first, since Mono does
    ''' not close a disabled form. The flag is reset in case the close is cancelled again by the
    ''' discard prompt; the grid is then bound.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' After the reissued Close, a disposed or hidden form means the close went through.
        ' Otherwise the discard prompt cancelled it, and binding continues normally.
        If IsFormClosing = True Then
            Me.Enabled = True
            Me.Close()
            IsFormClosing = False
            If Me.IsDisposed OrElse Me.Visible = False Then
                Exit Sub
            End If
        End If
        ' On error, LoadDepartments has already hidden both the grid and the no-records picture,
        ' so after this message only an empty area is shown.
        If e.Error IsNot Nothing Then
            LoadingPictureBox.Visible = False
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '--- Show No Records Page ---'
        LoadingPictureBox.Visible = False
        ' An empty result shows the no-records picture instead of an empty grid; the table is
        ' still bound below.
        If SqlCeDataTable.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            DepartmentGrid.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            DepartmentGrid.Visible = True
        End If
        ' The height is set before DataSource so that rows created by the binding use it.
        DepartmentGrid.RowTemplate.Height = 35
        DepartmentGrid.DataSource = SqlCeDataTable
        DepartmentGrid.ClearSelection()
        DepartmentGrid.Columns(2).Visible = False
        Exit Sub
    End Sub

    Public Sub LoadDepartments()
        ' Only one load runs at a time; a second request while busy shows a message and is not
        ' queued.
        If LoadWorker.IsBusy <> True Then
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            DepartmentGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Exit Sub
    End Sub

    Private Sub DataGridView1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DepartmentGrid.RowPrePaint
        '--- Bind Serial No ----'
        If e.RowIndex >= 0 AndAlso Not Equals(Me.DepartmentGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(Me.DepartmentGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DepartmentGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DepartmentGrid.CellClick
        '--- Popup Context Menu ---'
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into form coordinates by subtracting the form
            ' location and the fixed offsets. Mouse (500,300) with the form at (100,50) gives
            ' (395,227).
            Dim PointerX As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim PointerY As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim ScreenPointer As New Point(PointerX, PointerY)
            ContextMenu.Show(Me, ScreenPointer)
            ' The Id is recorded here for the Edit menu item, which reads no row itself.
            _selectedId = Me.DepartmentGrid.Rows(e.RowIndex).Cells(2).Value.ToString
        End If
    End Sub

    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles DepartmentNameTextBox.LostFocus
        '--- Convert First Letter in Upper Case ----'
        DepartmentNameTextBox.Text = AppUtilities.ToTitleCase(Trim(DepartmentNameTextBox.Text))
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        '--- Check User Grants Permission ----'
        Dim IsPermitted = UserRights.IsAllowed("department_master", "Add")
        If IsPermitted = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '--- Validation Checks ---'
        DepartmentNameTextBox.Text = AppUtilities.ToTitleCase(Trim(DepartmentNameTextBox.Text))
        Dim TrimName As String = Trim(DepartmentNameTextBox.Text)
        If TrimName = "" Then
            MessageBox.Show("Department name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DepartmentNameTextBox.Focus()
            Exit Sub
        End If
        '--- Ask User For Confirmation ----'
        If DashboardForm.ConfirmActions = True Then
            Dim dr As DialogResult
            dr = MessageBox.Show(String.Format("Are you sure to save department name '{0}'?", TrimName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If (dr = DialogResult.No) Then
                Exit Sub
            End If
        End If
        '--- Already Exists Check ---'
        Dim AlreadyExists = DepartmentNameExists(TrimName)
        If AlreadyExists = True Then
            MessageBox.Show("Department name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            DepartmentNameTextBox.Focus()
            Exit Sub
        End If
        '--- Save Department Data ---'
        Dim InsertQuery As String = String.Empty
        InsertQuery += "INSERT INTO DepartmentMaster (DepartmentName, CreatedBy, CreatedOn) "
        InsertQuery += "VALUES (@DepartmentName, @CreatedBy, @CreatedOn)"
        ' The insert runs in its own transaction; on failure it is rolled back and the grid is
        ' left as it was.
        Using Connection As New SqlCeConnection(ReadConnectionString)
            Connection.Open()
            Dim Transaction As SqlCeTransaction = Connection.BeginTransaction
            Using command As New SqlCeCommand
                command.Transaction = Transaction
                command.Connection = Connection
                command.CommandType = CommandType.Text
                command.CommandText = InsertQuery
                With command
                    .Parameters.AddWithValue("@DepartmentName", TrimName)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' CreatedOn is typed explicitly as DateTime, while the other parameters take
                    ' their type from the value.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    command.ExecuteNonQuery()
                    ' CommitMode.Immediate writes the change to disk before Commit returns.
                    Transaction.Commit(CommitMode.Immediate)
                    Connection.Close()
                    MessageBox.Show(String.Format("Department Name '{0}' Added Successfully!!", TrimName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("New department name '{0}' added successfully", TrimName), "User", "Department Master Save")
                    ' Clearing the box after success leaves the Load baseline unchanged, so
                    ' closing afterwards asks nothing if the baseline was empty.
                    DepartmentNameTextBox.Text = ""
                    DepartmentNameTextBox.Focus()
                    ' The reload puts the new row at the top, because rows are ordered by Id
                    ' descending.
                    LoadDepartments()
                Catch ex As Exception
                    ' If the rollback itself fails, only that error is logged, and the method
                    ' exits without logging the original exception.
                    Try
                        Transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Department Master Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If SqlCeConnection.State = ConnectionState.Open Then
                        SqlCeConnection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Department Master Save")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when the reader yields at least one row for the exact name among non-deleted
    ''' rows. It opens the shared field connection, so that connection must be closed on entry.
    ''' Finally closes the reader and the connection even when the query throws.
    ''' </summary>
    Public Function DepartmentNameExists(ByVal departmentName As String) As Boolean
        SqlCeConnection.Open()
        Dim SqlCeDataReader As SqlCeDataReader = Nothing
        Try
            Dim Query As String = "select DepartmentName from DepartmentMaster where DepartmentName = @DepartmentName and Deleted = 0"
            Dim selectCommand As New SqlCeCommand(Query, SqlCeConnection)
            selectCommand.Parameters.AddWithValue("DepartmentName", departmentName)
            SqlCeDataReader = selectCommand.ExecuteReader()
            If SqlCeDataReader.Read Then
                DepartmentNameExists = True
            Else
                DepartmentNameExists = False
            End If
        Finally
            If SqlCeDataReader IsNot Nothing Then
                SqlCeDataReader.Close()
            End If
            SqlCeConnection.Close()
        End Try
    End Function

    Private Sub frmdepartmentmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        'Close Form --- Esc Key ---'
        If e.KeyCode = Keys.Escape Then
            ' Esc goes through Closing and FormClosing, so the discard prompt and the busy-worker
            ' handling both apply.
            Me.Close()
            e.Handled = True
        End If

        '--- Ctrl + S Shortcut Key to btnSave ---'
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S runs the full save path, including the permission and duplicate checks.
            SaveButton.PerformClick()
            e.Handled = True
        End If

        '--- Page Down Key to Jump Instantly to DataGridView1 Content Cell ---'
        If e.KeyCode = Keys.PageDown Then
            ' PageDown moves focus from the entry box to the grid.
            DepartmentGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        '--- Check User Grants Permission ----'
        Dim IsPermitted = UserRights.IsAllowed("department_master", "Update")
        If IsPermitted = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If DepartmentEditForm.Visible = False Then
            DepartmentEditForm.Show(Me)
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DepartmentGrid.KeyDown
        '--- Enter Pressed ----'
        If (e.KeyCode = Keys.Enter) AndAlso DepartmentGrid.CurrentCell.RowIndex >= 0 Then
            If DepartmentEditForm.Visible = False Then
                '--- Check User Grants Permission ----'
                Dim IsPermitted = UserRights.IsAllowed("department_master", "Update")
                If IsPermitted = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    _selectedId = Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                    DepartmentEditForm.Show(Me)
                End If
            End If
            e.Handled = True
        End If
        '--- Delete Key ---'
        If (e.KeyCode = Keys.Delete) AndAlso DepartmentGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteRecord(_selectedId, Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Soft delete: sets Deleted on the row instead of removing it, and every query here filters on
    ''' Deleted = 0. The order is Delete right, then a confirmation that defaults to No, then the
    ''' passcode when an approval code is set, then the update in a transaction, then a reload.
    ''' </summary>
    Private Sub DeleteRecord(ByVal DeptId As String, ByVal deptName As String)
        Dim IsPermitted = UserRights.IsAllowed("department_master", "Delete")
        If IsPermitted = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim dr As DialogResult
        ' Button2 is the default, so pressing Enter answers No.
        dr = MessageBox.Show(String.Format("Are you sure to delete department name '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", deptName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (dr = DialogResult.No) Then
            Exit Sub
        Else
            '--- Yes Button Pressed --'
            '--- Check Authentication ----'
            If DashboardForm.ApprovalCode = String.Empty Then
                '--- Ignore Authentication & Proceed ---'
            Else
                Dim AuthProcess As New PasscodeForm
                Dim AuthStatus As DialogResult = AuthProcess.ShowDialog()
                If AuthStatus = DialogResult.OK Then
                    '--- Grant Permission to Proceed ---'
                Else
                    Exit Sub
                End If
            End If
            Dim DeleteQuery As String = String.Empty
            ' The @CreatedBy and @CreatedOn names are reused here to fill UpdatedBy and UpdatedOn.
            DeleteQuery += "UPDATE DepartmentMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            Using Connection As New SqlCeConnection(ReadConnectionString)
                Connection.Open()
                Dim Transaction As SqlCeTransaction = Connection.BeginTransaction
                Using command As New SqlCeCommand
                    command.Transaction = Transaction
                    command.Connection = Connection
                    command.CommandType = CommandType.Text
                    command.CommandText = DeleteQuery
                    With command
                        .Parameters.AddWithValue("@Id", DeptId)
                        .Parameters.AddWithValue("@Deleted", True)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        command.ExecuteNonQuery()
                        Transaction.Commit()
                        Connection.Close()
                        MessageBox.Show(String.Format("Department Name '{0}' Deleted Successfully!!", deptName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Department name '{0}' deleted successfully", deptName), "User", "Department Master Delete")
                        ' The reload drops the deleted row from the grid, because the query
                        ' filters it out.
                        LoadDepartments()
                    Catch ex As Exception
                        Try
                            ' As in Save, a failed rollback is logged and the method exits without
                            ' logging the original exception.
                            Transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Department Master Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If SqlCeConnection.State = ConnectionState.Open Then
                            SqlCeConnection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Department Master Delete")
                        Exit Sub
                    End Try
                End Using
            End Using
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DepartmentGrid.CellDoubleClick
        '--- On Cell Double Click ----'
        If DepartmentGrid.CurrentCell.RowIndex >= 0 Then
            If DepartmentEditForm.Visible = False Then
                '--- Check User Grants Permission ----'
                Dim IsPermitted = UserRights.IsAllowed("department_master", "Update")
                If IsPermitted = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                _selectedId = Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                DepartmentEditForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Uses the current cell, which the preceding cell click has moved to the row the menu was
        ' opened on.
        If DepartmentGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteRecord(_selectedId, Me.DepartmentGrid.Rows(Me.DepartmentGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub frmdepartmentmaster_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set in Shown because controls cannot take focus before the form is visible.
        DepartmentNameTextBox.Focus()
    End Sub

    Private Sub txtname_KeyDown(sender As Object, e As KeyEventArgs) Handles DepartmentNameTextBox.KeyDown
        ' Enter in the name box saves, and e.Handled suppresses the default key handling.
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing is raised before FormClosing, so while a load runs it leaves the discard prompt
    ''' and the release to the close that the completed handler reissues.
    ''' </summary>
    Private Sub frmdepartmentmaster_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If LoadWorker.IsBusy Then
            Exit Sub
        End If
        '--- Check Any Changes In Form ----'
        formChangeData.Clear()
        formChangeData.Append(Trim(DepartmentNameTextBox.Text))
        ' The current trimmed name is compared with the Load baseline. If they differ and the user
        ' answers No, the close is cancelled.
        Dim resultChange As Boolean = AppUtilities.AreStringBuildersDifferent(formData, formChangeData)
        If resultChange = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        ' These fields are cleared only when the close is about to go ahead, because a busy worker
        ' or a No answer returns earlier.
        SqlCeDataTable = Nothing
        _selectedId = Nothing
        formChangeData = Nothing
        formData = Nothing
    End Sub

    Private Sub frmdepartmentmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '--- Wait For Background Worker Task Completion to Exit Form ---'
        If LoadWorker.IsBusy = True Then
            IsFormClosing = True
            If LoadWorker.IsBusy Then
                '--- Stop/Cancel Background Worker ---'
                LoadWorker.CancelAsync()
                '--- Tell Framework To Ignore Form Closing ---'
                e.Cancel = True
                '--- Now Disable Form UI Once Close Command Fired --'
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
