' Lists KoTRegister records for a chosen date range and optional keyword, and lets the user open
' one in KotPrintForm or delete one or many. The period combo, both date pickers, the search
' button and Enter in the keyword box all lead to ReloadRecords. ReloadRecords copies the filter
' into fields and starts LoadGridWorker. The worker fills mobile_dt and puts employee names in
' place of ServedBy values, and its completion handler binds the grid. Deletes go through
' DeleteTr, which removes a KoTRegister row and its KoTParticulars rows in one transaction. A
' close requested while a worker runs is held back until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class KotHistoryForm
    ''' <summary>
    ''' The worker builds its own connection from this string, while SqlconMobile is a single
    ''' connection that DeleteTr opens and closes around each delete.
    ''' </summary>
    Dim ConstrMobile As String = BillingData.GetConnectionString()
    Dim SqlconMobile As SqlCeConnection = New SqlCeConnection(ConstrMobile)
    ''' <summary>
    ''' Replaced on each load in the worker thread and read by the completion handler once the
    ''' worker has finished.
    ''' </summary>
    Dim mobile_dt As DataTable
    ''' <summary>
    ''' Set from cell 2 of the clicked or current row; DeleteTr takes it as the Id to delete and
    ''' Details_View passes it on as _kotId.
    ''' </summary>
    Public _selectedKotNo As String = String.Empty
    Public _selectedKotType As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a worker is busy, so the load completion handler finishes the close
    ''' instead of binding the grid.
    ''' </summary>
    Dim closingrequest As Boolean = False
    Dim searchword As String = String.Empty
    ''' <summary>
    ''' The keyword and the two dates are copied from the controls by ReloadRecords before the
    ''' worker starts, because DoWork runs off the UI thread and reads only these fields.
    ''' </summary>
    Dim keyword As String = String.Empty
    Dim fromdate As Date
    Dim todate As Date
    Friend _darkTheme As Boolean = False
    ''' <summary>
    ''' Tracks the state of the select-all toggle, so SelectUncheckall knows whether to tick or
    ''' clear every row.
    ''' </summary>
    Private AllSelected As Boolean = False
    ''' <summary>
    ''' Reset at the start of DeleteTr and set only after a commit, so the bulk delete can tell
    ''' which rows were actually deleted.
    ''' </summary>
    Private lastDeleteDone As Boolean = False

    Private Sub KotHistoryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Setting index 0 raises PeriodComboBox_SelectedIndexChanged, which sets the pickers and
        ' runs the first ReloadRecords.
        PeriodComboBox.SelectedIndex = 0

        If _darkTheme Then
            SearchButton.BackColor = Color.FromArgb(8, 53, 81)
            BackColor = Color.DarkGray
            DataGridView.BackgroundColor = Color.DarkGray
            DataGridView.DefaultCellStyle.BackColor = Color.Silver
            DataGridView.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
        End If
    End Sub

    '''''' BACKGROUND LIST LOADER ''''''
    Private Sub LoadGridWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim query As String = String.Empty

        ' A trimmed, empty keyword leaves out the LIKE filter, so the whole date range is listed.
        If keyword = String.Empty Then
            query = "Select Id, TranDate, KoTType, KotNo, TableNo, ServedBy, CreatedBy from KoTRegister where TranDate >= @FromDate and TranDate < @ToDate Order By TranDate Desc, Id Desc"
        Else
            query = "Select Id, TranDate, KoTType, KotNo, TableNo, ServedBy, CreatedBy from KoTRegister where TranDate >= @FromDate and TranDate < @ToDate and ("
            query = query & "KoTNo like @SearchWord or TableNo like @SearchWord) Order By TranDate Desc, Id Desc"
        End If

        Using mobile_conn As SqlCeConnection = New SqlCeConnection(ConstrMobile)
            Using SqlCommandMobile = New SqlCeCommand(query, mobile_conn)
                With SqlCommandMobile
                    .Parameters.AddWithValue("FromDate", fromdate)
                    ' The end date is moved one day on and compared with <, so every time on the
                    ' last day counts: from the 3rd to the 5th gives TranDate >= 3rd 00:00 and <
                    ' 6th 00:00.
                    .Parameters.AddWithValue("ToDate", todate.AddDays(1))
                    ' Wrapping the keyword in % makes LIKE match it anywhere in KoTNo or TableNo;
                    ' the parameter is added in both cases, and the query without a keyword does
                    ' not refer to it.
                    .Parameters.AddWithValue("@SearchWord", "%" + keyword + "%")
                End With

                Using SqlAdapterMobile = New SqlCeDataAdapter(SqlCommandMobile)
                    mobile_dt = New DataTable
                    SqlAdapterMobile.Fill(mobile_dt)
                End Using
            End Using
        End Using

        Dim j As Integer = 0
        Dim UserName As String = String.Empty

        ' j follows the For Each position, so Rows(j) is the same row as dr and its ServedBy value
        ' is replaced in place.
        For Each dr As DataRow In mobile_dt.Rows
            UserName = String.Empty

            If Not dr("ServedBy") Is DBNull.Value Then
                ' The stored ServedBy value is looked up through AppUtilities.GetEmployeeName and
                ' the name is written into the same column; a null value becomes an empty string.
                mobile_dt.Rows(j)("ServedBy") = AppUtilities.GetEmployeeName(dr("ServedBy"))
            Else
                mobile_dt.Rows(j)("ServedBy") = ""
            End If

            j += 1
        Next

        j = 0
    End Sub

    Private Sub LoadGridWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' When a close is pending, the form is not bound at all; the close that FormClosing
        ' cancelled is raised again here, now that the worker is no longer busy.
        If closingrequest = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closingrequest = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        DataGridView.RowTemplate.Height = 35

        DataGridView.DataSource = mobile_dt
        DataGridView.ClearSelection()
        ' Column 2 holds the value used as the row Id for details and deletes, and it is hidden
        ' from view.
        DataGridView.Columns(2).Visible = False

        ' An empty result hides the grid and the select and delete controls, so no bulk action can
        ' run on an empty list.
        If mobile_dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DataGridView.Visible = False

            SelectCheckBox.Visible = False
            SelectLinkLabel.Visible = False
            DeleteLinkLabel.Visible = False
        Else
            NoRecordsImage.Visible = False
            DataGridView.Visible = True

            SelectCheckBox.Visible = True
            SelectLinkLabel.Visible = True
            DeleteLinkLabel.Visible = True
        End If

        ' Pairs with the RemoveHandler in ReloadRecords, so clearing the checkbox before the load
        ' did not toggle the rows.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged

        ' IIf evaluates both branches, so Compute runs twice; a DBNull count is shown as 0.
        Dim total As Integer = IIf(IsDBNull(mobile_dt.Compute("Count(Id)", "")), "0", mobile_dt.Compute("Count(Id)", ""))
        TotalLabel.Text = "KoT Count : " & total
    End Sub

    Public Sub ReloadRecords()
        ' Only one load runs at a time; a second request while the worker is busy shows a warning
        ' and is dropped, not queued.
        If LoadGridWorker.IsBusy <> True Then
            ' The handler is detached while the checkbox is cleared, so a fresh list starts with
            ' nothing ticked and SelectUncheckall is not called on the old rows.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SelectCheckBox.Checked = False
            AllSelected = False

            fromdate = FromDatePicker.Value.Date
            todate = ToDatePicker.Value.Date

            If Trim(KeywordTextBox.Text) = "" Then
                keyword = String.Empty
            Else
                keyword = Trim(KeywordTextBox.Text)
            End If

            '====================================Background Search===================================

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            DataGridView.Visible = False

            ' Grid and images are hidden until RunWorkerCompleted shows the result.
            LoadGridWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Private Sub DataGridView_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Cell 1 of each row is rewritten with its 1-based position as it is painted, so row
            ' index 0 shows 1. The compare first avoids setting the value again on every repaint.
            If Not Equals(DataGridView.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGridView.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub DataGridView_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form, using fixed
            ' offsets of 5 and 23, so the context menu opens at the pointer.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23

            Dim Cordi As Point = New Point(x, y)
            ' Clicks in column 0 open no menu, but the row's Id is still taken below.
            If e.ColumnIndex = 0 Then

            Else
                ContextMenuStrip1.Show(Me, Cordi)
            End If
            _selectedKotNo = DataGridView.Rows(e.RowIndex).Cells(2).Value.ToString
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ReloadRecords()
    End Sub

    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' The picker handlers are detached while the period sets both dates; otherwise each change
        ' would set the combo to index 9 and start its own reload.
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
                ' (DayOfWeek + 6) Mod 7 counts the days back to Monday: Wednesday (3) gives 2,
                ' Monday (1) gives 0, Sunday (0) gives 6.
                FromDatePicker.Value = Now.AddDays(-((CInt(System.DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                If Now.Month < 10 Then
                    ' Months below 10 get a leading zero so the text fits the two-digit MM of the
                    ' exact format, as in "03/01/" followed by the year.
                    FromDatePicker.Value = DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the year before.
                If (Now.Month - 1) = 0 Then
                    FromDatePicker.Value = DateTime.ParseExact("12/01/" & (Now.Year - 1), "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If (Now.Month - 1) < 10 Then
                        FromDatePicker.Value = DateTime.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = DateTime.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands in the previous month: on the 15th, going
                ' back 16 days gives the day before that month's last day, which GetLastDayOfMonth
                ' turns into the month's end.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(DateAndTime.Now.Day + 1)))               'Last date of last month
            Case "This year"
                FromDatePicker.Value = DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        ' Handlers are back in place before the single reload for the new range.
        ReloadRecords()
    End Sub

    '======================reset comboboxperiod after manual select one date=====================
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' The combo handler is detached so moving it to index 9 does not recompute the dates that
        ' the user just picked.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadRecords()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadRecords()
    End Sub

    '====================Mask=================================
    Private Sub MaskLabel_Click(sender As Object, e As EventArgs) Handles MaskLabel.Click
        ' MaskLabel lies over the keyword box as a placeholder, so a click on it must pass focus
        ' to the box.
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            MaskLabel.Visible = True
        Else
            MaskLabel.Visible = False
        End If
    End Sub

    Private Sub KotHistoryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form through the normal close path, so a busy worker still delays the
        ' close; PageDown moves focus to the grid.
        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DataGridView.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Closing_(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub
        mobile_dt = Nothing
        Dispose()
    End Sub

    Private Sub Details_View(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        ' The details form is modal and gets the selected Id and the theme flag.
        Dim pp As New KotPrintForm()
        pp._kotId = _selectedKotNo
        pp._darkTheme = Me._darkTheme
        pp.ShowDialog()
    End Sub

    '============================DATA GRID VIEW===============================
    Private Sub DataGridView_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                ' Enter is ignored while the context menu is open, so a menu choice is not
                ' followed by a details window as well.
                If ContextMenuStrip1.Visible = False Then
                    _selectedKotNo = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(2).Value.ToString
                    DetailsMenuItem.PerformClick()
                End If
                e.Handled = True
            End If
        End If
        ' Delete takes the current row's Id from cell 2 and the text shown in messages from cell
        ' 5, and asks for confirmation.
        If e.KeyCode = Keys.Delete Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                _selectedKotNo = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(2).Value.ToString
                DeleteTr(_selectedKotNo, DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
            End If
        End If
    End Sub

    Private Sub DeleteTr(ID As String, SerialNo As String, ConfirmDialog As Boolean)
        ' Cleared first, so any early exit (rights, No, passcode, error) leaves it False for the
        ' bulk delete loop.
        lastDeleteDone = False
        Dim validate As Boolean = UserRights.IsAllowed("invoice", "Delete")

        If Not validate Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ConfirmDialog Then
            ' Button2 makes No the default, so pressing Enter does not delete.
            Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to delete KoT '{0}'?{1}{2}Warning : You won't be able to undo this change.", SerialNo, Environment.NewLine, Environment.NewLine), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


            If result = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' An empty approval code skips the passcode. It is asked only for a single delete; the bulk
        ' delete asked once before its loop.
        If Not ConfirmDialog OrElse My.Forms.DashboardForm.ApprovalCode = String.Empty Then
        Else
            Dim pp As New PasscodeForm()

            If Not (pp.ShowDialog() = DialogResult.OK) Then
                Exit Sub
            End If
        End If

        ' The header and its particulars are deleted in one transaction, so a failure in either
        ' statement rolls both back.
        SqlconMobile.Open()
        Dim transaction As SqlCeTransaction = SqlconMobile.BeginTransaction()

        Using sc As SqlCeCommand = New SqlCeCommand()
            With sc
                .Transaction = transaction
                .Connection = SqlconMobile
                .CommandType = System.Data.CommandType.Text
                .CommandText = "Delete from KoTRegister WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", ID)
            End With

            Try
                sc.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "KoT Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If SqlconMobile.State = ConnectionState.Open Then
                    SqlconMobile.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "KoT Delete")
                Exit Sub
            End Try
        End Using


        Using sc As SqlCeCommand = New SqlCeCommand()
            With sc
                .Transaction = transaction
                .Connection = SqlconMobile
                .CommandType = System.Data.CommandType.Text
                ' Particulars are matched by KoTId, the same Id used for the KoTRegister row
                ' deleted above.
                .CommandText = "Delete from KoTParticulars WHERE KoTId = @Id"
                .Parameters.AddWithValue("@Id", ID)
            End With

            Try
                sc.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "KoT Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If SqlconMobile.State = ConnectionState.Open Then
                    SqlconMobile.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "KoT Delete 2")
                Exit Sub
            End Try
        End Using


        ' CommitMode.Immediate flushes the commit to the database file before the method returns.
        transaction.Commit(CommitMode.Immediate)
        lastDeleteDone = True

        If SqlconMobile.State = ConnectionState.Open Then
            SqlconMobile.Close()
        End If

        DatabaseLogging.LogEvent(String.Format("KoT '{0}' deleted successfully", SerialNo), "User", "KoT Delete")

        ' Only a single delete shows success and reloads; the bulk delete reports one count and
        ' reloads once after its loop.
        If ConfirmDialog Then
            MessageBox.Show(String.Format("KoT '{0}' Deleted Successfully!!", SerialNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ReloadRecords()
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ' Double clicks in column 0 are ignored, so ticking a row does not open it.
        If Not e.ColumnIndex = 0 Then
            If DataGridView.CurrentCell.RowIndex >= 0 Then
                If Not ContextMenuStrip1.Visible Then
                    _selectedKotNo = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(2).Value.ToString
                    DetailsMenuItem.PerformClick()
                End If
            End If
        End If
    End Sub


    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' The menu acts on the grid's current row and goes through the same confirmed delete as
        ' the Delete key.
        If DataGridView.CurrentCell.RowIndex >= 0 Then
            _selectedKotNo = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(2).Value.ToString
            DeleteTr(_selectedKotNo, DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    Private Sub KotHistoryForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the keyword box runs the same search as the button.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub KotHistoryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim flagsearch As Boolean = LoadGridWorker.IsBusy
        Dim flagsearchmobile As Boolean = SearchWorker.IsBusy

        ' When a worker is busy, the close is cancelled and closingrequest is set;
        ' LoadGridWorker's completion handler then closes the form.
        If (flagsearch Or flagsearchmobile) Then
            closingrequest = True

            If LoadGridWorker.IsBusy Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                ' Disabling the form blocks further input while it waits for the worker to finish.
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub DeleteLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLinkLabel.LinkClicked
        Dim validate As Boolean = UserRights.IsAllowed("invoice", "Delete")

        If Not validate Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected KoT(s)?{0}{0}Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", Environment.NewLine), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = DialogResult.No Then
            Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
        Else
            Dim pp As New PasscodeForm()

            If Not (pp.ShowDialog() = DialogResult.OK) Then
                Exit Sub
            End If
        End If

        ' Moving the current cell to column 1 ends any checkbox edit in column 0, so the ticked
        ' values are in the row cells before they are read.
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        Dim j As Integer = 0
        Dim mkid As String = String.Empty

        For Each row As DataGridViewRow In DataGridView.Rows
            ' Column 0 of each row is read as the tick; each ticked row is deleted without its own
            ' confirmation or passcode, since both were asked once above.
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                mkid = row.Cells(2).Value.ToString
                DeleteTr(mkid, row.Cells(5).Value.ToString, False)
                If lastDeleteDone Then j += 1
            End If
        Next

        ' j counts only the rows whose delete was committed.
        If j > 0 Then
            MessageBox.Show(j & " KoT(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ReloadRecords()
        Else
            ' j is 0 both when no row was ticked and when every ticked delete failed, and this
            ' message is shown in either case.
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub SelectLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectLinkLabel.LinkClicked
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        ' SelectUncheckall sets SelectCheckBox.Checked, which would raise this handler again and
        ' undo the toggle, so the handler is detached around the call.
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        SelectUncheckall()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
    End Sub

    Private Sub SelectUncheckall()
        Dim iRowIndex As Integer = 0

        ' Each call flips the state: the first ticks every row's SelectAll cell, the next clears
        ' them, and the checkbox is kept in step with AllSelected.
        If AllSelected = False Then
            While iRowIndex < DataGridView.RowCount
                DataGridView.Rows(iRowIndex).Cells("SelectAll").Value = True

                iRowIndex = iRowIndex + 1
            End While

            AllSelected = True
            SelectCheckBox.Checked = True
        Else
            While iRowIndex < DataGridView.RowCount
                DataGridView.Rows(iRowIndex).Cells("SelectAll").Value = False

                iRowIndex = iRowIndex + 1
            End While

            SelectCheckBox.Checked = False
            AllSelected = False
        End If
    End Sub

    Private Sub SelectCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        ' When the user clicks the checkbox, its Checked value already matches what
        ' SelectUncheckall sets, so setting it again raises no second event.
        DataGridView.CurrentCell = DataGridView.Rows(DataGridView.CurrentCell.RowIndex).Cells(1)
        DataGridView.ClearSelection()
        SelectUncheckall()
    End Sub
End Class
