' Searches bill-of-material records in a SQL Server Compact database by date range, status filter
' and keyword, shows them in a grid, and lets the user open, print, soft-delete or export them to
' Excel. doSearch copies the UI inputs into fields and starts LoadWorker. Its DoWork runs the
' query on a background thread into _data, and RunWorkerCompleted binds that table to the grid and
' fills the count labels. Deletes run two updates in one transaction on the shared _connection and
' then re-run the search. A close requested while a worker is busy is put off: FormClosing cancels
' it and sets _closePending, and the completion handler closes the form afterwards.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class BomSearchForm
    Dim _connectionString As String = BillingData.GetConnectionString
    ''' <summary>
    ''' Used only by DeleteEntry for its transaction; it is opened at the start of each delete and
    ''' closed after the commit or after a rolled-back failure.
    ''' </summary>
    Dim _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Replaced by every load. It is read by the grid binding, CellFormatting, the count labels and
    ''' the Excel export.
    ''' </summary>
    Dim _data As DataTable
    ''' <summary>
    ''' Holds the Id, read from hidden grid column 8, of the row last clicked or acted on. The
    ''' Details, Print and delete paths use it.
    ''' </summary>
    Friend _selectedId As String = String.Empty
    Friend _selectedBomNo As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a worker is busy. LoadWorker_RunWorkerCompleted checks it to finish
    ''' the close instead of binding results.
    ''' </summary>
    Dim _closePending As Boolean = False
    ''' <summary>
    ''' _keyword, _filter and the two dates are captured on the UI thread in doSearch, so DoWork
    ''' never reads controls from the background thread.
    ''' </summary>
    Dim _keyword As String = String.Empty
    Dim _filter As String = String.Empty
    Dim _fromDate As Date
    Dim _toDate As Date
    ''' <summary>
    ''' Toggle state for ToggleSelectAll. It flips on each call and is not read back from the
    ''' checkbox.
    ''' </summary>
    Dim _allSelected As Boolean = False
    ''' <summary>
    ''' Set in Shown when the export role is missing; ExcelButton_Click then does nothing.
    ''' </summary>
    Dim _exportDisabled As Boolean = False
    ''' <summary>
    ''' The View right is checked first. Without it the form closes before any search starts.
    ''' </summary>
    Private Sub BomSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("bill_of_material", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        MessagePanel.Visible = False
        ' The filter handler is detached so setting its index does not search. Changing
        ' PeriodComboBox's index raises its own handler, which fills the date pickers and runs the
        ' first search.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Only one load runs at a time. A call made while LoadWorker is busy shows a busy message and
    ''' changes nothing.
    ''' </summary>
    Private Sub doSearch()
        If LoadWorker.IsBusy <> True Then
            _filter = FilterComboBox.SelectedItem
            ' The select-all handler is detached so unchecking the box here does not run
            ' ToggleSelectAll over the old rows. RunWorkerCompleted re-attaches it on both its
            ' error and success paths.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            ' The time of day is dropped. The upper bound is widened to a whole day in DoWork.
            _fromDate = FromDatePicker.Value.Date
            _toDate = ToDatePicker.Value.Date

            ' A blank or whitespace-only keyword becomes empty, which chooses the query texts
            ' without the LIKE clause.
            If Trim(KeywordTextBox.Text) = "" Then
                _keyword = String.Empty
            Else
                _keyword = Trim(KeywordTextBox.Text)
            End If
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            BomGrid.Visible = False
            LoadWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Builds one of six query texts: three status choices, each with or without a keyword. A
    ''' filter other than "Active" or "Not Active" adds no status condition. Rows flagged Deleted
    ''' are always excluded, and results come newest Id first.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim stx As String = String.Empty
        If _keyword = String.Empty Then
            Select Case _filter
                Case "Active"
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate and Status = 'ACTIVE' Order By Id Desc"
                Case "Not Active"
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate and Status = 'NOT ACTIVE' Order By Id Desc"
                Case Else
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate Order By Id Desc"
            End Select
        Else
            Select Case _filter
                Case "Active"
                    ' These texts end with an open parenthesis. The keyword clause added below
                    ' closes it, so its three ORs group together under the AND conditions.
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate and Status = 'ACTIVE' and ("
                Case "Not Active"
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate and Status = 'NOT ACTIVE' and ("
                Case Else
                    stx = "SELECT BoMNo, ItemName, Status, Amount, CreatedOn, Remarks, Id from BoMRegister WHERE Deleted = 0 and CreatedOn >= @FromDate and CreatedOn < @ToDate and ("
            End Select

            stx = stx & "BomNo like @SearchWord or ItemName like @SearchWord or Remarks like @SearchWord) Order By Id Desc"
        End If

        Using zcon As New SqlCeConnection(_connectionString)

            Using cmd2 As New SqlCeCommand(stx, zcon)
                With cmd2
                    .Parameters.AddWithValue("FromDate", _fromDate)
                    ' Adding one day and comparing with < makes the last day inclusive. For
                    ' example, from day 1 to day 5 becomes CreatedOn >= day 1 00:00 and < day 6
                    ' 00:00, so a row at 23:30 on day 5 is included.
                    .Parameters.AddWithValue("ToDate", _toDate.AddDays(1))
                    ' The keyword is wrapped in % for a contains match. The parameter is added in
                    ' every case, but the no-keyword texts do not refer to it.
                    .Parameters.AddWithValue("@SearchWord", "%" & _keyword & "%")

                    Using sda As New SqlCeDataAdapter(cmd2)
                        _data = New DataTable
                        ' Any exception thrown here reaches RunWorkerCompleted as e.Error, because
                        ' BackgroundWorker captures it.
                        sda.Fill(_data)
                    End Using
                End With
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. DoWork never checks CancellationPending, so a
    ''' deferred close waits for the query to finish.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        If _closePending = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            _closePending = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On error the grid stays hidden from doSearch and the previous _data is left unbound.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Grid columns are addressed by position. Column 6 is formatted with the en-IN culture.
        ' Column 8 is hidden because it carries the Id that every open, print and delete path
        ' reads.
        BomGrid.Columns(6).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        BomGrid.RowTemplate.Height = 35
        BomGrid.DataSource = _data
        BomGrid.ClearSelection()
        BomGrid.Columns(8).Visible = False

        ' An empty result hides the grid together with the select-all and delete controls, so the
        ' bulk actions cannot run on no rows.
        If _data.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            BomGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False

        Else
            NoRecordsImage.Visible = False
            BomGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        CountLabel.Text = "Count : " & _data.Rows.Count.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' Count(Id) over rows with the given Status. A DBNull result becomes "0", which converts
        ' to Integer on assignment. IIf evaluates both branches, so Compute runs twice for each
        ' label.
        Dim enbl As Integer = IIf(IsDBNull(_data.Compute("Count(Id)", "Status='ACTIVE'")), "0", _data.Compute("Count(Id)", "Status='ACTIVE'"))
        EnabledCountLabel.Text = "Enabled : " & enbl.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        Dim dsbl As Integer = IIf(IsDBNull(_data.Compute("Count(Id)", "Status='NOT ACTIVE'")), "0", _data.Compute("Count(Id)", "Status='NOT ACTIVE'"))
        DisabledCountLabel.Text = "Disabled : " & dsbl.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Writes a 1-based serial into column 1 as each row paints; row index 0 gets 1. The value is
    ''' written only when it differs, which avoids repeated cell writes.
    ''' </summary>
    Private Sub BomGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles BomGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(BomGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(BomGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then BomGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub BomGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BomGrid.CellClick
        If e.RowIndex >= 0 Then

            ' Turns the screen mouse position into a point relative to the form by subtracting the
            ' form location and fixed offsets, so the context menu opens at the cursor.
            Dim Xloc As Integer = MousePosition.X - Me.Location.X - 5
            Dim Yloc As Integer = MousePosition.Y - Me.Location.Y - 23

            Dim xPoint As Point = New Point(Xloc, Yloc)

            ' Clicks on column 0, the check column, do not open the menu. They still record the
            ' row's Id below.
            If e.ColumnIndex <> 0 Then
                GridContextMenu.Show(Me, xPoint)
            End If
            _selectedId = BomGrid.Rows(e.RowIndex).Cells(8).Value.ToString

        End If
    End Sub

    ''' <summary>
    ''' Passes the Id through DashboardForm.DocumentNumber and opens the form only if it is not
    ''' already showing.
    ''' </summary>
    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If BillOfMaterialForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedId
            BillOfMaterialForm.Show(Me)
        End If
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If UserRights.IsAllowed("bill_of_material", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If BillOfMaterialForm.Visible = False Then
            BillOfMaterialForm.Show(Me)
        End If

    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs)
        doSearch()
    End Sub

    ''' <summary>
    ''' Escape closes the form and Page Down moves focus to the grid.
    ''' </summary>
    Private Sub BomSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            BomGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub BomSearchForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadWorker.IsBusy = True Or SearchWorker.IsBusy = True Then Exit Sub
        _data = Nothing
        Dispose()
    End Sub

    ''' <summary>
    ''' Enter opens the current row's details, unless the details form is already showing. Delete
    ''' removes the current row after confirmation.
    ''' </summary>
    Private Sub BomGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles BomGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If BomGrid.CurrentCell.RowIndex >= 0 Then
                If BillOfMaterialForm.Visible = False Then
                    _selectedId = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedId
                    BillOfMaterialForm.Show(Me)
                End If
                e.Handled = True
            End If

        End If
        If e.KeyCode = Keys.Delete Then
            If BomGrid.CurrentCell.RowIndex >= 0 Then
                _selectedId = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                DeleteEntry(_selectedId, BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(4).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' jt is the record Id, jtb the label shown in messages, and kbv marks an interactive single
    ''' delete. The delete is soft: the Deleted flag is set on the register row and its particulars
    ''' in one transaction. With kbv False there is no confirmation, passcode prompt, success
    ''' message or refresh; the batch caller handles those once.
    ''' </summary>
    Private Sub DeleteEntry(ByVal jt As String, ByVal jtb As String, ByVal kbv As Boolean)
        If UserRights.IsAllowed("bill_of_material", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If kbv = True AndAlso MessageBox.Show(String.Format("Are you sure to delete Bill of Material of '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", jtb), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' The passcode form is shown only while the session holds an approval code, and only for
        ' a single delete: the batch delete asks once before its loop.
        If kbv AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> DialogResult.OK Then Exit Sub
        End If

        ' The shared connection is opened here. The transaction below groups both updates.
        _connection.Open()
        Dim svn As SqlCeTransaction = _connection.BeginTransaction
        Dim cmdText As String = String.Empty
        ' The "and Deleted = 0" condition leaves an already-deleted record untouched; the update
        ' then affects zero rows without raising an error.
        cmdText = "UPDATE BoMRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id and Deleted = 0"
        Using cn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = svn
                    ' Both commands run on _connection under svn, so the two updates commit or
                    ' roll back together.
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = cmdText
                    With .Parameters
                        .AddWithValue("@Id", jt)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    ' On failure the transaction is rolled back before the connection closes. If
                    ' the rollback itself fails, that error is logged and the method returns.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            svn.Rollback()
                        Catch exx As Exception
                            ' Only the first 250 characters of the exception text are logged.
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "BoM Delete 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Delete 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Flags every particulars row whose BoMTranId equals the register Id. Matching zero rows
        ' is not an error, so a record without particulars still commits.
        cmdText = "UPDATE BoMParticulars SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE BoMTranId = @Id and Deleted = 0"
        Using cn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = svn
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = cmdText
                    With .Parameters
                        .AddWithValue("@Id", jt)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            svn.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "BoM Delete 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "BoM Delete 2")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Reached only when both updates ran without an exception.
        svn.Commit()
        If _connection.State = ConnectionState.Open Then _connection.Close()

        DatabaseLogging.LogEvent(String.Format("Bill of material of '{0}' deleted successfully, ID : {1}", jtb, jt), "User", "BoM Entry Delete")

        ' Single deletes report and refresh here. The batch path refreshes once after its loop.
        If kbv = True Then
            MessageBox.Show(String.Format("Bill of Material of '{0}' Deleted Successfully!!", jtb), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            doSearch()
        End If

    End Sub

    ''' <summary>
    ''' Column 0 is excluded so ticking a checkbox does not open details.
    ''' </summary>
    Private Sub BomGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles BomGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If BomGrid.CurrentCell.RowIndex >= 0 Then
                If BillOfMaterialForm.Visible = False Then
                    _selectedId = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedId
                    BillOfMaterialForm.Show(Me)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts on the grid's current row and records its Id before deleting.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If BomGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
            DeleteEntry(_selectedId, BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(4).Value.ToString, True)

        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid allows only single-cell selection
    ''' with clipboard copy off, and export is flagged off.
    ''' </summary>
    Private Sub BomSearchForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then

                BomGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                BomGrid.MultiSelect = False
                BomGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                _exportDisabled = True

                ToolTipHelper.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")

            End If
        End If

        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Routes through SearchButton's wired click handler, which calls doSearch.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' KeywordMaskLabel acts as a placeholder over the empty box. Clicking it focuses the box.
    ''' </summary>
    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            KeywordMaskLabel.Visible = True
        Else
            KeywordMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' While a worker runs, the close is cancelled, cancellation is requested and the form is
    ''' disabled. LoadWorker_RunWorkerCompleted later re-enables the form and closes it.
    ''' </summary>
    Private Sub BomSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If LoadWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            _closePending = True
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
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
    ''' Public so other forms can post a green banner. MessageTimer hides it on its next tick.
    ''' </summary>
    Public Sub ShowMessage(msg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub OnRefreshRequested(sender As Object, e As EventArgs)
        RefreshBoms()
    End Sub

    ''' <summary>
    ''' Friend entry point that reruns the search with the form's current inputs.
    ''' </summary>
    Friend Sub RefreshBoms()
        doSearch()
    End Sub

    ''' <summary>
    ''' The grid row index is looked up in _data.DefaultView, the view the bound grid shows, so the
    ''' status colour follows any sorting done in the grid. The bounds check skips rows outside the
    ''' table.
    ''' </summary>
    Private Sub BomGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles BomGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _data.Rows.Count - 1 Then
            Select Case _data.DefaultView(e.RowIndex)("Status").ToString
                Case "ACTIVE"
                    BomGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
                Case "NOT ACTIVE"
                    BomGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Prints the record whose Id was last stored in _selectedId.
    ''' </summary>
    Private Sub PrintMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        If PrintPreviewForm.Visible = False Then
            PrintPreviewForm._recordId = _selectedId
            PrintPreviewForm._documentType = "Bill of Materials"
            PrintPreviewForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Both picker handlers are detached so setting the dates does not switch this combo to index 9
    ''' or start extra searches. A single search runs at the end.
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
                ' (DayOfWeek + 6) Mod 7 counts days since Monday. Wednesday (3) gives 9 Mod 7 = 2
                ' days back, and Sunday (0) gives 6.
                FromDatePicker.Value = Now.AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' Builds the first of the month as an MM/dd/yyyy string, padding months below 10
                ' with a zero. For example, month 3 gives "03/01/" plus the year.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & (Now.Year - 1), "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ElseIf Now.Month - 1 < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ' Going back Day + 1 days always lands on the second-to-last day of the previous
                ' month. For example, day 15 goes back 16 days. That date is passed to
                ' GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        doSearch()
    End Sub

    ''' <summary>
    ''' A manual date change sets the period combo to index 9 without running its handler, then
    ''' searches with the new dates.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        doSearch()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        doSearch()
    End Sub

    Private Sub KeywordMaskLabel_Click(sender As Object, e As EventArgs) Handles KeywordMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Searches with the new status filter, then returns focus to the keyword box.
    ''' </summary>
    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        doSearch()
        KeywordTextBox.Focus()
    End Sub

    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("bill_of_material", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A batch delete asks for confirmation and any passcode once, before the loop. DeleteEntry
        ' is then called with kbv False.
        If MessageBox.Show(String.Format("Are you sure to delete selected Bill of Material(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        If DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> DialogResult.OK Then Exit Sub
        End If

        ' Moving the current cell off column 0 ends any pending checkbox edit, so the loop reads
        ' its final value.
        BomGrid.CurrentCell = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(1)
        BomGrid.ClearSelection()

        Dim mx As Integer = 0
        Dim jt As String = String.Empty
        ' Each row with column 0 checked is passed to DeleteEntry, and mx counts those calls.
        For Each row As DataGridViewRow In BomGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                jt = row.Cells(8).Value.ToString
                DeleteEntry(jt, row.Cells(4).Value.ToString, False)
                mx += 1
            End If
        Next

        ' Refreshes once after the whole batch. Zero checked rows shows a warning instead.
        If mx > 0 Then
            MessageBox.Show(mx & " Bill of Material(s) Deleted Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            doSearch()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' The checkbox handler is detached because ToggleSelectAll sets SelectAllCheckBox.Checked,
    ''' which would otherwise run the toggle a second time and undo it.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        BomGrid.CurrentCell = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(1)
        BomGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        ToggleSelectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Sets every row's "SelectAll" cell to the opposite of _allSelected, then flips the flag and
    ''' mirrors it on the checkbox.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0

        If _allSelected = False Then
            While i < BomGrid.RowCount
                BomGrid.Rows(i).Cells("SelectAll").Value = True
                i += 1
            End While

            _allSelected = True
            SelectAllCheckBox.Checked = True
        Else
            While i < BomGrid.RowCount
                BomGrid.Rows(i).Cells("SelectAll").Value = False
                i += 1
            End While
            SelectAllCheckBox.Checked = False
            _allSelected = False
        End If
    End Sub

    ''' <summary>
    ''' Runs when the user ticks the box. ToggleSelectAll then sets Checked to the value it already
    ''' has, which does not raise this event again.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        BomGrid.CurrentCell = BomGrid.Rows(BomGrid.CurrentCell.RowIndex).Cells(1)
        BomGrid.ClearSelection()
        ToggleSelectAll()
    End Sub

    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If _exportDisabled = False Then

            If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

            Dim dp As DataTable = New DataTable
            ' Copies the view rather than the table, so the sheet follows the grid's sort and
            ' filter. SNo goes in at position 0 and Id is dropped.
            dp = _data.DefaultView.ToTable()
            dp.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
            dp.Columns.Remove("Id")

            ' srno is a String. srno += 1 converts through a number under VB's implicit
            ' conversion, giving "1", "2" and so on.
            Dim cntr As Integer = 0, srno As String = 1

            For Each row As DataRow In dp.Rows
                dp.Rows(cntr)("SNo") = srno
                srno += 1
                cntr += 1
            Next
            cntr = 0

            ' After these moves, columns A to G hold SNo, Status, BoMNo, ItemName, CreatedOn,
            ' Amount and Remarks. The header texts and column formats below depend on this order.
            dp.Columns("Status").SetOrdinal(1)
            dp.Columns("BoMNo").SetOrdinal(2)
            dp.Columns("ItemName").SetOrdinal(3)
            dp.Columns("CreatedOn").SetOrdinal(4)
            dp.Columns("Amount").SetOrdinal(5)
            dp.Columns("Remarks").SetOrdinal(6)

            Try

                Dim pck As New ExcelPackage()
                Dim UworkSheet As ExcelWorksheet = pck.Workbook.Worksheets.Add("Bill of Materials")

                UworkSheet.Cells("A1").LoadFromDataTable(dp, True)
                UworkSheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                ' Column 5 (E) is CreatedOn and column 6 (F) is Amount.
                UworkSheet.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
                UworkSheet.Column(6).Style.Numberformat.Format = "0.00"

                UworkSheet.Column(1).Width = 15
                UworkSheet.Column(2).Width = 15
                UworkSheet.Column(3).Width = 15
                UworkSheet.Column(4).Width = 40
                UworkSheet.Column(5).Width = 15
                UworkSheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                UworkSheet.Column(6).Width = 15
                UworkSheet.Column(7).Width = 15

                ' Replaces the column names written by LoadFromDataTable with display headers.
                UworkSheet.Cells("A1").Value = "SNo."
                UworkSheet.Cells("B1").Value = "Status"
                UworkSheet.Cells("C1").Value = "BoM No."
                UworkSheet.Cells("D1").Value = "Assembled Item"
                UworkSheet.Cells("E1").Value = "Date"
                UworkSheet.Cells("F1").Value = "Item Cost"
                UworkSheet.Cells("G1").Value = "Remarks"

                Dim hearder As ExcelRange = UworkSheet.Cells("A1:G1")
                hearder.Style.Font.Bold = True
                hearder.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                hearder.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                hearder.Style.Fill.PatternType = ExcelFillStyle.Solid
                hearder.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim saveFileDialog As New SaveFileDialog()
                ' Uses the dates of the last search, not the current pickers, so the name reads
                ' Bill_of_Materials_dd_MM_yyyy_to_dd_MM_yyyy.
                Dim dfrm As String = Format(_fromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim dto As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")

                saveFileDialog.FileName = "Bill_of_Materials_" & dfrm & "_to_" & dto
                saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog.FilterIndex = 1

                If saveFileDialog.ShowDialog() = DialogResult.OK Then
                    ' The file is created, closed and then overwritten with the package bytes.
                    ' Process.Start opens it with the application associated with .xlsx.
                    Dim fs As FileStream = File.Create(saveFileDialog.FileName)
                    fs.Close()
                    File.WriteAllBytes(saveFileDialog.FileName, pck.GetAsByteArray())
                    fs.Dispose()
                    Me.Cursor = Cursors.Default
                    Process.Start(saveFileDialog.FileName)
                End If

                Me.Cursor = Cursors.Default
                hearder.Dispose()
                UworkSheet.Dispose()
                pck.Dispose()

            Catch ex As Exception

                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.Cursor = Cursors.Default

        End If
    End Sub

    Private Sub SearchButton_Click_1(sender As Object, e As EventArgs) Handles SearchButton.Click
        doSearch()
    End Sub
End Class
