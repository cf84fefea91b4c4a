' Lets a user search table reservations by date range and keyword, view them in a grid, open one
' for details and soft-delete one or several. A period preset or a date picker change calls
' ReloadReservations, which copies the filter values into fields and starts SearchWorker. DoWork
' queries into dtExcel off the UI thread, and RunWorkerCompleted binds the result to the grid. Row
' actions store the row's Id in SelectedId before opening the reservation form or calling
' deleteRes. Some handlers are detached while their controls are changed in code, so one user
' action causes only one reload or one toggle.
Imports System.Data.SqlServerCe

Public Class ReservationSearchForm
    ''' <summary>
    ''' Connection string for the connections that the search and the delete each open and dispose.
    ''' </summary>
    Dim constr As String = BillingData.GetConnectionString()
    Private con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Filled by SearchWorker_DoWork on the worker thread and read on the UI thread after
    ''' completion for binding and for status colouring in CellFormatting.
    ''' </summary>
    Dim dtExcel As DataTable
    ''' <summary>
    ''' Id (grid column 9) of the row last clicked, opened or deleted; AddButton clears it before
    ''' opening the reservation form.
    ''' </summary>
    Public SelectedId As String = String.Empty
    Public LastStatusText As String = String.Empty
    ''' <summary>
    ''' Set when a close is postponed because a worker is busy; SearchWorker_RunWorkerCompleted then
    ''' finishes the close.
    ''' </summary>
    Private isclose As Boolean = False
    ''' <summary>
    ''' Trimmed keyword copied from the text box by ReloadReservations, because DoWork must not read
    ''' controls from the worker thread.
    ''' </summary>
    Dim searchkeyword As String = String.Empty
    Dim xleft As String = String.Empty
    ''' <summary>
    ''' Date-only copies of the picker values, taken for the same thread reason as searchkeyword.
    ''' </summary>
    Dim fromdate, todate As Date
    ''' <summary>
    ''' Only Load reads this for the form's own colours, so it must be set before the form is shown;
    ''' it is also passed on to frmtablereservation.
    ''' </summary>
    Friend _darkTheme As Boolean = False
    ''' <summary>
    ''' Tracks whether every row is ticked; SelectAllChecked flips it, and it must stay in step with
    ''' SelectAllCheckBox.Checked.
    ''' </summary>
    Dim isselectall As Boolean = False
    ''' <summary>
    ''' Result of the most recent deleteRes call; DeleteLink counts the successful bulk deletes from
    ''' it.
    ''' </summary>
    Private lastDeleteDone As Boolean = False

