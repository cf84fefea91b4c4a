' Lists assembled-item register rows for a date range, an optional amount band and an optional
' keyword, and lets the user open, print, export to Excel or soft-delete them. A search runs on a
' BackgroundWorker: LoadGridData copies the filter controls into fields on the UI thread, DoWork
' builds and runs the query into dtsearch, and RunWorkerCompleted binds the result and fills the
' totals. A delete marks rows in three tables as Deleted inside one transaction on the form-level
' connection, either for one row from the grid or menu or in bulk for checked rows. While one
' control's handler sets another control, the second control's handler is detached, so one user
' change causes one reload. Closing while a worker is busy is cancelled and finished later by
' RunWorkerCompleted.
Imports System.ComponentModel
Imports System.Globalization

Public Class AssembledSearchForm

    Dim DBName As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by DeleteEntry, which opens it at the start of each delete and closes it on each
    ''' exit path after opening, so every call finds it closed.
    ''' </summary>
    Dim connection As New SqlServerCe.SqlCeConnection(DBName)
    ''' <summary>
    ''' Holds the value of hidden grid column 8 for the last row acted on; DeleteEntry treats it as
    ''' the register Id, and the details and print paths pass it on.
    ''' </summary>
    Friend _selectedAssembledNo As String = String.Empty
    Friend _pendingAssembledNo As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a worker is busy; RunWorkerCompleted then closes the form instead of
    ''' showing the results.
    ''' </summary>
    Dim StopSearch As Boolean = False
    ''' <summary>
    ''' WordToSearch, Periodselect and the two dates are a snapshot taken by LoadGridData on the UI
    ''' thread, so DoWork reads these fields rather than the controls.
    ''' </summary>
    Dim WordToSearch As String = String.Empty
    Dim Periodselect As String = String.Empty
    Dim fromdate, todate As Date
    ''' <summary>
    ''' Replaced by a new table on each successful search; read by RunWorkerCompleted for binding
    ''' and totals and by the export.
    ''' </summary>
    Dim dtsearch As DataTable
    ''' <summary>
    ''' Set in Shown when the export role is missing in admin mode; the export button then does
    ''' nothing.
    ''' </summary>
    Dim liteEdition As Boolean = False
    ''' <summary>
    ''' Tracks whether ToggleSelectAll last checked or unchecked every row; LoadGridData resets it
    ''' with the checkbox so both agree for a new result set.
    ''' </summary>
    Dim allselect As Boolean = False
    ''' <summary>
    ''' Result of the last DeleteEntry call, read by the bulk delete loop to count failures.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub frmsearchpurchase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without View rights the form closes before any control is set up or any search runs.
        If Not UserRights.IsAllowed("assembled_good", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        MessagePanel.Visible = False

        ' The filter handler is detached so setting its index does not start a search; setting the
        ' period index, when it changes, runs cmbperiodselect_SelectedIndexChanged, which fills
        ' the date pickers and performs the first load.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Starts one background search; a second request while the worker is busy is refused with a
    ''' message rather than queued.
    ''' </summary>
    Private Sub LoadGridData()
        If LoadGridWorker.IsBusy <> True Then

            ' Periodselect takes the FilterComboBox text, which DoWork matches against the amount
            ' band labels.
            Periodselect = FilterComboBox.SelectedItem

            ' Detached so unchecking the box here does not run ToggleSelectAll on the old rows;
            ' RunWorkerCompleted reattaches it on both its error path and its success path.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectAllCheckBox.Checked = False
            allselect = False

            ' Time of day is dropped, so both bounds reach the query as midnight values.
            fromdate = FromDatePicker.Value.Date
            todate = ToDatePicker.Value.Date

            ' A keyword of spaces only counts as no keyword, which selects the query without the
            ' LIKE group.
            If Trim(KeywordTextBox.Text) = "" Then
                WordToSearch = String.Empty
            Else
                WordToSearch = Trim(KeywordTextBox.Text)
            End If

            ' Grid and no-records image stay hidden until RunWorkerCompleted decides which one to
            ' show.
            Me.LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultGrid.Visible = False

            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again",
                                "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it touches no controls; an exception here reaches
    ''' RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim SalesSelectCommand As String = String.Empty

        ' Each band uses an exclusive lower bound and an inclusive upper bound, so 5000 falls in
        ' "0-5000" and 5000.01 in "5000-10000"; "0-5000" has no lower bound, and any other filter
        ' text reaches Case Else with no amount condition.
        If WordToSearch = String.Empty Then
            Select Case Periodselect
                Case "0-5000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount <= 5000 Order By TranDate DESC, Id DESC"
                Case "5000-10000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 5000 and Amount <= 10000 Order By TranDate DESC, Id DESC"
                Case "10000-50000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 10000 and Amount <= 50000 Order By TranDate DESC, Id DESC"
                Case "50000-100000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 50000 and Amount <= 100000 Order By TranDate DESC, Id DESC"
                Case "Greater than 100000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 100000 Order By TranDate DESC, Id DESC"
                Case Else
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate DESC, Id DESC"
            End Select
        Else
            ' Each keyword query ends with an open parenthesis that the appended text closes, so
            ' the three ORed LIKE tests stay ANDed with the date and amount conditions.
            Select Case Periodselect
                Case "0-5000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount <= 5000 and ("
                Case "5000-10000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 5000 and Amount <= 10000 and ("
                Case "10000-50000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 10000 and Amount <= 50000 and ("
                Case "50000-100000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 50000 and Amount <= 100000 and ("
                Case "Greater than 100000"
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Amount > 100000 and ("
                Case Else
                    SalesSelectCommand = "SELECT AssembledNo, TranDate, BoMNo, ItemName, Amount, Qty, Id from AssembledRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ("
            End Select

            ' The keyword is wrapped in % signs below, so "AB" becomes "%AB%" and matches a row
            ' when AssembledNo, ItemName or BoMNo contains AB anywhere.
            SalesSelectCommand = SalesSelectCommand & "AssembledNo like @SearchWord OR ItemName like @SearchWord OR BoMNo like @SearchWord) Order By TranDate DESC, Id DESC"
        End If

        Using MainConnection As New SqlServerCe.SqlCeConnection(DBName)
            Using SalesSelectSqlCMD As New SqlServerCe.SqlCeCommand(SalesSelectCommand, MainConnection)

                With SalesSelectSqlCMD
                    .Parameters.AddWithValue("FromDate", fromdate)
                    .Parameters.AddWithValue("ToDate", todate)
                    .Parameters.AddWithValue("@SearchWord", "%" + WordToSearch + "%")
                End With

                Using SalesSelectAdapter As New SqlServerCe.SqlCeDataAdapter(SalesSelectSqlCMD)
                    ' A fresh table per run means a failed fill leaves no half-filled old table
                    ' for the completion handler to reuse.
                    dtsearch = New DataTable

                    SalesSelectAdapter.Fill(dtsearch)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' The form tried to close while this worker ran; FormClosing cancelled that close, and it
        ' is finished here now that the worker is no longer busy.
        If StopSearch = True Then
            Close()
            StopSearch = False
            Exit Sub
        End If

        Me.LoadingImage.Visible = False

        ' On error the grid stays hidden and the no-records image stays off, so the user sees only
        ' the message.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Column 7 is formatted with en-IN number grouping; column 8, hidden below, carries the Id
        ' that the click, key and delete handlers read.
        ResultGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultGrid.RowTemplate.Height = 35
        ResultGrid.DataSource = dtsearch
        ResultGrid.ClearSelection()

        ResultGrid.Columns(8).Visible = False

        ' With no rows, the select-all and delete controls are hidden as well, since they have
        ' nothing to act on.
        If dtsearch.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultGrid.Visible = False

            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultGrid.Visible = True

            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If

        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

        ' Compute returns DBNull for an empty table, so "0" is used instead; for amounts 1500 and
        ' 2500.5 the label reads "Total Amount : " and the currency symbol followed by 4,000.50.
        Dim TotalAmount As Decimal = IIf(IsDBNull(dtsearch.Compute("SUM(Amount)", "")), "0", dtsearch.Compute("SUM(Amount)", ""))
        TotalAmountLabel.Text = ("Total Amount : " & Defaults.CurrencySymbol & " " + TotalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))

        Dim totqty As Decimal = 0
        For Each dr As DataRow In dtsearch.Rows
            totqty += Val(dr("Qty"))
        Next
        ' Whole totals show without decimals and others with two: 12 shows as 12, and 12.5 shows
        ' as 12.50 because CInt(12.5) is 12.
        If totqty = CInt(totqty) Then
            TotalQuantityLabel.Text = ("Total Quantity : " & totqty.ToString("N0", CultureInfo.GetCultureInfo("en-IN")))
        Else
            TotalQuantityLabel.Text = ("Total Quantity : " & totqty.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
        End If
    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into cell 1 as each row paints, so the serial numbers
    ''' follow the current sort; the value is only written when it differs, which avoids setting the
    ''' cell on every paint.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(ResultGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(ResultGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ResultGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Shows the row menu near the mouse and records the row's Id; column 0 is the checkbox column,
    ''' so clicking it records the Id but shows no menu.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Screen coordinates are turned into form coordinates by subtracting the form's
            ' location plus fixed offsets of 5 and 23 pixels for the frame and title bar.
            Dim widthval As Integer = MousePosition.X - Me.Location.X - 5
            Dim heightval As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pointsel As New Point(widthval, heightval)

            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, pointsel)
            End If

            _selectedAssembledNo = ResultGrid.Rows(e.RowIndex).Cells(8).Value.ToString
        End If
    End Sub

    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        ' The item form receives the Id through DashboardForm.DocumentNumber; if the form is
        ' already open, nothing happens.
        If Not AssembledItemForm.Visible Then
            DashboardForm.DocumentNumber = _selectedAssembledNo
            AssembledItemForm.Show(Me)
        End If
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        ' Opens the item form without setting DashboardForm.DocumentNumber, after an Add rights
        ' check.
        If Not UserRights.IsAllowed("assembled_good", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not AssembledItemForm.Visible Then
            AssembledItemForm.Show(Me)
        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadGridData()
    End Sub

    Private Sub frmsearchpurchase_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.PageDown Then
            ResultGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' dtsearch is cleared on every close attempt, and Dispose is called only when neither worker
    ''' is busy; otherwise FormClosing has cancelled the close and RunWorkerCompleted repeats it.
    ''' </summary>
    Private Sub frmsearchpurchase_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        dtsearch = Nothing
        If Not (LoadGridWorker.IsBusy OrElse SearchWorker.IsBusy) Then MyBase.Dispose()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ResultGrid.KeyDown
        ' Enter opens the current row, as a double click does, and marks the key handled so the
        ' grid does not move to the next row.
        If e.KeyCode = Keys.Enter Then
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                If Not AssembledItemForm.Visible Then
                    _selectedAssembledNo = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedAssembledNo
                    AssembledItemForm.Show(Me)
                End If

                e.Handled = True
            End If
        End If

        ' Delete takes the single-row path, with confirmation, passcode, success message and
        ' reload.
        If e.KeyCode = Keys.Delete Then
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                _selectedAssembledNo = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                DeleteEntry(_selectedAssembledNo, ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Voids an assembled entry, its particulars and its stock rows in one transaction on connection.
    ''' AskConfirm False is the bulk path: it skips the question, the passcode, the success message
    ''' and the reload, because the caller does these once.
    ''' </summary>
    Private Sub DeleteEntry(DelAss As String, DelAssName As String, AskConfirm As Boolean)
        ' Reset first, so the bulk caller sees False after any early exit: missing rights, a
        ' declined prompt, a failed passcode or a database error.
        lastDeleteDone = False
        If Not UserRights.IsAllowed("assembled_good", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The No button is the default, so pressing Enter on the prompt cancels the delete.
        If AskConfirm AndAlso MessageBox.Show(String.Format("Are you sure to delete assembled item '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", DelAssName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' OrElse stops at the first true test: the bulk path skips the passcode, an empty
        ' DashboardForm.ApprovalCode means no passcode dialog is shown, and otherwise the dialog
        ' must return OK.
        If Not AskConfirm OrElse DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            connection.Open()

            Dim StockTrackerId As String = String.Empty
            Dim Tran As SqlServerCe.SqlCeTransaction
            ' One transaction covers the lookup and all three updates, so a failing update rolls
            ' back the earlier ones and Commit is reached only when all three succeed.
            Tran = connection.BeginTransaction()

            Dim DeleteCommand As String = String.Empty

            Try
            Using checkcmd As New SqlServerCe.SqlCeCommand
                With checkcmd
                    .Transaction = Tran
                    .Connection = connection
                    .CommandType = CommandType.Text
                    ' StockTrackerId is read first because the ItemRegister rows are matched by
                    ' it, not by the register Id; a missing row or a null value leaves it at its
                    ' initial value.
                    .CommandText = "Select StockTrackerId from AssembledRegister where ID = @Id"
                    .Parameters.AddWithValue("@Id", DelAss)

                    Using CheckReader As SqlServerCe.SqlCeDataReader = checkcmd.ExecuteReader
                        If CheckReader.Read Then
                            If CheckReader("StockTrackerId") IsNot DBNull.Value Then
                                StockTrackerId = CheckReader("StockTrackerId").ToString
                            End If
                        End If
                    End Using
                End With
            End Using
            Catch ex As Exception
                ' A failed lookup closes the connection and leaves lastDeleteDone False, so the
                ' bulk loop counts this row as failed.
                If connection.State = ConnectionState.Open Then connection.Close()

                MessageBox.Show("Something Wrong Happened!! Try Again",
                                    "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' A soft delete that also stamps UpdatedBy and UpdatedOn; the Deleted = 0 guard makes
            ' an already deleted row update nothing without raising an error, so the sequence
            ' still goes on to commit.
            DeleteCommand = "UPDATE AssembledRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id and Deleted = 0"
            Using SqlCon As New SqlServerCe.SqlCeConnection(DBName)
                Using DeleteSqlCmd As New SqlServerCe.SqlCeCommand
                    With DeleteSqlCmd
                        .Transaction = Tran
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = DeleteCommand

                        With DeleteSqlCmd
                            .Parameters.AddWithValue("@Id", DelAss)
                            .Parameters.AddWithValue("@Deleted", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            ' UpdatedOn is added with an explicit DateTime type rather than
                            ' through AddWithValue.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            ' Rollback comes before closing the connection; if the rollback itself
                            ' throws, that error is logged under the "RB" tag in place of the
                            ' original one.
                            Try
                                Tran.Rollback()
                            Catch ex2 As Exception
                                If connection.State = ConnectionState.Open Then connection.Close()
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Ass Delete 1 RB")

                                MessageBox.Show("Something Wrong Happened!! Try Again",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            ' The connection is shared by every delete, so it is closed here to let the
                            ' next call open it again.
                            If connection.State = ConnectionState.Open Then connection.Close()

                            MessageBox.Show("Something Wrong Happened!! Try Again",
                                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Ass Delete 1")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using

            ' Particulars are linked to the register row through TranId, which holds the same Id
            ' as the register row.
            DeleteCommand = "UPDATE AssembledParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @Id and Deleted = 0"
            Using SqlCon As New SqlServerCe.SqlCeConnection(DBName)
                Using DeleteSqlCmd As New SqlServerCe.SqlCeCommand
                    With DeleteSqlCmd
                        .Transaction = Tran
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = DeleteCommand

                        With DeleteSqlCmd
                            .Parameters.AddWithValue("@Id", DelAss)
                            .Parameters.AddWithValue("@Deleted", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                Tran.Rollback()
                            Catch ex2 As Exception
                                If connection.State = ConnectionState.Open Then connection.Close()
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Ass Delete 2 RB")

                                MessageBox.Show("Something Wrong Happened!! Try Again",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If connection.State = ConnectionState.Open Then connection.Close()

                            MessageBox.Show("Something Wrong Happened!! Try Again",
                                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Ass Delete 2")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using

            ' Stock movements written for this entry share its StockTrackerId, so all of them are
            ' marked deleted together.
            DeleteCommand = "UPDATE ItemRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE StockTrackerId = @StockTrackerId and Deleted = 0"
            Using SqlCon As New SqlServerCe.SqlCeConnection(DBName)
                Using DeleteSqlCmd As New SqlServerCe.SqlCeCommand
                    With DeleteSqlCmd
                        .Transaction = Tran
                        .Connection = connection
                        .CommandType = CommandType.Text
                        .CommandText = DeleteCommand

                        With DeleteSqlCmd
                            .Parameters.AddWithValue("@StockTrackerId", StockTrackerId)
                            .Parameters.AddWithValue("@Deleted", True)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With

                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                Tran.Rollback()
                            Catch ex2 As Exception
                                If connection.State = ConnectionState.Open Then connection.Close()
                                ' The log tags number the steps 1, 2 and 4, which tells which
                                ' update failed.
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Ass Delete 4 RB")

                                MessageBox.Show("Something Wrong Happened!! Try Again",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If connection.State = ConnectionState.Open Then connection.Close()

                            MessageBox.Show("Something Wrong Happened!! Try Again",
                                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Ass Delete 4")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using

            ' CommitMode.Immediate makes SQL Server Compact write the change to the database file
            ' when Commit returns rather than flushing it later.
            Tran.Commit(SqlServerCe.CommitMode.Immediate)
            lastDeleteDone = True
            If connection.State = ConnectionState.Open Then connection.Close()

            DatabaseLogging.LogEvent(String.Format("Assembled item '{0}' deleted successfully, ID : {1}", DelAssName, DelAss), "User", "BoM Entry Delete")

            ' Only the single-row path reports and reloads here; the bulk path does both once
            ' after its loop.
            If AskConfirm = True Then
                MessageBox.Show(String.Format("Assembled Item '{0}' Deleted Successfully!!", DelAssName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                LoadGridData()
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultGrid.CellDoubleClick
        ' Double clicks on column 0 are ignored so toggling a checkbox does not open the item
        ' form; the row comes from CurrentCell rather than from e.RowIndex.
        If e.ColumnIndex <> 0 Then
            If ResultGrid.CurrentCell.RowIndex >= 0 Then
                If Not AssembledItemForm.Visible Then
                    _selectedAssembledNo = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedAssembledNo
                    AssembledItemForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        ' Acts on the grid's current row, which a left click on a cell makes current before
        ' CellClick shows this menu.
        If ResultGrid.CurrentCell.RowIndex >= 0 Then
            _selectedAssembledNo = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
            DeleteEntry(_selectedAssembledNo, ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    Private Sub frmsearchmov_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode without the export role, the grid is limited to one cell at a time with
        ' clipboard copy turned off, and export is blocked through liteEdition.
        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then

            ResultGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultGrid.MultiSelect = False
            ResultGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

            liteEdition = True
            Hints.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
        End If

        KeywordTextBox.Focus()
    End Sub

    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the search through the Search button, so both paths share
        ' one handler.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub frmsearchmov_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form disabled while a worker runs; StopSearch makes
        ' RunWorkerCompleted close the form when the worker finishes.
        If LoadGridWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            StopSearch = True
            If LoadGridWorker.IsBusy = True Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green status panel that the next MessageTimer tick hides again.
    ''' </summary>
    Public Sub ShowStatusMessage(ByVal msg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg
        MessageTimer.Enabled = True
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub btnrefresh_Click(sender As Object, e As EventArgs)
        RefreshResults()
    End Sub

    ''' <summary>
    ''' Reloads with the current filters and returns focus to the keyword box; declared Friend so
    ''' other forms can call it.
    ''' </summary>
    Friend Sub RefreshResults()
        LoadGridData()
        KeywordTextBox.Focus()
    End Sub

    Private Sub PrintExportEmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        If PrintPreviewForm.Visible = False Then
            ' The print form receives the record Id and a document type string through its fields
            ' before it is shown; if it is already visible, nothing changes.
            PrintPreviewForm._recordId = _selectedAssembledNo
            PrintPreviewForm._documentType = "Assembled Item"
            PrintPreviewForm.Show(Me)
        End If
    End Sub

    Private Sub cmbperiodselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' The date handlers are detached while both pickers are set, since each of them would
        ' reset the period to index 9 and start its own reload; one LoadGridData runs at the end
        ' instead.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged

        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now

            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)

            Case "This week"
                ' The week starts on Monday: Sunday (0) gives (0 + 6) Mod 7 = 6 days back, and
                ' Wednesday (3) gives 2 days back.
                FromDatePicker.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now

            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now

            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            Case "This month"
                ' The month is zero-padded to match the "MM" pattern, so March becomes "03/01/"
                ' followed by the year; the parse always uses en-US so the current culture does
                ' not matter.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now

            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now

            Case "Last month"
                ' In January the previous month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If (Now.Month - 1) < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days from day d always lands in the previous month (day 1
                ' goes back 2 days, day 15 goes back 16), and that date is passed to
                ' AppUtilities.GetLastDayOfMonth for the end bound.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(0 - (Now.Day + 1)))

            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now

            ' Any other item leaves both pickers unchanged, and the search still reloads with
            ' their current values.
            Case Else

        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged

        LoadGridData()
    End Sub

    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The hint label sits over the empty keyword box and is hidden once text is typed;
        ' clicking it focuses the box.
        If KeywordTextBox.Text = "" Then
            SearchHintLabel.Visible = True
        Else
            SearchHintLabel.Visible = False
        End If
    End Sub

    Private Sub dtpto_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' A hand-picked date sets the period combo to index 9 with its handler detached, so the
        ' new date is not overwritten by a preset range.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged

        LoadGridData()
    End Sub

    Private Sub dtpfrom_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged

        LoadGridData()
    End Sub

    Private Sub LabelCategory_Click(sender As Object, e As EventArgs) Handles SearchHintLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        LoadGridData()
        KeywordTextBox.Focus()
    End Sub

    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        ' The bulk path checks rights and asks for confirmation and passcode once here, then calls
        ' DeleteEntry with AskConfirm False, which skips those prompts for each row.
        If Not UserRights.IsAllowed("assembled_good", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected assembled item(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        If DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Moving the current cell off the checkbox column ends any pending checkbox edit, so
            ' Cells(0).Value reflects the last click before the loop reads it.
            ResultGrid.CurrentCell = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(1)
            ResultGrid.ClearSelection()

            Dim rowscount As Integer = 0
            Dim CurrentId As String = String.Empty
            Dim failedcount As Integer = 0

            ' Rows are only marked deleted in the database, so the grid's row list does not change
            ' during the loop; with 5 checked rows and one failure the message reports 4.
            For Each dgvr As DataGridViewRow In ResultGrid.Rows
                If Convert.ToBoolean(dgvr.Cells(0).Value) = True Then
                    CurrentId = dgvr.Cells(8).Value.ToString
                    DeleteEntry(CurrentId, dgvr.Cells(5).Value.ToString, False)
                    If Not lastDeleteDone Then failedcount += 1
                    rowscount += 1
                End If
            Next

            ' With no checked rows, nothing is deleted and a warning is shown instead of a reload.
            If rowscount > 0 Then
                MessageBox.Show((rowscount - failedcount) & " assembled item(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                LoadGridData()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ' The checkbox handler is detached because ToggleSelectAll sets SelectAllCheckBox.Checked
        ' itself; with the handler attached, that change would toggle every row a second time.
        ResultGrid.CurrentCell = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(1)
        ResultGrid.ClearSelection()

        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

        ToggleSelectAll()

        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Chooses the direction from allselect: when all rows are checked it jumps to unselectall,
    ''' otherwise it falls through to selectall, and each branch writes every row's "SelectAll" cell
    ''' and then sets the checkbox and the flag to match.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0

        If allselect = True Then
            GoTo unselectall
        End If

selectall:
        While i < ResultGrid.RowCount
            ResultGrid.Rows(i).Cells("SelectAll").Value = True
            i = i + 1
        End While

        allselect = True
        ' When called from chkselect_CheckedChanged the box already holds this value, so setting
        ' it raises no second CheckedChanged.
        SelectAllCheckBox.Checked = True
        Exit Sub

unselectall:
        While i < ResultGrid.RowCount
            ResultGrid.Rows(i).Cells("SelectAll").Value = False
            i = i + 1
        End While

        SelectAllCheckBox.Checked = False
        allselect = False
    End Sub

    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ' Runs when the user ticks the box; the current cell moves off column 0 first so the
        ' checkbox cells are not in edit mode while they are written.
        ResultGrid.CurrentCell = ResultGrid.Rows(ResultGrid.CurrentCell.RowIndex).Cells(1)
        ResultGrid.ClearSelection()
        ToggleSelectAll()
    End Sub


    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        If liteEdition Then Exit Sub

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' DefaultView.ToTable copies the rows in the grid's current sort order, and the copy lets
        ' the columns be added, removed and reordered without touching the bound dtsearch.
        Dim dtexport As New DataTable
        dtexport = dtsearch.DefaultView.ToTable

        ' A serial column is added at position 0 and the Id column is dropped, then numbered 1 to
        ' n in row order.
        dtexport.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dtexport.Columns.Remove("Id")

        Dim i As Integer = 0
        Dim m As String = 1
        For Each row As DataRow In dtexport.Rows
            dtexport.Rows(i)("SNo") = m
            m = m + 1
            i = i + 1
        Next

        i = 0

        ' After reordering, the sheet columns A to G hold SNo, TranDate, AssembledNo, BoMNo,
        ' ItemName, Qty and Amount, which the column formats and headers below rely on.
        dtexport.Columns("TranDate").SetOrdinal(1)
        dtexport.Columns("AssembledNo").SetOrdinal(2)
        dtexport.Columns("BoMNo").SetOrdinal(3)
        dtexport.Columns("ItemName").SetOrdinal(4)
        dtexport.Columns("Qty").SetOrdinal(5)
        dtexport.Columns("Amount").SetOrdinal(6)

        Try
            Dim excel As New OfficeOpenXml.ExcelPackage             'point to the excelsheet
            Dim Ws As OfficeOpenXml.ExcelWorksheet = excel.Workbook.Worksheets.Add("Assembled Items")        'Put dataTable in excelworksheet

            ' The table loads with its own column names as headers in row 1, and these are then
            ' replaced with readable titles.
            Ws.Cells("A1").LoadFromDataTable(dtexport, True)
            Ws.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
            Ws.Column(2).Style.Numberformat.Format = "dd-MMM-yy"
            Ws.Column(7).Style.Numberformat.Format = "0.00"

            Ws.Column(1).Width = 15.0
            Ws.Column(2).Width = 15.0
            Ws.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            Ws.Column(3).Width = 15.0
            Ws.Column(4).Width = 15.0
            Ws.Column(5).Width = 40.0
            Ws.Column(6).Width = 15.0
            Ws.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            Ws.Column(7).Width = 15.0

            Ws.Cells("A1").Value = "SNo."
            Ws.Cells("B1").Value = "Date"
            Ws.Cells("C1").Value = "Assembled No."
            Ws.Cells("D1").Value = "BoM No."
            Ws.Cells("E1").Value = "Assembled Item"
            Ws.Cells("F1").Value = "Quantity"
            Ws.Cells("G1").Value = "Total Cost"

            ' A1:XFD1 spans the whole first row, since XFD is the last Excel column, so header
            ' styling does not depend on the column count.
            Dim rng As OfficeOpenXml.ExcelRange = Ws.Cells("A1:XFD1")
            rng.Style.Font.Bold = True
            rng.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            rng.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            rng.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            rng.Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)

            Dim saveFileDialog As New SaveFileDialog
            ' The dates go into the suggested file name as dd_MM_yyyy, because the dashes are
            ' replaced with underscores.
            Dim fromstring As String = Format(fromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim tostring As String = Format(todate, "dd-MM-yyyy").Replace("-", "_")
            saveFileDialog.FileName = "Assembled_Items_" + fromstring + "_to_" + tostring
            saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog.FilterIndex = 1

            If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The file is created and closed first, then overwritten with the package bytes,
                ' and finally opened with whatever program is registered for .xlsx.
                Dim stream As System.IO.FileStream = System.IO.File.Create(saveFileDialog.FileName)
                stream.Close()

                System.IO.File.WriteAllBytes(saveFileDialog.FileName, excel.GetAsByteArray())
                stream.Dispose()
                Me.Cursor = Cursors.Default

                System.Diagnostics.Process.Start(saveFileDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
            rng.Dispose()
            Ws.Dispose()
            excel.Dispose()
        Catch ex As Exception
            ' Any export failure resets the cursor and shows the shared generic error message
            ' instead of details.
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
