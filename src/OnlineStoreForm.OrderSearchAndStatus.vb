' Lists online store orders filtered by status, date range and keyword, and rejects, closes or
' deletes them in a local SQL Server Compact database. Every filter control ends in RefreshOrders,
' which copies the control values into shared fields and starts OnlineOrdersWorker; while that
' worker is busy, further refreshes are refused. Grid clicks and keys take ids from fixed column
' positions (3 for the order id, 5 for the customer name, 8 for the record id) and pass them to
' the menu, the details dialog or DeleteOrder. DeleteOrder, RejectOrder and CloseOrder share the
' form's _connection: each opens it, runs its statements in one transaction, commits and closes it
' again. Bulk delete calls DeleteOrder once per checked row with confirm False and reads
' _lastDeleteDone after each call.
Imports System.Data.SqlServerCe

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes a snapshot of the filter controls into StatusFilter, FromDate, ToDate and SearchText
    ''' on the UI thread and then starts the worker, which reads those fields. If the worker is
    ''' still running, no field changes and only a warning is shown.
    ''' </summary>
    Friend Sub RefreshOrders()
        If Not OnlineOrdersWorker.IsBusy Then
            ' The status text is upper-cased, so "Open" becomes "OPEN", which matches the
            ' upper-case status values compared in ShowRowMenu.
            StatusFilter = FilterCombo.SelectedItem.ToString.ToUpper
            ' The select-all handler is detached first so that unchecking the box here does not
            ' raise OnSelectAllToggled.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf OnSelectAllToggled
            SelectCheckBox.Checked = False
            _allRowsSelected = False
            ' Only the date part is kept, so a picker set to Now by a preset filters from midnight
            ' of that day.
            FromDate = FromDatePicker.Value.Date
            ToDate = ToDatePicker.Value.Date
            ' A keyword made only of spaces becomes an empty search rather than a search for
            ' spaces.
            If Trim(KeywordBox.Text) = "" Then
                SearchText = String.Empty
            Else
                SearchText = Trim(KeywordBox.Text)
            End If
            ' The grid stays hidden and the loading image stays visible while the worker runs.
            OrderLoadingImage.Visible = True
            NoOrderRecordsImage.Visible = False
            OrdersGrid.Visible = False
            OnlineOrdersWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Enter in the keyword box clicks SearchButton, which ends in RefreshOrders; setting Handled
    ''' stops further processing of the key.
    ''' </summary>
    Private Sub OnSearchKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles KeywordBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs before each row is painted, so numbering is kept without a separate pass over the rows.
    ''' </summary>
    Private Sub NumberRows(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles OrdersGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(OrdersGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            ' Column 1 shows a 1-based row number set at paint time when it differs, so it follows the
            ' current sort; row index 0 shows 1.
            If Not Equals(OrdersGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then OrdersGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' On a click in a data row, this opens the order menu near the mouse and stores the row's
    ''' column 8 id in SelectedOrderId for the menu handlers. Header clicks have RowIndex -1 and are
    ''' ignored.
    ''' </summary>
    Private Sub ShowRowMenu(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles OrdersGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The screen mouse position minus the form's location, less fixed offsets of 5 and 23,
            ' gives a point relative to the form. For example, a mouse at (500, 400) on a form at
            ' (100, 50) gives (395, 327).
            Dim PosX As Integer = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            Dim PosY As Integer = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim cmspos As New Point(PosX, PosY)
            ' The comparison is exact and case-sensitive. Any status other than these five
            ' upper-case words, including lower-case text, leaves the invoice item visible.
            If OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "CLOSED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "REJECTED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "CANCELLED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "DELIVERED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "SHIPPED" Then
                ConvertToInvoiceMenuItem.Visible = False
            Else
                ConvertToInvoiceMenuItem.Visible = True
            End If
            ' The same five statuses decide the reject item, so the invoice and reject items are
            ' always shown or hidden together.
            If OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "CLOSED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "REJECTED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "CANCELLED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "DELIVERED" OrElse OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "SHIPPED" Then
                RejectMenuItem.Visible = False
            Else
                RejectMenuItem.Visible = True
            End If
            ' Column 0 holds the row check box that bulk delete reads, so clicking it does not
            ' open the menu.
            If e.ColumnIndex <> 0 Then
                OrderContextMenu.Show(Me, cmspos)
            End If
            ' SelectedOrderId is still updated on a column 0 click, even though no menu is shown.
            SelectedOrderId = OrdersGrid.Rows(e.RowIndex).Cells(8).Value.ToString
        End If
    End Sub
    ''' <summary>
    ''' Sets both pickers from the chosen period while their ValueChanged handlers are detached.
    ''' Without that, each picker change would switch the period list to index 9 and run its own
    ''' refresh. Exactly one refresh runs at the end. An item not matched below leaves the pickers
    ''' unchanged but still refreshes.
    ''' </summary>
    Private Sub ApplyDatePreset(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodSelectCombo.SelectedIndexChanged
        RemoveHandler ToDatePicker.ValueChanged, AddressOf OnToDateChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf OnFromDateChanged

        Select Case PeriodSelectCombo.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' The week starts on Monday. (DayOfWeek + 6) Mod 7 counts the days since Monday:
                ' Sunday (0) gives 6, Monday (1) gives 0 and Wednesday (3) gives 2.
                FromDatePicker.Value = Now.AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' ParseExact with "MM" needs two digits, so months below 10 get a leading zero;
                ' March becomes "03/01/" followed by the year.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" + Now.Month.ToString + "/01/" + Now.Year.ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month.ToString + "/01/" + Now.Year.ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January, the previous month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" + (Now.Year - 1).ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If (Now.Month - 1) < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" + (Now.Month - 1).ToString + "/01/" + Now.Year.ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact((Now.Month - 1).ToString + "/01/" + Now.Year.ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Stepping back Day + 1 days always lands in the previous month. On the 15th it
                ' goes back 16 days, and on the 1st it goes back 2 days. That date is passed to
                ' GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(0 - (Date.Now.Day + 1)))
            Case "This year"

                FromDatePicker.Value = Date.ParseExact("01/01/" + Now.Year.ToString, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select
        ' The handlers are reattached only after both pickers are set, so later manual edits mark
        ' the period as changed again.
        AddHandler ToDatePicker.ValueChanged, AddressOf OnToDateChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf OnFromDateChanged
        RefreshOrders()
    End Sub
    ''' <summary>
    ''' MaskLabel acts as the box's placeholder and is shown only while the text is exactly empty; a
    ''' single space hides it.
    ''' </summary>
    Private Sub UpdateSearchPlaceholder(ByVal sender As Object, ByVal e As EventArgs) Handles KeywordBox.TextChanged
        If KeywordBox.Text = "" Then
            MaskLabel.Visible = True
        Else
            MaskLabel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' A manual change to the To date selects index 9 in the period list. ApplyDatePreset is
    ''' detached meanwhile, so no preset overwrites the date the user just picked. Then the list
    ''' refreshes.
    ''' </summary>
    Private Sub OnToDateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodSelectCombo.SelectedIndexChanged, AddressOf ApplyDatePreset
        PeriodSelectCombo.SelectedIndex = 9
        AddHandler PeriodSelectCombo.SelectedIndexChanged, AddressOf ApplyDatePreset
        RefreshOrders()
    End Sub
    ''' <summary>
    ''' Mirrors OnToDateChanged for the From date, with the same detach, select index 9 and reattach
    ''' order.
    ''' </summary>
    Private Sub OnFromDateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodSelectCombo.SelectedIndexChanged, AddressOf ApplyDatePreset
        PeriodSelectCombo.SelectedIndex = 9
        AddHandler PeriodSelectCombo.SelectedIndexChanged, AddressOf ApplyDatePreset
        RefreshOrders()
    End Sub
    Private Sub FocusSearchBox(ByVal sender As Object, ByVal e As EventArgs) Handles MaskLabel.Click
        KeywordBox.Focus()
    End Sub
    Private Sub OnRefreshClicked(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click
        RefreshOrders()
    End Sub
    ''' <summary>
    ''' After a status change the list refreshes and focus goes back to the keyword box, so typing
    ''' can continue at once.
    ''' </summary>
    Private Sub RefreshAndFocusSearch(sender As Object, e As EventArgs) Handles FilterCombo.SelectedIndexChanged
        RefreshOrders()
        KeywordBox.Focus()
    End Sub
    ''' <summary>
    ''' Keys are ignored while a sync runs or when the current cell is in the check box column.
    ''' Enter opens the order's details and Delete removes the order with confirmation.
    ''' </summary>
    Private Sub OnOrdersGridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles OrdersGrid.KeyDown
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If OrdersGrid.CurrentCell.ColumnIndex = 0 Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                Dim dg As New OrderDetailsForm
                ' The details dialog gets the order id from column 3, while delete and the menu
                ' use the record id from column 8.
                dg._orderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString

                ' Only an OK result flags the data as changed and shows the sync-pending label;
                ' the grid itself is not refreshed here.
                If dg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    DataChanged = True
                    SyncPendingLabel.Visible = True
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                SelectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                ' Column 5 is passed as the customer name for messages, and column 3 as the order
                ' id used to delete particulars.
                DeleteOrder(SelectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(3).Value.ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Soft-deletes the order row by record id and hard-deletes its particulars by order id in one
    ''' transaction. _lastDeleteDone is cleared on entry and set only after the commit. Any earlier
    ''' exit (no right, No answer, cancelled passcode, SQL error) therefore leaves it False for
    ''' callers to read. With confirm False, no prompt, success message or refresh happens; the
    ''' caller does those.
    ''' </summary>
    Private Sub DeleteOrder(recordId As String, customerName As String, confirm As Boolean, orderId As String)
        _lastDeleteDone = False
        If Not UserRights.IsAllowed("online_store_order", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If confirm Then
            Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to delete online order from '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", customerName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The passcode is asked only when the session has a non-empty approval code, and only for a
        ' single delete (the bulk delete asked once before its loop); cancelling it ends the delete
        ' before any database work.
        If confirm AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim pf As New PasscodeForm
            If pf.ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
        End If
        ' Open expects the shared connection to be closed. The success path and the rolled-back
        ' failure paths below close it again so the next call can open it.
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()
        Using sqc As New SqlCeCommand
            sqc.Transaction = transaction
            sqc.Connection = _connection
            sqc.CommandType = CommandType.Text
            ' The order row is kept, with its Deleted flag set, and is matched on the Id column
            ' using the record id.
            sqc.CommandText = "Update OnlineOrders SET Deleted = @Deleted WHERE Id = @Id"
            With sqc
                .Parameters.AddWithValue("@Id", recordId)
                .Parameters.AddWithValue("@Deleted", True)
                Try
                    sqc.ExecuteNonQuery()
                Catch ex As Exception
                    ' On failure the rollback undoes this transaction before the connection is
                    ' closed. Only the first 250 characters of the exception text are logged.
                    Try
                        transaction.Rollback()
                    Catch rollbackEx As Exception
                        DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "OO Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Delete")
                    Exit Sub
                End Try
            End With
        End Using
        ' This statement runs in the same transaction, so if it fails, the rollback also clears
        ' the Deleted flag set by the first statement.
        Using sqc As New SqlCeCommand
            sqc.Transaction = transaction
            sqc.Connection = _connection
            sqc.CommandType = CommandType.Text
            sqc.CommandText = "Delete from OnlineOrderParticulars WHERE OrderId = @OrderId"
            sqc.Parameters.AddWithValue("@OrderId", orderId)
            Try
                sqc.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch rollbackEx As Exception
                    DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "OO Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Delete 2")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate writes the commit to the database file at once instead of deferring
        ' the flush.
        transaction.Commit(CommitMode.Immediate)
        _lastDeleteDone = True
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        ' The log entry is written for every successful delete, including each row of a bulk
        ' delete.
        DatabaseLogging.LogEvent(String.Format("Online order received from '{0}' deleted successfully", customerName), "User", "OO Delete")
        ' Only a single delete shows its own success message and refreshes. A bulk delete reports
        ' one total and refreshes once at the end.
        If confirm Then
            MessageBox.Show(String.Format("Online Order Received From '{0}' Deleted Successfully!!", customerName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        End If

    End Sub
    ''' <summary>
    ''' Sets the row matched by Id to REJECTED, with Sync True and the update stamp, in one
    ''' transaction. It then flags DataChanged and the sync-pending label. Unlike delete, it asks
    ''' for no passcode and sets no success flag.
    ''' </summary>
    Private Sub RejectOrder(recordId As String, customerName As String, confirm As Boolean)
        If Not UserRights.IsAllowed("online_store_order", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If confirm Then
            Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to reject online order from '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", customerName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()
        Dim sr As String = String.Empty
        sr = "UPDATE OnlineOrders SET Sync = @Sync, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using scn As New SqlCeConnection(_connectionString)
            Using sqc As New SqlCeCommand
                sqc.Transaction = transaction
                ' The command runs on _connection, the connection the transaction was started on,
                ' so it takes part in that transaction.
                sqc.Connection = _connection
                sqc.CommandType = CommandType.Text
                sqc.CommandText = sr
                With sqc
                    .Parameters.AddWithValue("@Id", recordId)
                    .Parameters.AddWithValue("@Status", "REJECTED")
                    .Parameters.AddWithValue("@Sync", True)
                    ' UpdatedBy is filled from Defaults.CompanyName rather than from a user name.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        sqc.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "OO Reject 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Reject 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using
        ' The change becomes permanent here; the failure path above has already exited before
        ' reaching this line.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        DatabaseLogging.LogEvent(String.Format("Online order '{0}' rejected successfully, ID : {1}", customerName, recordId), "User", "OO Rejected")
        ' These markers are set only after a successful commit, for single and bulk calls alike.
        DataChanged = True
        SyncPendingLabel.Visible = True
        If confirm Then
            MessageBox.Show(String.Format("Online Order From '{0}' Rejected Successfully!!", customerName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        End If
    End Sub
    ''' <summary>
    ''' Works like RejectOrder but sets status CLOSED and leaves Sync unchanged. Its WHERE clause
    ''' compares the OrderId column with the passed id, so every row with that OrderId is updated.
    ''' </summary>
    Private Sub CloseOrder(recordId As String, customerName As String, confirm As Boolean)
        If Not UserRights.IsAllowed("online_store_order", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If confirm Then
            Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to close online order from '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", customerName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If
        _connection.Open()
        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()
        Dim sr As String = String.Empty
        sr = "UPDATE OnlineOrders SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE OrderId = @Id"
        Using scn As New SqlCeConnection(_connectionString)
            Using sqc As New SqlCeCommand
                sqc.Transaction = transaction
                sqc.Connection = _connection
                sqc.CommandType = CommandType.Text
                sqc.CommandText = sr
                With sqc
                    .Parameters.AddWithValue("@Id", recordId)
                    .Parameters.AddWithValue("@Status", "CLOSED")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        sqc.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch rollbackEx As Exception
                            DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "OO Close 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Close 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using
        ' Committed immediately, and the connection is then closed so the next operation can
        ' reopen it.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        DatabaseLogging.LogEvent(String.Format("Online order '{0}'closed successfully, ID : {1}", customerName, recordId), "User", "OO Closed")
        DataChanged = True
        SyncPendingLabel.Visible = True
        If confirm Then
            MessageBox.Show(String.Format("Online Order From '{0}' Closed Successfully!!", customerName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        End If
    End Sub
    ''' <summary>
    ''' Checks for a running sync and the delete right, then asks for confirmation and, if an
    ''' approval code is set, the passcode, each only once. Then it calls DeleteOrder with confirm
    ''' False for every row whose column 0 is checked.
    ''' </summary>
    Private Sub DeleteSelectedOrders(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If Not UserRights.IsAllowed("online_store_order", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected online order(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If result = DialogResult.No Then
            Exit Sub
        End If
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim pf As New PasscodeForm
            If pf.ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
        End If
        ' Moving the current cell to column 1 of the same row ends any edit in the check box
        ' column, so the loop reads that box's latest value.
        If OrdersGrid.CurrentCell IsNot Nothing Then OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        Dim count As Integer = 0
        Dim ID As String = String.Empty
        For Each row As DataGridViewRow In OrdersGrid.Rows
            ' Convert.ToBoolean returns False for Nothing, so rows whose box was never touched are
            ' skipped.
            If Convert.ToBoolean(row.Cells(0).Value) Then
                ID = row.Cells(8).Value.ToString
                DeleteOrder(ID, row.Cells(5).Value.ToString, False, row.Cells(3).Value.ToString)
                ' A failed delete shows its own error and is not counted, and the loop goes on.
                ' With three rows checked and one failing, the total shown is 2.
                If _lastDeleteDone Then count = count + 1
            End If
        Next
        ' A count of 0 means either nothing was checked or every checked delete failed; both cases
        ' show the same warning.
        If count > 0 Then
            MessageBox.Show(count & " online order(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
