' Lists non-deleted staff from EmployeeRegister in a searchable grid, adds each person's account
' balance, and lets the user open one staff member, or enable, disable, soft-delete and export the
' checked rows. LoadStaff copies the keyword and status filter into fields and starts LoadWorker.
' Its DoWork builds the query, fills dtsource and adds a Balance column off the UI thread;
' RunWorkerCompleted then binds the table and fills the count and balance labels. Bulk actions
' walk the check-box column of the grid, while single-row actions use selectedstaff, which reaches
' the editor form through DashboardForm.SelectedId. DeleteStaff marks the employee and six related
' tables as deleted in one transaction on the shared Con connection.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

''' <summary>
''' The search inputs are kept in fields because DoWork runs on a worker thread. It reads the copies
''' LoadStaff took on the UI thread, never the controls themselves.
''' </summary>
Public Class StaffSearchForm

#Region "Variables"

    ''' <summary>
    ''' Read once when the form is built. Every connection in this form, including Con, is built
    ''' from this string.
    ''' </summary>
    Private Connection As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by DeleteStaff. It opens this connection, runs all seven updates in one
    ''' transaction on it, and closes it after a commit or after a rollback that succeeded.
    ''' </summary>
    Private Con As New SqlCeConnection(Connection)
    ''' <summary>
    ''' Replaced on every load by DoWork and bound to the grid on completion. CellFormatting and the
    ''' export read it, so it always holds the rows from the most recent successful load.
    ''' </summary>
    Private dtsource As DataTable

    'Searching
    Private SearchWord As String = "Normal"
    ''' <summary>
    ''' EmpId of the row last clicked or opened. It is copied into DashboardForm.SelectedId right
    ''' before the editor is shown, and cleared when a new staff member is being added.
    ''' </summary>
    Private selectedstaff As String = String.Empty
    ''' <summary>
    ''' Set when the user closes the form while a worker is busy. LoadWorker's completion handler
    ''' then closes the form instead of binding data.
    ''' </summary>
    Private IsClosing As Boolean = False
    ''' <summary>
    ''' Snapshot of the trimmed keyword, taken by LoadStaff before the worker starts.
    ''' </summary>
    Private txtsearchword As String = String.Empty
    ''' <summary>
    ''' Snapshot of the status filter text. DoWork compares it with "Active" and "Not Active"; any
    ''' other item shows all statuses.
    ''' </summary>
    Private ddlitem As String = String.Empty
    ''' <summary>
    ''' Set in the Shown handler when the admin-mode role check fails. While it is True, the export
    ''' button returns at once.
    ''' </summary>
    Dim xDefaultEdition As Boolean = False
    ''' <summary>
    ''' Toggled by SelectAllCheckBoxClick, which checks or unchecks every row based on this flag
    ''' rather than on the check box. Every load resets it to False.
    ''' </summary>
    Private SelectAllCheckBoxClicked As Boolean = False 'To know, whether user has clicked checkbox or not
    ''' <summary>
    ''' Result flag for DeleteStaff, which is a Sub. It is reset on entry and set True only after
    ''' the commit, so the bulk delete can count successes after each call.
    ''' </summary>
    Private lastDeleteDone As Boolean = False

#End Region

#Region "Start Up Codings"

    ''' <summary>
    ''' The rights check runs first. If access is denied, the form closes before the filter is set,
    ''' so no load ever starts.
    ''' </summary>
    Private Sub StaffSearchForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath) 'Setting icon to application
        If Not UserRights.IsAllowed("staff", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Me.Close() : Exit Sub
        End If

        'Hide the message panel
        Me.MessagePanel.Visible = False

        ' When this changes the index, the SelectedIndexChanged handler calls LoadStaff. This line
        ' therefore triggers the first load.
        StatusFilterComboBox.SelectedIndex = 0
    End Sub

#End Region

#Region "Search Staff"

    ''' <summary>
    ''' Entry point for every refresh. Only one load can run at a time: a second request while the
    ''' worker is busy shows a warning and is dropped, not queued.
    ''' </summary>
    Friend Sub LoadStaff()
        If LoadWorker.IsBusy <> True Then
            ' Trimmed so that a keyword of only spaces, such as "   ", becomes empty and takes the
            ' unfiltered branch in DoWork.
            txtsearchword = Trim(KeywordTextBox.Text)
            ddlitem = StatusFilterComboBox.SelectedItem

            ' Detached so that unchecking the box here does not run chkselect_CheckedChanged,
            ' which would toggle every row of the grid being replaced. RunWorkerCompleted attaches
            ' it again, on both the error and the success path, unless the form is closing.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectAllCheckBox.Checked = False
            SelectAllCheckBoxClicked = False

            ' The loading image replaces the grid while the worker runs. The completion handler
            ' hides the image and decides whether the grid or the no-records image is shown.
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            StaffGrid.Visible = False

            LoadWorker.RunWorkerAsync() 'Call the background worker
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread and picks one of six queries: keyword empty or not, times a
    ''' filter of Active, Not Active or anything else. The filter "Active" maps to the stored status
    ''' 'ACTIVE' and "Not Active" maps to 'INACTIVE'. Rows marked Deleted are always excluded, and
    ''' results are ordered by Id descending.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim SQL As String = String.Empty

        ' With no keyword, no LIKE clause is added, so every non-deleted row for the chosen status
        ' is returned.
        If txtsearchword = String.Empty Then
            Select Case ddlitem
                Case "Active"
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status from EmployeeRegister" &
                        " where Deleted = 0 and Status = 'ACTIVE'" &
                        " Order By Id Desc"
                Case "Not Active"
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status from EmployeeRegister" &
                        " where Deleted = 0 and Status = 'INACTIVE'" &
                        " Order By Id Desc"
                Case Else
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status from EmployeeRegister" &
                        " where Deleted = 0" &
                        " Order By Id Desc"
            End Select
        Else
            ' One parameter is matched against six columns, so a hit in any of them includes the
            ' row.
            Select Case ddlitem
                Case "Active"
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status  from EmployeeRegister" &
                      " where Deleted = 0 and Status = 'ACTIVE' and" &
                      " (EmpId like @SearchWord or EmpName like @SearchWord or" &
                      " Designation like @SearchWord or Department like @SearchWord or" &
                      " ContactNo like @SearchWord or Address like @SearchWord)" &
                      " Order By Id Desc"
                Case "Not Active"
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status  from EmployeeRegister" &
                       " where Deleted = 0 and Status = 'INACTIVE' and" &
                       " (EmpId like @SearchWord or EmpName like @SearchWord or" &
                       " Designation like @SearchWord or Department like @SearchWord or" &
                       " ContactNo like @SearchWord or Address like @SearchWord)" &
                       " Order By Id Desc"
                Case Else
                    SQL = "SELECT EmpId, EmpName, Address, ContactNo, Department, Designation, Status  from EmployeeRegister" &
                          " where Deleted = 0 and" &
                       " (EmpId like @SearchWord or EmpName like @SearchWord or" &
                       " Designation like @SearchWord or Department like @SearchWord or" &
                      " ContactNo like @SearchWord or Address like @SearchWord)" &
                      " Order By Id Desc"
            End Select
        End If

        Using conn = New SqlCeConnection(Connection)
            Using cmd = New SqlCeCommand(SQL, conn)
                ' The keyword is wrapped in % so it matches anywhere in a column: "ram" becomes
                ' "%ram%". Any % or _ the user types also acts as a LIKE wildcard.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & txtsearchword & "%")
                Using da = New SqlCeDataAdapter(cmd)
                    ' A fresh table is made on every load. The grid keeps showing the old table
                    ' until the completion handler rebinds.
                    dtsource = New DataTable
                    da.Fill(dtsource)
                End Using
            End Using
        End Using

        ' Balance is not a database column. It is added here as Decimal and filled row by row
        ' below.
        If Not dtsource.Columns.Contains("Balance") Then
            dtsource.Columns.Add("Balance", GetType(System.Decimal))
        End If
        Dim i As Integer = 0
        ' i follows the position of dr, so dtsource.Rows(i) is the same row as dr.
        For Each dr As DataRow In dtsource.Rows
            ' The stored value INACTIVE is rewritten to "NOT ACTIVE" for display. The status
            ' counts and the status colours later match on this rewritten text.
            If dr("Status").ToString = "INACTIVE" Then
                dtsource.Rows(i).Item("Status") = "NOT ACTIVE"
            End If
            If dr("EmpId").ToString <> "" Then
                ' One balance lookup per row, with account type EMPLOYEE. A row with an empty
                ' EmpId keeps a DBNull balance, which the SUM in the completion handler skips.
                dtsource.Rows(i).Item("Balance") = BillingData.GetAccountBalance(dr("EmpId").ToString, "EMPLOYEE")
            End If
            i = i + 1
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends, whether it succeeded or threw.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' FormClosing cancelled the first close attempt and disabled the form. Because the worker
        ' is no longer busy, this second Close passes through FormClosing.
        If IsClosing = True Then
            Me.Enabled = True
            Me.Close()
            IsClosing = False
            Return
        End If

        LoadingPictureBox.Visible = False
        ' On error the loading image is gone, but the grid stays hidden and the labels keep their
        ' old values. Only the check-box handler is restored.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Column 7 shows the balance. Giving it the en-IN culture groups its digits in the Indian
        ' lakh style.
        StaffGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' Set before DataSource so that the rows created by binding get the 35-pixel height.
        StaffGrid.RowTemplate.Height = 35 'Setting the rowheight as 35 in datagridview
        StaffGrid.DataSource = dtsource
        ' Clears selection so no row appears selected right after binding.
        StaffGrid.ClearSelection()

        ' An empty result hides the grid, the select-all box and all bulk links, so none of those
        ' actions can run on an empty grid.
        If dtsource.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            StaffGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            EnableLink.Visible = False
            DisableLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            StaffGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            EnableLink.Visible = True
            DisableLink.Visible = True
            DeleteLink.Visible = True
        End If

        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged

        ' N0 with en-IN formats 123456 as "1,23,456".
        Me.CountLabel.Text = "Count : " & dtsource.Rows.Count.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))

        ' Counts rows whose display status is ACTIVE and falls back to 0 on DBNull. With the
        ' filter set to "Active", the Disabled count below is therefore 0.
        Dim iscount As Integer = IIf(IsDBNull(dtsource.Compute("Count(EmpId)", "Status='ACTIVE'")), "0", dtsource.Compute("Count(EmpId)", "Status='ACTIVE'"))
        Me.EnabledCountLabel.Text = "Enabled : " & iscount.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))

        ' Matches the text "NOT ACTIVE" written by DoWork, not the stored INACTIVE.
        iscount = IIf(IsDBNull(dtsource.Compute("Count(EmpId)", "Status='NOT ACTIVE'")), "0", dtsource.Compute("Count(EmpId)", "Status='NOT ACTIVE'"))
        Me.DisabledCountLabel.Text = "Disabled : " & iscount.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))

        ' Sums Balance over every loaded row. SUM gives DBNull when there are no rows or every
        ' balance is DBNull, so the fallback shows 0. N2 formats 1234567.5 as "12,34,567.50".
        Dim isamt As Decimal = IIf(IsDBNull(dtsource.Compute("SUM(Balance)", "")), "0", dtsource.Compute("SUM(Balance)", ""))
        Me.BalanceLabel.Text = "Net A/c Balance : " & Defaults.CurrencySymbol & " " & isamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        KeywordTextBox.Focus()
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadStaff()
    End Sub

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored. The mouse position is turned into form-relative
    ''' coordinates by subtracting the form location and the fixed offsets of 5 and 23.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles StaffGrid.CellClick
        If e.RowIndex >= 0 Then
            'showing Contextmenustrip at mouse position....
            Dim inteX As Integer = MousePosition.X - Me.Location.X - 5
            Dim inteY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pointM As New Point(inteX, inteY)
            ' Clicks in the check-box column do not open the menu, but they still set
            ' selectedstaff below. The menu item handlers run only after this handler returns, so
            ' they see the new value.
            If e.ColumnIndex <> 0 Then
                Me.GridContextMenu.Show(Me, pointM)
            End If
            ' Column 1 holds EmpId, the key used by the editor and by DeleteStaff.
            selectedstaff = StaffGrid.Rows(e.RowIndex).Cells(1).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' If the editor is already visible, the click does nothing and the open editor keeps the id it
    ''' was given.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        ' The staff editor is a single shared instance. It is only shown when not already open,
        ' and it takes the id from DashboardForm.SelectedId.
        If My.Forms.StaffAccountForm.Visible = False Then
            My.Forms.DashboardForm.SelectedId = selectedstaff
            My.Forms.StaffAccountForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Public, so code outside the form can ask for a refresh. LoadStaff only starts the worker, so
    ''' focus moves before the new rows arrive.
    ''' </summary>
    Public Sub ReloadAndFocus()
        LoadStaff()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Drops the table reference and disposes the form once it has closed.
    ''' </summary>
    Private Sub StaffSearchForm_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        dtsource = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Escape focuses the dashboard and then asks to close. FormClosing may still defer the close
    ''' while a worker is busy.
    ''' </summary>
    Private Sub StaffSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the editor for the current row. e.Handled is set even when the editor is already
    ''' open, so the grid does not also move down a row.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles StaffGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If StaffGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.StaffAccountForm.Visible = False Then
                    selectedstaff = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
                    My.Forms.DashboardForm.SelectedId = selectedstaff
                    My.Forms.StaffAccountForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check-box column is skipped so that toggling a check box does not open the editor. The
    ''' row comes from CurrentCell, not from e.RowIndex.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles StaffGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If StaffGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.StaffAccountForm.Visible = False Then
                    selectedstaff = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
                    My.Forms.DashboardForm.SelectedId = selectedstaff
                    My.Forms.StaffAccountForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Goes through the button click, so Enter and the button share one path.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The mask label sits over the empty text box as a placeholder, so a click on it forwards
    ''' focus to the box.
    ''' </summary>
    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles KeywordMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' The placeholder shows only while the text is truly empty. Spaces hide it, even though the
    ''' search trims them away.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            KeywordMaskLabel.Visible = True
        Else
            KeywordMaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The bound grid shows dtsource.DefaultView, so grid row e.RowIndex and
    ''' DefaultView(e.RowIndex) are the same record even after the user sorts. The bounds check
    ''' skips any grid row beyond the table.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles StaffGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dtsource.Rows.Count - 1 Then
            Dim drv As DataRowView = dtsource.DefaultView(e.RowIndex)
            Select Case drv("Status").ToString
                Case "NOT ACTIVE"
                    ' Column 8 shows the status: red for NOT ACTIVE, green for ACTIVE, and other
                    ' values keep their existing colour.
                    StaffGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Red
                Case "ACTIVE"
                    StaffGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Green
            End Select
            ' Val reads the leading number of the text: "-250.50" becomes -250.5 and turns red. A
            ' DBNull balance gives "", which Val reads as 0 and shows green.
            If Val(drv("Balance").ToString) >= 0 Then
                StaffGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Green
            Else
                StaffGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
            End If
        End If
    End Sub

