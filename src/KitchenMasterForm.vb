' Manages kitchen records in a local SQL Server Compact database: it lists the kitchens that are
' not deleted in a grid, adds new ones with a KoT printer and print settings, and soft-deletes
' them. Every load goes through RefreshGrid, which starts a BackgroundWorker. Its DoWork fills a
' fresh table off the UI thread, and its completion handler binds that table to the grid. Save and
' delete each check a user permission first, then validate, then write inside their own connection
' and transaction, and refresh the grid on success. The grid, context menu and key handlers share
' the public SelectedKitchenId, which is assigned before the edit form is shown or DeleteKitchen
' runs.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Management
Imports System.Text

Public Class KitchenMasterForm
    ''' <summary>
    ''' Read once when the form is constructed; each later connection in this form is built from
    ''' this same string.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-wide connection used by KitchenNameExists and by DeleteKitchen's product lookup. Each
    ''' of them opens it and closes it again, so it is expected to be closed between calls.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Replaced with a new table on every background load and then bound to the grid as its
    ''' DataSource.
    ''' </summary>
    Private _kitchenTable As DataTable = New DataTable
    ''' <summary>
    ''' Id of the grid row currently being acted on, taken from cell 5 of that row. It is assigned
    ''' by the click, double-click and key handlers before the edit form opens or DeleteKitchen
    ''' runs.
    ''' </summary>
    Public SelectedKitchenId As String
    Private _initialState As StringBuilder = New StringBuilder
    Private _currentState As StringBuilder = New StringBuilder
    ''' <summary>
    ''' When True, the next load completion closes the form instead of showing the data, and the
    ''' flag is cleared.
    ''' </summary>
    Dim _closeAfterLoad As Boolean = False
    Dim _hasChanges As Boolean = False
    Dim _previousText As String = String.Empty
    Friend _statusText As String = String.Empty


#Region "Form Events"

    ''' <summary>
    ''' Event that occurs on initialization of this form
    ''' It includes-
    ''' Checking view permission
    ''' Getting printers
    ''' Storing ready state
    ''' Loading records in data grid view
    ''' </summary>
    Private Sub KitchenMasterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The permission check comes after the icon is set but before any data work, so a denied
        ' user never triggers a printer scan or a database load.
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If Not UserRights.IsAllowed("kitchen_master", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        LoadPrinters()
        ' Defaults are selected before CaptureInitialState so that the snapshot records "Auto" and
        ' "Fit" rather than empty selections.
        KotPrintSizeComboBox.SelectedItem = "Auto"
        PrintParamComboBox.SelectedItem = "Fit"
        CaptureInitialState()
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Concatenates the trimmed name, the printer text and the two selected print options into one
    ''' string, in a fixed order. CaptureCurrentState builds the same sequence, so the two snapshots
    ''' can be compared as plain strings.
    ''' </summary>
    Private Sub CaptureInitialState()
        _initialState.Clear()
        _initialState.Append(Trim(KitchenNameTextBox.Text))
        _initialState.Append(Trim(KotPrinterComboBox.Text))
        _initialState.Append(KotPrintSizeComboBox.SelectedItem)
        _initialState.Append(PrintParamComboBox.SelectedItem)
    End Sub

    Private Sub CaptureCurrentState()
        _currentState.Clear()
        _currentState.Append(Trim(KitchenNameTextBox.Text))
        _currentState.Append(Trim(KotPrinterComboBox.Text))
        _currentState.Append(KotPrintSizeComboBox.SelectedItem)
        _currentState.Append(PrintParamComboBox.SelectedItem)
    End Sub

    ''' <summary>
    ''' Fills the printer list with the names of the installed printers. On any failure the list is
    ''' left empty and only a warning is shown.
    ''' </summary>
    Private Sub LoadPrinters()
        Try
            ' Items are appended without clearing the list first, so this is meant to run once per
            ' form load.
            For Each printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                KotPrinterComboBox.Items.Add(printer)
            Next
        Catch ex As Exception
            MessageBox.Show("Oops!! Unable to load printers data." + Environment.NewLine + Environment.NewLine + "Possible Reasons:" + Environment.NewLine + "1. There is no installed printer found." + Environment.NewLine + "2. Windows Management Service got corrupted.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' This executes code on background thread 
    ''' It is somehow independent of main thread
    ''' and is of keep-busy type (it doesn't need to interact with main thread)
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Using connection As New SqlCeConnection(_connectionString)

            ' Only rows with Deleted = 0 are read, newest Id first. Soft-deleted kitchens
            ' therefore vanish from the grid on the next refresh, and serial number 1 goes to the
            ' highest Id.
            Using command As New SqlCeCommand("SELECT KitchenName, KoTPrinter, KoTPrintSize, PrintParam, Id from KitchenMaster WHERE Deleted = 0 Order By Id Desc", connection)
                Using adapter As New SqlCeDataAdapter(command)
                    ' A new table is created rather than clearing the old one, because the old one
                    ' may still be bound to the grid on the UI thread while this runs.
                    _kitchenTable = New DataTable
                    adapter.Fill(_kitchenTable)

                End Using
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' This executes after the background thread has finished
    ''' it'll refresh full data in grid and hide loading spinner
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted


        ' Checked before the error result, so a pending close wins even if the load failed.
        If _closeAfterLoad Then
            Me.Close()
            _closeAfterLoad = False
            Exit Sub
        End If

        ' On failure, the grid stays hidden from RefreshGrid and only the empty-state image is
        ' shown.
        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LoadingImage.Visible = False
        If _kitchenTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            KitchenGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            KitchenGrid.Visible = True
        End If

        ' Row height is set before DataSource is assigned so that the rows created by binding use
        ' it.
        KitchenGrid.RowTemplate.Height = 35
        KitchenGrid.DataSource = _kitchenTable
        KitchenGrid.ClearSelection()
        ' Column 5 holds the Id from the query. It stays in the grid for the lookups through
        ' Cells(5) but is hidden from the user. This must come after binding, when the column
        ' exists.
        KitchenGrid.Columns.Item(5).Visible = False
    End Sub

    ''' <summary>
    ''' Sub that starts the background thread for refreshing grid
    ''' hiding the grid and showing loading spinner meanwhile
    ''' </summary>
    Public Sub RefreshGrid()
        ' RunWorkerAsync throws if the worker is already running, so a second refresh during a
        ' load only shows a warning.
        If LoadGridWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            KitchenGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
    End Sub

#End Region


#Region "Save Functionality"

    ''' <summary>
    ''' This occurs on Save button click
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click


        ' Saving a new kitchen needs the "Add" right. Editing is gated separately by "Update".
        If Not UserRights.IsAllowed("kitchen_master", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Both fields are checked so that both error icons are updated in one pass. When both are
        ' blank, the printer box gets focus first and the name check then moves focus to the name
        ' box, so the name is always the field focused.
        If Trim(KitchenNameTextBox.Text) = "" OrElse Trim(KotPrinterComboBox.Text) = "" Then
            If Trim(KotPrinterComboBox.Text) = "" Then
                ErrorPrinterIcon.Visible = True
                KotPrinterComboBox.Focus()
            Else
                ErrorPrinterIcon.Visible = False
            End If

            If Trim(KitchenNameTextBox.Text) = "" Then
                ErrorNameIcon.Visible = True
                KitchenNameTextBox.Focus()
            Else
                ErrorNameIcon.Visible = False
            End If

            ' The required-field message box appears only when the dashboard's ConfirmActions is
            ' on; otherwise the error icons alone signal the problem.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Else
            ErrorPrinterIcon.Visible = False
            ErrorNameIcon.Visible = False

            ' FindStringExact returns -1 when the typed text matches no listed printer. Free text
            ' that is not an installed printer name is therefore rejected.
            If KotPrinterComboBox.FindStringExact(KotPrinterComboBox.Text) < 0 Then
                ErrorPrinterIcon.Visible = True
                MessageBox.Show("Invalid KoT Printer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                KotPrinterComboBox.Focus()
                Exit Sub
            Else
                ErrorPrinterIcon.Visible = False
            End If

            ' The name is title-cased before the duplicate check and the insert, so differently
            ' cased entries of the same words are stored and compared in one form.
            KitchenNameTextBox.Text = AppUtilities.ToTitleCase(Trim(KitchenNameTextBox.Text))
            Dim kitchenName As String = Trim(KitchenNameTextBox.Text)
            Dim kotPrinter As String = Trim(KotPrinterComboBox.Text)
            Dim printsize As String = CType(KotPrintSizeComboBox.SelectedItem, String)
            Dim printparam As String = CType(PrintParamComboBox.SelectedItem, String)

            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show(String.Format("Are you sure to save kitchen '{0}' ?", kitchenName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If
            ' The duplicate check runs after the confirmation, against rows with Deleted = 0 only.
            ' A soft-deleted kitchen's name can therefore be reused.
            If KitchenNameExists(kitchenName) = True Then
                MessageBox.Show("Kitchen name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                KitchenNameTextBox.Focus()
                Exit Sub
            End If

            Dim sql As String = String.Empty
            sql &= "INSERT INTO KitchenMaster (KitchenName, KoTPrinter, KoTPrintSize, PrintParam, CreatedBy, CreatedOn) "
            sql &= "VALUES (@KitchenName, @KoTPrinter, @KoTPrintSize, @PrintParam, @CreatedBy, @CreatedOn)"
            Using connection As New SqlCeConnection(_connectionString)
                connection.Open()
                Dim transaction As SqlCeTransaction
                transaction = connection.BeginTransaction()
                Using command As New SqlCeCommand()
                    ' The command is enlisted in the transaction so that the insert is undone by
                    ' Rollback if anything in the Try block fails.
                    command.Transaction = transaction
                    command.Connection = connection
                    command.CommandType = CommandType.Text
                    command.CommandText = sql

                    With command
                        .Parameters.AddWithValue("@KitchenName", kitchenName)
                        .Parameters.AddWithValue("@KoTPrinter", kotPrinter)
                        .Parameters.AddWithValue("@KoTPrintSize", printsize)
                        .Parameters.AddWithValue("@PrintParam", printparam)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' CreatedOn is added with an explicit DateTime type, while the other
                        ' values take their type from AddWithValue.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        command.ExecuteNonQuery()
                        ' CommitMode.Immediate makes SQL Server Compact flush the change to the
                        ' database file as part of the commit.
                        transaction.Commit(CommitMode.Immediate)
                        connection.Close()
                        MessageBox.Show(String.Format("Kitchen '{0}' Added Successfully !!", kitchenName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Kitchen '{0}' added successfully", kitchenName), "User", "Kitchen Master Save")
                        ' Clears the inputs back to the load-time defaults and reloads the grid,
                        ' so the new kitchen appears at the top.
                        ResetForm()
                    Catch ex As Exception
                        Try

                            transaction.Rollback()
                        Catch ex1 As Exception

                            ' If rollback itself fails, the rollback error is logged and the
                            ' method exits, so the original error is not logged.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Kit Master RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Kit Master Save")
                    End Try
                End Using
            End Using
        End If

    End Sub

    Private Sub ResetForm()
        KitchenNameTextBox.Text = ""
        KotPrinterComboBox.Text = ""
        KotPrintSizeComboBox.SelectedItem = "Auto"
        PrintParamComboBox.SelectedItem = "Fit"
        RefreshGrid()
    End Sub

    Public Function KitchenNameExists(name As String) As Boolean
        ' Opens the shared connection and closes it on both result paths. It returns True as soon
        ' as any matching row with Deleted = 0 exists.
        _connection.Open()
        Dim sql As String = "Select KitchenName from KitchenMaster where KitchenName = @Name and Deleted = 0"
        Dim command As New SqlCeCommand(sql, _connection)
        command.Parameters.AddWithValue("Name", name)
        Dim reader As SqlCeDataReader
        reader = command.ExecuteReader()
        If reader.Read Then
            reader.Close()
            _connection.Close()
            Return True
        Else
            reader.Close()
            _connection.Close()
            Return False
        End If
    End Function


#End Region


#Region "Delete Functionality"
    Private Sub DeleteKitchenMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteKitchenMenuItem.Click


        ' Cells(5) is the Id and Cells(1) the kitchen name, matching the query's column order
        ' after the serial-number column 0.
        If KitchenGrid.CurrentCell.RowIndex >= 0 Then
            SelectedKitchenId = KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(5).Value.ToString()
            DeleteKitchen(SelectedKitchenId, KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
        End If

    End Sub

    Private Sub DeleteKitchen(num As String, name As String)

        If Not UserRights.IsAllowed("kitchen_master", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Button2 makes "No" the default answer, so pressing Enter on this prompt does not delete.
        If MessageBox.Show(String.Format("Are you sure to delete kitchen '{0}'?", name) + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' A passcode dialog is required only when the dashboard has a non-empty ApprovalCode. Any
        ' result other than OK cancels the delete.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm()
            If passcodeDialog.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End If


        ' The guard reads SelectedKitchenId rather than num. Every caller assigns
        ' SelectedKitchenId just before calling, so the two hold the same Id.
        If SelectedKitchenId = "1" Then
            MessageBox.Show("Oops!! It seems that you are trying to delete main kitchen which is not allowed.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            _connection.Open()

            ' A kitchen that any product with Deleted = 0 still references cannot be deleted. One
            ' matching row is enough to block it.
            Dim sql As String = "Select Id from ProductMaster where KitchenId = @Id and Deleted = 0"
            Dim command As New SqlCeCommand(sql, _connection)
            command.Parameters.AddWithValue("@Id", SelectedKitchenId)
            Dim reader As SqlCeDataReader
            reader = command.ExecuteReader()

            If reader.Read Then
                reader.Close()
                _connection.Close()
                MessageBox.Show("Oops!! It seems that selected kitchen is in use.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                reader.Close()
                _connection.Close()
                Dim updateSql As String = String.Empty
                ' Deletion only sets the Deleted flag and the update audit fields, leaving the row
                ' in place. The list query and the name check both skip rows where the flag is
                ' set.
                updateSql &= "UPDATE KitchenMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

                Using connection As New SqlCeConnection(_connectionString)
                    connection.Open()
                    Dim transaction As SqlCeTransaction
                    transaction = connection.BeginTransaction()
                    Using updateCommand As New SqlCeCommand()
                        updateCommand.Transaction = transaction
                        updateCommand.Connection = connection
                        updateCommand.CommandType = CommandType.Text
                        updateCommand.CommandText = updateSql

                        With updateCommand
                            .Parameters.AddWithValue("@Id", SelectedKitchenId)
                            .Parameters.AddWithValue("@Deleted", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            updateCommand.ExecuteNonQuery()
                            transaction.Commit(CommitMode.Immediate)
                            connection.Close()
                            MessageBox.Show(String.Format("Kitchen '{0}' Deleted Successfully!!", name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Kitchen name '{0}' deleted successfully", name), "User", "Kit Master Delete")
                            ' Reloads the grid, so the row just flagged drops out of the list.
                            RefreshGrid()

                        Catch ex As Exception
                            Try
                                transaction.Rollback()

                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Kit Master Delete RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Kit Master Delete")
                        End Try
                    End Using
                End Using
            End If
        End If
    End Sub

#End Region

#Region "Update Functionality"

    Private Sub EditKitchenMenuItem_Click(sender As Object, e As EventArgs) Handles EditKitchenMenuItem.Click

        ' The edit form opens only when none is visible, and it is owned by this form. For the
        ' menu path, SelectedKitchenId was already set by the preceding cell click.
        If Not UserRights.IsAllowed("kitchen_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not My.Forms.KitchenEditForm.Visible Then
            My.Forms.KitchenEditForm.Show(Me)
        End If

    End Sub

#End Region

#Region "Controls events"

    ''' <summary>
    ''' Event that is handling key actions
    ''' </summary>
    Private Sub KitchenMasterForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form directly, without comparing the captured state snapshots.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.S Then
            ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not save. PerformClick
            ' runs the full Save handler, permission and validation included.
            If e.Modifiers = Keys.Control Then
                SaveButton.PerformClick()
                e.Handled = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub KitchenGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles KitchenGrid.CellDoubleClick
        If KitchenGrid.CurrentCell.RowIndex >= 0 Then
            If Not My.Forms.KitchenEditForm.Visible Then
                ' The permission is checked only when no edit form is open; if one is already
                ' visible the double-click does nothing.
                If Not UserRights.IsAllowed("kitchen_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                SelectedKitchenId = KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(5).Value.ToString()
                My.Forms.KitchenEditForm.Show(Me)

            End If
        End If
    End Sub

    ''' <summary>
    ''' This defines operation for enter and delete keys
    ''' Enter key will open the edit form and Delete will delete the selected kitchen
    ''' It handles some various conditions
    ''' </summary>
    Private Sub KitchenGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles KitchenGrid.KeyDown
        ' Enter is always marked handled while a row is current, even when the edit form is
        ' already open or access is denied, so the grid does not also move to the next row.
        If e.KeyCode = Keys.Enter AndAlso KitchenGrid.CurrentCell.RowIndex >= 0 Then
            If Not My.Forms.KitchenEditForm.Visible Then
                If Not UserRights.IsAllowed("kitchen_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    SelectedKitchenId = KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(5).Value.ToString()
                    My.Forms.KitchenEditForm.Show(Me)
                End If


            End If
            e.Handled = True
        End If

        ' Delete follows the same path as the context-menu delete, reading the Id and name from
        ' the current row.
        If e.KeyCode = Keys.Delete Then
            If KitchenGrid.CurrentCell.RowIndex >= 0 Then
                SelectedKitchenId = KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(5).Value.ToString()
                DeleteKitchen(SelectedKitchenId, KitchenGrid.Rows(KitchenGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
            End If

        End If
    End Sub

    ''' <summary>
    ''' Event used to dynamically initialize row index number on grid using Serial No. column
    ''' </summary>
    Private Sub KitchenGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles KitchenGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Writes the 1-based position into column 0, so row index 0 shows 1 and index 4 shows
            ' 5. The value is written only when it differs, to avoid rewriting the cell on every
            ' repaint.
            If Not Equals(KitchenGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then KitchenGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' This occurs on row click on data grid
    ''' It actually shows context/action menu strip to user
    ''' </summary>
    Private Sub KitchenGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles KitchenGrid.CellClick
        If e.RowIndex >= 0 Then

            Dim x, y As Integer
            ' Converts the screen mouse position to coordinates relative to the form's top-left
            ' corner, with small fixed offsets, because RowContextMenu.Show is given the form as
            ' the reference control.
            x = MousePosition.X - Me.Location.X - 5
            y = MousePosition.Y - Me.Location.Y - 23
            Dim loc As Point = New Point(x, y)
            RowContextMenu.Show(Me, loc)
            ' Records the clicked row's Id so that the Edit and Delete menu items act on this row.
            SelectedKitchenId = KitchenGrid.Rows(e.RowIndex).Cells(5).Value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' This trims and formats the kitchen name
    ''' </summary>
    Private Sub KitchenNameTextBox_Leave(sender As Object, e As EventArgs) Handles KitchenNameTextBox.Leave
        ' Applies the same trim and title-casing as Save, so the user sees the stored form of the
        ' name as soon as focus leaves the box.
        KitchenNameTextBox.Text = AppUtilities.ToTitleCase(Trim(KitchenNameTextBox.Text))
    End Sub


#End Region

End Class
