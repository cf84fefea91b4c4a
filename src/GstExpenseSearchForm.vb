' Lists indirect expense records from a SQL Server Compact database in a grid, filtered by date
' range, expense type and an optional keyword, and lets the user open, print, delete or export
' them to Excel. ReloadExpenses copies the filter controls into fields and starts LoadWorker.
' DoWork reads those fields on a background thread to fill LoadDt, and RunWorkerCompleted binds
' and totals it on the UI thread. Period and date-picker handlers detach each other's events so
' that one user change causes one reload. DeleteExpense removes an expense and its dependent rows
' in one transaction on the shared form connection.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class GstExpenseSearchForm
    '--- Declarations ---
    Dim CS As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection used only by DeleteExpense. The background load opens its own local
    ''' connections under the same name, so this one is not used from the worker thread. It can stay
    ''' open after a failed rollback, which DeleteExpense checks before reopening it.
    ''' </summary>
    Dim CN As SqlCeConnection = New SqlCeConnection(CS)

    'Filter Grid...
    Dim LoadDt As DataTable
    ''' <summary>
    ''' Id of the expense the last grid action targeted, read from grid column 12. It is passed to
    ''' the entry and preview forms through DashboardForm.DocumentNumber and to DeleteExpense.
    ''' AddExpenseButton clears it.
    ''' </summary>
    Friend _selectedExpenseId As String = String.Empty
    Friend _lastExpenseId As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close is requested during a load. RunWorkerCompleted checks it
    ''' first and performs the deferred close instead of binding the results.
    ''' </summary>
    Dim CloseAll As Boolean = False

    ''' <summary>
    ''' Id-to-name lookup read from ExpenseMaster on each load and used to replace the category Ids
    ''' in LoadDt.
    ''' </summary>
    Dim ExpenseNamesDt As DataTable

    ''' <summary>
    ''' FilterKeyword, FilterMode and the two dates are snapshots of the filter controls, taken by
    ''' ReloadExpenses on the UI thread. DoWork and the export read only these fields, so the
    ''' controls can change during a load without affecting it.
    ''' </summary>
    Private FilterKeyword As String = String.Empty
    Private FilterMode As String = String.Empty
    Private Fromdate As Date
    Private Todate As Date

    ''' <summary>
    ''' True when Shown finds admin mode without the report.export role. ExportExcelButton then
    ''' returns at once.
    ''' </summary>
    Dim Exportflag As Boolean = False
    ' DeleteExpense sets this once its transaction has committed.
    Dim LastDeleteDone As Boolean = False

    Private Sub GstExpenseSearchForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Form Icon...
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Check feature availability...
        If (Not UserRights.IsAllowed("indirect_expense", "View")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub skips the grid and filter setup below, so no load is started for a user
            ' without View rights.
            Me.Close()
            Exit Sub
        End If

        ExpenseGrid.RowTemplate.Height = 35

        MessagePanel.Visible = False

        ' The filter handler is detached while its index is set, so that change does not reload.
        ' The first load comes from the PeriodComboBox assignment below: its Handles-bound handler
        ' fills both date pickers and then calls ReloadExpenses once.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3 'Last 7 days
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It picks one of eight query texts from FilterKeyword and
    ''' FilterMode, fills LoadDt, swaps category Ids for names and, for keyword searches, drops
    ''' repeated rows. It touches no controls; RunWorkerCompleted does the binding.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork

        Dim Commandtext As String = String.Empty

        If Me.FilterKeyword = String.Empty Then

            ' Without a keyword, rows come straight from IndirectExpenses with its stored
            ' SupplierName. FilterMode must exactly match one of the three type strings; any other
            ' value lists every type.
            Select Case FilterMode
                Case "GST"
                    Commandtext = "SELECT ExpenseType, ExpenseCategory, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, Id, PurchaseBillNo from IndirectExpenses where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and ExpenseType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    Commandtext = "SELECT ExpenseType, ExpenseCategory, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, Id, PurchaseBillNo from IndirectExpenses where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and ExpenseType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    Commandtext = "SELECT ExpenseType, ExpenseCategory, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, Id, PurchaseBillNo from IndirectExpenses where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and ExpenseType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    Commandtext = "SELECT ExpenseType, ExpenseCategory, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, Id, PurchaseBillNo from IndirectExpenses where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate Order By TranDate Desc, Id Desc"
            End Select

        Else

            ' With a keyword, each expense is joined to its undeleted particulars, and
            ' SupplierName comes from SupplierRegister.CompanyName through a left join, so it is
            ' DBNull when no supplier matches. Because the particulars join is an inner join, an
            ' expense with no undeleted particulars is not listed. An expense with several
            ' matching particulars comes back once per particular row.
            Select Case FilterMode
                Case "GST"
                    Commandtext = "SELECT P.ExpenseType, P.ExpenseCategory, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.Id, P.PurchaseBillNo from IndirectExpParticulars PP, IndirectExpenses P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.IndirectTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.ExpenseType = 'GST' and ("
                Case "Non GST"
                    Commandtext = "SELECT P.ExpenseType, P.ExpenseCategory, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.Id, P.PurchaseBillNo from IndirectExpParticulars PP, IndirectExpenses P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.IndirectTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.ExpenseType = 'Non GST' and ("
                Case "Bill of Supply"
                    Commandtext = "SELECT P.ExpenseType, P.ExpenseCategory, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.Id, P.PurchaseBillNo from IndirectExpParticulars PP, IndirectExpenses P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.IndirectTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.ExpenseType = 'Bill of Supply' and ("
                Case Else
                    Commandtext = "SELECT P.ExpenseType, P.ExpenseCategory, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.Id, P.PurchaseBillNo from IndirectExpParticulars PP, IndirectExpenses P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.IndirectTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and ("
            End Select
            ' Each branch above ends with an open parenthesis, which is closed here. The five LIKE
            ' tests are therefore ORed together and then ANDed with the date and type conditions.
            Commandtext += "S.CompanyName like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"

        End If

        Using CN As SqlCeConnection = New SqlCeConnection(CS)

            Using Cmd As SqlCeCommand = New SqlCeCommand(Commandtext, CN)

                With Cmd
                    .Parameters.AddWithValue("FromDate", Me.Fromdate)
                    ' The upper bound is the day after Todate, compared with <, so any time on the
                    ' To day is included. Todate is already cut to midnight by ReloadExpenses.
                    .Parameters.AddWithValue("ToDate", Me.Todate.AddDays(1))
                    ' The keyword is wrapped in % wildcards for a contains match. The plain
                    ' queries have no @SearchWord in their text.
                    .Parameters.AddWithValue("@SearchWord", "%" + Me.FilterKeyword + "%")

                    Using Adp As SqlCeDataAdapter = New SqlCeDataAdapter(Cmd)
                        Me.LoadDt = New DataTable
                        Adp.Fill(LoadDt)
                    End Using

                End With

            End Using

        End Using

        ' The name lookup reads every ExpenseMaster row on its own connection after the main query
        ' has finished and its connection is disposed.
        Commandtext = "Select Id, ExpenseName from ExpenseMaster"
        Using CN As SqlCeConnection = New SqlCeConnection(CS)

            Using Cmd As SqlCeCommand = New SqlCeCommand(Commandtext, CN)

                With Cmd
                    .Parameters.AddWithValue("FromDate", Me.Fromdate)
                    .Parameters.AddWithValue("ToDate", Me.Todate.AddDays(1))
                    .Parameters.AddWithValue("@SearchWord", "%" + Me.FilterKeyword + "%")

                    Using Adp As SqlCeDataAdapter = New SqlCeDataAdapter(Cmd)
                        Me.ExpenseNamesDt = New DataTable
                        Adp.Fill(ExpenseNamesDt)
                    End Using

                End With

            End Using

        End Using

        'Replace expense category ids with their names...
        Dim ctr As Integer = 0
        ' Nested scan: every result row is compared with every ExpenseMaster row by the string
        ' form of the Id, and a match overwrites ExpenseCategory with the name. A category that
        ' matches no Id keeps its raw value. LoadDt.Rows(ctr) is the same row as row, because ctr
        ' advances once per outer pass.
        For Each row As DataRow In LoadDt.Rows
            For Each nameRow As DataRow In ExpenseNamesDt.Rows
                If row("ExpenseCategory").ToString = nameRow("Id").ToString Then
                    LoadDt.Rows(ctr)("ExpenseCategory") = nameRow("ExpenseName").ToString
                End If
            Next
            ctr += 1
        Next

        'Remove duplicate rows from keyword search...
        If Me.FilterKeyword <> String.Empty Then
            Dim LastId As String = String.Empty
            ' Walks backward so RemoveAt does not shift rows still to be visited. The ORDER BY
            ' places all rows of one Id next to each other, since they share TranDate and Id, so
            ' comparing with the last kept Id is enough. Example: for Ids 9, 9, 7 from the top,
            ' i=2 keeps 7, i=1 keeps 9, and i=0 sees 9 again and removes it, leaving 9, 7.
            For i As Integer = LoadDt.Rows.Count - 1 To 0 Step -1
                If LastId = String.Empty Then
                    LastId = CStr(LoadDt.Rows(i)("Id"))
                ElseIf LastId = LoadDt.Rows(i)("Id").ToString Then
                    LoadDt.Rows.RemoveAt(i)
                Else
                    LastId = LoadDt.Rows(i)("Id").ToString
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns or throws. It binds LoadDt, toggles the
    ''' empty-state controls and shows the total.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        If CloseAll Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' Cleared so the flag does not carry over once the deferred close has been issued.
            CloseAll = False
            Exit Sub
        End If

        ' On error LoadDt is not bound, and the grid stays hidden from ReloadExpenses. The
        ' checkbox handler is reattached here because ReloadExpenses detached it and the normal
        ' path below does not run.
        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' Column 11 is formatted with the Indian culture and column 12 is hidden. Elsewhere column
        ' 12 is read as the expense Id and column 6 as the supplier name.
        ExpenseGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ExpenseGrid.RowTemplate.Height = 35
        ExpenseGrid.DataSource = LoadDt
        ExpenseGrid.ClearSelection()
        ExpenseGrid.Columns(12).Visible = False

        ' An empty result hides the grid and the select and delete controls, and shows the
        ' no-records image instead.
        If (LoadDt.Rows.Count <= 0) Then
            NoRecordsImage.Visible = True
            ExpenseGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            ExpenseGrid.Visible = True
            SelectCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If

        ' Restores the handler that ReloadExpenses detached before clearing the header checkbox.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged

        '-- Calculate Totals --
        Dim Total As Decimal = IIf(IsDBNull(LoadDt.Compute("SUM(TotalAmount)", "")), "0", LoadDt.Compute("SUM(TotalAmount)", ""))
        ' SUM over an empty table gives DBNull, so IIf supplies "0", which is converted to Decimal
        ' on assignment. IIf evaluates both branches, so Compute runs twice either way. en-IN N2
        ' groups digits in the Indian style: 1234567.5 shows as 12,34,567.50.
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + Total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Single entry point for refreshing. It refuses to start while LoadWorker is busy; otherwise
    ''' it snapshots the filters into fields, hides the grid behind the loading image and starts
    ''' DoWork. The search button, filter and period changes, the date pickers and successful
    ''' deletes all call it.
    ''' </summary>
    Friend Sub ReloadExpenses()

        If (Not LoadWorker.IsBusy) Then

            Me.FilterMode = FilterComboBox.SelectedItem
            ' Detached so that clearing the header checkbox does not run SelectAllToggle on rows
            ' about to be replaced. RunWorkerCompleted reattaches it on both success and error.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SelectCheckBox.Checked = False
            AllMarked = False

            '--- Filter Grid Dates ---
            Fromdate = FromDatePicker.Value.Date
            ' .Date drops the time part, so the range runs from midnight of From to the end of To
            ' through the +1 day in DoWork.
            Todate = ToDatePicker.Value.Date

            '--- Searchword ---
            If Trim(KeywordTextBox.Text) = "" Then
                Me.FilterKeyword = String.Empty
            Else
                Me.FilterKeyword = Trim(KeywordTextBox.Text)
            End If

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ExpenseGrid.Visible = False
            LoadWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub ExpenseGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ExpenseGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Serial numbers are written from the row index each time a row paints. They follow
            ' the displayed order and are never stored in LoadDt.
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(ExpenseGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ExpenseGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A click on a data row records its Id from column 12. A click outside the checkbox column
    ''' also pops up the row menu near the cursor, positioned relative to the form's screen
    ''' location.
    ''' </summary>
    Private Sub ExpenseGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ExpenseGrid.CellClick
        If e.RowIndex >= 0 Then

            'Show right click menu...
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim location As New Point(x, y)

            If Not e.ColumnIndex = 0 Then
                RowContextMenu.Show(Me, location)
            End If

            _selectedExpenseId = ExpenseGrid.Rows(e.RowIndex).Cells(12).Value.ToString

        End If
    End Sub

    Private Sub AddExpenseButton_Click(sender As Object, e As EventArgs) Handles AddExpenseButton.Click

        'Check feature availability...
        If (Not UserRights.IsAllowed("indirect_expense", "Add")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Does nothing while the entry form is visible. Unlike the edit paths, this one clears the
        ' selected Id and does not set DashboardForm.DocumentNumber.
        If My.Forms.IndirectExpenseForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "GST Expense Search"
            _selectedExpenseId = String.Empty
            My.Forms.IndirectExpenseForm.Show(Me)
        End If

    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ReloadExpenses()
    End Sub

    ''' <summary>
    ''' Escape closes the form, and the close is deferred if a load is running. Page Down
    ''' (Keys.Next) moves focus into the grid.
    ''' </summary>
    Private Sub GstExpenseSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next Then
            ExpenseGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads, then returns focus to the keyword box. The reload runs in the background, so focus
    ''' moves before the results arrive.
    ''' </summary>
    Friend Sub FocusSearchAndReload()
        ReloadExpenses()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Releases LoadDt and disposes the form only when no load is running. During a load,
    ''' FormClosing has cancelled the close, and RunWorkerCompleted calls Close again.
    ''' </summary>
    Private Sub GstExpenseSearchForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        ' A close held back behind a running load comes here again once the load ends.
        If LoadWorker.IsBusy Then Exit Sub
        'Clean up data table...
        LoadDt = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        ' Does nothing while the entry form is already visible, so the record shown there is not
        ' switched.
        If My.Forms.IndirectExpenseForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "GST Expense Search"
            ' The entry form receives the Id to open through DashboardForm.DocumentNumber.
            My.Forms.DashboardForm.DocumentNumber = _selectedExpenseId
            My.Forms.IndirectExpenseForm.Show(Me)
        End If
    End Sub

    Private Sub PrintExportMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportMenuItem.Click
        ' The preview reads the document type and number from DashboardForm.
        My.Forms.DashboardForm.DocumentType = "INDIRECT EXPENSE"
        My.Forms.DashboardForm.DocumentNumber = _selectedExpenseId
        ' Only the DashboardForm fields change if the preview is already visible. The wait cursor
        ' covers just the Show call.
        Cursor = Cursors.WaitCursor
        If (Not My.Forms.PrintPreviewForm2.Visible) Then
            My.Forms.PrintPreviewForm2.Show(Me)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter opens the current row in the entry form, like a double-click. Delete removes the
    ''' current row with full prompts. Both read the Id from column 12 and the name from column 6 of
    ''' CurrentCell's row.
    ''' </summary>
    Private Sub ExpenseGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ExpenseGrid.KeyDown

        If e.KeyCode = Keys.Enter Then
            If ExpenseGrid.CurrentCell.RowIndex >= 0 Then

                If My.Forms.IndirectExpenseForm.Visible = False Then
                    _selectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "GST Expense Search"
                    My.Forms.DashboardForm.DocumentNumber = _selectedExpenseId
                    My.Forms.IndirectExpenseForm.Show(Me)
                End If
                e.Handled = True

            End If
        End If

        If e.KeyCode = Keys.Delete Then
            If ExpenseGrid.CurrentCell.RowIndex >= 0 Then
                _selectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DeleteExpense(_selectedExpenseId, ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes one expense and its dependents in one transaction on the form connection: the
    ''' expense row, its particulars and subtotals, its AccountRegister entries, each linked
    ''' payment's AccountRegister entries and finally the PaymentRegister rows. A failed statement
    ''' rolls back, reports, logs and returns.
    ''' </summary>
    Private Sub DeleteExpense(ByVal expenseId As String, ByVal supplierName As String, ByVal ShowMsg As Boolean)
        ' Reset first so that every early return, including refusals, cancellations and errors,
        ' reads as not deleted.
        LastDeleteDone = False

        If (Not UserRights.IsAllowed("indirect_expense", "Delete")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' ShowMsg False is the bulk path. It skips the confirmation, the passcode prompt (asked
        ' once before the loop) and the success message with reload. The rights check still runs.
        If ShowMsg Then
            Dim res As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected expense?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", supplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If res = DialogResult.No Then
                Exit Sub
            End If
        End If

        'Check Authorization...
        If ShowMsg AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty AndAlso (New PasscodeForm()).ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        '-- Perform Delete --
        Dim TranId As String = expenseId
        'Begin Transaction....
        ' A failed earlier delete may have left the connection open with its transaction.
        If CN.State = ConnectionState.Open Then CN.Close()
        CN.Open()
        ' Every delete below is bound to this transaction, so a rollback after any step undoes the
        ' earlier steps too.
        Dim tran As SqlCeTransaction = CN.BeginTransaction()

        'Reading related payment registers...
        Dim dt1 As New DataTable
        Using Cmd As New SqlCeCommand
            With Cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                .CommandText = "Select Id from PaymentRegister where IndirectExpId = @Id"
                .Parameters.AddWithValue("@Id", TranId)
            End With
            Using da1 As New SqlCeDataAdapter(Cmd)
                da1.Fill(dt1)
            End Using

        End Using

        'Deleting expense...
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                .CommandText = "Delete from IndirectExpenses WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", TranId)
                ' Each step recovers the same way: roll back, close, report, log and return. If
                ' the rollback itself throws, that error is logged instead, and the method returns
                ' without closing the connection.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Exp Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If CN.State = ConnectionState.Open Then
                        CN.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Exp Delete")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete its particulars...
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                .CommandText = "Delete from IndirectExpParticulars WHERE IndirectTranId = @Id"
                .Parameters.AddWithValue("@Id", TranId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Exp Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If CN.State = ConnectionState.Open Then
                        CN.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Exp Delete 2")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete its Subtotals...
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                .CommandText = "Delete from IndirectExpSubTotals WHERE IndirectTranId = @Id"
                .Parameters.AddWithValue("@Id", TranId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Exp Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If CN.State = ConnectionState.Open Then
                        CN.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Exp Delete 3")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete its account entries...
        Using Cmd As New SqlCeCommand
            With Cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                ' Account entries are matched by TranType and TranId. "Indirect Expense" rows
                ' belong to the expense itself, while the loop below removes "Indirect Exp
                ' Payment" rows keyed by each payment's own Id.
                .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                .Parameters.AddWithValue("@Id", TranId)
                .Parameters.AddWithValue("@TranType", "Indirect Expense")
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Delete 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If CN.State = ConnectionState.Open Then
                        CN.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Delete 5")
                    Exit Sub
                End Try
            End With
        End Using

        'Deleting related payment account entries...
        For Each row As DataRow In dt1.Rows

            'Delete its account entries...
            Using Cmd As New SqlCeCommand
                With Cmd
                    .Transaction = tran
                    .Connection = CN
                    .CommandType = CommandType.Text
                    .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                    .Parameters.AddWithValue("@Id", row("Id").ToString)
                    .Parameters.AddWithValue("@TranType", "Indirect Exp Payment")
                    Try
                        Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Delete 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If CN.State = ConnectionState.Open Then
                            CN.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Delete 6")
                        Exit Sub
                    End Try
                End With
            End Using

        Next

        'Deleting payment register entries...
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = tran
                .Connection = CN
                .CommandType = CommandType.Text
                ' Uses expenseId, which holds the same value as TranId.
                .CommandText = "Delete from PaymentRegister WHERE IndirectExpId = @TranId"
                .Parameters.AddWithValue("@TranId", expenseId)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        tran.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IndExp Delete 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If CN.State = ConnectionState.Open Then
                        CN.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IndExp Delete 7")
                    Exit Sub
                End Try
            End With
        End Using

        'Commit the transaction...
        tran.Commit(CommitMode.Immediate)
        LastDeleteDone = True
        If CN.State = ConnectionState.Open Then
            CN.Close()
        End If

        'Create log...
        DatabaseLogging.LogEvent(String.Format("Expense deleted successfully", supplierName), "User", "Expense Delete")

        'Reload the grid...
        If ShowMsg Then

            ' Single deletes reload here. The bulk path leaves the grid as it is, so its row loop
            ' stays valid, and it reloads once after the loop.
            MessageBox.Show(String.Format("Expense Deleted Successfully!!", supplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadExpenses()

        End If

    End Sub

    Private Sub ExpenseGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ExpenseGrid.CellDoubleClick

        ' Double-click outside the checkbox column opens the row in the entry form. The row is
        ' taken from CurrentCell, not from e.RowIndex.
        If Not e.ColumnIndex = 0 Then
            If ExpenseGrid.CurrentCell.RowIndex >= 0 Then
                If Not My.Forms.IndirectExpenseForm.Visible Then
                    _selectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "GST Expense Search"
                    My.Forms.DashboardForm.DocumentNumber = _selectedExpenseId
                    My.Forms.IndirectExpenseForm.Show(Me)
                End If
            End If
        End If

    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click

        ' Overwrites _selectedExpenseId from CurrentCell's row and deletes that row with full
        ' prompts.
        If ExpenseGrid.CurrentCell.RowIndex >= 0 Then
            _selectedExpenseId = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            DeleteExpense(_selectedExpenseId, ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If

    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the search button's click, which calls ReloadExpenses.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a load runs, the close is cancelled and the form disabled so no new actions start.
    ''' CloseAll makes RunWorkerCompleted close the form once DoWork returns. DoWork does not check
    ''' CancellationPending, so the queries run to completion first.
    ''' </summary>
    Private Sub GstExpenseSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy Then
            CloseAll = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green banner with the given text and starts MessageTimer. The timer's first tick
    ''' hides the banner and stops the timer.
    ''' </summary>
    Public Sub ShowSuccessMessage(ByVal msgtext As String)

        MessagePanel.Visible = True
        MessagePanel.BackColor = System.Drawing.Color.LightGreen
        MessageLabel.ForeColor = System.Drawing.Color.Black
        MessageLabel.Text = msgtext
        MessageTimer.Enabled = True

    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets both date pickers for the chosen preset with their ValueChanged handlers detached. This
    ''' keeps them from moving the combo to its index 9 entry and from starting their own reloads;
    ''' one ReloadExpenses follows. An item that matches no case leaves the pickers unchanged.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged

        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        Select Case PeriodComboBox.SelectedItem

            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now

            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)

            Case "This week"
                ' (DayOfWeek + 6) Mod 7 counts days back to Monday: Sunday (0) gives 6, Monday (1)
                ' gives 0 and Thursday (4) gives 3.
                FromDatePicker.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now

            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now

            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            Case "This month"
                ' Builds MM/01/yyyy with a leading zero for months 1 to 9 (month 3 gives "03/01/"
                ' plus the year) and parses it with en-US. The result is the first of the current
                ' month at midnight.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact("" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now

            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now

            Case "Last month"
                ' January has no previous month in the same year, so the start falls back to 1
                ' December of the previous year.
                If Not Now.Month - 1 = 0 Then
                    If (Now.Month - 1) < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact("" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                Else
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ' Subtracting Day + 1 days lands in the previous month: on day 15 it goes back 16
                ' days, one day before that month's last day. That date is what the helper
                ' receives.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))

            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now

        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        ReloadExpenses()

    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        'Set Placeholder...
        If KeywordTextBox.Text = "" Then
            SearchHintLabel.Visible = True
        Else
            SearchHintLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change moves the period combo to its index 9 entry with the combo's handler
    ''' detached, so no preset dates are reapplied, and then reloads.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadExpenses()
    End Sub

    ''' <summary>
    ''' Same path as the To picker: the combo moves to index 9 without running its preset, then the
    ''' list reloads.
    ''' </summary>
    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadExpenses()
    End Sub

    Private Sub SearchHintLabel_Click(sender As Object, e As EventArgs) Handles SearchHintLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        ' Filter type changes reload at once; ReloadExpenses reads FilterComboBox.SelectedItem as
        ' FilterMode.
        ReloadExpenses()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Bulk delete of checked rows. The rights check, one confirmation and one passcode prompt
    ''' happen here, then DeleteExpense runs per row with ShowMsg False.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        'Check feature availability...
        If (Not UserRights.IsAllowed("indirect_expense", "Delete")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim res As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected expense(s)?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If res = DialogResult.No Then
            Exit Sub
        End If

        'Check Authorization...
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty AndAlso (New PasscodeForm()).ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Moving the current cell to column 1 ends any checkbox edit in column 0, so its value is
        ' in the cell before the loop reads it.
        ExpenseGrid.CurrentCell = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(1)
        ExpenseGrid.ClearSelection()

        Dim SelectCount As Integer = 0
        Dim DeletedCount As Integer = 0
        Dim SelectedId As String = String.Empty
        ' The grid rows stay as loaded throughout, because silent deletes do not reload.
        ' SelectCount counts checked rows attempted, and DeletedCount counts only those that
        ' committed: three checked rows with one failure report 2.
        For Each row As DataGridViewRow In ExpenseGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                SelectedId = row.Cells(12).Value.ToString
                DeleteExpense(SelectedId, row.Cells(6).Value.ToString, False)
                SelectCount += 1
                If LastDeleteDone Then DeletedCount += 1
            End If
        Next

        ' With nothing checked, no delete runs and only a warning is shown. Otherwise one reload
        ' refreshes the grid.
        If SelectCount > 0 Then
            MessageBox.Show(DeletedCount & " expense(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadExpenses()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub


    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked

        ExpenseGrid.CurrentCell = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(1)
        ExpenseGrid.ClearSelection()

        ' Detached so that SelectAllToggle's own change to SelectCheckBox.Checked does not call
        ' SelectAllToggle a second time and undo it.
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        SelectAllToggle()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged

    End Sub

    ''' <summary>
    ''' Whether the last toggle marked every row. SelectAllToggle flips it, and ReloadExpenses
    ''' resets it together with the header checkbox.
    ''' </summary>
    Dim AllMarked As Boolean = False

    ''' <summary>
    ''' Sets the "SelectAll" cell of every grid row to the opposite of AllMarked, then keeps
    ''' AllMarked and SelectCheckBox.Checked in step with it.
    ''' </summary>
    Private Sub SelectAllToggle()

        Dim ctr As Integer = 0

        If AllMarked Then
            While ctr < ExpenseGrid.RowCount
                ExpenseGrid.Rows(ctr).Cells("SelectAll").Value = False
                ctr += 1
            End While
            SelectCheckBox.Checked = False
            AllMarked = False
        Else
            While ctr < ExpenseGrid.RowCount
                ExpenseGrid.Rows(ctr).Cells("SelectAll").Value = True
                ctr += 1
            End While
            AllMarked = True
            SelectCheckBox.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The handler stays attached here. Inside SelectAllToggle, Checked is set to the value the
    ''' user just gave it, and CheckedChanged fires only on a change, so no second call follows.
    ''' </summary>
    Private Sub SelectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        ExpenseGrid.CurrentCell = ExpenseGrid.Rows(ExpenseGrid.CurrentCell.RowIndex).Cells(1)
        ExpenseGrid.ClearSelection()
        SelectAllToggle()
    End Sub

    ''' <summary>
    ''' Exports the rows of LoadDt's DefaultView to an .xlsx file with EPPlus, then opens the saved
    ''' file.
    ''' </summary>
    Private Sub ExportExcelButton_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click

        If Exportflag Then
            Exit Sub
        End If


        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim DtBills As DataTable = New DataTable
        ' ToTable copies the view, so the columns added and removed below leave LoadDt and the
        ' grid unchanged.
        DtBills = LoadDt.DefaultView.ToTable
        ' SNo goes first and Id is dropped. The loop numbers the rows 1, 2, 3 and so on in view
        ' order.
        DtBills.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        DtBills.Columns.Remove("Id")
        Dim ctr As Integer = 0
        Dim cnt As String = 1
        For Each row As DataRow In DtBills.Rows
            DtBills.Rows(ctr)("SNo") = cnt
            cnt += 1
            ctr += 1
        Next
        ctr = 0

        ' Fixes the order of the eleven remaining columns to match headers A1 to K1 set below.
        ' Column D is TranDate and K is TotalAmount, which match the formats set on columns 4 and
        ' 11.
        DtBills.Columns("ExpenseType").SetOrdinal(1)
        DtBills.Columns("ExpenseCategory").SetOrdinal(2)
        DtBills.Columns("TranDate").SetOrdinal(3)
        DtBills.Columns("PurchaseBillNo").SetOrdinal(4)
        DtBills.Columns("SupplierName").SetOrdinal(5)
        DtBills.Columns("MobileNo").SetOrdinal(6)
        DtBills.Columns("Address").SetOrdinal(7)
        DtBills.Columns("GSTIN").SetOrdinal(8)
        DtBills.Columns("State").SetOrdinal(9)
        DtBills.Columns("TotalAmount").SetOrdinal(10)

        Try
            Dim pck As New ExcelPackage()
            Dim sheet As ExcelWorksheet = pck.Workbook.Worksheets.Add("Indirect Expenses")
            ' Writes the column names as row 1 and the data from row 2 on. The names are then
            ' replaced by readable headers.
            sheet.Cells("A1").LoadFromDataTable(DtBills, True)

            sheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            sheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            sheet.Column(11).Style.Numberformat.Format = "0.00"
            sheet.Column(1).Width = 15
            sheet.Column(2).Width = 15
            sheet.Column(3).Width = 15
            sheet.Column(4).Width = 15
            sheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            sheet.Column(5).Width = 15
            sheet.Column(6).Width = 40
            sheet.Column(7).Width = 15
            sheet.Column(8).Width = 40
            sheet.Column(9).Width = 15
            sheet.Column(10).Width = 25
            sheet.Column(11).Width = 15

            sheet.Cells("A1").Value = "SNo."
            sheet.Cells("B1").Value = "Type"
            sheet.Cells("C1").Value = "Expense Type"
            sheet.Cells("D1").Value = "Date"
            sheet.Cells("E1").Value = "Purchase Bill"
            sheet.Cells("F1").Value = "Supplier Name"
            sheet.Cells("G1").Value = "Contact No."
            sheet.Cells("H1").Value = "Address"
            sheet.Cells("I1").Value = "GSTIN"
            sheet.Cells("J1").Value = "State"
            sheet.Cells("K1").Value = "Total Amount"

            Dim range As ExcelRange = sheet.Cells("A1:K1")
            range.Style.Font.Bold = True
            range.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            range.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            range.Style.Fill.PatternType = ExcelFillStyle.Solid
            range.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim SFD As New SaveFileDialog
            ' The file name uses the snapshot dates as dd_MM_yyyy, giving
            ' Indirect_Expenses_dd_MM_yyyy_to_dd_MM_yyyy. The dialog adds the extension of the
            ' chosen filter.
            Dim FromDateText As String = Format(Me.Fromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim ToDateText As String = Format(Me.Todate, "dd-MM-yyyy").Replace("-", "_")
            SFD.FileName = "Indirect_Expenses_" + FromDateText + "_to_" + ToDateText
            SFD.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SFD.FilterIndex = 1
            If SFD.ShowDialog() = DialogResult.OK Then
                'Create the file, write the byte array to it, and open it for viewing.
                Dim fs As FileStream = System.IO.File.Create(SFD.FileName)
                fs.Close()
                ' WriteAllBytes replaces the empty file just created. Process.Start then opens it
                ' with the program registered for .xlsx.
                File.WriteAllBytes(SFD.FileName, pck.GetAsByteArray())
                fs.Dispose()
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(SFD.FileName)
            End If
            Me.Cursor = Cursors.Default

            'Clean up...
            range.Dispose()
            sheet.Dispose()
            pck.Dispose()


        Catch ec As Exception
            Me.Cursor = Cursors.Default
            ' Any failure while building or saving shows InvoicePrinter2's generic message;
            ' nothing is logged.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub GstExpenseSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs on first display after Load. In admin mode without the report.export role, it
        ' limits the grid to single-cell selection, turns off clipboard copy and blocks export
        ' through Exportflag, with a tooltip on the button.
        If AccessControl.IsAdminMode AndAlso (Not AccessControl.IsRoleValid("report.export")) Then
            ExpenseGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ExpenseGrid.MultiSelect = False
            ExpenseGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            Exportflag = True
            HintProvider.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
        End If
    End Sub

End Class