#End Region

#Region "Closing and Other Events"

    ''' <summary>
    ''' If either worker is running, the close is cancelled, the form is disabled, cancellation is
    ''' requested and IsClosing is set. LoadWorker's completion handler then re-enables and closes
    ''' the form, so a close waits until the running load has finished.
    ''' </summary>
    Private Sub StaffSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Cancelling all ongoing events
        If (LoadWorker.IsBusy = True) Or
            (SearchWorker.IsBusy = True) Then
            IsClosing = True

            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Add Member"

    ''' <summary>
    ''' The add path clears selectedstaff and sets CallerForm before showing the editor. If the
    ''' editor is already visible, nothing happens.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        'validate permission of user to add this data....
        If UserRights.IsAllowed("staff", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If

        If My.Forms.StaffAccountForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Staff Search"
            selectedstaff = String.Empty
            My.Forms.StaffAccountForm.Show(Me)
        End If
    End Sub

#End Region

#Region "Message Handling"

    ''' <summary>
    ''' Public, so other forms can post a status line. The panel turns green with black text and the
    ''' timer starts; calling again while it is shown just replaces the text.
    ''' </summary>
    Public Sub ShowMessage(msgs As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msgs
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides the panel and stops the timer, so each message is hidden after a single tick.
    ''' </summary>
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        'Close the timer
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

#End Region

#Region "Disable/Enable"

    ''' <summary>
    ''' Any answer other than No goes ahead, and No is the default button. Each checked row gets its
    ''' own connection and transaction that sets Status to INACTIVE and stamps UpdatedBy with
    ''' Defaults.CompanyName and UpdatedOn with the current time. The first failure rolls back only
    ''' that row, logs, and leaves the whole handler. Rows already committed stay disabled, and no
    ''' message or reload follows.
    ''' </summary>
    Private Sub LinkDisable_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DisableLink.LinkClicked
        'validate permission of user to update this data....
        If UserRights.IsAllowed("staff", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to disable selected staff(s)?" & System.Environment.NewLine & System.Environment.NewLine &
                                        "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                        String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Dim ifrece As Integer = 0
            Dim isvehicle As String = String.Empty
            ' Moving the current cell off the check-box column ends any pending edit, so the Value
            ' read below includes the user's last click.
            StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
            StaffGrid.ClearSelection()
            Dim SQL As String = "UPDATE EmployeeRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @Id"
            For Each r As DataGridViewRow In StaffGrid.Rows
                ' Convert.ToBoolean turns a Nothing value in an untouched check-box cell into
                ' False, so only rows that are actually checked are updated.
                If Convert.ToBoolean(r.Cells(0).Value) Then
                    isvehicle = r.Cells(1).Value.ToString

                    Using conn = New SqlCeConnection(Connection)
                        conn.Open()
                        Dim tx As SqlCeTransaction = conn.BeginTransaction()
                        Using cmd = New SqlCeCommand()
                            cmd.Transaction = tx
                            cmd.Connection = conn
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = SQL
                            With cmd
                                .Parameters.AddWithValue("@Id", isvehicle)
                                .Parameters.AddWithValue("@Status", "INACTIVE")
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                ' Typed explicitly as DateTime. Despite their names, @CreatedBy
                                ' and @CreatedOn fill the UpdatedBy and UpdatedOn columns.
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                    ' CommitMode.Immediate flushes the change to the database file
                                    ' as part of the commit.
                                    tx.Commit(CommitMode.Immediate)
                                    conn.Close()
                                    ifrece = ifrece + 1
                                Catch ex As Exception
                                    Try
                                        tx.Rollback()
                                    Catch ex1 As Exception
                                        ' Only the first 250 characters of the exception text are
                                        ' logged.
                                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Disable RB") : Exit Sub
                                    End Try
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Disable") : Exit Sub
                                End Try
                            End With
                        End Using
                    End Using
                End If
            Next
            ' The counter holds committed rows only, so zero means no row was checked. A nonzero
            ' count reloads the grid so the new statuses and counts appear.
            If ifrece > 0 Then
                MessageBox.Show(ifrece & " staff(s) disabled successfully!!")
                LoadStaff()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the disable handler but writes ACTIVE, with the same one-transaction-per-row commits
    ''' and the same stop at the first failure.
    ''' </summary>
    Private Sub LinkEnable_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EnableLink.LinkClicked
        If UserRights.IsAllowed("staff", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to enable selected staff(s)?" & System.Environment.NewLine & System.Environment.NewLine &
                                        "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                        String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Dim ifrece As Integer = 0
            Dim isvehicle As String = String.Empty
            StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
            StaffGrid.ClearSelection()
            Dim SQL As String = "UPDATE EmployeeRegister SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @Id"
            For Each r As DataGridViewRow In StaffGrid.Rows
                If Convert.ToBoolean(r.Cells(0).Value) Then
                    isvehicle = r.Cells(1).Value.ToString

                    Using conn = New SqlCeConnection(Connection)
                        conn.Open()
                        Dim tx As SqlCeTransaction = conn.BeginTransaction()
                        Using cmd = New SqlCeCommand()
                            cmd.Transaction = tx
                            cmd.Connection = conn
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = SQL
                            With cmd
                                .Parameters.AddWithValue("@Id", isvehicle)
                                .Parameters.AddWithValue("@Status", "ACTIVE")
                                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                                Try
                                    .ExecuteNonQuery()
                                    tx.Commit(CommitMode.Immediate)
                                    conn.Close()
                                    ifrece = ifrece + 1
                                Catch ex As Exception
                                    Try
                                        tx.Rollback()
                                    Catch ex1 As Exception
                                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Enable RB") : Exit Sub
                                    End Try
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Enable") : Exit Sub
                                End Try
                            End With
                        End Using
                    End Using
                End If
            Next
            If ifrece > 0 Then
                MessageBox.Show(ifrece & " staff(s) enabled successfully!!")
                LoadStaff()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

#End Region

#Region "Delete Members"

    ''' <summary>
    ''' Each checked row goes to DeleteStaff with ask False, so there is no per-row prompt or
    ''' reload; success is counted through lastDeleteDone. A row that fails shows its own error and
    ''' the loop moves on to the next row. DeleteStaff checks the Delete right again for each row.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        'validate permission of user to delete this data....
        If UserRights.IsAllowed("staff", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If
        If MessageBox.Show(String.Format("Are you sure to delete selected staff(s)?" & System.Environment.NewLine & System.Environment.NewLine &
                                        "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                        String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' An empty ApprovalCode skips the passcode. Otherwise only an OK result from
            ' PasscodeForm lets the bulk delete go ahead.
            If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
                Dim ifrece As Integer = 0
                Dim isvehicle As String = String.Empty
                StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
                StaffGrid.ClearSelection()
                For Each r As DataGridViewRow In StaffGrid.Rows
                    If Convert.ToBoolean(r.Cells(0).Value) Then
                        isvehicle = r.Cells(1).Value.ToString
                        ' Column 2 supplies the name used in DeleteStaff's messages and log entry.
                        DeleteStaff(isvehicle, r.Cells(2).Value.ToString, False)
                        If lastDeleteDone Then ifrece = ifrece + 1
                    End If
                Next
                If ifrece > 0 Then
                    MessageBox.Show(ifrece & " staff(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LoadStaff()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Dim create As New PasscodeForm
                If create.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
                Dim ifrece As Integer = 0
                Dim isvehicle As String = String.Empty
                StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
                StaffGrid.ClearSelection()
                For Each r As DataGridViewRow In StaffGrid.Rows
                    If Convert.ToBoolean(r.Cells(0).Value) Then
                        isvehicle = r.Cells(1).Value.ToString
                        DeleteStaff(isvehicle, r.Cells(2).Value.ToString, False)
                        If lastDeleteDone Then ifrece = ifrece + 1
                    End If
                Next
                If ifrece > 0 Then
                    MessageBox.Show(ifrece & " staff(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    LoadStaff()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles every row's SelectAll cell based on SelectAllCheckBoxClicked, not on the check box.
    ''' Setting Checked here may raise CheckedChanged, which is why the link handler detaches the
    ''' handler around this call.
    ''' </summary>
    Private Sub SelectAllCheckBoxClick()
        Dim iCount As Integer = 0
        If SelectAllCheckBoxClicked = True Then
            Do While (iCount < StaffGrid.RowCount)
                StaffGrid.Rows(iCount).Cells("SelectAll").Value = False
                iCount += 1
            Loop
            ' On the check-box path Checked already has this value, so setting it again raises no
            ' event and there is no re-entry.
            SelectAllCheckBox.Checked = False
            SelectAllCheckBoxClicked = False
        Else
            Do While (iCount < StaffGrid.RowCount)
                StaffGrid.Rows(iCount).Cells("SelectAll").Value = True
                iCount += 1
            Loop
            SelectAllCheckBoxClicked = True
            SelectAllCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Here Checked really changes inside SelectAllCheckBoxClick. With the handler attached it
    ''' would fire chkselect_CheckedChanged and toggle a second time, undoing the first toggle.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ' Moving the current cell to column 1 commits any pending check-box edit before every
        ' row's value is rewritten.
        StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
        StaffGrid.ClearSelection()
        'if link select is pressed then execute the following code to select all check boxes in gridview at once....
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        SelectAllCheckBoxClick()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' The user's click has already changed Checked, and SelectAllCheckBoxClicked still holds the
    ''' previous state. The toggle therefore moves the rows to match the box.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        StaffGrid.CurrentCell = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1)
        StaffGrid.ClearSelection()
        'if user manually clicks the check box.....
        SelectAllCheckBoxClick()
    End Sub

    ''' <summary>
    ''' Single-row delete from the context menu uses ask True, so DeleteStaff itself confirms, asks
    ''' for the passcode if needed, reports and reloads.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If StaffGrid.CurrentCell.RowIndex >= 0 Then
            selectedstaff = StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(1).Value.ToString()
            DeleteStaff(selectedstaff, StaffGrid.Rows(StaffGrid.CurrentCell.RowIndex).Cells(2).Value.ToString(), True)
        End If
    End Sub

    ''' <summary>
    ''' Soft delete: sets Deleted instead of removing rows. It touches EmployeeRegister (also
    ''' setting Status to INACTIVE), then the adjustment, payment and account rows with account type
    ''' EMPLOYEE, then the commission, salary master and salary register rows keyed by EmpId. All
    ''' seven updates share one transaction on Con, so a failure at any step rolls back every
    ''' earlier step.
    ''' </summary>
    Private Sub DeleteStaff(ByVal staffid As String, ByVal staffname As String, ByVal ask As Boolean)
        ' Reset first so every early exit (no rights, answer No, passcode refused, a failed step)
        ' reports no deletion to the bulk caller.
        lastDeleteDone = False
        'validate permission of user to delete this data....
        If UserRights.IsAllowed("staff", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        End If

        ' With ask False, the caller has already confirmed and checked the passcode once for the
        ' whole batch.
        If ask Then
            If MessageBox.Show(String.Format("Are you sure to delete staff '{0}'?" & System.Environment.NewLine & System.Environment.NewLine &
                                             "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.",
                                            staffname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                Dim create As New PasscodeForm
                If create.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End If
        End If

        ' Con is a field, so it must be closed before the next call opens it again. The commit
        ' path and each path after a successful rollback close it.
        Con.Open()

        '1. Deleting Staff
        Dim SQL As String = String.Empty
        SQL = "UPDATE EmployeeRegister SET Deleted = @Deleted, Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @Id"
        ' One transaction covers all seven steps: the staff member and related records are either
        ' all marked deleted or none are.
        Dim tx As SqlCeTransaction = Con.BeginTransaction()
        ' The Using variable named Connection hides the field of the same name, so Me.Connection
        ' is needed to reach the connection string. The command itself is bound to Con and tx.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@Id", staffid)
                    ' The only step that also changes Status. The related tables below only get
                    ' the Deleted flag and the audit stamps.
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@Status", "INACTIVE")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 1") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '2. Deleting A/c Adjustments
        SQL = "UPDATE AccountAdjustments SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        ' The filter Deleted = 0 touches only live rows. A staff member with no adjustments just
        ' affects zero rows, which is not an error.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@AccountType", "EMPLOYEE")
                    .Parameters.AddWithValue("@AccountId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 2") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '3. Deleting Payment Register
        SQL = "UPDATE PaymentRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        ' Same pattern as step 2, for payments booked against this staff member's EMPLOYEE
        ' account.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@AccountType", "EMPLOYEE")
                    .Parameters.AddWithValue("@AccountId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 3") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '4. Deleting Account
        SQL = "UPDATE AccountRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0"
        ' Same pattern, for the account record that DoWork's balance lookup is keyed on.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@AccountType", "EMPLOYEE")
                    .Parameters.AddWithValue("@AccountId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 4") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '5. Staff Commissions
        SQL = "UPDATE StaffCommissions SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @EmpId and Deleted = 0"
        ' From here the related tables are matched on EmpId instead of account type and id.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@EmpId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 5") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '6. Staff Salary Master
        SQL = "UPDATE StaffSalaryMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @EmpId and Deleted = 0"
        ' Same pattern as step 5, for salary master rows.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@EmpId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 6") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        '7. Staff Salary Register
        SQL = "UPDATE StaffSalaryRegister SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE EmpId = @EmpId and Deleted = 0"
        ' Same pattern as step 5, for salary register rows.
        Using Connection = New SqlCeConnection(Me.Connection)
            Using cmd = New SqlCeCommand()
                cmd.Transaction = tx
                cmd.Connection = Con
                cmd.CommandType = CommandType.Text
                cmd.CommandText = SQL
                With cmd
                    .Parameters.AddWithValue("@EmpId", staffid)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Search Del 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Con.State = ConnectionState.Open Then Con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Search Del 7") : Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Reached only when all seven updates succeeded. Immediate mode flushes the whole batch to
        ' the file at commit.
        tx.Commit(CommitMode.Immediate)
        ' Set only after the commit, so the bulk caller counts only staff members whose records
        ' were really marked deleted.
        lastDeleteDone = True
        If Con.State = ConnectionState.Open Then Con.Close()

        ' Only the single-row path reports and reloads here. The bulk path shows one summary and
        ' reloads once after its loop.
        If ask Then
            MessageBox.Show(String.Format("Staff '{0}' Deleted Successfully!!", staffname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadStaff()
        End If

        ' A User event is logged for each deleted staff member, including every row of a bulk
        ' delete.
        DatabaseLogging.LogEvent(String.Format("Staff '{0}' deleted successfully", staffname), "User", "Staff Search Delete")
    End Sub

#End Region

#Region "Export Data"

    ''' <summary>
    ''' ToTable copies the grid's current view, so the export follows the user's sort order and
    ''' never changes the grid's data. An SNo column is added at the front, columns are placed in a
    ''' fixed order, and the sheet is built with OfficeOpenXml and saved where the user picks.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        If xDefaultEdition = True Then Exit Sub

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim dtexcel As New DataTable : dtexcel = dtsource.DefaultView.ToTable
        ' Added at ordinal 0 and numbered 1, 2, 3 … in view order, so the numbers follow the
        ' exported row order.
        dtexcel.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        Dim icount As Integer = 0
        Dim jcount As String = 1
        For Each dr As DataRow In dtexcel.Rows
            dtexcel.Rows(icount).Item("SNo") = jcount
            jcount = jcount + 1
            icount = icount + 1
        Next
        icount = 0

        ' After these moves Balance sits at ordinal 7 and Status at ordinal 8, which are sheet
        ' columns H and I. The number format and headers below rely on this.
        dtexcel.Columns("EmpId").SetOrdinal(1)
        dtexcel.Columns("EmpName").SetOrdinal(2)
        dtexcel.Columns("Address").SetOrdinal(3)
        dtexcel.Columns("ContactNo").SetOrdinal(4)
        dtexcel.Columns("Designation").SetOrdinal(5)
        dtexcel.Columns("Department").SetOrdinal(6)
        dtexcel.Columns("Balance").SetOrdinal(7)
        dtexcel.Columns("Status").SetOrdinal(8)
        Try
            Dim pck As New ExcelPackage()
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Staff")
            ' Writes the column names as row 1 and the data from row 2, so the header text is
            ' overwritten below with display labels.
            ws.Cells("A1").LoadFromDataTable(dtexcel, True)
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            ' Column 8 is the balance, shown with two decimals: 1500 appears as 1500.00.
            ws.Column(8).Style.Numberformat.Format = "0.00"
            ws.Column(1).Width = 15
            ws.Column(2).Width = 15
            ws.Column(3).Width = 40
            ws.Column(4).Width = 40
            ws.Column(5).Width = 15
            ws.Column(6).Width = 20
            ws.Column(7).Width = 15
            ws.Column(8).Width = 15
            ws.Column(9).Width = 15
            ws.Cells("A1").Value = "SNo."
            ws.Cells("B1").Value = "Staff ID"
            ws.Cells("C1").Value = "Staff Name"
            ws.Cells("D1").Value = "Address"
            ws.Cells("E1").Value = "Contact No."
            ws.Cells("F1").Value = "Designation"
            ws.Cells("G1").Value = "Department"
            ws.Cells("H1").Value = "A/c Balance"
            ws.Cells("I1").Value = "Status"

            ' A1:XFD1 spans the whole first row, since XFD is the last column of an xlsx sheet.
            ' The header style therefore covers every used column.
            Dim total = ws.Cells("A1:XFD1")
            total.Style.Font.Bold = True
            total.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            total.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            total.Style.Fill.PatternType = ExcelFillStyle.Solid
            total.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim xsavefile As New SaveFileDialog
            xsavefile.FileName = "Staff_Data"
            xsavefile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            xsavefile.FilterIndex = 1
            ' The workbook is written only if the user confirms the dialog, and the saved file is
            ' then handed to the shell to open.
            If xsavefile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim isBytes As FileStream = File.Create(xsavefile.FileName)
                isBytes.Close()
                System.IO.File.WriteAllBytes(xsavefile.FileName, pck.GetAsByteArray)
                isBytes.Dispose()
                Me.Cursor = Cursors.Default
                Process.Start(xsavefile.FileName)
            End If
            Me.Cursor = Cursors.Default

            total.Dispose()
            ws.Dispose()
            pck.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Changing the filter reloads right away. If a load is already running, LoadStaff shows its
    ''' busy warning instead.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        LoadStaff()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Only in admin mode, and only when the role report.export is missing, this limits the grid to
    ''' single-cell selection and turns off clipboard copy. It also sets xDefaultEdition so the
    ''' export button does nothing.
    ''' </summary>
    Private Sub StaffSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                StaffGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                StaffGrid.MultiSelect = False
                StaffGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                xDefaultEdition = True
                ToolTipHelper.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
