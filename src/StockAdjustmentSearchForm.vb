' Lists stock adjustments for a date range, with an optional credit/debit filter and keyword, and
' lets the user open, soft-delete or export them. Every refresh goes through searchdata, which
' copies the control values into fields and starts LoadGridWorker. DoWork runs the query into
' dtsearchproduct, and RunWorkerCompleted binds that table to the grid and sums the credit and
' debit totals. Period and date-picker changes feed the same refresh; handlers are detached while
' one control updates another, so only one search starts. Deletes flag the adjustment, its item
' register rows and its serial rows as Deleted inside one transaction, either for a single row or
' for each checked row.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class StockAdjustmentSearchForm
    ''' <summary>
    ''' The connection string is read once when the form is created; the worker and the delete steps
    ''' build connections from it.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection that deletestockadjust opens and closes for each delete; the delete
    ''' transaction runs on it.
    ''' </summary>
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Result of the last search. The worker thread fills it, and RunWorkerCompleted and the Excel
    ''' export read it on the UI thread after the worker has finished.
    ''' </summary>
    Dim dtsearchproduct As DataTable
    Public _statusText As String = String.Empty
    Public _selectedId As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close arrives during a search; RunWorkerCompleted then closes the
    ''' form instead of binding results.
    ''' </summary>
    Dim backgroundflag As Boolean = False
    ''' <summary>
    ''' searchdata fills these snapshots of the search controls on the UI thread, so DoWork never
    ''' reads controls from the worker thread.
    ''' </summary>
    Dim searchkeyword As String = String.Empty
    Dim searchfilter As String = String.Empty
    Dim fromdate As DateTime
    Dim todate As DateTime
    ''' <summary>
    ''' Set in Form_Shown when export is not permitted; while it is True, btnexcel_Click returns at
    ''' once.
    ''' </summary>
    Dim notadmin As Boolean = False
    ''' <summary>
    ''' Records whether CheckItems last checked every row. It decides which way the next toggle
    ''' goes, and every search resets it to False.
    ''' </summary>
    Dim numberchecked As Boolean = False
    ''' <summary>
    ''' Outcome of the latest deletestockadjust call; the bulk delete loop reads it to count
    ''' committed deletes.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    ''' <summary>
    ''' Closes at once without View rights. The filter handler is detached while index 0 is set, so
    ''' no search starts from it. Setting PeriodCombo to index 3 raises
    ''' cmbperiodselect_SelectedIndexChanged, which fills the date pickers and runs the first
    ''' search.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("stock_adjustment", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        MessagePanel.Visible = False
        RemoveHandler FilterCombo.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        FilterCombo.SelectedIndex = 0
        PeriodCombo.SelectedIndex = 3
        AddHandler FilterCombo.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It picks one of six queries from whether a keyword exists and
    ''' from the filter text, then fills a new DataTable. Only rows with Deleted = 0 and a TranDate
    ''' between the two midnight bounds from searchdata come back, newest date first and higher Id
    ''' first within a date.
    ''' </summary>
    Private Sub BackgroundSearchData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim query As String = String.Empty
        If searchkeyword = String.Empty Then
            Select Case searchfilter
                Case "Credit"
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE S.ProductId = P.Id and S.Deleted = 0 and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.AdjustType = 'CREDIT' Order By S.TranDate Desc, S.Id Desc"
                Case "Debit"
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE S.ProductId = P.Id and S.Deleted = 0 and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.AdjustType = 'DEBIT' Order By S.TranDate Desc, S.Id Desc"
                Case Else
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE S.ProductId = P.Id and S.Deleted = 0 and S.TranDate >= @FromDate and S.TranDate <= @ToDate Order By S.TranDate Desc, S.Id Desc"
            End Select
        Else
            ' With a keyword the WHERE clause is left open at "and (", and the keyword conditions
            ' appended below close it. The parentheses keep the four ORed LIKE tests grouped, so
            ' the date, Deleted and type tests apply to every match.
            Select Case searchfilter
                Case "Credit"
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE (S.ProductId = P.Id and S.Deleted = 0) and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.AdjustType = 'CREDIT' and ("
                Case "Debit"
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE (S.ProductId = P.Id and S.Deleted = 0) and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.AdjustType = 'DEBIT' and ("
                Case Else
                    query = "SELECT S.TranDate, S.AdjustType, S.AdjustReason, P.ProductName, S.Qty, S.Amount, S.Remarks, S.Id from StockAdjustments S, ProductMaster P WHERE (S.ProductId = P.Id and S.Deleted = 0) and S.TranDate >= @FromDate and S.TranDate <= @ToDate and ("
            End Select
            ' One @SearchWord matches product name, reason, type or remarks anywhere in the text.
            ' For example, the keyword pen becomes %pen%, so Ballpen refill matches.
            query += "P.ProductName like @SearchWord or S.AdjustReason like @SearchWord or S.AdjustType like @SearchWord or S.Remarks like @SearchWord) Order By S.TranDate Desc, S.Id Desc"
        End If
        Using conn As New SqlCeConnection(constr)
            Using cmd As New SqlCeCommand(query, conn)
                With cmd
                    .Parameters.AddWithValue("FromDate", fromdate)
                    .Parameters.AddWithValue("ToDate", todate)
                    ' The keyword parameter is added even when the query has no @SearchWord; the
                    ' surrounding percent signs turn it into a contains-match.
                    .Parameters.AddWithValue("@SearchWord", "%" & searchkeyword & "%")
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    ' A fresh table is created on each run, so a rebinding never mixes in rows
                    ' from an earlier search.
                    dtsearchproduct = New DataTable
                    da.Fill(dtsearchproduct)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. A pending close from FormClosing takes priority: the
    ''' form is re-enabled and closed without binding.
    ''' </summary>
    Private Sub BackgroundSearchData_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        If backgroundflag = True Then
            Me.Enabled = True
            Me.Close()
            backgroundflag = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On a query error, the select-all handler that searchdata detached is reattached before
        ' returning, and the grid stays hidden as searchdata left it.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheck.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Column 9 holds the adjustment Id that the click, key and delete handlers read; it is
        ' hidden but still filled.
        AdjustmentsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        AdjustmentsGrid.RowTemplate.Height = 35
        AdjustmentsGrid.DataSource = dtsearchproduct
        AdjustmentsGrid.ClearSelection()
        AdjustmentsGrid.Columns(9).Visible = False

        ' The grid and the bulk-action controls show only when there is at least one row;
        ' otherwise the no-records image replaces them.
        If dtsearchproduct.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            AdjustmentsGrid.Visible = True
            SelectAllCheck.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        Else
            NoRecordsImage.Visible = True
            AdjustmentsGrid.Visible = False
            SelectAllCheck.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        End If
        ' Reattached here because searchdata detached it before resetting SelectAllCheck.
        AddHandler SelectAllCheck.CheckedChanged, AddressOf chkselect_CheckedChanged

        ' DataTable.Compute returns DBNull when no row matches the filter, so the total falls back
        ' to 0. For example, CREDIT rows with Qty 5 and 3 give 8, while a list with no DEBIT rows
        ' shows 0 for debit.
        Dim tempcredit As Decimal = IIf(IsDBNull(dtsearchproduct.Compute("SUM(Qty)", "AdjustType = 'CREDIT'")) = True, "0", dtsearchproduct.Compute("SUM(Qty)", "AdjustType = 'CREDIT'"))
        CreditQtyLabel.Text = "Credit Qty. : " & AppUtilities.FormatAmount(tempcredit)
        Dim tempdebit As Decimal = IIf(IsDBNull(dtsearchproduct.Compute("SUM(Qty)", "AdjustType = 'DEBIT'")) = True, "0", dtsearchproduct.Compute("SUM(Qty)", "AdjustType = 'DEBIT'"))
        DebitQtyLabel.Text = "Debit Qty. : " & AppUtilities.FormatAmount(tempdebit)

        ' Amount totals follow the same rule and are shown with two decimals in the en-IN culture,
        ' after the configured currency symbol.
        Dim tempcreditamount As Decimal = IIf(IsDBNull(dtsearchproduct.Compute("SUM(Amount)", "AdjustType = 'CREDIT'")) = True, "0", dtsearchproduct.Compute("SUM(Amount)", "AdjustType = 'CREDIT'"))
        CreditAmountLabel.Text = "Credit Amt. : " & Defaults.CurrencySymbol & " " & tempcreditamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim tempdebitamount As Decimal = IIf(IsDBNull(dtsearchproduct.Compute("SUM(Amount)", "AdjustType = 'DEBIT'")) = True, "0", dtsearchproduct.Compute("SUM(Amount)", "AdjustType = 'DEBIT'"))
        DebitAmountLabel.Text = "Debit Amt. : " & Defaults.CurrencySymbol & " " & tempdebitamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Single entry point for refreshing the list. A call made while the worker is still running is
    ''' refused with a message rather than queued. The select-all box is cleared with its handler
    ''' detached, so CheckItems does not run, and numberchecked is reset so the next select-all
    ''' toggles rows on.
    ''' </summary>
    Private Sub searchdata()
        If LoadGridWorker.IsBusy <> True Then
            searchfilter = FilterCombo.SelectedItem
            RemoveHandler SelectAllCheck.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectAllCheck.Checked = False
            numberchecked = False
            ' Only the date parts are kept, so both bounds are midnight of the chosen days.
            fromdate = DateFromPicker.Value.Date
            todate = DateToPicker.Value.Date
            ' A blank or whitespace-only search box means no keyword, which selects the query set
            ' without LIKE tests in DoWork.
            If Trim(SearchBox.Text) = "" Then
                searchkeyword = String.Empty
            Else
                searchkeyword = Trim(SearchBox.Text)
            End If
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            AdjustmentsGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes the 1-based row position into cell 1 as each row paints, so the numbering follows the
    ''' grid's current order; the comparison avoids rewriting a value that is already right.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles AdjustmentsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(AdjustmentsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(AdjustmentsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then AdjustmentsGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A click on any data row records that row's Id from column 9. Clicks in column 0 skip the
    ''' context menu, so ticking a box does not open it. The menu point is the mouse position
    ''' relative to the form's top-left corner, less fixed offsets of 5 and 23 pixels.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles AdjustmentsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim xvalue As Integer = MousePosition.X - Me.Location.X - 5
            Dim yvalue As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim p As Point = New Point(xvalue, yvalue)
            If e.ColumnIndex <> 0 Then RowContextMenu.Show(Me, p)
            _selectedId = AdjustmentsGrid.Rows(e.RowIndex).Cells(9).Value.ToString
        End If
    End Sub

    Private Sub DetailsToolStripMenu_Click(sender As Object, e As EventArgs) Handles ViewDetailsItem.Click
        ' The Visible check keeps a single default instance of the detail form. The row id reaches
        ' it through DashboardForm.DocumentNumber.
        If StockAdjustmentForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedId
            StockAdjustmentForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Needs Add rights. _selectedId is cleared before the detail form opens;
    ''' DashboardForm.DocumentNumber is left unchanged here.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If UserRights.IsAllowed("stock_adjustment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If StockAdjustmentForm.Visible = False Then
            _selectedId = String.Empty
            StockAdjustmentForm.Show(Me)
        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        searchdata()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same path as the Search button and is marked handled.
    ''' </summary>
    Private Sub txtkeyword_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; Page Down moves focus into the grid.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        Else
            If e.KeyCode = Keys.PageDown Then
                AdjustmentsGrid.Focus()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the table and disposing the form are skipped while either worker is busy, so the
    ''' form stays intact for the deferred close that FormClosing and RunWorkerCompleted carry out.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        dtsearchproduct = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Enter opens the current row in the detail form and passes its Id through
    ''' DashboardForm.DocumentNumber, like the context menu does. Delete removes the current row
    ''' after a confirmation; the text of cell 4 is passed as the name shown in the messages and the
    ''' log.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles AdjustmentsGrid.KeyDown
        If e.KeyCode = Keys.Enter AndAlso AdjustmentsGrid.CurrentCell.RowIndex >= 0 Then
            If StockAdjustmentForm.Visible = False Then
                _selectedId = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString
                DashboardForm.DocumentNumber = _selectedId
                StockAdjustmentForm.Show(Me)
            End If
            e.Handled = True
        End If
        If e.KeyCode = Keys.Delete AndAlso AdjustmentsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString
            Call deletestockadjust(_selectedId, AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(4).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes one adjustment. xid is the StockAdjustments Id, and xname only appears in
    ''' messages and the log. showmessage chooses between single mode (confirm, optional passcode,
    ''' success message, refresh) and bulk mode, where the caller confirms once and refreshes after
    ''' its loop.
    ''' </summary>
    Private Sub deletestockadjust(ByVal xid As String, ByVal xname As String, ByVal showmessage As Boolean)
        ' Reset first, so every early exit below, from missing rights to a failed update, reports
        ' "not done" to the bulk loop.
        lastDeleteDone = False
        If UserRights.IsAllowed("stock_adjustment", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If showmessage = True Then
            If MessageBox.Show(String.Format("Are you sure to delete selected stock adjustment of '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", xname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            ' A passcode dialog is required only when an approval code is configured; any result
            ' other than OK stops the delete.
            If DashboardForm.ApprovalCode <> String.Empty Then
                Dim obj As New PasscodeForm
                If obj.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            End If
        End If

        ' All three updates share this transaction on the shared connection, so they are committed
        ' together or rolled back together.
        con.Open()
        Dim mytransaction As SqlCeTransaction = con.BeginTransaction()
        Dim stocktrackerid As String = String.Empty
        Dim stockadjustid As String = String.Empty
        Dim myquery As String = String.Empty

        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = mytransaction
                .Connection = con
                .CommandType = CommandType.Text
                ' The adjustment's StockTrackerId is needed to reach its serial rows in the third
                ' update.
                .CommandText = "Select StockTrackerId, ID from StockAdjustments where ID = @Id"
                .Parameters.AddWithValue("@Id", xid)
                Using dr As SqlCeDataReader = .ExecuteReader
                    If dr.Read Then
                        If Not dr("StockTrackerId") Is DBNull.Value Then
                            stocktrackerid = dr("StockTrackerId").ToString
                        End If
                        If Not dr("Id") Is DBNull.Value Then
                            stockadjustid = dr("Id").ToString
                        End If
                    End If
                End Using
            End With
        End Using

        ' No matching row, or a row with a null tracker id, ends the delete before any update, and
        ' the transaction is rolled back.
        If stocktrackerid = String.Empty OrElse stockadjustid = String.Empty Then
            mytransaction.Rollback()
            If con.State = ConnectionState.Open Then con.Close()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Step one flags the adjustment itself as deleted. The row is kept, and UpdatedBy records
        ' the company name.
        myquery += "UPDATE StockAdjustments SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using conn As New SqlCeConnection(constr)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = mytransaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = myquery
                    .Parameters.AddWithValue("@Id", xid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    ' Each step handles its own failure the same way: roll back, close the
                    ' connection, show a generic error, and log the first 250 characters of the
                    ' exception under a step-specific source. A failing rollback is logged under
                    ' that source with RB appended instead.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            mytransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Stock Adjustment Delete 1 RB")
                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adjustment Delete 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step two flags the item register entries for this adjustment, matched by type STOCK
        ' ADJUSTMENT and TranId. The Deleted = 0 test leaves rows that are already flagged, and
        ' their UpdatedOn, untouched.
        myquery = "UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Type = @Type and TranId = @TranId and Deleted = 0"
        Using conn As New SqlCeConnection(constr)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = mytransaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = myquery
                    .Parameters.AddWithValue("@TranId", xid)
                    .Parameters.AddWithValue("@Type", "STOCK ADJUSTMENT")
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            mytransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Stock Adjustment Delete 2 RB")
                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adjustment Delete 2")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step three flags the serial rows tied to the adjustment's stock tracker id, again only
        ' those not yet deleted.
        myquery = "UPDATE StockSerials SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId and Deleted = 0"
        Using conn As New SqlCeConnection(constr)
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = mytransaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = myquery
                    .Parameters.AddWithValue("@StockTrackerId", stocktrackerid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            mytransaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Stock Adj Delete 3 RB")
                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Stock Adj Delete 3")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file
        ' before returning. lastDeleteDone becomes True only after this point, so the bulk count
        ' includes only committed deletes.
        mytransaction.Commit(CommitMode.Immediate)
        lastDeleteDone = True
        If con.State = ConnectionState.Open Then con.Close()
        DatabaseLogging.LogEvent(String.Format("'{0}' stock adjustment deleted successfully", xname), "User", "Stock Adjustment Delete")

        ' In bulk mode nothing is shown or refreshed here; LinkDelete_LinkClicked refreshes once
        ' after its loop.
        If showmessage = True Then
            MessageBox.Show(String.Format("'{0}' Stock Adjustment Deleted Successfully!!", xname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            searchdata()
        Else
            Exit Sub
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Double-click opens the current row in the detail form, except on column 0, so checkbox
    ''' clicks do not open it. Nothing happens while the detail form is already visible.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles AdjustmentsGrid.CellDoubleClick
        If e.ColumnIndex = 0 Then
            Exit Sub
        End If
        If AdjustmentsGrid.CurrentCell.RowIndex >= 0 Then
            If StockAdjustmentForm.Visible = False Then
                _selectedId = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString
                DashboardForm.DocumentNumber = _selectedId
                StockAdjustmentForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Context-menu delete uses the current row, the same as the Delete key.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteItem.Click
        If AdjustmentsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(9).Value.ToString
            deletestockadjust(_selectedId, AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(4).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid is limited to single-cell selection
    ''' with clipboard copy disabled, and notadmin blocks the export button. Focus then goes to the
    ''' search box.
    ''' </summary>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                AdjustmentsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                AdjustmentsGrid.MultiSelect = False
                AdjustmentsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                notadmin = True
                ToolTipHelper.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' A close requested while a worker runs is cancelled and the form is disabled. backgroundflag
    ''' makes RunWorkerCompleted finish the close once the worker ends. CancelAsync only requests
    ''' cancellation, so the running query completes first.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            backgroundflag = True
            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            ElseIf SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green banner with the given text; MessageTimer hides it on its first tick and stops
    ''' itself.
    ''' </summary>
    Public Sub ShowMessage(ByVal MyMsg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = MyMsg
        MessageTimer.Enabled = True
    End Sub

    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub Form_Activated(sender As Object, e As EventArgs)
        RefreshAndFocusSearch()
    End Sub

    ''' <summary>
    ''' Reruns the current search and returns focus to the search box; the busy check in searchdata
    ''' still applies.
    ''' </summary>
    Public Sub RefreshAndFocusSearch()
        searchdata()
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Turns a preset into from and to dates, then runs one search. The date-picker handlers are
    ''' detached while both pickers change; otherwise each assignment would switch the combo to
    ''' index 9 and start its own search.
    ''' </summary>
    Private Sub cmbperiodselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodCombo.SelectedIndexChanged
        RemoveHandler DateToPicker.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler DateFromPicker.ValueChanged, AddressOf dtpfrom_ValueChanged
        Select Case PeriodCombo.SelectedItem
            Case "Today"
                DateFromPicker.Value = Now
                DateToPicker.Value = Now
            Case "Yesterday"
                DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
                DateToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Days back to Monday: DayOfWeek counts Sunday as 0, so (day + 6) Mod 7 is 2 on a
                ' Wednesday (3 + 6 = 9) and 6 on a Sunday, which reaches the Monday before.
                DateFromPicker.Value = Now.AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))
                DateToPicker.Value = Now
            Case "Last 7 days"
                DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
                DateToPicker.Value = Now
            Case "Last 14 days"
                DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -14)
                DateToPicker.Value = Now
            Case "This month"
                ' ParseExact with MM needs two digits, so months below 10 get a leading zero:
                ' month 7 gives 07/01/ followed by the year.
                If Now.Month < 10 Then
                    DateFromPicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    DateFromPicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                DateToPicker.Value = Now
            Case "Last 30 days"
                DateFromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
                DateToPicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the prior year.
                If Now.Month - 1 = 0 Then
                    DateFromPicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        DateFromPicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        DateFromPicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Stepping back Day + 1 days always lands two days before the first of the current
                ' month, which is the second-to-last day of the previous month. The last day of
                ' that month becomes the upper bound.
                DateToPicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                DateFromPicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                DateToPicker.Value = Now
        End Select
        AddHandler DateToPicker.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler DateFromPicker.ValueChanged, AddressOf dtpfrom_ValueChanged
        searchdata()
    End Sub

    ''' <summary>
    ''' The placeholder label shows only while the search box is empty; clicking it moves focus into
    ''' the box.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles SearchBox.TextChanged
        If SearchBox.Text = "" Then
            SearchPlaceholder.Visible = True
        Else
            SearchPlaceholder.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change switches the period combo to index 9 with its handler detached, so the
    ''' preset logic does not overwrite the chosen dates, then searches.
    ''' </summary>
    Private Sub dtpto_ValueChanged(sender As Object, e As EventArgs) Handles DateToPicker.ValueChanged
        RemoveHandler PeriodCombo.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodCombo.SelectedIndex = 9
        AddHandler PeriodCombo.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        searchdata()
    End Sub

    ''' <summary>
    ''' Same as the to-date handler, for the from date.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(sender As Object, e As EventArgs) Handles DateFromPicker.ValueChanged
        RemoveHandler PeriodCombo.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodCombo.SelectedIndex = 9
        AddHandler PeriodCombo.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        searchdata()
    End Sub

    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles SearchPlaceholder.Click
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Bulk delete: rights, confirmation and the optional passcode are checked once here. Each
    ''' checked row is then deleted through deletestockadjust in bulk mode.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("stock_adjustment", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected stock adjustment(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim obj As New PasscodeForm
            If obj.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        End If

        ' Moving the current cell to column 1 takes it off the check column, so a checkbox still
        ' being edited commits its value before column 0 is read.
        AdjustmentsGrid.CurrentCell = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(1)
        AdjustmentsGrid.ClearSelection()

        Dim recordlooper As Integer = 0
        Dim xid As String = String.Empty

        For Each row As DataGridViewRow In AdjustmentsGrid.Rows

            ' Rows are read in the grid's current order. Each delete opens and closes its own
            ' transaction, so a failure on one row does not stop the later ones.
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                xid = row.Cells(9).Value.ToString
                deletestockadjust(xid, row.Cells(4).Value.ToString, False)
                If lastDeleteDone Then recordlooper += 1
            End If

        Next

        ' recordlooper counts only the rows whose delete was committed.
        If recordlooper > 0 Then
            MessageBox.Show(recordlooper & " stock adjustment(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            searchdata()
        Else
            ' A count of zero also covers checked rows whose deletes all stopped, for example when
            ' the record lookup found nothing.
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Toggles every checkbox with the select-all handler detached, so the SelectAllCheck update
    ''' inside CheckItems does not run CheckItems again.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        AdjustmentsGrid.CurrentCell = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(1)
        AdjustmentsGrid.ClearSelection()
        RemoveHandler SelectAllCheck.CheckedChanged, AddressOf chkselect_CheckedChanged
        CheckItems()
        AddHandler SelectAllCheck.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Flips all rows between checked and unchecked based on numberchecked rather than on each
    ''' row's own value. It keeps SelectAllCheck and numberchecked in step: after a toggle-on, both
    ''' are True.
    ''' </summary>
    Private Sub CheckItems()
        Dim i As Integer = 0
        If numberchecked = False Then
            While i < AdjustmentsGrid.RowCount
                AdjustmentsGrid.Rows.Item(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            numberchecked = True
            SelectAllCheck.Checked = True
        Else
            While i < AdjustmentsGrid.RowCount
                AdjustmentsGrid.Rows.Item(i).Cells("SelectAll").Value = False
                i = i + 1
            End While
            SelectAllCheck.Checked = False
            numberchecked = False
        End If
    End Sub

    ''' <summary>
    ''' When the user ticks the box, numberchecked is False, so CheckItems checks every row and sets
    ''' Checked to True. Checked already holds True, so no second event is raised; unticking follows
    ''' the reverse path.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheck.CheckedChanged
        AdjustmentsGrid.CurrentCell = AdjustmentsGrid.Rows(AdjustmentsGrid.CurrentCell.RowIndex).Cells(1)
        AdjustmentsGrid.ClearSelection()
        CheckItems()
    End Sub

    ''' <summary>
    ''' Builds an Excel workbook from the current results. A copy of the table gets a 1-based SNo
    ''' column in front, loses Id, and has its columns reordered to match the header cells written
    ''' below.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        If notadmin = True Then Exit Sub
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim dt As New DataTable
        ' DefaultView.ToTable copies the rows in the view's current order and leaves the table
        ' bound to the grid untouched.
        dt = dtsearchproduct.DefaultView.ToTable()
        ' SNo values are stored as text: 1, 2, 3 in table order.
        dt.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dt.Columns.Remove("Id")

        Dim rowcounter As Integer = 0
        Dim srno As String = 1
        For Each dr As DataRow In dt.Rows
            dt.Rows(rowcounter)("SNo") = srno
            srno += 1
            rowcounter += 1
        Next

        rowcounter = 0

        ' After the reorder, the sheet columns are A SNo, B TranDate, C AdjustType, D ProductName,
        ' E AdjustReason, F Qty, G Amount, H Remarks; the formats and widths below rely on this
        ' order.
        dt.Columns("TranDate").SetOrdinal(1)
        dt.Columns("AdjustType").SetOrdinal(2)
        dt.Columns("ProductName").SetOrdinal(3)
        dt.Columns("AdjustReason").SetOrdinal(4)
        dt.Columns("Qty").SetOrdinal(5)
        dt.Columns("Amount").SetOrdinal(6)
        dt.Columns("Remarks").SetOrdinal(7)

        Try
            Dim pck As OfficeOpenXml.ExcelPackage = New OfficeOpenXml.ExcelPackage()
            Dim ws As OfficeOpenXml.ExcelWorksheet = pck.Workbook.Worksheets.Add("Stock Adjustments")
            ' LoadFromDataTable with headers writes the column names in row 1, and they are then
            ' replaced by the display captions. Column 2 gets a date format, and column 7, Amount,
            ' gets two decimals.
            ws.Cells("A1").LoadFromDataTable(dt, True)
            ws.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
            ws.Column(2).Style.Numberformat.Format = "dd-MMM-yy"
            ws.Column(7).Style.Numberformat.Format = "0.00"
            ws.Column(1).Width = 15
            ws.Column(2).Width = 15
            ws.Column(3).Width = 15
            ws.Column(4).Width = 40
            ws.Column(5).Width = 40
            ws.Column(6).Width = 15
            ws.Column(7).Width = 15
            ws.Column(8).Width = 40

            ws.Cells("A1").Value = "SNo."
            ws.Cells("B1").Value = "Date"
            ws.Cells("C1").Value = "Adjust Type"
            ws.Cells("D1").Value = "Item Name"
            ws.Cells("E1").Value = "Reason"
            ws.Cells("F1").Value = "Quantity"
            ws.Cells("G1").Value = "Amount"
            ws.Cells("H1").Value = "Remarks"

            ' The header style covers the whole first row, up to XFD, the last sheet column.
            Dim rng As OfficeOpenXml.ExcelRange = ws.Cells("A1:XFD1")
            rng.Style.Font.Bold = True
            rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            rng.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            rng.Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)

            Dim ofd As New SaveFileDialog()
            ' Dates in the suggested file name use underscores, giving
            ' Stock_Adjustments_dd_MM_yyyy_to_dd_MM_yyyy from the range of the last search.
            Dim fromdatetext As String = Format(fromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim todatetext As String = Format(todate, "dd-MM-yyyy").Replace("-", "_")

            ofd.FileName = "Stock_Adjustments" & "_" & fromdatetext & "_to_" & todatetext
            ofd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            ofd.FilterIndex = 1
            If ofd.ShowDialog() = DialogResult.OK Then
                ' The file is created and closed, then overwritten with the package bytes, and
                ' finally opened with the program registered for its type.
                Dim xfile As System.IO.FileStream = System.IO.File.Create(ofd.FileName)
                xfile.Close()
                System.IO.File.WriteAllBytes(ofd.FileName, pck.GetAsByteArray)
                xfile.Dispose()
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(ofd.FileName)
            End If
            Me.Cursor = Cursors.Default
            rng.Dispose()
            ws.Dispose()
            pck.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure while building or saving shows the shared generic error; the cursor is
            ' reset on every path.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Changing the credit/debit filter searches again and returns focus to the search box.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterCombo.SelectedIndexChanged
        searchdata()
        SearchBox.Focus()
    End Sub
End Class
