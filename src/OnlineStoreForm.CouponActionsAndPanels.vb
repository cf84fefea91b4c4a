' Manages the discount-coupon tab of the online store form. It opens the coupon editor,
' soft-deletes, enables or disables checked rows, toggles select-all, exports the visible list to
' an Excel workbook, and switches between the store's tab panels. Grid rows carry the coupon Id in
' cell 9 and a selection check box in cell 0. Each database write in this code sets Sync to true
' in OnlineStoreCoupons, and a saved change raises DataChanged, shows SyncPendingLabel and
' refreshes the grid through SearchCoupons. Most actions refuse to start while _syncInProgress is
' set. DeleteCoupon reports its outcome through the shared _lastDeleteDone flag, which the bulk
' delete reads after each call.
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' A click on any data row stores that row's Id. Header clicks have RowIndex -1 and are
    ''' skipped. The context menu opens only when the click is outside column 0, which holds the
    ''' selection check box.
    ''' </summary>
    Private Sub ShowRowMenu2(sender As Object, e As DataGridViewCellEventArgs) Handles CouponsGrid.CellClick
        If (e.RowIndex >= 0) Then
            ' Screen cursor coordinates become form-relative by subtracting the form's location
            ' and fixed offsets. For example, a cursor at (500, 300) on a form at (100, 50) gives
            ' (395, 227).
            Dim pX As Integer = MousePosition.X - Me.Location.X - 5
            Dim pY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim nLocation As New Point(pX, pY)
            If e.ColumnIndex <> 0 Then CouponContextMenu.Show(Me, nLocation)

            ' This runs even for clicks in column 0, so _pendingSyncKey always holds the Id of the
            ' last clicked row, whether or not the menu appeared.
            _pendingSyncKey = CouponsGrid.Rows(e.RowIndex).Cells(9).Value.ToString()
        End If
    End Sub

    Private Sub UpdatePlaceholderVisibility(sender As Object, e As EventArgs) Handles CouponKeywordTextBox.TextChanged
        ' The mask label acts as a placeholder. It is visible only while the keyword box is empty.
        If CouponKeywordTextBox.Text = "" Then CouponMaskLabel.Visible = True Else CouponMaskLabel.Visible = False
    End Sub

    Private Sub FocusSearchBox2(sender As Object, e As EventArgs) Handles CouponMaskLabel.Click
        ' The label sits over the text box, so clicking it hands focus to the box. Typing then
        ' hides the label through the TextChanged handler.
        CouponKeywordTextBox.Focus()
    End Sub

    Private Sub ReloadCoupons(sender As Object, e As EventArgs) Handles CouponSearchButton.Click
        SearchCoupons()
    End Sub

    Private Sub ReloadAndFocusSearch(sender As Object, e As EventArgs) Handles CouponFilterCombo.SelectedIndexChanged
        ' Focus goes back to the keyword box after the reload, so the user can keep typing after
        ' changing the filter.
        SearchCoupons()
        CouponKeywordTextBox.Focus()
    End Sub

    Private Sub AddCoupon(sender As Object, e As EventArgs) Handles AddCouponButton.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The editor receives _storeId as _subscriptionPlan and no _couponId. Grid edits pass a
        ' _couponId as well.
        Dim couponForm As New CouponForm With {._subscriptionPlan = _storeId}
        Dim result = couponForm.ShowDialog()
        ' Only an OK result refreshes the list and flags pending sync. Cancelling leaves the grid
        ' and flags unchanged.
        If (result = Windows.Forms.DialogResult.OK) Then
            SearchCoupons()
            DataChanged = True
            SyncPendingLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The gates run in order: sync check, delete right, one confirmation, then a passcode when an
    ''' approval code is configured. They run once for the whole batch, which is why each row is
    ''' then deleted with askconfirmation False.
    ''' </summary>
    Private Sub DeleteSelectedCoupons(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CouponDeleteLink.LinkClicked

        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If Not (UserRights.IsAllowed("online_store_offer", "Delete")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The format string has no placeholder, so the String.Empty argument does not change the
        ' message.
        Dim result = MessageBox.Show(String.Format("Are you sure to delete selected discount coupon(s)?" & Environment.NewLine &
                                                 Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation",
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (result = Windows.Forms.DialogResult.No) Then Return

        If (My.Forms.DashboardForm.ApprovalCode <> String.Empty) Then
            Dim passcode As New PasscodeForm
            If (passcode.ShowDialog() <> Windows.Forms.DialogResult.OK) Then Return
        End If

        ' Moving the current cell to column 1 takes it off the check-box column. Together with
        ' ClearSelection, this commits a check box still being edited before the cell 0 values are
        ' read below.
        If CouponsGrid.CurrentCell IsNot Nothing Then CouponsGrid.CurrentCell = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(1)
        CouponsGrid.ClearSelection()

        Dim count As Integer = 0, deleteItemId As String = String.Empty
        For Each r As DataGridViewRow In CouponsGrid.Rows
            If Convert.ToBoolean(r.Cells(0).Value) Then
                deleteItemId = r.Cells(9).Value.ToString()
                ' The Id is passed both as the key and as the display name, so the log entry for a
                ' bulk delete names the coupon by its Id.
                DeleteCoupon(deleteItemId, r.Cells(9).Value.ToString(), False)
                ' DeleteCoupon sets _lastDeleteDone only after its commit. A denied or failed row
                ' is not counted, and the loop moves on to the next checked row.
                If _lastDeleteDone Then count += 1
            End If
        Next

        ' Only the rows whose delete was committed are counted; zero means none was deleted.
        If count > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            MessageBox.Show(count & " discount coupon(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SearchCoupons()
        Else
            ' This message also appears when rows were checked but none of their deletes
            ' committed, because count stays zero in both cases.
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Performs a soft delete: the row stays in OnlineStoreCoupons with Deleted and Sync set to
    ''' true. With askconfirmation True (single-row menu path), it asks, may require the passcode,
    ''' and shows success and refreshes itself. With False (bulk path), the caller has already
    ''' confirmed and summarises afterwards.
    ''' </summary>
    Private Sub DeleteCoupon(couponId As String, itemName As String, askconfirmation As Boolean)
        ' The flag is cleared first, so every early return (denied, declined, passcode cancelled,
        ' failed write) reads as not done.
        _lastDeleteDone = False
        If Not (UserRights.IsAllowed("online_store_offer", "Delete")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If


        If askconfirmation Then
            Dim answer = MessageBox.Show(String.Format("Are you sure to delete discount coupon '{0}'?" & Environment.NewLine &
                                                     Environment.NewLine & "Warning : You won't be able to undo this change.", itemName), "User Confirmation",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (answer = Windows.Forms.DialogResult.No) Then Return

            If (My.Forms.DashboardForm.ApprovalCode <> String.Empty) Then
                Dim passcode As New PasscodeForm
                If (passcode.ShowDialog() <> Windows.Forms.DialogResult.OK) Then Return
            End If
        End If

        ' Uses the shared form connection rather than a new one. It must be closed on entry,
        ' because opening an already open ADO.NET connection throws.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Using cmd As SqlCeCommand = New SqlCeCommand()
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Update OnlineStoreCoupons Set Deleted = @Deleted," &
                " Sync = @Sync where Id = @Id"
            With cmd
                .Parameters.AddWithValue("@Id", couponId)
                .Parameters.AddWithValue("@Deleted", True)
                .Parameters.AddWithValue("@Sync", True)
            End With
            Try
                ' On failure the transaction is rolled back, the connection closed, the user told
                ' and the first 250 characters of the error logged. Returning here skips the
                ' commit, so _lastDeleteDone stays False.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exr As Exception
                    ' If the rollback itself throws, only that rollback error is logged before
                    ' returning.
                    DatabaseLogging.LogEvent(exr.ToString().Substring(0, 250), "Error", "O Coupon Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Coupon Delete")
                Return
            End Try
        End Using
        ' The commit runs after the command is disposed but while the connection is still open.
        ' CommitMode.Immediate has SQL Server Compact flush the change to the database file at
        ' once.
        transaction.Commit(CommitMode.Immediate)
        ' The flag is set only after Commit returns, so a commit exception leaves it False.
        _lastDeleteDone = True
        If _connection.State = ConnectionState.Open Then _connection.Close()
        DatabaseLogging.LogEvent(String.Format("Discount coupon '{0}' deleted successfully", itemName), "User", "O Coupon Delete")


        ' Set here so a single-row delete also marks pending sync. The bulk caller sets the same
        ' flags again when its count is above zero.
        DataChanged = True
        SyncPendingLabel.Visible = True
        If (askconfirmation) Then
            MessageBox.Show(String.Format("Discount Coupon '{0}' Deleted Successfully!!", itemName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SearchCoupons()
        End If
    End Sub

    ''' <summary>
    ''' Each checked row is updated in its own new connection and transaction. Rows before a failure
    ''' stay committed, while a failure returns immediately without the summary message or the grid
    ''' refresh.
    ''' </summary>
    Private Sub EnableSelectedCoupons(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CouponEnabledLink.LinkClicked
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If Not (UserRights.IsAllowed("online_store_offer", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Unlike the delete paths, enabling asks for no passcode even when an approval code is
        ' configured.
        Dim result = MessageBox.Show(String.Format("Are you sure to enable selected discount coupon(s)?" & Environment.NewLine &
                                                 Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation",
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (result = Windows.Forms.DialogResult.No) Then Return

        ' This commits any check-box edit in progress before cell 0 is read, as in the delete
        ' path.
        If CouponsGrid.CurrentCell IsNot Nothing Then CouponsGrid.CurrentCell = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(1)
        CouponsGrid.ClearSelection()

        Dim count As Integer = 0, deleteItemId As String = String.Empty
        Me.Cursor = Cursors.WaitCursor
        ' The parameter names @CreatedBy and @CreatedOn feed the UpdatedBy and UpdatedOn columns.
        ' UpdatedBy receives Defaults.CompanyName, and UpdatedOn receives the local time at the
        ' moment of each row's update.
        Dim itemStatus As String = "UPDATE OnlineStoreCoupons SET Status = @Status, " &
            "Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        For Each r As DataGridViewRow In CouponsGrid.Rows
            If Convert.ToBoolean(r.Cells(0).Value) Then
                deleteItemId = r.Cells(9).Value.ToString()


                ' The connection is built from _connectionString, so this loop does not depend on
                ' the state of the shared _connection used by DeleteCoupon.
                Using cv = New SqlCeConnection(_connectionString)
                    cv.Open()
                    Dim transaction As SqlCeTransaction = cv.BeginTransaction()
                    Using cmd As SqlCeCommand = New SqlCeCommand()
                        cmd.Transaction = transaction
                        cmd.Connection = cv
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = itemStatus
                        With cmd
                            .Parameters.AddWithValue("@Id", deleteItemId)
                            .Parameters.AddWithValue("@Status", "ENABLED")
                            .Parameters.AddWithValue("@Sync", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                            ' Commit is inside the Try, so a commit failure takes the same
                            ' rollback-and-return path as a failed update.
                            transaction.Commit(CommitMode.Immediate)
                            cv.Close()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch exr As Exception
                                DatabaseLogging.LogEvent(exr.ToString().Substring(0, 250), "Error", "O Coupon Enable RB")
                                Return
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Coupon Enable")
                            Return
                        End Try
                    End Using
                End Using


                ' This is reached only after a successful commit, because both failure paths
                ' return. For example, three checked rows that all succeed give count 3 and the
                ' message "3 discount coupon(s) enabled successfully!!".
                count += 1
            End If
        Next
        Me.Cursor = Cursors.Default

        If count > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            MessageBox.Show(count & " discount coupon(s) enabled successfully!!")
            SearchCoupons()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the enable action with Status set to DISABLED. It uses the same per-row connection
    ''' and transaction, and stops at the first failure in the same way.
    ''' </summary>
    Private Sub DisableSelectedCoupons(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CouponDisabledLink.LinkClicked
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If Not (UserRights.IsAllowed("online_store_offer", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim result = MessageBox.Show(String.Format("Are you sure to disable selected discount coupon(s)?" & Environment.NewLine &
                                                 Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation",
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If (result = Windows.Forms.DialogResult.No) Then Return

        If CouponsGrid.CurrentCell IsNot Nothing Then CouponsGrid.CurrentCell = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(1)
        CouponsGrid.ClearSelection()

        Dim count As Integer = 0, deleteItemId As String = String.Empty
        Me.Cursor = Cursors.WaitCursor
        Dim itemStatus As String = "UPDATE OnlineStoreCoupons SET Status = @Status, " &
            "Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        For Each r As DataGridViewRow In CouponsGrid.Rows
            If Convert.ToBoolean(r.Cells(0).Value) Then
                ' Cell 9 holds the coupon Id, as in the other grid actions.
                deleteItemId = r.Cells(9).Value.ToString()


                Using cv = New SqlCeConnection(_connectionString)
                    cv.Open()
                    Dim transaction As SqlCeTransaction = cv.BeginTransaction()
                    Using cmd As SqlCeCommand = New SqlCeCommand()
                        cmd.Transaction = transaction
                        cmd.Connection = cv
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = itemStatus
                        With cmd
                            .Parameters.AddWithValue("@Id", deleteItemId)
                            .Parameters.AddWithValue("@Status", "DISABLED")
                            .Parameters.AddWithValue("@Sync", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                        End With
                        Try
                            cmd.ExecuteNonQuery()
                            transaction.Commit(CommitMode.Immediate)
                            cv.Close()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch exr As Exception
                                DatabaseLogging.LogEvent(exr.ToString().Substring(0, 250), "Error", "O Coupon Disable RB")
                                Return
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "O Disable Enable")
                            Return
                        End Try
                    End Using
                End Using


                ' As in the enable loop, the count grows only for rows whose update committed.
                count += 1
            End If
        Next
        Me.Cursor = Cursors.Default

        If count > 0 Then
            DataChanged = True
            SyncPendingLabel.Visible = True
            MessageBox.Show(count & " discount coupon(s) disabled successfully!!")
            SearchCoupons()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The editor opens for the current cell's row, whose Id is read from cell 9. An OK result only
    ''' refreshes the grid; this path does not set DataChanged or show SyncPendingLabel.
    ''' </summary>
    Private Sub EditSelectedCoupon(sender As Object, e As EventArgs) Handles EditCouponMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Passing _couponId alongside _subscriptionPlan tells CouponForm which existing coupon to
        ' load, unlike the add path.
        Dim couponForm As New CouponForm With {
            ._subscriptionPlan = _storeId,
            ._couponId = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
        }
        Dim result = couponForm.ShowDialog()
        If (result = Windows.Forms.DialogResult.OK) Then
            SearchCoupons()
        End If
    End Sub

    ''' <summary>
    ''' The row comes from CurrentCell rather than e.RowIndex. A double-click opens the coupon whose
    ''' cell is current after the click.
    ''' </summary>
    Private Sub OpenCouponOnCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CouponsGrid.CellDoubleClick
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If (CouponsGrid.CurrentCell.RowIndex >= 0) Then
            Dim couponForm As New CouponForm With {
            ._subscriptionPlan = _storeId,
            ._couponId = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
            }
            Dim result = couponForm.ShowDialog()
            If (result = Windows.Forms.DialogResult.OK) Then
                SearchCoupons()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key pressed is not examined, so any key down in the grid opens the editor for the
    ''' current row.
    ''' </summary>
    Private Sub OpenCouponOnKey(sender As Object, e As KeyEventArgs) Handles CouponsGrid.KeyDown
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If (CouponsGrid.CurrentCell.RowIndex >= 0) Then
            Dim couponForm As New CouponForm With {
            ._subscriptionPlan = _storeId,
            ._couponId = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
            }
            Dim result = couponForm.ShowDialog()
            If (result = Windows.Forms.DialogResult.OK) Then
                SearchCoupons()
            End If
        End If
    End Sub

    ''' <summary>
    ''' OnSelectAllChanged is detached while ApplySelectAll runs. Setting
    ''' CouponSelectCheckBox.Checked inside ApplySelectAll then cannot re-enter it and toggle the
    ''' rows straight back.
    ''' </summary>
    Private Sub SelectAllFromLink(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CouponSelectLink.LinkClicked
        CouponsGrid.CurrentCell = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(1)
        CouponsGrid.ClearSelection()
        RemoveHandler CouponSelectCheckBox.CheckedChanged, AddressOf OnSelectAllChanged
        ApplySelectAll()
        AddHandler CouponSelectCheckBox.CheckedChanged, AddressOf OnSelectAllChanged
    End Sub

    ''' <summary>
    ''' When the user ticks the box, Checked is already True. ApplySelectAll then sets it to True
    ''' again, which raises no further CheckedChanged, so the toggle runs only once.
    ''' </summary>
    Private Sub OnSelectAllChanged(sender As Object, e As EventArgs) Handles CouponSelectCheckBox.CheckedChanged
        ' Moving off the check-box column commits any pending cell edit before the column is
        ' rewritten.
        CouponsGrid.CurrentCell = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(1)
        CouponsGrid.ClearSelection()
        ApplySelectAll()
    End Sub

    ''' <summary>
    ''' Toggles on _allRowsSelected2 rather than on the check box. If it is False, every row's
    ''' SelectAllCoupon cell becomes True and the flag and box become True; otherwise all cells, the
    ''' box and the flag become False. An empty grid still flips the flag and the box.
    ''' </summary>
    Private Sub ApplySelectAll()
        Dim i As Integer = 0
        If (Not _allRowsSelected2) Then
            While (i < CouponsGrid.RowCount)
                CouponsGrid.Rows(i).Cells("SelectAllCoupon").Value = True
                i += 1
            End While
            _allRowsSelected2 = True
            CouponSelectCheckBox.Checked = True
        Else
            While (i < CouponsGrid.RowCount)
                CouponsGrid.Rows(i).Cells("SelectAllCoupon").Value = False
                i += 1
            End While
            CouponSelectCheckBox.Checked = False
            _allRowsSelected2 = False
        End If
    End Sub

    Private Sub DeleteCurrentCoupon(sender As Object, e As EventArgs) Handles DeleteCouponMenuItem.Click
        If _syncInProgress Then
            MessageBox.Show("Data sync with online store is already in progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The name shown in the confirmation and log comes from cell 2, while the key is the Id in
        ' cell 9, also stored in _pendingSyncKey.
        If (CouponsGrid.CurrentCell.RowIndex >= 0) Then
            _pendingSyncKey = CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
            DeleteCoupon(_pendingSyncKey, CouponsGrid.Rows(CouponsGrid.CurrentCell.RowIndex).Cells(2).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' Exports only the rows the table's DefaultView currently exposes, in its current order. A
    ''' serial-number column is prepended and the Id column dropped, leaving the eight columns that
    ''' the fixed titles A to H below rely on.
    ''' </summary>
    Private Sub ExportToExcel(sender As Object, e As EventArgs) Handles ExportCouponsButton.Click
        Dim result = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (result = Windows.Forms.DialogResult.No) Then Return

        Dim exportTable As New DataTable
        ' ToTable copies the view, so adding and removing columns below leaves _couponTable and
        ' the grid untouched.
        exportTable = _couponTable.DefaultView.ToTable()
        ' SetOrdinal(0) puts SNo first, so it lands in worksheet column A.
        exportTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        exportTable.Columns.Remove("Id")
        Dim i As Integer = 0
        Dim serialNo As String = CStr(1)
        For Each row As DataRow In exportTable.Rows
            exportTable.Rows(i)("SNo") = serialNo
            ' The serial number is kept as text and advanced through a Double. For example, "1"
            ' becomes 2.0 and then "2", so rows are numbered 1, 2, 3 and so on.
            serialNo = CStr(CDbl(serialNo) + 1)
            i += 1
        Next
        i = 0

        Try
            Dim package As New ExcelPackage()
            Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Discount Coupons")
            ' With the header flag True, row 1 receives the DataTable column names and data starts
            ' at row 2. The names are then replaced by the display titles written below.
            sheet.Cells("A1").LoadFromDataTable(exportTable, True)
            sheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11.0F))
            ' Columns F and G, titled Min. Order Value and Max. Discount below, are shown with two
            ' decimals.
            sheet.Column(6).Style.Numberformat.Format = "0.00"
            sheet.Column(7).Style.Numberformat.Format = "0.00"
            sheet.Column(1).Width = 15
            sheet.Column(2).Width = 20
            sheet.Column(3).Width = 20
            sheet.Column(4).Width = 20
            sheet.Column(5).Width = 20
            sheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            sheet.Column(6).Width = 20
            sheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            sheet.Column(7).Width = 20
            sheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            sheet.Column(8).Width = 20
            sheet.Cells("A1").Value = "SNo."
            sheet.Cells("B1").Value = "Coupon Code"
            sheet.Cells("C1").Value = "Use Freq."
            sheet.Cells("D1").Value = "Discount Type"
            sheet.Cells("E1").Value = "Discount Value"
            sheet.Cells("F1").Value = "Min. Order Value"
            sheet.Cells("G1").Value = "Max. Discount"
            sheet.Cells("H1").Value = "Status"
            ' The range A1:XFD1 spans the whole first row up to the last worksheet column, so the
            ' header styling covers every filled title.
            Dim header As ExcelRange = sheet.Cells("A1:XFD1")
            header.Style.Font.Bold = True
            header.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            header.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            header.Style.Fill.PatternType = ExcelFillStyle.Solid
            header.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim saveDialog As New SaveFileDialog()
            saveDialog.FileName = "Discount_Coupons"
            saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveDialog.FilterIndex = 1
            ' The package is written only when the user confirms a path. Cancelling still disposes
            ' the package below without saving anything.
            If (saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' File.Create makes or empties the file and the stream is closed at once.
                ' WriteAllBytes then writes the serialized workbook, and Process.Start opens it
                ' with the program associated with the file type.
                Dim stream As FileStream = File.Create(saveDialog.FileName)
                stream.Close()
                File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())
                stream.Dispose()
                Me.Cursor = Cursors.Default
                Process.Start(saveDialog.FileName)
            End If
            Me.Cursor = Cursors.Default
            header.Dispose()
            sheet.Dispose()
            package.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' An exception while building, saving or opening the workbook shows the shared generic
            ' error message, and nothing else is reported.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnOverviewLinkClicked(sender As Object, e As EventArgs) Handles OnlineOrdersLink.Click
        ShowOverviewPanel()
    End Sub
    ''' <summary>
    ''' The active tab link is drawn teal and underlined, and the other three links gray and
    ''' regular. The fonts are derived from OnlineOrdersLink's current font. The three other panels
    ''' are hidden and the orders panel fills the form.
    ''' </summary>
    Private Sub ShowOverviewPanel()
        Dim smfont As Font = Me.OnlineOrdersLink.Font
        Dim smfontu As Font = New Font(smfont, FontStyle.Underline)
        Dim smfontr As Font = New Font(smfont, FontStyle.Regular)

        Me.OnlineOrdersLink.ForeColor = Color.Teal
        Me.OnlineOrdersLink.Font = smfontu

        Me.StoreItemsLink.ForeColor = Color.Gray
        Me.StoreItemsLink.Font = smfontr

        Me.DiscountCouponsLink.ForeColor = Color.Gray
        Me.DiscountCouponsLink.Font = smfontr

        Me.StoreConfigLink.ForeColor = Color.Gray
        Me.StoreConfigLink.Font = smfontr

        Me.ConfigurationPanel.Visible = False
        Me.StoreItemsPanel.Visible = False
        Me.DiscountCouponsPanel.Visible = False

        Me.OnlineOrdersPanel.Dock = DockStyle.Fill
        Me.OnlineOrdersPanel.Visible = True

        Me.VitalStatsComboBox.SelectedIndex = 0

        ' RefreshAndFocusSearch is detached while FilterCombo is reset to index 0 and reattached
        ' afterwards, so that reset does not run it. PeriodSelectCombo is set while the handler is
        ' still detached.
        RemoveHandler Me.FilterCombo.SelectedIndexChanged, AddressOf RefreshAndFocusSearch
        Me.FilterCombo.SelectedIndex = 0

        Me.PeriodSelectCombo.SelectedIndex = 3
        AddHandler Me.FilterCombo.SelectedIndexChanged, AddressOf RefreshAndFocusSearch
    End Sub

    ''' <summary>
    ''' Despite its name, this shows the store items tab. It styles StoreItemsLink as active, hides
    ''' the orders, coupons and configuration panels, and shows the item list in place of the
    ''' categories and collection panels.
    ''' </summary>
    Private Sub ShowCouponsPanel(sender As Object, e As EventArgs) Handles StoreItemsLink.Click
        Dim vcfont As Font = Me.StoreItemsLink.Font
        Dim vcfontu As Font = New Font(vcfont, FontStyle.Underline)
        Dim vcfontr As Font = New Font(vcfont, FontStyle.Regular)

        Me.StoreItemsLink.ForeColor = Color.Teal
        Me.StoreItemsLink.Font = vcfontu

        Me.OnlineOrdersLink.ForeColor = Color.Gray
        Me.OnlineOrdersLink.Font = vcfontr

        Me.DiscountCouponsLink.ForeColor = Color.Gray
        Me.DiscountCouponsLink.Font = vcfontr

        Me.StoreConfigLink.ForeColor = Color.Gray
        Me.StoreConfigLink.Font = vcfontr

        Me.ConfigurationPanel.Visible = False
        Me.OnlineOrdersPanel.Visible = False
        Me.DiscountCouponsPanel.Visible = False

        Me.StoreItemsPanel.Dock = DockStyle.Fill
        ' ItemsListPanel is moved back to the origin and docked to fill, so it occupies the whole
        ' items panel whichever sub-panel was shown before.
        Me.ItemsListPanel.Location = New Point(0, 0)
        Me.ItemsListPanel.Dock = DockStyle.Fill

        Me.StoreItemsPanel.Visible = True
        Me.ItemsListPanel.Visible = True

        Me.ItemCategoriesPanel.Visible = False
        Me.CollectionItemsPanel.Visible = False

        ' OnItemFilterChanged is detached while the keyword and filter are reset, and the list is
        ' loaded once below by ReloadItems.
        RemoveHandler Me.ItemFilterComboBox2.SelectedIndexChanged, AddressOf OnItemFilterChanged
        Me.ItemKeywordBox.Text = ""
        Me.ItemFilterComboBox2.SelectedIndex = 0
        AddHandler Me.ItemFilterComboBox2.SelectedIndexChanged, AddressOf OnItemFilterChanged

        ' The category lookup is loaded before ReloadItems fills the item list.
        LoadCategoryLookup()
        ReloadItems()
    End Sub
End Class
