' Lists suppliers from SupplierRegister, narrows them by keyword, status or balance sign, and lets
' the user open, delete, enable, disable or export them. BindGrid copies the keyword and filter
' from the controls, hides the grid and starts BackgroundLoadGrid. Its DoWork builds the shared dt
' with a per-row balance, and RunWorkerCompleted binds dt and fills the count and balance labels.
' Bulk actions read the check box in grid cell 0 and the Id in cell 8, and reload through BindGrid
' afterwards. A close requested while a worker runs is deferred through _closePending and finished
' in RunWorkerCompleted.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class SupplierSearchForm
    ''' <summary>
    ''' Connection string for every short-lived connection in this form. The form-wide refcon below
    ''' is opened and closed only inside DeleteSupplier, which runs all four of its updates on it.
    ''' </summary>
    Dim refconstr As String = BillingData.GetConnectionString()
    Dim refcon As New SqlCeConnection(refconstr)
    ''' <summary>
    ''' Replaced with a new table on each load, on the worker thread. The completion handler,
    ''' CellFormatting and ExportToExcel all read this same instance afterwards.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Holds the Id from grid cell 8 of the row last clicked, double-clicked or acted on by key. It
    ''' is copied to DashboardForm.SelectedId before AccountsForm opens.
    ''' </summary>
    Public _selectedSupplierId As String = String.Empty
    Public _pendingNote As String = String.Empty
    ''' <summary>
    ''' Set in the Shown handler when admin mode lacks the report.export role. ExportToExcel returns
    ''' at once while this is True.
    ''' </summary>
    Private _exportDisabled As Boolean = False
    ''' <summary>
    ''' Keyword and filter are copied here on the UI thread by BindGrid. The worker then reads these
    ''' fields and never touches the controls.
    ''' </summary>
    Private _searchKeyword As String = String.Empty
    Private _searchFilter As String = String.Empty
    ''' <summary>
    ''' Set when a close is refused because a worker is busy. RunWorkerCompleted checks it and
    ''' completes the close.
    ''' </summary>
    Private _closePending As Boolean = False
    ''' <summary>
    ''' Records which way ToggleSelectAll last went. BindGrid resets it to False together with the
    ''' header check box, so a fresh list starts unselected.
    ''' </summary>
    Private _allSelected As Boolean = False
    ''' <summary>
    ''' DeleteSupplier sets this to True only after its commit. LinkDelete clears it before each
    ''' call and reads it afterwards to count real deletions.
    ''' </summary>
    Private _deleteDone As Boolean = False
    ''' <summary>
    ''' Closes at once without the View right. A normal open sets the filter to its first item; when
    ''' that changes the index, cmbfilter_SelectedIndexChanged runs the first load. A dashboard
    ''' search instead searches straight for the number handed over.
    ''' </summary>
    Private Sub frmsearchsupplier_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("supplier", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        PanelMessage.Visible = False
        If (My.Forms.DashboardForm.DocumentType <> "Dashboard Search") Then
            _cmbfilter.SelectedIndex = 0
            Exit Sub
        End If
        If My.Forms.DashboardForm.DocumentNumber <> String.Empty Then
            _txtkeyword.Text = My.Forms.DashboardForm.DocumentNumber
            ' The dashboard hand-over values are cleared once used, so a later open of this form
            ' is not taken as another dashboard search.
            My.Forms.DashboardForm.DocumentType = String.Empty
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            BindGrid()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Status filters go into the SQL. Balance filters are applied
    ''' afterwards in memory, because the balance is computed per row here and not selected from the
    ''' table. Only Deleted = 0 rows are ever loaded, newest Id first.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim sqlQuery As String = String.Empty
        If _searchKeyword = String.Empty Then
            Select Case _searchFilter
                Case "Active"
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 and Status = 'ACTIVE' Order By Id Desc"
                Case "Not Active"
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 and Status = 'INACTIVE' Order By Id Desc"
                Case Else
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 Order By Id Desc"
            End Select
        Else
            Select Case _searchFilter
                Case "Active"
                    ' The open parenthesis is closed by the LIKE clause below. This groups the ORs
                    ' so the Deleted and Status conditions still apply to every match.
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 and Status = 'ACTIVE' and ("
                Case "Not Active"
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 and Status = 'INACTIVE' and ("
                Case Else
                    sqlQuery = "SELECT CompanyName, ContactNo, Address, City, State, Status, Id from SupplierRegister where Deleted = 0 and ("
            End Select
            sqlQuery = sqlQuery & "CompanyName like @SearchWord or ContactNo like @SearchWord or ContactPerson like @SearchWord or Address like @SearchWord or City like @SearchWord) Order By Id Desc"
        End If
        Using conn = New SqlCeConnection(refconstr)
            Using cmd As New SqlCeCommand(sqlQuery, conn)
                ' The keyword is wrapped in wildcards, so "ram" becomes "%ram%" and matches
                ' anywhere in any of the five searched columns. With an empty keyword the query
                ' has no @SearchWord and the parameter goes unused.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & _searchKeyword & "%")
                Using sda As New SqlCeDataAdapter(cmd)
                    dt = New DataTable()
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        ' Balance is not selected by the query, so it is added here as a Decimal column before the
        ' per-row fill.
        If dt.Columns.Contains("Balance") = False Then
            dt.Columns.Add("Balance", GetType(Decimal))
        End If
        ' cnt tracks the position of the For Each row, so dt.Rows(cnt) is the same row being read.
        Dim cnt = 0
        For Each row As DataRow In dt.Rows
            ' The stored INACTIVE is rewritten as NOT ACTIVE. The counters in RunWorkerCompleted
            ' and the red colouring in CellFormatting both match on the rewritten text.
            If row("Status").ToString() = "INACTIVE" Then
                dt.Rows(cnt)("Status") = "NOT ACTIVE"
            End If
            If row("Id").ToString() <> "" Then
                ' The returned balance is negated before it is stored. For example, -1500 becomes
                ' 1500 and survives the Positive Balance filter below.
                dt.Rows(cnt)("Balance") = BillingData.GetAccountBalance(row("Id").ToString(), "SUPPLIER") * -1
            End If
            cnt += 1
        Next
        cnt = 0
        ' The balance filters reach this point with the unfiltered Case Else query. Positive
        ' Balance keeps rows with Balance >= 0, so a zero balance counts as positive; Negative
        ' Balance keeps only rows below zero. AcceptChanges finalises any row deletions before the
        ' table is bound.
        Select Case _searchFilter
            Case "Positive Balance"
                AppUtilities.DeleteFilteredRows(dt, "Balance < 0")
                dt.AcceptChanges()
            Case "Negative Balance"
                AppUtilities.DeleteFilteredRows(dt, "Balance >= 0")
                dt.AcceptChanges()
        End Select
    End Sub
    ''' <summary>
    ''' Runs on the UI thread once DoWork ends, whether it succeeded or failed.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        If _closePending Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            _closePending = False
            Exit Sub
        End If
        ImageLoading.Visible = False
        DataGridView1.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' On failure the grid stays hidden, as BindGrid left it. The check-box handler removed in
        ' BindGrid is still re-attached here so later user clicks work.
        If e.Error IsNot Nothing Then
            AddHandler _chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = dt
        DataGridView1.ClearSelection()

        ' An empty result hides the grid together with the select-all box and all four bulk-action
        ' links, so none of them can act on nothing.
        If dt.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            _chkselect.Visible = False
            LinkSelect.Visible = False
            LinkEnable.Visible = False
            LinkDisable.Visible = False
            LinkDelete.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
            _chkselect.Visible = True
            LinkSelect.Visible = True
            LinkEnable.Visible = True
            LinkDisable.Visible = True
            LinkDelete.Visible = True
        End If
        ' The handler is re-attached only after binding, so the grid load and label updates cannot
        ' trigger ToggleSelectAll.
        AddHandler _chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        _lblcount.Text = "Count : " & dt.Rows.Count.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        ' Compute is checked for DBNull and replaced with 0 before conversion. Three ACTIVE rows
        ' give "Enabled : 3".
        Dim numEnable As Integer = IIf(IsDBNull(dt.Compute("Count(Id)", "Status='ACTIVE'")), "0", dt.Compute("Count(Id)", "Status='ACTIVE'"))
        _lblenabled.Text = "Enabled : " & numEnable.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        Dim numDisable As Integer = IIf(IsDBNull(dt.Compute("Count(Id)", "Status='NOT ACTIVE'")), "0", dt.Compute("Count(Id)", "Status='NOT ACTIVE'"))
        _lbldisabled.Text = "Disabled : " & numDisable.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        ' SUM over no rows yields DBNull, which becomes 0 here. The en-IN culture groups in lakhs,
        ' so 1234567.5 shows as "12,34,567.50".
        Dim bal As Decimal = IIf(IsDBNull(dt.Compute("SUM(Balance)", "")), "0", dt.Compute("SUM(Balance)", ""))
        _lblbalance.Text = "Net A/c Balance : " & Defaults.CurrencySymbol & " " & bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        _txtkeyword.Focus()
    End Sub
    ''' <summary>
    ''' The only path that reloads the grid. A second request while the worker runs is refused with
    ''' a message, because both runs would share dt. Control values are copied here because DoWork
    ''' must not read controls.
    ''' </summary>
    Private Sub BindGrid()
        If BackgroundLoadGrid.IsBusy <> True Then
            _searchKeyword = Trim(_txtkeyword.Text)
            _searchFilter = _cmbfilter.SelectedItem
            ' The handler is detached so unchecking the header box here does not run
            ' ToggleSelectAll.
            RemoveHandler _chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
            _chkselect.Checked = False
            _allSelected = False
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Writes a 1-based serial into cell 1 whenever a row paints with a different value, so the
    ''' numbering follows the current display order. Row index 0 shows 1 and index 4 shows 5.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView1.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Clicking any cell except the check-box column 0 opens the context menu near the mouse,
    ''' converted from screen to form coordinates with fixed offsets. Every click on a data row
    ''' records the row's Id for the menu actions.
    ''' </summary>
    Private Sub DataGridView_SR_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim ms As New Point(x, y)
            If e.ColumnIndex <> 0 Then
                ContextMenuStrip1.Show(Me, ms)
            End If
            _selectedSupplierId = DataGridView1.Rows(e.RowIndex).Cells(8).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Needs the Add right. The selected Id is cleared before AccountsForm opens from this form,
    ''' and nothing happens if AccountsForm is already visible.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnadd.Click
        If UserRights.IsAllowed("supplier", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If My.Forms.AccountsForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Supplier Search"
            _selectedSupplierId = String.Empty
            My.Forms.AccountsForm.Show(Me)
        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles _btnsearch.Click
        BindGrid()
    End Sub

    Private Sub SupplierSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form, and PageDown moves focus from the search box into the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Public entry that reloads with the keyword and filter currently in the controls, then
    ''' returns focus to the search box.
    ''' </summary>
    Public Sub ResetSearch()
        BindGrid()
        _txtkeyword.Focus()
    End Sub

    Private Sub Suppliersearch_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' While either worker is busy the table is left alone, since FormClosing has deferred the
        ' close. Otherwise the table is released and the form disposed.
        If BackgroundLoadGrid.IsBusy OrElse BackgroundSearch.IsBusy Then Exit Sub
        dt = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens AccountsForm for the Id recorded by the last cell click, but only if AccountsForm is
    ''' not already shown.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click
        If (My.Forms.AccountsForm.Visible = False) Then
            My.Forms.DashboardForm.CallerForm = "Supplier Search"
            My.Forms.DashboardForm.SelectedId = _selectedSupplierId
            My.Forms.AccountsForm.Show(Me)
        End If
    End Sub


    Private Sub DataGridView_SR_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Enter opens the current row in AccountsForm, and Delete deletes the current row with the
        ' usual confirmation. Both read the Id from cell 8, and Delete also takes the name from
        ' cell 2.
        If e.KeyCode = Keys.Enter Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If My.Forms.AccountsForm.Visible = False Then
                    _selectedSupplierId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(8).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "Supplier Search"
                    My.Forms.DashboardForm.SelectedId = _selectedSupplierId
                    My.Forms.AccountsForm.Show(Me)
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                _selectedSupplierId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(8).Value.ToString
                DeleteSupplier(_selectedSupplierId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(2).Value.ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes one supplier. It marks the SupplierRegister row as deleted and INACTIVE, then
    ''' flags the supplier's AccountRegister, AccountAdjustments and PaymentRegister rows, all in
    ''' one transaction on refcon. Each WHERE requires Deleted = 0, so rows already deleted are left
    ''' untouched. With ask False there is no prompt, passcode, success message or reload; the bulk
    ''' caller handles those.
    ''' </summary>
    Private Sub DeleteSupplier(ByVal entryID As String, ByVal suppname As String, Optional ask As Boolean = True)
        If UserRights.IsAllowed("supplier", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If (ask) Then
            If MessageBox.Show(String.Format("Are you sure to delete supplier '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", suppname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' Only a single delete asks here. A bulk delete (ask False) asked for the passcode once
        ' in LinkDelete.
        If ask AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If
        ' Every exit after this point must close refcon, or the next call to Open on the shared
        ' connection would find it already open.
        refcon.Open()
        Dim trans As SqlCeTransaction
        trans = refcon.BeginTransaction()
        Dim query As String = String.Empty
        'Supplier
        query = "UPDATE SupplierRegister SET Deleted = @Deleted, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id and Deleted = 0"
        Using conn = New SqlCeConnection(refconstr)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = refcon
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Id", entryID)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@Status", "INACTIVE")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rolling back here also undoes any earlier statements in this
                            ' transaction. A failure on the adjustments step leaves the supplier
                            ' and account register rows as they were.
                            trans.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Del 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If refcon.State = ConnectionState.Open Then refcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Del 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        'Account Register
        query = "UPDATE AccountRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        Using conn = New SqlCeConnection(refconstr)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = refcon
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", entryID)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Del 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If refcon.State = ConnectionState.Open Then refcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Del 2")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        'Account Adjustment
        query = "UPDATE AccountAdjustments SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        Using conn = New SqlCeConnection(refconstr)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = refcon
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", entryID)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Del 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If refcon.State = ConnectionState.Open Then refcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Del 3")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        'Payment
        query = "UPDATE PaymentRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        Using conn = New SqlCeConnection(refconstr)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = refcon
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@AccountType", "SUPPLIER")
                    .Parameters.AddWithValue("@AccountId", entryID)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Del 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If refcon.State = ConnectionState.Open Then refcon.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Del 4")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using
        ' The commit is reached only if all four updates ran without error. CommitMode.Immediate
        ' flushes the change to the database file at commit.
        trans.Commit(CommitMode.Immediate)
        ' This flag is how LinkDelete learns that this call really committed.
        _deleteDone = True
        If refcon.State = ConnectionState.Open Then refcon.Close()
        ' The success message and reload happen only for a single delete. A bulk delete reloads
        ' once after its whole loop.
        If ask Then
            MessageBox.Show(String.Format("Supplier '{0}' Deleted Successfully!!", suppname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            BindGrid()
        End If
        DatabaseLogging.LogEvent(String.Format("Supplier '{0}' deleted successfully", suppname), "User", "Supplier Search Delete")
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicking any column except the check-box column opens the current row in
        ' AccountsForm, unless AccountsForm is already visible.
        If e.ColumnIndex <> 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If My.Forms.AccountsForm.Visible = False Then
                    _selectedSupplierId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(8).Value.ToString
                    My.Forms.DashboardForm.CallerForm = "Supplier Search"
                    My.Forms.DashboardForm.SelectedId = _selectedSupplierId
                    My.Forms.AccountsForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub SupplierSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Applies only in admin mode without the report.export role. Single-cell selection and
        ' disabled clipboard copy stop grid data being copied out, and the flag blocks the Excel
        ' button.
        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                _exportDisabled = True
                ToolTip1.SetToolTip(_btnexcel, "This feature is not available in the Lite Edition.")
            End If
        End If
        _txtkeyword.Focus()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtkeyword.KeyDown
        ' Enter in the keyword box runs the same search as the Search button.
        If e.KeyCode = Keys.Enter Then
            _btnsearch.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView_SR_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Reads row data from dt.DefaultView at the grid row index. The grid is bound to dt, so
        ' sorting the grid reorders that view and the indexes line up. The upper bound skips any
        ' grid row with no data behind it.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then

            'Change Cell Font Color if status changes
            Dim row As DataRowView = dt.DefaultView(e.RowIndex)
            Dim cellValue As String = row("Status").ToString()
            ' The status text in cell 7 turns red for NOT ACTIVE and green for ACTIVE, matching
            ' the text DoWork rewrote.
            Select Case cellValue
                Case "NOT ACTIVE"
                    DataGridView1.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
                Case "ACTIVE"
                    DataGridView1.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Green
            End Select
            ' if Balance is zero or more
            If Val(row("Balance").ToString) >= 0 Then
                DataGridView1.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Green
            Else
                DataGridView1.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
            End If
        End If
    End Sub

    Private Sub SupplierSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While a worker runs, the close is cancelled and the form disabled, and CancelAsync asks
        ' the worker to stop. RunWorkerCompleted then sees _closePending and closes the form.
        If BackgroundLoadGrid.IsBusy = True Or BackgroundSearch.IsBusy = True Then
            _closePending = True
            If BackgroundLoadGrid.IsBusy = True Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf BackgroundSearch.IsBusy = True Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Public way to show a green status banner. The timer hides it on its first tick and then
    ''' stops itself.
    ''' </summary>
    Public Sub ShowStatusMessage(ByVal strmessage As String)
        PanelMessage.Visible = True
        PanelMessage.BackColor = Color.LightGreen
        _lblmsg.ForeColor = Color.Black
        _lblmsg.Text = strmessage
        TimerMessage.Enabled = True
    End Sub
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles TimerMessage.Tick
        PanelMessage.Visible = False
        TimerMessage.Enabled = False
    End Sub

    ''' <summary>
    ''' The mask label sits over the empty search box as a placeholder, so a click on it passes
    ''' focus to the box underneath.
    ''' </summary>
    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles _lblmask.Click
        _txtkeyword.Focus()
    End Sub

    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles _txtkeyword.TextChanged
        ' The placeholder shows only while the box is empty.
        If _txtkeyword.Text = "" Then
            _lblmask.Visible = True
        Else
            _lblmask.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each filter change reloads the list at once with the current keyword.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _cmbfilter.SelectedIndexChanged
        BindGrid()
        _txtkeyword.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation and for the passcode once for the whole batch, then calls
    ''' DeleteSupplier with ask False for each checked row. Each supplier gets its own transaction,
    ''' so one failure does not undo suppliers already deleted. The grid is reloaded only after the
    ''' loop, so the row collection stays stable while it runs.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDelete.LinkClicked
        If UserRights.IsAllowed("supplier", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to delete selected supplier(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If
        ' Moving the current cell off the check-box column ends any pending check-box edit, so the
        ' last click is counted in the loop.
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        Dim isSelect As Integer = 0
        Dim supplierID As String = String.Empty
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                supplierID = row.Cells(8).Value.ToString()
                _deleteDone = False
                DeleteSupplier(supplierID, row.Cells(2).Value.ToString(), False)
                If _deleteDone Then isSelect += 1
            End If
        Next
        ' isSelect counts only deletes that committed; DeleteSupplier reports them through
        ' _deleteDone.
        If isSelect > 0 Then
            MessageBox.Show(isSelect & " supplier(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            BindGrid()
        Else
            ' Reached when no checked row committed, whether nothing was checked or every delete
            ' failed.
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Needs the Update right. Sets Status to ACTIVE on each checked row's supplier. Its WHERE does
    ''' not test Deleted, so only the Id decides which row changes.
    ''' </summary>
    Private Sub LinkEnable_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkEnable.LinkClicked
        If UserRights.IsAllowed("supplier", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to enable selected supplier(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        Dim isSelect As Integer = 0
        Dim supplierID As String = String.Empty
        Dim query As String = "UPDATE SupplierRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                supplierID = row.Cells(8).Value.ToString()
                ' Each supplier is enabled in its own connection and transaction. A failure logs,
                ' shows a message and leaves the loop. Suppliers updated before it stay
                ' committed, and the grid is reloaded.
                Using conn = New SqlCeConnection(refconstr)
                    conn.Open()
                    Dim trans As SqlCeTransaction
                    trans = conn.BeginTransaction()
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = trans
                            .Connection = conn
                            .CommandType = CommandType.Text
                            .CommandText = query
                            .Parameters.AddWithValue("@Id", supplierID)
                            .Parameters.AddWithValue("@Status", "ACTIVE")
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            Try
                                .ExecuteNonQuery()
                                trans.Commit(CommitMode.Immediate)
                                conn.Close()
                                isSelect += 1
                            Catch ex As Exception
                                Try
                                    trans.Rollback()
                                Catch exx As Exception
                                    MessageBox.Show("Something Wrong Happened!! " & isSelect & " supplier(s) enabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    BindGrid()
                                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Enable RB")
                                    Exit Sub
                                End Try
                                MessageBox.Show("Something Wrong Happened!! " & isSelect & " supplier(s) enabled. Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                BindGrid()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Enable")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End Using
            End If
        Next
        If isSelect > 0 Then
            MessageBox.Show(isSelect & " supplier(s) enabled successfully!!")
            BindGrid()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as LinkEnable but sets INACTIVE. Each row commits on its own connection. A failure
    ''' is logged and the method exits, leaving the rows updated before it committed.
    ''' </summary>
    Private Sub LinkDisable_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDisable.LinkClicked
        If UserRights.IsAllowed("supplier", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to disable selected supplier(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        Dim isSelect As Integer = 0
        Dim supplierID As String = String.Empty
        Dim query As String = "UPDATE SupplierRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                supplierID = row.Cells(8).Value.ToString()
                Using conn = New SqlCeConnection(refconstr)
                    conn.Open()
                    Dim trans As SqlCeTransaction
                    trans = conn.BeginTransaction()
                    Using cmd As New SqlCeCommand()
                        With cmd
                            .Transaction = trans
                            .Connection = conn
                            .CommandType = CommandType.Text
                            .CommandText = query
                            .Parameters.AddWithValue("@Id", supplierID)
                            .Parameters.AddWithValue("@Status", "INACTIVE")
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            Try
                                .ExecuteNonQuery()
                                trans.Commit(CommitMode.Immediate)
                                conn.Close()
                                isSelect += 1
                            Catch ex As Exception
                                Try
                                    trans.Rollback()
                                Catch exx As Exception
                                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Supp Search Disable RB")
                                    Exit Sub
                                End Try
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Search Disable")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End Using
            End If
        Next
        If isSelect > 0 Then
            MessageBox.Show(isSelect & " supplier(s) disabled successfully!!")
            BindGrid()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' The check-box handler is detached around the toggle, so setting _chkselect.Checked inside
    ''' ToggleSelectAll does not call it a second time.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelect.LinkClicked
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        RemoveHandler _chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        ToggleSelectAll()
        AddHandler _chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub
    ''' <summary>
    ''' Flips between checking and clearing the SelectAll cell on every grid row, going by
    ''' _allSelected. It then sets the header check box to the new state.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0
        If _allSelected = False Then
            While i < DataGridView1.RowCount
                DataGridView1.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            _allSelected = True
            _chkselect.Checked = True
        Else
            While i < DataGridView1.RowCount
                DataGridView1.Rows(i).Cells("SelectAll").Value = False
                i = i + 1
            End While
            _chkselect.Checked = False
            _allSelected = False
        End If
    End Sub

    ''' <summary>
    ''' A user click on the header box checks or clears every row. RunWorkerCompleted and LinkSelect
    ''' re-attach this handler after their own changes to the box.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles _chkselect.CheckedChanged
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        ToggleSelectAll()
    End Sub

    ''' <summary>
    ''' Exports what the grid shows: a copy of dt.DefaultView, with its current sort. A string SNo
    ''' column is added, Id is dropped and the columns are put in a fixed A to H order. The heading
    ''' row written by LoadFromDataTable is then overwritten with display captions.
    ''' </summary>
    Private Sub ExportToExcel(sender As Object, e As EventArgs) Handles _btnexcel.Click
        If _exportDisabled = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim dst As New DataTable
        dst = dt.DefaultView.ToTable()
        dst.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dst.Columns.Remove("Id")
        Dim cnt = 0
        ' count is a String, and VB converts it for each += 1, so the SNo values run "1", "2", "3"
        ' and so on.
        Dim count As String = 1
        For Each row As DataRow In dst.Rows
            dst.Rows(cnt)("SNo") = count
            count += 1
            cnt += 1
        Next
        cnt = 0
        ' These ordinals make column G the balance and H the status. The 0.00 number format on
        ' column 7 and the centring on column 8 rely on this order.
        dst.Columns("CompanyName").SetOrdinal(1)
        dst.Columns("ContactNo").SetOrdinal(2)
        dst.Columns("Address").SetOrdinal(3)
        dst.Columns("City").SetOrdinal(4)
        dst.Columns("State").SetOrdinal(5)
        dst.Columns("Balance").SetOrdinal(6)
        dst.Columns("Status").SetOrdinal(7)
        Try
            Dim excel As New ExcelPackage
            Dim wsListing As ExcelWorksheet = excel.Workbook.Worksheets.Add("Suppliers")
            wsListing.Cells("A1").LoadFromDataTable(dst, True)
            wsListing.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            wsListing.Column(7).Style.Numberformat.Format = "0.00"
            wsListing.Column(1).Width = 15
            wsListing.Column(2).Width = 40
            wsListing.Column(3).Width = 15
            wsListing.Column(4).Width = 40
            wsListing.Column(5).Width = 15
            wsListing.Column(6).Width = 20
            wsListing.Column(7).Width = 15
            wsListing.Column(8).Width = 15
            wsListing.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            wsListing.Cells("A1").Value = "SNo."
            wsListing.Cells("B1").Value = "Supplier Name"
            wsListing.Cells("C1").Value = "Contact No."
            wsListing.Cells("D1").Value = "Address"
            wsListing.Cells("E1").Value = "City"
            wsListing.Cells("F1").Value = "State"
            wsListing.Cells("G1").Value = "A/c Balance"
            wsListing.Cells("H1").Value = "Status"
            Dim rangeHeading As ExcelRange = wsListing.Cells("A1:H1")
            rangeHeading.Style.Font.Bold = True
            rangeHeading.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            rangeHeading.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            rangeHeading.Style.Fill.PatternType = ExcelFillStyle.Solid
            rangeHeading.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            Dim save As New SaveFileDialog
            save.FileName = "Supplier_Data"
            save.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            save.FilterIndex = 1
            ' The chosen file is created empty and then overwritten with the package bytes.
            ' Process.Start then opens it with the program registered for the file type.
            If save.ShowDialog = DialogResult.OK Then
                Dim writer As FileStream
                writer = File.Create(save.FileName)
                writer.Close()
                File.WriteAllBytes(save.FileName, excel.GetAsByteArray())
                writer.Dispose()
                Me.Cursor = Windows.Forms.Cursors.Default
                Process.Start(save.FileName)
            End If
            Me.Cursor = Windows.Forms.Cursors.Default
            rangeHeading.Dispose()
            wsListing.Dispose()
            excel.Dispose()
        Catch ex As Exception
            Me.Cursor = Windows.Forms.Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Windows.Forms.Cursors.Default
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Context-menu delete of the current row, using the name from cell 2 in the confirmation
        ' and the Id from cell 8.
        If (DataGridView1.CurrentCell.RowIndex >= 0) Then
            _selectedSupplierId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(8).Value.ToString
            DeleteSupplier(_selectedSupplierId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(2).Value.ToString)
        End If
    End Sub
End Class
