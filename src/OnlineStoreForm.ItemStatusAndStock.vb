' Handles user actions on the store items listed in ItemsGrid: soft-deleting one item together
' with its category links, enabling or disabling checked rows, writing stock quantities to checked
' rows, and looking up the application item linked to the current row. Each of the five writing
' actions first refuses while _syncInProgress is set, then checks UserRights on online_store_item,
' then asks for confirmation. Rows are chosen by the checkbox in column 0 and identified by the
' OnlineStoreItems Id held in column 7. Every write sets Sync = True so a later sync pushes it
' online. DataChanged and SyncPendingLabel mark unsynced work, and ReloadItems refreshes the grid.
' Delete and the two stock actions run all their statements in one transaction on the shared
' _connection, while enable and disable open a new connection and commit each row on its own.
Imports System.Data.SqlServerCe

Partial Public Class OnlineStoreForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xItemId is the OnlineStoreItems row Id and xItemName is used only in messages and the log.
    ''' xConfirm True is the single-item path, which shows the prompts and reloads the grid.
    ''' xConfirm False skips the prompt, the passcode dialog, the success message and the reload.
    ''' The outcome is reported through _lastDeleteDone rather than a return value.
    ''' </summary>
    Private Sub DeleteStoreItem(ByVal xItemId As String, ByVal xItemName As String, ByVal xConfirm As Boolean)
        ' This is reset before any check, so every early exit leaves it False: sync busy, no
        ' rights, user said No, passcode cancelled, row not found, or a failed statement. A caller
        ' looping over several items can read it after each call.
        _lastDeleteDone = False

        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Button2 (No) is the default button, so pressing Enter on the prompt does not delete.
        If xConfirm = True Then
            If MessageBox.Show(String.Format("Are you sure to delete store item '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", xItemName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' If the session has an approval code, a passcode dialog must return OK before any
        ' database work starts. Any other result cancels the delete. A bulk delete (xConfirm
        ' False) asked once before its loop.
        If xConfirm AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            With New PasscodeForm
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End With
        End If

        ' _connection is shared by the whole form, and opening a connection that is already open
        ' throws. Each exit path below therefore closes it again before returning.
        _connection.Open()

        Dim itemId As String = String.Empty
        ' One transaction covers the lookup and both updates, so the item row and its category
        ' links are flagged together or not at all.
        Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()

        Using cmd As New SqlCeCommand
            cmd.Transaction = sqlTran
            cmd.Connection = _connection
            cmd.CommandType = System.Data.CommandType.Text
            ' The application ItemId read here is the key used by OnlineStoreItemCategories. The
            ' item row itself is matched by its own Id.
            cmd.CommandText = "Select ItemId from OnlineStoreItems where Id = @Id"
            cmd.Parameters.AddWithValue("@Id", xItemId)
            Using reader As SqlCeDataReader = cmd.ExecuteReader
                If reader.Read Then
                    If reader("ItemId") IsNot DBNull.Value Then
                        itemId = reader("ItemId").ToString()
                    End If
                End If
            End Using
        End Using

        ' If no row exists or its ItemId is NULL, nothing is written. The transaction is rolled
        ' back and the connection closed with no message shown, and _lastDeleteDone stays False.
        If itemId = String.Empty Then
            sqlTran.Rollback()
            If _connection.State = ConnectionState.Open Then _connection.Close()
            Exit Sub
        End If

        Using sqlComm As New SqlCeCommand()

            With sqlComm
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                ' This is a soft delete. The row stays in the table with Deleted set and Sync
                ' raised, so the next sync can carry the deletion online.
                .CommandText = "Update OnlineStoreItems Set Deleted = @Deleted, Sync = @Sync where Id = @Id"
                .Parameters.AddWithValue("@Id", xItemId)
                .Parameters.AddWithValue("@Deleted", True)
                .Parameters.AddWithValue("@Sync", True)
            End With

            Try
                sqlComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTran.Rollback()
                Catch exRoll As Exception
                    ' Only the first 250 characters of the exception text go to the log.
                    DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Item Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Delete")
                Exit Sub
            End Try
        End Using

        Using sqlComm As New SqlCeCommand()

            With sqlComm
                .Transaction = sqlTran
                .Connection = _connection
                .CommandType = CommandType.Text
                ' This matches on the application item id (itemId), not on xItemId. Only links not
                ' already deleted are touched, and finding zero matching rows is not an error, so
                ' the commit still follows.
                .CommandText = "Update OnlineStoreItemCategories Set Deleted = @Deleted, Sync = @Sync where ItemId = @Id and Deleted = 0"
                .Parameters.AddWithValue("@Id", itemId)
                .Parameters.AddWithValue("@Sync", True)
                .Parameters.AddWithValue("@Deleted", True)
            End With

            Try
                sqlComm.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTran.Rollback()
                Catch exRoll As Exception
                    DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Cat Del 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Cat Del 3")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate writes the commit to the database file at once instead of deferring
        ' the flush.
        sqlTran.Commit(CommitMode.Immediate)
        ' This is set only here, after a successful commit.
        _lastDeleteDone = True

        If _connection.State = ConnectionState.Open Then _connection.Close()
        DatabaseLogging.LogEvent(String.Format("Store item '{0}' deleted successfully", xItemName), "User", "O Item Delete")
        ' Both flags say the local data now differs from the online store until the next sync
        ' runs.
        DataChanged = True
        SyncPendingLabel.Visible = True

        ' With xConfirm False neither the success message nor ReloadItems runs, so the grid keeps
        ' showing the deleted row until something else reloads it.
        If xConfirm = True Then
            MessageBox.Show(String.Format("Store Item '{0}' Deleted Successfully!!", xItemName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadItems()
        End If

    End Sub

    ''' <summary>
    ''' Sets Enabled = True on every checked row, stamping UpdatedBy and UpdatedOn and raising Sync.
    ''' </summary>
    Private Sub EnableSelectedItems(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkItemEnabled.LinkClicked

        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to enable selected store item(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Moving the current cell off the checkbox column ends any pending checkbox edit, so
        ' column 0 holds the user's latest click before the rows are read.
        If ItemsGrid.CurrentCell IsNot Nothing Then ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        Dim reccount As Integer = 0
        Dim onlineStoreRecId As String = String.Empty : Dim xStoreUpdQuery As String
        Cursor = Cursors.WaitCursor

        xStoreUpdQuery = "UPDATE OnlineStoreItems SET Enabled = @Enabled, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        ' Convert.ToBoolean turns an unset (Nothing) cell into False, so rows never ticked are
        ' skipped.
        For Each dr As DataGridViewRow In ItemsGrid.Rows
            If Convert.ToBoolean(dr.Cells(0).Value) = True Then

                onlineStoreRecId = dr.Cells(7).Value.ToString

                ' Each checked row gets its own connection and transaction and is committed
                ' immediately. If the third of five rows fails, the first two stay enabled, and
                ' the method returns without the count message or ReloadItems.
                Using storeConn As New SqlCeConnection(_connectionString)
                    storeConn.Open()
                    Dim sqlTran As SqlCeTransaction = storeConn.BeginTransaction()
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = storeConn
                            .CommandType = CommandType.Text
                            .CommandText = xStoreUpdQuery
                            .Parameters.AddWithValue("@Id", onlineStoreRecId)
                            .Parameters.AddWithValue("@Enabled", True)
                            .Parameters.AddWithValue("@Sync", True)
                            ' The parameters are named Created but fill the UpdatedBy and
                            ' UpdatedOn columns, with Defaults.CompanyName and the local clock
                            ' time.
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            sqlComm.ExecuteNonQuery()
                            sqlTran.Commit(CommitMode.Immediate)
                            storeConn.Close()
                            reccount += 1
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch exRoll As Exception
                                DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Item Enable RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Enable")
                            Exit Sub
                        End Try
                    End Using
                End Using

            End If
        Next

        Cursor = Cursors.Default

        ' reccount counts rows actually committed. For example, three ticked rows that all succeed
        ' give the message "3 store item(s) enabled successfully!!". Zero ticked rows reach the
        ' Else branch.
        If reccount > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            MessageBox.Show(reccount & " store item(s) enabled successfully!!")
            ReloadItems()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors EnableSelectedItems step for step, with per-row connections and commits. The only
    ''' difference is that Enabled is written as False.
    ''' </summary>
    Private Sub DisableSelectedItems(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemDisabledLink.LinkClicked

        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to disable selected store item(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        If ItemsGrid.CurrentCell IsNot Nothing Then ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        Dim reccount As Integer = 0
        Dim onlineStoreRecId As String = String.Empty : Dim xStoreUpdQuery As String

        Cursor = Cursors.WaitCursor

        xStoreUpdQuery = "UPDATE OnlineStoreItems SET Enabled = @Enabled, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        For Each dr As DataGridViewRow In ItemsGrid.Rows
            If Convert.ToBoolean(dr.Cells(0).Value) = True Then
                onlineStoreRecId = dr.Cells(7).Value.ToString

                Using storeConn As New SqlCeConnection(_connectionString)
                    storeConn.Open()
                    Dim sqlTran As SqlCeTransaction = storeConn.BeginTransaction()
                    Using sqlComm As New SqlCeCommand
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = storeConn
                            .CommandType = CommandType.Text
                            .CommandText = xStoreUpdQuery
                            .Parameters.AddWithValue("@Id", onlineStoreRecId)
                            ' This value is the only difference from the enable handler.
                            .Parameters.AddWithValue("@Enabled", False)
                            .Parameters.AddWithValue("@Sync", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            sqlComm.ExecuteNonQuery()
                            sqlTran.Commit(CommitMode.Immediate)
                            storeConn.Close()
                            reccount += 1
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback()
                            Catch exRoll As Exception
                                DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Item Disable RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Disable")
                            Exit Sub
                        End Try
                    End Using
                End Using

            End If
        Next

        Cursor = Cursors.Default

        If reccount > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            MessageBox.Show(reccount & " store item(s) disabled successfully!!")
            ReloadItems()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' For each checked row, looks up the linked application ItemId and reads its current balance
    ''' through BillingData.GetItemStockBalance. The balance is formatted with
    ''' AppUtilities.FormatAmount and stored in StockQty, with SyncInventory and Sync raised. After
    ''' the commit the grid is reloaded and StartSync is called, so the new quantities are pushed
    ''' right away.
    ''' </summary>
    Private Sub SyncStockWithOnline(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemSyncQtyLink.LinkClicked

        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to sync application stock with selected online store item(s) ?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        If ItemsGrid.CurrentCell IsNot Nothing Then ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        Dim reccount As Integer = 0
        Dim onlineStoreRecId As String = String.Empty
        Cursor = Cursors.WaitCursor

        Dim xStoreUpdQuery As String = "UPDATE OnlineStoreItems SET StockQty = @StockQty, SyncInventory = @SyncInventory, Sync = @Sync WHERE Id = @Id"
        Dim letStoreItemId As String = String.Empty
        Dim letStockQty As String = String.Empty

        ' Unlike enable and disable, every row here shares one transaction on _connection. A
        ' failure on any row rolls back the updates already made for earlier rows.
        _connection.Open()

        Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()
        For Each dr As DataGridViewRow In ItemsGrid.Rows
            If Convert.ToBoolean(dr.Cells(0).Value) = True Then

                onlineStoreRecId = dr.Cells(7).Value.ToString
                ' Both values are cleared per row, so a row without a linked ItemId cannot reuse
                ' the previous row's id or quantity.
                letStoreItemId = String.Empty
                letStockQty = String.Empty

                Using cmd As New SqlCeCommand
                    cmd.Transaction = sqlTran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = "Select ItemId from OnlineStoreItems where Id = @Id"
                    cmd.Parameters.AddWithValue("Id", onlineStoreRecId)
                    Using reader As SqlCeDataReader = cmd.ExecuteReader
                        If reader.Read Then
                            If reader("ItemId") IsNot DBNull.Value Then
                                letStoreItemId = reader("ItemId").ToString()
                            End If
                        End If
                    End Using
                End Using

                ' Rows whose store item has no linked ItemId are skipped silently and are not
                ' counted in reccount.
                If letStoreItemId <> String.Empty Then
                    ' StockQty is written as the formatted string returned by
                    ' AppUtilities.FormatAmount, not as a raw number.
                    letStockQty = AppUtilities.FormatAmount(BillingData.GetItemStockBalance(letStoreItemId))

                    Using sqlComm As New SqlCeCommand()
                        With sqlComm
                            .Transaction = sqlTran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = xStoreUpdQuery
                            .Parameters.AddWithValue("@Id", onlineStoreRecId)
                            .Parameters.AddWithValue("@StockQty", letStockQty)
                            .Parameters.AddWithValue("@SyncInventory", True)
                            .Parameters.AddWithValue("@Sync", True)
                        End With

                        Try
                            sqlComm.ExecuteNonQuery()
                            reccount += 1
                        Catch ex As Exception
                            Try
                                sqlTran.Rollback() : Cursor = Cursors.Default
                            Catch exRoll As Exception
                                DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Item Sync RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            Cursor = Cursors.Default
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Sync")
                            Exit Sub
                        End Try
                    End Using
                End If
            End If
        Next

        ' The commit runs even when no checked row produced an update, in which case the
        ' transaction holds no changes.
        sqlTran.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then _connection.Close()

        Cursor = Cursors.Default
        ReloadItems()

        ' Rather than only showing SyncPendingLabel as SetSelectedStock does, this handler starts
        ' the sync itself once the local rows are committed.
        StartSync()

    End Sub


    ''' <summary>
    ''' Asks for one quantity through SetStockQuantityForm and writes that same value to every
    ''' checked row, raising SyncInventory and Sync. The upload is left for a later sync, as the
    ''' final message tells the user.
    ''' </summary>
    Private Sub SetSelectedStock(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ItemSetQtyLink.LinkClicked

        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to set stock for selected online store item(s) ?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' If the dialog is closed without OK, this stays an empty string.
        Dim letUserEntry As String = String.Empty
        With New SetStockQuantityForm
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                letUserEntry = .Quantity
            End If
        End With

        ' Val reads the leading number of the text, so an empty entry from a cancelled dialog, "0"
        ' or a negative value all exit here before any database work. The original string, not the
        ' parsed number, is what gets stored below.
        If Val(letUserEntry) <= 0 Then Exit Sub

        If ItemsGrid.CurrentCell IsNot Nothing Then ItemsGrid.CurrentCell = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(1)
        ItemsGrid.ClearSelection()

        Dim reccount As Integer = 0
        Dim onlineStoreRecId As String = String.Empty
        Cursor = Cursors.WaitCursor

        Dim xStoreUpdQuery As String = "UPDATE OnlineStoreItems SET StockQty = @StockQty, SyncInventory = @SyncInventory, Sync = @Sync WHERE Id = @Id"

        _connection.Open()

        ' All checked rows share this one transaction. Any failed row rolls back the whole batch
        ' and leaves the form without a message.
        Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()
        For Each dr As DataGridViewRow In ItemsGrid.Rows
            If Convert.ToBoolean(dr.Cells(0).Value) = True Then
                onlineStoreRecId = dr.Cells(7).Value.ToString

                Using sqlComm As New SqlCeCommand()
                    With sqlComm
                        .Transaction = sqlTran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = xStoreUpdQuery
                        .Parameters.AddWithValue("@Id", onlineStoreRecId)
                        ' The same entry goes to every checked row. Unlike SyncStockWithOnline,
                        ' there is no ItemId lookup here, so rows are updated whether or not they
                        ' link to an application item.
                        .Parameters.AddWithValue("@StockQty", letUserEntry)
                        .Parameters.AddWithValue("@SyncInventory", True)
                        .Parameters.AddWithValue("@Sync", True)
                    End With

                    Try
                        sqlComm.ExecuteNonQuery()
                        reccount += 1
                    Catch ex As Exception
                        Try
                            sqlTran.Rollback() : Cursor = Cursors.Default
                        Catch exRoll As Exception
                            DatabaseLogging.LogEvent(exRoll.ToString.Substring(0, 250), "Error", "O Item Sync RB")
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        Cursor = Cursors.Default
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Item Sync")
                        Exit Sub
                    End Try
                End Using

            End If
        Next

        sqlTran.Commit(CommitMode.Immediate)

        If _connection.State = ConnectionState.Open Then _connection.Close()

        Cursor = Cursors.Default

        ' Reached only when every statement succeeded, so reccount equals the number of checked
        ' rows. Zero means nothing was ticked.
        If reccount > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            ReloadItems()
            MessageBox.Show(reccount & " store item(s) stock updated successfully!! You need to sync to apply these stock online.")
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Allowed when the user holds either the Add or the Update right. Reads the current row's Id
    ''' into the form-level _selectedItemId and looks up the linked application ItemId on the shared
    ''' connection.
    ''' </summary>
    Private Sub EditStoreItem(sender As Object, e As EventArgs) Handles EditStoreItemToolStripMenuItem.Click
        If UserRights.IsAllowed("online_store_item", "Add") = False And UserRights.IsAllowed("online_store_item", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The row is taken from ItemsGrid.CurrentCell, not from the checkbox column.
        _selectedItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString()
        Dim storeAppItemId As String = String.Empty

        _connection.Open()

        ' Deleted = 0 excludes soft-deleted rows, so storeAppItemId stays empty for an item
        ' already removed.
        Dim sqlQuery As String = "Select ItemId from OnlineStoreItems WHERE Deleted = 0 and Id = @Id"
        Dim sqlComm As SqlCeCommand = New SqlCeCommand(sqlQuery, _connection) : sqlComm.Parameters.AddWithValue("Id", _selectedItemId)
        Dim reader As SqlCeDataReader = sqlComm.ExecuteReader()
        If reader.Read = True Then
            If reader("ItemId") IsNot DBNull.Value Then
                storeAppItemId = reader("ItemId").ToString()
            End If
        End If
        ' Closing the reader and then _connection returns the shared connection to the closed
        ' state that the other handlers expect before they open it.
        reader.Close() : _connection.Close()

#If False Then
        With New ItemImageForm
            ._itemId = storeAppItemId
            ._storeId = StoreId
            ._subscriptionLevel = _storeId
            ._authToken = ApiCredentials
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ReloadItems()
            End If
        End With
#End If

    End Sub

    ''' <summary>
    ''' Refuses while a sync runs. Otherwise it passes the current row's Id (column 7) and its
    ''' column 3 text to MarkHotDeal, with True as the third argument.
    ''' </summary>
    Private Sub OnMarkHotDealClick(sender As Object, e As EventArgs) Handles MarkHotDealMenuItem.Click
        If _syncInProgress = True Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' RowIndex is checked for being non-negative before column 7 and column 3 of that row are
        ' read.
        If ItemsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedItemId = ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(7).Value.ToString()
            MarkHotDeal(_selectedItemId, ItemsGrid.Rows(ItemsGrid.CurrentCell.RowIndex).Cells(3).Value.ToString(), True)
        End If
    End Sub

End Class
