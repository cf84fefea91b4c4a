' Manages the list of measurement units: it shows non-deleted units in a grid, adds new ones, and
' soft-deletes them by setting a Deleted flag. Rows are loaded on a BackgroundWorker: ReloadUnits
' starts it, DoWork fills the shared Dt table, and RunWorkerCompleted binds Dt to the grid. Each
' add, delete and edit action first checks the matching unit_master right. The Unitid field holds
' the selected row's Id and is set before an edit or delete runs. Closing compares the text box
' with the text captured at load, and a close made during a grid load is put off until the worker
' finishes.
Imports System.Data.SqlServerCe
Imports System.Text

Public Class UnitMasterForm
    ''' <summary>
    ''' One connection string is shared by the field connection and by each short-lived connection
    ''' the methods open themselves.
    ''' </summary>
    Dim ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Long-lived connection used by UnitNameExists, which opens and closes it on each call.
    ''' </summary>
    Dim conn As SqlCeConnection = New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' Written by the worker thread in DoWork and read on the UI thread in RunWorkerCompleted. Each
    ''' load replaces it with a fresh table.
    ''' </summary>
    Dim Dt As DataTable = New DataTable
    Public Unitid As String
    ''' <summary>
    ''' Text box contents at load time. Closing compares it with sbNew to decide whether to ask
    ''' about discarding unsaved input.
    ''' </summary>
    Private sbOld As StringBuilder = New StringBuilder
    Private sbNew As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Set by FormClosing when a close arrives while the grid is loading. RunWorkerCompleted reads
    ''' it to retry the close.
    ''' </summary>
    Private bgwLoadGridIsRunningAndNeedsResetForm As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The view right is checked before any loading. Without it the form closes and no query runs.
    ''' </summary>
    Private Sub frmunitmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Security Check
        If UserRights.IsAllowed("unit_master", "View") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub is required because Close does not stop the rest of this handler.
            Me.Close()
            Exit Sub
        End If

        'Old Audit Data
        sbOld.Append(Trim(UnitNameTextBox.Text))

        'Load Grid View
        ReloadUnits()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches only Dt and its own connection, never the controls.
    ''' Rows come newest first because they are ordered by Id descending.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork

        ' This local connection hides the form's conn field, which keeps the worker off the
        ' connection that UnitNameExists uses.
        Using conn As New SqlCeConnection(ConnectionString)
            Using cmd As New SqlCeCommand("SELECT UnitName, Id from UnitMaster WHERE Deleted = 0 Order By Id Desc", conn)
                Using ad As New SqlCeDataAdapter(cmd)
                    Dt = New DataTable
                    ad.Fill(Dt)

                End Using
            End Using
        End Using

    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' Set when the user tried to close the form during a load. The worker is idle now, so the
        ' close is retried and grid binding is skipped unless the user stays at the discard prompt.
        If bgwLoadGridIsRunningAndNeedsResetForm Then
            'Reset the form
            Me.Enabled = True
            ' Close runs the closing handlers again. If the user confirms the discard, the form is
            ' disposed and binding must not touch its controls.
            Me.Close()
            bgwLoadGridIsRunningAndNeedsResetForm = False
            ' Reached when the user answered No at the discard prompt. The form stays open and the
            ' fresh rows are bound below.
            If Me.IsDisposed Then Return
        End If

        LoadingImage.Visible = False

        ' On a failed load Dt may hold an empty or partial table, so binding is skipped and the
        ' grid stays hidden.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        'Bind gridview
        If Dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            UnitGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            UnitGrid.Visible = True
        End If

        UnitGrid.RowTemplate.Height = 35
        UnitGrid.DataSource = Dt
        UnitGrid.ClearSelection()
        ' Index 2 is the cell the other handlers read as the unit Id. Hiding it keeps the key out
        ' of view while it stays in the row data.
        UnitGrid.Columns.Item(2).Visible = False

    End Sub

    ''' <summary>
    ''' Public, so other forms can refresh the grid. The grid and the no-records image are hidden
    ''' until RunWorkerCompleted decides which one to show.
    ''' </summary>
    Public Sub ReloadUnits()

        ' A BackgroundWorker cannot run twice at once, so a second request while busy is refused
        ' with a message instead of being queued.
        If Not LoadGridWorker.IsBusy Then

            'Show Loading Image
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            UnitGrid.Visible = False

            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Column 0 is filled from the row position, not from the data.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles UnitGrid.RowPrePaint

        'Add Serial No
        If e.RowIndex >= 0 AndAlso Not Equals(UnitGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            ' Serial numbers are set from the row position when a row is painted, so they never
            ' match Id. With newest-first order, the newest unit shows 1.
            If Not Equals(UnitGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then UnitGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If

    End Sub

    ''' <summary>
    ''' Opens the row menu near the pointer for any click on a data row. Header clicks have RowIndex
    ''' -1 and are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles UnitGrid.CellClick

        If e.RowIndex >= 0 Then

            ' Subtracting the form's screen location and fixed offsets turns the pointer's screen
            ' position into a point relative to the form, which is what Show(Me, p) expects.
            Dim pntmouse As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim pntmouseh As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(pntmouse, pntmouseh)
            Me.RowContextMenu.Show(Me, p)
            ' The menu is shown without blocking, so Unitid holds this row's Id before the user
            ' picks a menu item.
            Unitid = UnitGrid.Rows(e.RowIndex).Cells(2).Value.ToString

        End If

    End Sub

    ''' <summary>
    ''' Normalizes the name as soon as the user leaves the box, so the user sees the cased text the
    ''' save will store.
    ''' </summary>
    Private Sub txtname_LostFocus(sender As Object, e As EventArgs) Handles UnitNameTextBox.LostFocus
        UnitNameTextBox.Text = AppUtilities.ToTitleCase(Trim(UnitNameTextBox.Text))
    End Sub

    ''' <summary>
    ''' Order matters: rights, normalize, empty check, optional confirmation, duplicate check, then
    ''' the insert inside a transaction. Each failing step exits before anything is written.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        'Save Data
        'Security Check
        If UserRights.IsAllowed("unit_master", "Add") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Normalized again here because Enter in the text box triggers a save without the box
        ' losing focus.
        UnitNameTextBox.Text = AppUtilities.ToTitleCase(Trim(UnitNameTextBox.Text))

        'Validation
        Dim Name As String
        Name = Trim(UnitNameTextBox.Text)

        If Name = "" Then
            MessageBox.Show("Unit name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            UnitNameTextBox.Focus()
            Exit Sub
        End If

        ' Confirmation is a global setting on the dashboard. When it is off, the save goes
        ' straight to the duplicate check.
        If DashboardForm.ConfirmActions Then
            If MessageBox.Show(String.Format("Are you sure to save unit name '{0}'?", Name), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Check If Unit Name Already Exist
        Dim chk As Boolean
        ' Only rows with Deleted = 0 count, so a name that was soft-deleted can be added again as
        ' a new row.
        chk = UnitNameExists(Name)
        If chk = True Then
            MessageBox.Show("Unit name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else

            Dim insertSQL As String = String.Empty

            insertSQL += "INSERT INTO UnitMaster (UnitName, CreatedBy, CreatedOn) "
            insertSQL += "VALUES (@UnitName, @CreatedBy, @CreatedOn)"

            Using Con As New SqlCeConnection(ConnectionString)

                Con.Open()

                Dim Tran As System.Data.SqlServerCe.SqlCeTransaction
                Tran = Con.BeginTransaction

                Using Cmd As New SqlCeCommand

                    Cmd.Transaction = Tran
                    Cmd.Connection = Con
                    Cmd.CommandType = CommandType.Text
                    Cmd.CommandText = insertSQL

                    With Cmd
                        .Parameters.AddWithValue("@UnitName", Name)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' Typed as DateTime so the timestamp is bound as a date and not inferred
                        ' from the value.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try

                        Cmd.ExecuteNonQuery()
                        ' CommitMode.Immediate flushes the change to the database file before the
                        ' success message is shown.
                        Tran.Commit(CommitMode.Immediate)
                        Con.Close()

                        MessageBox.Show(String.Format("Unit Name '{0}' Added Successfully!!", Name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        'Activity Log
                        DatabaseLogging.LogEvent(String.Format("New unit name '{0}' added successfully", Name), "User", "Unit Master Save")

                        'Clear Controls
                        UnitNameTextBox.Text = ""
                        UnitNameTextBox.Focus()

                        'Load Grid View
                        ReloadUnits()

                    Catch ex As Exception

                        'Rollback Transaction
                        Try
                            ' If the rollback itself fails, the error is logged under a separate
                            ' source and the method returns without the second log entry.
                            Tran.Rollback()
                        Catch exlog As Exception
                            DatabaseLogging.LogEvent(exlog.ToString.Substring(0, 250), "Error", "Unit Master RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try

                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Unit Master Save")

                    End Try

                End Using

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Expects the shared conn to be closed on entry, because Open on an already open connection
    ''' throws. Every exit path closes it again, so the next call can open it.
    ''' </summary>
    Public Function UnitNameExists(ByVal UnitName As String) As Boolean

        conn.Open()

        Dim SQL As String
        SQL = "select UnitName from UnitMaster where UnitName = @UnitName and Deleted = 0"
        Dim command As New SqlCeCommand(SQL, conn)
        Dim reader As SqlCeDataReader = Nothing
        Try
            ' The parameter name has no @ prefix here, while the SQL text uses @UnitName.
            command.Parameters.AddWithValue("UnitName", UnitName)
            reader = command.ExecuteReader()

            ' Any single matching row is enough. For example, if a unit "Box" exists and is not
            ' deleted, the first Read returns True and the result is True.
            If reader.Read() = True Then
                reader.Close()
                conn.Close()
                Return True
            Else
                reader.Close()
                conn.Close()
                Return False
            End If
        Finally
            If reader IsNot Nothing Then reader.Dispose()
            command.Dispose()
            conn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Escape closes through the normal closing path, so the discard prompt and the busy-worker
    ''' check still apply.
    ''' </summary>
    Private Sub frmunitmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            UnitGrid.Focus()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Uses the Unitid that CellClick set when the context menu was opened for a row.
    ''' </summary>
    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditUnitMenuItem.Click

        'Security Check
        If UserRights.IsAllowed("unit_master", "Update") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Showing only when hidden stops a second Show call on the already open edit form.
        If EditUnitForm.Visible = False Then
            EditUnitForm.Show(Me)
        End If

    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles UnitGrid.KeyDown

        ' Setting Handled stops the grid from moving the current cell down a row when Enter opens
        ' the edit form.
        If e.KeyCode = Keys.Enter Then

            If UnitGrid.CurrentCell.RowIndex >= 0 Then
                If EditUnitForm.Visible = False Then

                    'Security Check
                    If UserRights.IsAllowed("unit_master", "Update") Then
                        ' Unitid is set before Show, so it holds the current row's key when the
                        ' edit form opens.
                        Unitid = UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                        EditUnitForm.Show(Me)
                    Else
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If

                End If
                e.Handled = True
            End If

        End If

        ' Delete takes the Id from column 2 and the display name from column 1 of the current row.
        ' DeleteParticular does the rights check and the confirmation.
        If e.KeyCode = Keys.Delete Then

            If UnitGrid.CurrentCell.RowIndex >= 0 Then

                Unitid = UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                DeleteParticular(Unitid, UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Soft delete: the row stays in UnitMaster with Deleted set, so the grid query and the
    ''' duplicate check both stop seeing it.
    ''' </summary>
    Private Sub DeleteParticular(ByVal particularId As String, ByVal unitname As String)

        'Security Check
        If UserRights.IsAllowed("unit_master", "Delete") Then
        Else
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Validation
        If MessageBox.Show(String.Format("Are you sure to delete unit name '{0}'?" & Environment.NewLine & Environment.NewLine & _
                                         "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", unitname),
            "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim updateSQL As String = String.Empty

        updateSQL += "UPDATE UnitMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using Con As New SqlCeConnection(ConnectionString)

            Con.Open()

            Dim Tran As System.Data.SqlServerCe.SqlCeTransaction
            Tran = Con.BeginTransaction

            Using Cmd As New SqlCeCommand

                Cmd.Transaction = Tran
                Cmd.Connection = Con
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = updateSQL

                With Cmd
                    ' The Id bound here is the form's Unitid field. Every caller sets it from the
                    ' current row just before calling.
                    .Parameters.AddWithValue("@Id", Unitid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try

                    Cmd.ExecuteNonQuery()
                    ' The commit happens before the grid reload, so the reloaded rows no longer
                    ' include the deleted unit.
                    Tran.Commit(CommitMode.Immediate)
                    Con.Close()

                    MessageBox.Show(String.Format("Unit Name '{0}' Deleted Successfully!!", unitname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    'Activity Log
                    DatabaseLogging.LogEvent(String.Format("Unit name '{0}' deleted successfully", unitname), "User", "Unit Master Delete")

                    'Load Grid Data
                    ReloadUnits()

                Catch ex As Exception

                    'Rollback Transaction
                    Try
                        Tran.Rollback()
                    Catch extran As Exception
                        DatabaseLogging.LogEvent(extran.ToString.Substring(0, 250), "Error", "Unit Master Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Unit Master Delete")

                End Try

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Uses CurrentCell rather than e.RowIndex. On a header double-click the current row can still
    ''' be a data row, and that row opens.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles UnitGrid.CellDoubleClick

        If UnitGrid.CurrentCell.RowIndex >= 0 Then
            If Not EditUnitForm.Visible Then

                'Security Check
                If UserRights.IsAllowed("unit_master", "Update") Then
                Else
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Unitid = UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                EditUnitForm.Show(Me)

            End If
        End If

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteUnitMenuItem.Click

        ' The menu action uses the grid's current row, which can differ from the row whose Id
        ' CellClick stored when the menu was opened.
        If UnitGrid.CurrentCell.RowIndex >= 0 Then

            Unitid = UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteParticular(Unitid, UnitGrid.Rows(UnitGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Enter saves from the text box. Handled stops the key from being processed any further.
    ''' </summary>
    Private Sub txtname_KeyDown(sender As Object, e As KeyEventArgs) Handles UnitNameTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            'Save Data
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Only a changed, non-empty trimmed name counts as unsaved data. Whitespace-only input matches
    ''' the captured text and closes without asking.
    ''' </summary>
    Private Sub frmunitmaster_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'Audit Log
        sbNew.Clear()
        sbNew.Append(Trim(UnitNameTextBox.Text))

        If AppUtilities.AreStringBuildersDifferent(sbOld, sbNew) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?",
            "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Cancelling here also leaves the cleanup below undone, so the form stays fully
                ' usable.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        'Dispose Objects
        ' Kept while the grid load runs, because the close is retried once it finishes.
        If Not LoadGridWorker.IsBusy Then
            Dt = Nothing
            Unitid = Nothing
            sbNew = Nothing
            sbOld = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Focus is set in Shown rather than Load, because controls cannot take focus before the form
    ''' is visible.
    ''' </summary>
    Private Sub frmunitmaster_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Set Focus
        UnitNameTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Cancels the close while the worker runs and disables the form so no further input arrives.
    ''' DoWork never reads CancellationPending, so the load runs to the end, and RunWorkerCompleted
    ''' re-enables the form and retries the close.
    ''' </summary>
    Private Sub frmunitmaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LoadGridWorker.IsBusy Then

            bgwLoadGridIsRunningAndNeedsResetForm = True

            If LoadGridWorker.IsBusy Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

End Class