#Region "Form Related Events"

    Private Sub ReservationSearchForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        MessagePanel.Visible = False
        ' Setting this index raises PeriodComboBox_SelectedIndexChanged, which fills both date
        ' pickers and starts the first search.
        PeriodComboBox.SelectedIndex = 3

        If (_darkTheme = True) Then
            SearchButton.BackColor = Color.FromArgb(8, 53, 81)
            AddButton.BackColor = Color.FromArgb(8, 53, 81)
            Me.BackColor = Color.DarkGray
            ReservationGrid.BackgroundColor = Color.DarkGray
            ReservationGrid.DefaultCellStyle.BackColor = Color.Silver
            ReservationGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(8, 53, 81)
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim sql As String = String.Empty

        ' With no keyword the query filters only on the dates; otherwise ClientName, ContactNo and
        ' SpecialNotes are also matched. Rows flagged Deleted are always excluded, and the newest
        ' booking comes first.
        If (searchkeyword = String.Empty) Then
            sql = "Select ClientName, ContactNo, BookingDate, BookingTime, PAX, SpecialNotes, Status, Id from TableReservation " &
                "where Deleted = 0 and BookingDate >= @FromDate and BookingDate <= @ToDate " &
                "Order By BookingDate Desc, Id Desc"
        Else
            sql = "Select ClientName, ContactNo, BookingDate, BookingTime, PAX, SpecialNotes, Status, Id from TableReservation " &
                "where Deleted = 0 and BookingDate >= @FromDate and BookingDate <= @ToDate and ("
            sql &= "ClientName like @SearchWord or ContactNo like @SearchWord or SpecialNotes like @SearchWord) " &
                "Order By BookingDate Desc, Id Desc"
        End If

        Using conn As New SqlCeConnection(constr)
            Using cmd As New SqlCeCommand(sql, conn)
                With cmd
                    .Parameters.AddWithValue("FromDate", fromdate)
                    .Parameters.AddWithValue("ToDate", todate)
                    ' Added in both cases. Wrapping the keyword in % makes LIKE match it anywhere
                    ' in the text: "ram" finds "Ramesh" and "Vikram".
                    .Parameters.AddWithValue("@SearchWord", "%" & searchkeyword & "%")
                End With

                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table replaces the old one on each run, so the grid's previous source
                    ' is left as it was until completion rebinds.
                    dtExcel = New DataTable
                    da.Fill(dtExcel)
                End Using
            End Using
        End Using
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' The close that FormClosing cancelled while the search ran is carried out here. The form
        ' is re-enabled first because FormClosing disabled it.
        If (isclose = True) Then
            Me.Enabled = True
            Me.Close()
            isclose = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On a query error the grid stays hidden, since ReloadReservations hid it before starting
        ' the worker.
        If (e.Error IsNot Nothing) Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ReservationGrid.RowTemplate.Height = 35
        ReservationGrid.DataSource = dtExcel
        ReservationGrid.ClearSelection()
        ' Column 9 holds the Id. It stays hidden but remains readable for the row actions.
        ReservationGrid.Columns(9).Visible = False

        ' Either the grid and the bulk-action links are shown, or the "no records" image is shown,
        ' never both.
        If (dtExcel.Rows.Count > 0) Then
            NoRecordsImage.Visible = False
            ReservationGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
            Exit Sub
        End If
        NoRecordsImage.Visible = True
        ReservationGrid.Visible = False
        SelectAllCheckBox.Visible = False
        SelectAllLink.Visible = False
        DeleteLink.Visible = False
    End Sub

    Public Sub ReloadReservations()
        ' Only one search may run at a time; a second request while busy only shows a warning.
        If (SearchWorker.IsBusy <> True) Then
            ' The handler is detached so that clearing the box does not run SelectAllChecked over
            ' the old rows; both the box and isselectall are reset together.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            isselectall = False
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            ' .Date drops the time part, so both ends of the range are compared as midnight
            ' values.
            fromdate = FromDatePicker.Value.Date
            todate = ToDatePicker.Value.Date

            If Trim(KeywordTextBox.Text) = "" Then
                searchkeyword = String.Empty
            Else
                searchkeyword = Trim(KeywordTextBox.Text)
            End If

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ReservationGrid.Visible = False
            SearchWorker.RunWorkerAsync()
            Exit Sub
        End If
        MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub ReservationGrid_RowPrePaint(sender As System.Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ReservationGrid.RowPrePaint
        If (e.RowIndex >= 0) Then
            ' Column 1 shows the 1-based row number. The value is written only when it differs, so
            ' painting a row does not keep dirtying it.
            If Not Equals(ReservationGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ReservationGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ReservationGrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReservationGrid.CellClick
        If (e.RowIndex >= 0) Then
            ' Turns the screen mouse position into a point relative to the form, used as the place
            ' to show the context menu.
            Dim xx As Integer = MousePosition.X - Me.Location.X - 5
            Dim xy As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim xlocation As New System.Drawing.Point(xx, xy)

            ' Column 0 is the tick-box column, so clicks there do not open the menu. The Id is
            ' still recorded.
            If (e.ColumnIndex <> 0) Then
                ResultContextMenu.Show(Me, xlocation)
            End If

            SelectedId = ReservationGrid.Rows(e.RowIndex).Cells(9).Value.ToString()
        End If
    End Sub

    Private Sub AddButton_Click(sender As System.Object, e As System.EventArgs) Handles AddButton.Click
        If Not UserRights.IsAllowed("invoice", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Opens the reservation form only when it is not already showing, and with an empty
        ' SelectedId, so no earlier row's Id stays stored.
        If Not frmtablereservation.Visible Then
            frmtablereservation._isDarkMode = _darkTheme
            DashboardForm.CallerForm = "Reservation Search"
            SelectedId = String.Empty
            frmtablereservation.Show(Me)
            Exit Sub
        End If
    End Sub

    Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        ReloadReservations()
    End Sub

    ''' <summary>
    ''' Shows a green notice that MessageTimer_Tick hides again after the timer's interval.
    ''' </summary>
    Public Sub ShowMessage(xmsg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = xmsg
        MessageTimer.Enabled = True
    End Sub

    Private Sub ReservationSearchForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' These form-level keys arrive here while a child control has focus only if the form's
        ' KeyPreview is enabled.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        If e.KeyCode = Keys.PageDown Then
            ReservationGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub ReservationSearchForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While a worker runs, the form is left undisposed; FormClosing has already cancelled this
        ' close.
        If (SearchWorker.IsBusy Or LoadGridWorker.IsBusy) Then Exit Sub
        dtExcel = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub DetailsMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DetailsMenuItem.Click
        If Not frmtablereservation.Visible Then
            frmtablereservation._isDarkMode = _darkTheme
            DashboardForm.CallerForm = "Reservation Search"
            frmtablereservation.Show(Me)
            Exit Sub
        End If
    End Sub

    Private Sub ReservationGrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ReservationGrid.KeyDown
        ' Enter opens the current row's details. Delete removes the current row with its own
        ' confirmation and passcode step (notified = True).
        If e.KeyCode = Keys.Enter AndAlso ReservationGrid.CurrentCell.RowIndex >= 0 Then
            If Not frmtablereservation.Visible Then
                frmtablereservation._isDarkMode = _darkTheme
                SelectedId = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
                DashboardForm.CallerForm = "Reservation Search"
                frmtablereservation.Show(Me)
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.Delete AndAlso ReservationGrid.CurrentCell.RowIndex >= 0 Then
            SelectedId = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
            deleteRes(SelectedId, ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString(), True)
        End If
    End Sub

    Private Sub ReservationSearchForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Routes Enter through the Search button, so it takes the same ReloadReservations
            ' path.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub ReservationSearchForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during a search is put off: the close is cancelled and the form disabled, and
        ' SearchWorker_RunWorkerCompleted closes it once the query ends because isclose is set.
        If (SearchWorker.IsBusy Or LoadGridWorker.IsBusy) Then
            isclose = True
            If (SearchWorker.IsBusy) Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If

            If (LoadGridWorker.IsBusy) Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MessageTimer_Tick(sender As System.Object, e As System.EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub PeriodComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' Both picker handlers are detached while the presets write the dates; otherwise each
        ' write would switch the combo to index 9 and start its own reload, and the second one
        ' would hit the busy warning. A single reload runs at the end instead.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now()
                ToDatePicker.Value = Now()
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now(), -1)
            Case "This week"
                ' DayOfWeek counts Sunday as 0, so (d + 6) Mod 7 gives the days since Monday:
                ' Wednesday (3) gives 9 Mod 7 = 2 days back, and Sunday (0) gives 6.
                FromDatePicker.Value = Now().AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now()
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -7)
                ToDatePicker.Value = Now()
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -14)
                ToDatePicker.Value = Now()
            Case "This month"
                ' The "MM" pattern needs two digits, so single-digit months are zero-padded: month
                ' 3 becomes "03/01/" & year.
                If (Now.Month < 10) Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now()
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now(), -30)
                ToDatePicker.Value = Now()
            Case "Last month"
                ' In January the previous month is December of the previous year; otherwise month
                ' - 1 is padded as in "This month".
                If ((Now.Month) - 1 = 0) Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If ((Now.Month) - 1 < 10) Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days always lands on the second-to-last day of the previous
                ' month (day 15 goes back 16 days), so the date passed in is always in last month.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now().Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now()
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        ReloadReservations()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles KeywordTextBox.TextChanged
        ' The placeholder label shows only while the box is empty.
        If KeywordTextBox.Text = "" Then
            KeywordPlaceholderLabel.Visible = True
        Else
            KeywordPlaceholderLabel.Visible = False
        End If
    End Sub

    Private Sub ToDatePicker_ValueChanged(sender As Object, e As System.EventArgs) Handles ToDatePicker.ValueChanged
        ' The combo change is made with its handler detached so the preset logic does not
        ' overwrite the dates the user just picked.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadReservations()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As System.EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        ReloadReservations()
    End Sub

    Private Sub KeywordPlaceholderLabel_Click(sender As System.Object, e As System.EventArgs) Handles KeywordPlaceholderLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub DeleteLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If Not UserRights.IsAllowed("invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' One confirmation covers the whole batch; deleteRes is then called with notified = False
        ' so it asks nothing per row.
        If MessageBox.Show(String.Format("Are you sure to delete selected table reservation(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A passcode is asked for only when DashboardForm.ApprovalCode is non-empty.
        If (DashboardForm.ApprovalCode <> String.Empty) Then
            If New PasscodeForm().ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' Moving the current cell off the tick-box column commits a pending tick edit, so
        ' row.Cells(0).Value holds the latest state before it is read.
        ReservationGrid.CurrentCell = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(1)
        ReservationGrid.ClearSelection()
        Dim dltcnt As Integer = 0
        Dim id As String = String.Empty

        For Each row As DataGridViewRow In ReservationGrid.Rows
            ' Only ticked rows are deleted. The count includes only rows whose deleteRes set
            ' lastDeleteDone, so rows refused by the rights check or failed by the database are
            ' not counted.
            If (Convert.ToBoolean(row.Cells(0).Value)) Then
                id = row.Cells(9).Value.ToString
                deleteRes(id, row.Cells(2).Value.ToString, False)
                If lastDeleteDone Then dltcnt += 1
            End If
        Next

        ' One reload follows the batch, because the bulk path of deleteRes never reloads. No
        ' successful delete gives the "select records" warning.
        If dltcnt > 0 Then
            MessageBox.Show(dltcnt & " table reservation(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadReservations()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub SelectAllLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ReservationGrid.CurrentCell = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(1)
        ReservationGrid.ClearSelection()
        ' Detached so that setting SelectAllCheckBox.Checked inside SelectAllChecked does not call
        ' it a second time and undo the toggle.
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectAllChecked()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    Private Sub SelectAllChecked()
        Dim i As Integer = 0

        ' Toggles based on isselectall, not on the box. Ticking every row, or clearing every row,
        ' then sets the box to match.
        If isselectall = False Then
            While (i < Me.ReservationGrid.RowCount)
                Me.ReservationGrid.Rows(i).Cells("SelectAll").Value = True
                i += 1
            End While
            isselectall = True
            SelectAllCheckBox.Checked = True
        Else
            While (i < Me.ReservationGrid.RowCount)
                Me.ReservationGrid.Rows(i).Cells("SelectAll").Value = False
                i += 1
            End While
            SelectAllCheckBox.Checked = False
            isselectall = False
        End If
    End Sub

    ''' <summary>
    ''' This handler stays attached when the user clicks the box. SelectAllChecked then sets Checked
    ''' to the value it already has, which raises no further event, as long as isselectall matched
    ''' the box before the click.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ReservationGrid.CurrentCell = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(1)
        ReservationGrid.ClearSelection()
        SelectAllChecked()
    End Sub

    Private Sub deleteRes(id As String, name As String, notified As Boolean)
        ' Reset first, so that every early exit below reports a failure to the bulk caller.
        lastDeleteDone = False
        If Not UserRights.IsAllowed("invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Bulk deletes were already confirmed by the caller, so the per-row question and
        ' passcode are skipped. The rights check still runs.
        If Not notified Then GoTo startdelete
        If MessageBox.Show(String.Format("Are you sure to delete selected table reservation of '{0}' ?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", name), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

startdelete:
        If notified AndAlso (DashboardForm.ApprovalCode <> String.Empty) Then
            If New PasscodeForm().ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim sql As String = String.Empty
        ' A soft delete: the row is only flagged Deleted, and the search's "Deleted = 0" filter
        ' hides it afterwards.
        sql &= "UPDATE TableReservation SET Deleted = @Deleted, " &
                "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn " &
                "WHERE Id = @Id"

        Using conn As New SqlCeConnection(constr)
            conn.Open()
            Dim Tran As SqlCeTransaction = conn.BeginTransaction
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = Tran
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    With cmd.Parameters
                        .AddWithValue("@Id", id)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' The timestamp is bound as a DateTime parameter, not formatted into the
                        ' text.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                    End With
                    Try
                        .ExecuteNonQuery()
                        Tran.Commit(CommitMode.Immediate)
                        ' Set only after the commit succeeds.
                        lastDeleteDone = True
                        conn.Close()
                        Tran.Dispose()
                        cmd.Dispose()
                        conn.Dispose()

                        DatabaseLogging.LogEvent(String.Format("Table reservation id :'{0}' deleted successfully", id), "User", "Reservation Delete")
                        ' Only the single-row path shows a message and reloads; the bulk caller
                        ' does both once for the whole batch.
                        If notified Then
                            MessageBox.Show(String.Format("Table Reservation For '{0}' Deleted Successfully!!", name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ReloadReservations()
                        End If
                    Catch ex As Exception
                        ' Rolls the update back. If the rollback itself throws, that error is
                        ' logged and the method returns without the outer message.
                        Try
                            Tran.Rollback()
                            Tran.Dispose()
                            cmd.Dispose()
                            conn.Dispose()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Reservation Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                        Tran.Dispose()
                        cmd.Dispose()
                        conn.Dispose()

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reservation Delete")
                    End Try
                End With
            End Using
        End Using
    End Sub

    Private Sub ReservationGrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReservationGrid.CellDoubleClick
        ' Double-clicks on the tick-box column do not open details.
        If (e.ColumnIndex <> 0) Then
            If ReservationGrid.CurrentCell.RowIndex >= 0 Then
                If Not frmtablereservation.Visible Then
                    frmtablereservation._isDarkMode = _darkTheme
                    SelectedId = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
                    DashboardForm.CallerForm = "Reservation Search"
                    frmtablereservation.Show(Me)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        ' The context-menu delete acts on the current row with per-row confirmation, like the
        ' Delete key.
        If ReservationGrid.CurrentCell.RowIndex >= 0 Then
            SelectedId = ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(9).Value.ToString()
            deleteRes(SelectedId, ReservationGrid.Rows(ReservationGrid.CurrentCell.RowIndex).Cells(2).Value.ToString(), True)
        End If
    End Sub

    Private Sub ReservationGrid_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ReservationGrid.CellFormatting
        ' The bounds check skips rows that have no matching row in dtExcel. The grid row index is
        ' used as an index into DefaultView, whose order the grid, bound to this table, follows.
        If (e.RowIndex >= 0 AndAlso e.RowIndex <= dtExcel.Rows.Count - 1) Then
            ' Colours the status cell (column 8) by value; any other status leaves the cell's
            ' colour as it was.
            Select Case dtExcel.DefaultView(e.RowIndex)("Status").ToString
                Case "PENDING"
                    ReservationGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Red
                Case "ARRIVED"
                    ReservationGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Green
                Case "CANCELLED"
                    ReservationGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.OrangeRed
                Case Else
                    Exit Sub
            End Select
        End If
    End Sub
#End Region
End Class
