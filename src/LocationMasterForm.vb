' Shows the non-deleted rows of LocationMaster in a grid, adds new location names, and marks rows
' deleted by setting their Deleted flag, while editing goes to EditLocationForm. Loading runs on
' LoadWorker: ReloadLocations shows the loading picture and starts it, DoWork fills a new
' DataTable on its own connection, and RunWorkerCompleted binds that table and picks the grid or
' the no-records picture. Each add, edit or delete first checks UserRights for "location_master",
' and save and delete both run one command in a transaction and reload the grid after commit. The
' Id of the chosen row is kept in the public _selectedLocationId. On closing, the name box is
' compared with its text at load before unsaved input is discarded, and FormClosing holds the
' close back while a load is still running.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class LocationMasterForm

    ''' <summary>
    ''' SqlCon is shared by the whole form but opened only in LocationNameExists, so it must be
    ''' closed between calls; the other queries each open their own connection from ConString.
    ''' </summary>
    Private ConString As String = BillingData.GetConnectionString()
    Private SqlCon As New SqlCeConnection(ConString)

    ''' <summary>
    ''' Written on the worker thread in DoWork and read on the UI thread in RunWorkerCompleted, so
    ''' nothing else should touch it while LoadWorker is busy.
    ''' </summary>
    Private DataTableLoadGridView As DataTable = New DataTable
    ''' <summary>
    ''' Holds the Id from grid column 2 of the row last clicked, double-clicked, or chosen by Enter
    ''' or Delete.
    ''' </summary>
    Public _selectedLocationId As String
    ''' <summary>
    ''' initialstring is the trimmed name box text captured at load; finalstring is rebuilt from the
    ''' box at closing and compared with it.
    ''' </summary>
    Dim initialstring As New StringBuilder
    Dim finalstring As New StringBuilder

    Private Sub LocationMasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The form closes without starting a load when View is not allowed; Exit Sub stops the
        ' snapshot and ReloadLocations from running after Close.
        If Not UserRights.IsAllowed("location_master", "View") Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub

        End If

        ' This baseline is what the closing check compares against to decide whether the user
        ' typed something unsaved.
        initialstring.Append(Trim(LocationNameBox.Text))

        ReloadLocations()

    End Sub

    Private Sub LoadWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Using Con As New SqlCeConnection(ConString)
            ' Highest Id first; the code treats grid column 0 as a row number, column 1 as
            ' LocationName and column 2 as Id.
            Using Cmd As New SqlCeCommand("SELECT LocationName, Id from LocationMaster WHERE Deleted = 0 Order By Id Desc", Con)
                Using Sd As New SqlCeDataAdapter(Cmd)
                    ' A new table is built each time instead of refilling the one the grid is
                    ' currently bound to from the worker thread.
                    DataTableLoadGridView = New DataTable
                    Sd.Fill(DataTableLoadGridView)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Set by FormClosing when a close is requested during a load; the completed handler then
    ''' finishes that close.
    ''' </summary>
    Private IsClosing As Boolean = False
    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        If IsClosing Then

            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' Reset so a later close attempt goes through the normal path.
            IsClosing = False
            Exit Sub

        End If

        LoadingPicture.Visible = False

        ' A failed query is reported instead of being shown as an empty list.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Zero rows swaps the grid for the no-records picture; the table is still bound below
        ' either way.
        If DataTableLoadGridView.Rows.Count <= 0 Then
            NoRecordsPicture.Visible = True
            LocationGrid.Visible = False
        Else
            NoRecordsPicture.Visible = False
            LocationGrid.Visible = True
        End If

        LocationGrid.RowTemplate.Height = 35
        LocationGrid.DataSource = DataTableLoadGridView
        LocationGrid.ClearSelection()
        ' Hidden after binding because the Id column is created by the binding; it stays readable
        ' through Cells(2).
        LocationGrid.Columns(2).Visible = False

    End Sub
    Public Sub ReloadLocations()

        ' RunWorkerAsync throws while the worker is busy, so a second reload during a load only
        ' shows a message and does not queue another query.
        If LoadWorker.IsBusy <> True Then

            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            LocationGrid.Visible = False
            LoadWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    Private Sub LocationGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles LocationGrid.RowPrePaint
        ' Writes the serial number only when it differs, so a row that already holds its number is
        ' not set again on every paint; for example row index 0 is given 1 once and then skipped.
        If e.RowIndex >= 0 AndAlso Not Equals(LocationGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(LocationGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then LocationGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub LocationGrid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LocationGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form's top-left corner
            ' by subtracting Location, with fixed offsets, so the menu opens near the click.
            Dim MouseXF As Integer = MousePosition.X - Me.Location.X - 5
            Dim MouseYF As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim PointF As Point = New Point(MouseXF, MouseYF)
            GridContextMenu.Show(DirectCast(Me, Control), PointF)
            ' The menu opens without waiting, so the Id is stored before any menu item can be
            ' clicked; EditMenuItem relies on this value.
            _selectedLocationId = LocationGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Title-cases the name whenever the box loses focus, so what the user sees matches what will
    ''' be saved.
    ''' </summary>
    Private Sub ConvertTitleFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles LocationNameBox.LostFocus
        ' Convert first letter to capital
        LocationNameBox.Text = AppUtilities.ToTitleCase(Trim(LocationNameBox.Text))
    End Sub

    ''' <summary>
    ''' Runs in order: Add right, normalize, empty check, optional confirmation, duplicate check,
    ''' then insert and reload; any failed step returns before the database is written.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        If Not UserRights.IsAllowed("location_master", "Add") Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        ' Normalized again here because Enter or Ctrl+S can start a save while the box still has
        ' focus, before LostFocus has run.
        LocationNameBox.Text = AppUtilities.ToTitleCase(Trim(LocationNameBox.Text))
        Dim LocationName As String = Trim(LocationNameBox.Text)

        If LocationName = "" Then
            MessageBox.Show("Location name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            LocationNameBox.Focus()
            Exit Sub
        End If

        ' The yes/no prompt appears only when DashboardForm.ConfirmActions is True; otherwise the
        ' save goes ahead directly.
        If DashboardForm.ConfirmActions = True Then
            Select Case MessageBox.Show(String.Format("Are you sure to save location name '{0}'?", LocationName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Case DialogResult.No
                    Exit Sub
            End Select
        End If

        ' Checks the title-cased, trimmed name against non-deleted rows only, so the name of a
        ' deleted location can be added again.
        If LocationNameExists(LocationName) = True Then
            MessageBox.Show("Location name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            LocationNameBox.Focus()
            Exit Sub
        End If

        Dim SaveQuery As String = String.Empty
        ' Id and Deleted are not given, and the new row shows in the grid only if the table gives
        ' Deleted a value of 0, because the load query filters on it.
        SaveQuery += "INSERT INTO LocationMaster (LocationName, CreatedBy, CreatedOn) "
        SaveQuery += "VALUES (@LocationName, @CreatedBy, @CreatedOn)"

        Using Con As New SqlCeConnection(ConString)

            Con.Open()
            Dim transaction As SqlCeTransaction = Con.BeginTransaction

            Using Cmd As New SqlCeCommand

                With Cmd
                    .Transaction = transaction
                    .Connection = Con
                    .CommandType = CommandType.Text
                    .CommandText = SaveQuery

                    With .Parameters
                        .AddWithValue("@LocationName", LocationName)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                End With

                Try
                    Cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the change to the database file as part of the
                    ' commit.
                    transaction.Commit(CommitMode.Immediate)
                    Con.Close()

                    MessageBox.Show(String.Format("Location Name '{0}' Added Successfully!!", LocationName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Location name '{0}' added successfully", LocationName), "User", "Location Master Save")
                    ' The box is cleared only after a successful commit, so a failed insert leaves
                    ' the typed name in place for another try.
                    LocationNameBox.Text = ""
                    LocationNameBox.Focus()

                    'Load data to grid
                    ReloadLocations()
                Catch ex As Exception

                    ' If the rollback itself fails, the rollback error is logged and the method
                    ' returns before the general message and log below.
                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Location Master Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    ' Con is closed by its Using block; this closes the shared connection if a
                    ' name check left it open.
                    If SqlCon.State = ConnectionState.Open Then SqlCon.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Location Master Save")

                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Opens the shared SqlCon, so it must not be called while that connection is already open; it
    ''' returns True when at least one non-deleted row has exactly this name.
    ''' </summary>
    Public Function LocationNameExists(ByVal LocationName As String) As Boolean

        SqlCon.Open()
        Dim Sql As String
        Sql = "Select LocationName from LocationMaster where LocationName = @LocationName and Deleted = 0"

        Dim Command As SqlCeCommand = New SqlCeCommand(Sql, SqlCon)
        Command.Parameters.AddWithValue("LocationName", LocationName)
        Dim DataReader As SqlCeDataReader = Nothing

        Try
            DataReader = Command.ExecuteReader
            If DataReader.Read Then
                DataReader.Close()
                SqlCon.Close()
                Return True
            Else
                DataReader.Close()
                SqlCon.Close()
                Return False
            End If
        Finally
            ' The Finally block closes the reader and the connection when ExecuteReader or Read
            ' throws, and does nothing after the normal returns, which have closed both already.
            If DataReader IsNot Nothing AndAlso Not DataReader.IsClosed Then DataReader.Close()
            If SqlCon.State = ConnectionState.Open Then SqlCon.Close()
        End Try

    End Function

    Private Sub LocationMasterForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            LocationGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub EditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        If Not UserRights.IsAllowed("location_master", "Update") Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If
        ' Uses the default EditLocationForm instance owned by this form, opened at most once, for
        ' the Id already stored when the row was clicked to open the menu.
        If EditLocationForm.Visible = False Then
            EditLocationForm.Show(Me)
        End If
    End Sub

    Private Sub LocationGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LocationGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the editor for the current row instead of moving to the next row,
            ' because e.Handled is set even when the right check fails.
            If LocationGrid.CurrentCell.RowIndex >= 0 Then
                If EditLocationForm.Visible = False Then
                    If Not UserRights.IsAllowed("location_master", "Update") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        _selectedLocationId = LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                        EditLocationForm.Show(Me)
                    End If
                End If
                e.Handled = True
            End If
        End If
        ' The Delete key goes to DeleteLocation, which checks the Delete right and asks for
        ' confirmation itself.
        If e.KeyCode = Keys.Delete Then
            If LocationGrid.CurrentCell.RowIndex >= 0 Then
                _selectedLocationId = LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                DeleteLocation(_selectedLocationId, LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the row deleted rather than removing it, after the Delete right, a No-by-default
    ''' confirmation and, when set, the passcode dialog.
    ''' </summary>
    Private Sub DeleteLocation(ByVal LocationId As String, ByVal LocationName As String)

        If Not UserRights.IsAllowed("location_master", "Delete") Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        ' Button2 makes No the default, so pressing Enter on the prompt does not delete.
        Select Case MessageBox.Show(String.Format("Are you sure to delete location name '{0}'?" & Environment.NewLine & Environment.NewLine & _
                    "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", LocationName), "User Confirmation", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case DialogResult.No
                Exit Sub
            Case Else

                ' The passcode dialog is shown only when the session has an approval code. Every
                ' result except Cancel goes ahead with the delete.
                If DashboardForm.ApprovalCode <> String.Empty Then

                    'Ask Supervisor password
                    Dim LogonForm As New PasscodeForm

                    Select Case LogonForm.ShowDialog()

                        Case Windows.Forms.DialogResult.Cancel
                            LogonForm.Close()
                            Return

                    End Select

                    LogonForm.Close()

                End If

        End Select

        Dim SaveQuery As String = String.Empty
        ' UpdatedBy and UpdatedOn are filled from parameters named @CreatedBy and @CreatedOn.
        SaveQuery += "UPDATE LocationMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using Con As New SqlCeConnection(ConString)

            Con.Open()
            Dim transaction As SqlCeTransaction = Con.BeginTransaction

            Using Cmd As New SqlCeCommand

                With Cmd
                    .Transaction = transaction
                    .Connection = Con
                    .CommandType = CommandType.Text
                    .CommandText = SaveQuery

                    With .Parameters
                        .AddWithValue("@Id", LocationId)
                        ' Setting Deleted to True hides the row from the load query and from
                        ' LocationNameExists, but keeps it in the table.
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                End With

                Try
                    Cmd.ExecuteNonQuery()
                    transaction.Commit(CommitMode.Immediate)
                    Con.Close()

                    MessageBox.Show(String.Format("Location Name '{0}' Deleted Successfully!!", LocationName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Location name '{0}' deleted successfully", LocationName), "User", "Location Master Delete")
                    ' Reloading rebuilds the row numbers, so the remaining rows are numbered from
                    ' 1 again.
                    ReloadLocations()

                Catch ex As Exception

                    Try
                        transaction.Rollback()
                    Catch ex1 As Exception
                        ' As in the save path, a rollback failure logs and returns, so only one
                        ' error message is shown.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Location Master Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If SqlCon.State = ConnectionState.Open Then SqlCon.Close()

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Location Master Delete")

                End Try

            End Using

        End Using

    End Sub

    Private Sub LocationGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LocationGrid.CellDoubleClick
        ' Uses the grid's current cell rather than e.RowIndex to pick the row that is opened for
        ' editing.
        If LocationGrid.CurrentCell.RowIndex >= 0 Then
            If EditLocationForm.Visible = False Then

                If Not UserRights.IsAllowed("location_master", "Update") Then

                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                End If

                _selectedLocationId = LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
                EditLocationForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the grid's current row, which a preceding click has made the clicked row.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If LocationGrid.CurrentCell.RowIndex >= 0 Then
            _selectedLocationId = LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteLocation(_selectedLocationId, LocationGrid.Rows(LocationGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub LocationMasterForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Done in Shown rather than Load because focus can be set only once the form is visible.
        LocationNameBox.Focus()
    End Sub

    Private Sub LocationNameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LocationNameBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box saves through the same path as the Save button, including all
            ' its checks.
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Closing is raised before FormClosing for the same close, so this check and the clearing
    ''' below have already run when FormClosing holds back a close during a load.
    ''' </summary>
    Private Sub LocationMasterForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' A repeated close after a load has finished finds the memory already cleared.
        If finalstring Is Nothing Then Exit Sub

        'Purpose IF Data had added and NOT SAVED
        finalstring.Clear()
        finalstring.Append(Trim(LocationNameBox.Text))
        ' For example, a box that was empty at load and now holds "Main Store" differs, so the
        ' user is asked before the text is lost.
        If AppUtilities.AreStringBuildersDifferent(initialstring, finalstring) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation",
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                ' Cancelling keeps the form open with its fields intact, because the clearing
                ' below is skipped.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        'Clear memory
        DataTableLoadGridView = Nothing
        _selectedLocationId = Nothing
        finalstring = Nothing
        initialstring = Nothing

    End Sub

    Private Sub LocationMasterForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' While a load runs, the close is cancelled and the form disabled; RunWorkerCompleted sees
        ' IsClosing, enables the form and calls Close again.
        If LoadWorker.IsBusy Then

            IsClosing = True

            If LoadWorker.IsBusy Then
                ' DoWork never checks for cancellation, so the query runs to the end and the close
                ' happens only in RunWorkerCompleted.
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If

    End Sub

End Class
