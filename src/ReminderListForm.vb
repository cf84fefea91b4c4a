' Shows reminders from the ReminderRegister table of a SQL Server Compact database, filtered by a
' date range, an active or dismissed status and an optional keyword in the message. Every filter
' control ends in LoadReminders, which copies the control values into fields and starts
' BackgroundLoadWorker. DoWork builds the query, fills reminderTable and adds text columns, and
' RunWorkerCompleted binds that table to ReminderGrid. Rows can be deleted or dismissed one at a
' time from a context menu, or in bulk through a check box column, and each change runs in its own
' transaction and is logged. Handlers are detached around code that sets controls, so a
' programmatic change does not start an extra load.
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Public Class ReminderListForm
    ''' <summary>
    ''' Read once when the form is built, and each query below opens its own connection from it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim formConnection As SqlCeConnection = New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Rebuilt on each load by the worker thread. The grid, CellFormatting and the bulk actions
    ''' read it only after RunWorkerCompleted has bound it.
    ''' </summary>
    Dim reminderTable As DataTable

    ''' <summary>
    ''' Set when the user closes the form during a load, so that RunWorkerCompleted finishes the
    ''' close instead of binding data.
    ''' </summary>
    Dim closePending As Boolean = False
    ''' <summary>
    ''' Holds the Id (grid column 6) of the row last clicked or acted on from the context menu.
    ''' </summary>
    Dim selectedId As String = String.Empty
    Dim searchKeyword As String = String.Empty
    ''' <summary>
    ''' Holds "Active" or "Not Active" to pick Dismissed = 0 or Dismissed = 1. Any other value,
    ''' including Nothing, falls to Case Else and shows both.
    ''' </summary>
    Dim statusFilter As String = "All"
    ''' <summary>
    ''' Records whether ToggleSelectAll last ticked or cleared every row. Every load resets it to
    ''' False, because the rows are replaced.
    ''' </summary>
    Dim allSelected As Boolean = False
    ''' <summary>
    ''' DeleteReminder is a Sub, so it reports its outcome here. The bulk delete loop reads this
    ''' flag after each call.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False
    ''' <summary>
    ''' fromDate and toDate are date-only copies of the pickers, taken on the UI thread so that the
    ''' worker never reads controls.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date

    Private Sub ReminderListForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' If this changes the index, the period handler sets both pickers and starts the first
        ' load.
        PeriodComboBox.SelectedIndex = 3
        ' The status handler is detached while its first index is set. Otherwise it would call
        ' LoadReminders while the load started above is still running, and hit the busy message.
        RemoveHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged
        StatusFilterComboBox.SelectedIndex = 0
        AddHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged

        KeywordTextBox.Focus()
    End Sub

    Private Sub StatusFilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        LoadReminders()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it uses only the fields that LoadReminders captured. It picks
    ''' one of six queries from two choices: whether a keyword is present, and which status is
    ''' chosen. For example, "Not Active" with the keyword "rent" selects the Dismissed = 1 and
    ''' Message like query, and each query lists the newest Id first.
    ''' </summary>
    Private Sub BackgroundLoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoadWorker.DoWork
        Dim query As String = String.Empty
        If searchKeyword = String.Empty Then
            Select Case statusFilter
                Case "Active"

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate and Dismissed = 0 Order By Id Desc"

                Case "Not Active"

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate and Dismissed = 1 Order By Id Desc"

                Case Else

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate Order By Id Desc"

            End Select
        Else
            Select Case statusFilter
                Case "Active"

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate and Dismissed = 0 and Message like @SearchWord Order By Id Desc"

                Case "Not Active"

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate and Dismissed = 1 and Message like @SearchWord Order By Id Desc"

                Case Else

                    query =
                    "Select ReminderDate, Message, RepeatAfter, Repeat, Id, Dismissed from ReminderRegister where ReminderDate >= @FromDate and ReminderDate < @ToDate and Message like @SearchWord Order By Id Desc"

            End Select
        End If
        Using connection As New SqlCeConnection(connectionString)
            Using command As New SqlCeCommand(query, connection)
                With command
                    .Parameters.AddWithValue("FromDate", fromDate)
                    ' Adding one day and using a strict < makes the end date inclusive. A picker
                    ' set to the 10th gives ReminderDate < midnight of the 11th, so reminders at
                    ' any time on the 10th are kept.
                    .Parameters.AddWithValue("ToDate", toDate.AddDays(1))
                    ' Wraps the keyword so that LIKE matches it anywhere in Message; "rent"
                    ' becomes "%rent%".
                    .Parameters.AddWithValue("@SearchWord", "%" + searchKeyword + "%")
                End With
                Using adapter As New SqlCeDataAdapter(command)
                    reminderTable = New DataTable
                    adapter.Fill(reminderTable)
                End Using
            End Using
        End Using

        ' The two text columns come after the six query columns. The indexes used in this form
        ' assume grid column 0 is the selection check box and column 1 the row number, so Message
        ' is 3, Id 6, Status 8 and Repeat1 9.
        If reminderTable.Columns.Contains("Status") = False Then
            reminderTable.Columns.Add("Status", GetType(String))
            reminderTable.Columns.Add("Repeat1", GetType(String))
        End If
        Dim rowIndex As Integer = 0

        For Each row As DataRow In reminderTable.Rows
            ' Turns the bit columns into display text: Repeat becomes "YES" or "NO", and Dismissed
            ' becomes "NOT ACTIVE" or "ACTIVE". CellFormatting colours the cells by these exact
            ' strings.
            If CBool(row("Repeat")) Then
                reminderTable.Rows(rowIndex)("Repeat1") = "YES"
            Else
                reminderTable.Rows(rowIndex)("Repeat1") = "NO"
            End If

            If CBool(row("Dismissed")) Then
                reminderTable.Rows(rowIndex)("Status") = "NOT ACTIVE"
            Else
                reminderTable.Rows(rowIndex)("Status") = "ACTIVE"
            End If

            rowIndex += 1

        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork ends. A postponed close takes priority, and no binding is
    ''' done.
    ''' </summary>
    Private Sub BackgroundLoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoadWorker.RunWorkerCompleted
        If closePending Then

            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closePending = False
            Exit Sub

        End If

        LoadingImage.Visible = False

        ' With zero rows, the bulk-action links and the grid are hidden and the no-records image
        ' is shown. Otherwise the reverse applies.
        If reminderTable.Rows.Count <= 0 Then

            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DismissLink.Visible = False
            DeleteLink.Visible = False
            NoRecordsImage.Visible = True
            ReminderGrid.Visible = False

        Else
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DismissLink.Visible = True
            DeleteLink.Visible = True
            NoRecordsImage.Visible = False
            ReminderGrid.Visible = True

        End If
        ' The height is set on the template before binding, so each generated row is 35 pixels
        ' high.
        ReminderGrid.RowTemplate.Height = 35
        ReminderGrid.DataSource = reminderTable

        ' Binding can leave the first row highlighted, so the selection is cleared.
        ReminderGrid.ClearSelection()

        ' Re-attaches the handler that LoadReminders detached. Each LoadReminders call removes it
        ' once and each completed run adds it once, so keep the two paired or one click would
        ' toggle twice.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ' Hides Dismissed, Id and Repeat, in that order of index. Status and Repeat1 show their
        ' meaning as text, and Id stays readable from cell 6.
        ReminderGrid.Columns(7).Visible = False
        ReminderGrid.Columns(6).Visible = False
        ReminderGrid.Columns(5).Visible = False

    End Sub

    ''' <summary>
    ''' The only path that refreshes the grid. A request made while a load is running is refused
    ''' with a message rather than queued.
    ''' </summary>
    Private Sub LoadReminders()
        If BackgroundLoadWorker.IsBusy <> True Then

            fromDate = FromDatePicker.Value.Date
            toDate = ToDatePicker.Value.Date
            statusFilter = StatusFilterComboBox.SelectedItem

            ' A keyword of only spaces counts as no keyword, so the query without LIKE is used.
            If Trim(KeywordTextBox.Text) = "" Then
                searchKeyword = String.Empty
            Else
                searchKeyword = Trim(KeywordTextBox.Text)
            End If

            ' Detached before unchecking, so that clearing the box does not run ToggleSelectAll on
            ' rows that are about to be replaced.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            allSelected = False

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid stays hidden until RunWorkerCompleted decides what to show.
            ReminderGrid.Visible = False
            BackgroundLoadWorker.RunWorkerAsync()


        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based row number into column 1 as each row paints. The third displayed row (index
    ''' 2) shows 3. The number follows display order, not Id. The value is written only when it
    ''' differs, so repeated paints leave the cell alone.
    ''' </summary>
    Private Sub ReminderGrid_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles ReminderGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(ReminderGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(ReminderGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ReminderGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A close requested during a load is cancelled and the form is disabled. RunWorkerCompleted
    ''' then re-enables the form and closes it once the worker has ended.
    ''' </summary>
    Private Sub ReminderListForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundLoadWorker.IsBusy = True Then
            closePending = True

            If BackgroundLoadWorker.IsBusy Then
                If BackgroundLoadWorker.WorkerSupportsCancellation Then BackgroundLoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub ReminderListForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through Close, so the deferral in FormClosing still applies.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        End If
    End Sub

    Private Sub ReminderListForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        reminderTable = Nothing
    End Sub

    Private Sub ReminderGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ReminderGrid.CellClick
        If e.RowIndex >= 0 Then

            ' MousePosition is in screen coordinates. Subtracting the form's location gives a
            ' point relative to the form, which is what Show(Me, point) expects.
            Dim menuX As Integer = MousePosition.X - Me.Location.X - 5
            Dim menuY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim menuLocation As New Point(menuX, menuY)

            ' Clicks in column 0 only tick the check box and open no menu.
            If Not e.ColumnIndex = 0 Then
                RowContextMenu.Show(Me, menuLocation)
            End If

            ' Recorded on every row click, including clicks in column 0.
            selectedId = ReminderGrid.Rows(e.RowIndex).Cells(6).Value.ToString

        End If
    End Sub

    ''' <summary>
    ''' With askConfirmation True (single delete), it asks yes/no, may ask for the passcode, shows
    ''' success and reloads. With False (bulk delete), it does none of these and leaves the reload
    ''' to the caller. It always logs a success.
    ''' </summary>
    Private Sub DeleteReminder(ByVal reminderId As String, ByVal reminderMessage As String, ByVal askConfirmation As Boolean)
        ' Reset first, so a declined, cancelled or failed call leaves False for the bulk loop.
        lastDeleteDone = False

        If askConfirmation Then
            Dim confirmResult As DialogResult = MessageBox.Show(String.Format("Are you sure to delete '{0}' reminder?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", reminderMessage), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' Button2 (No) is the default, so pressing Enter declines the delete.
            If confirmResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Only a single delete asks for the passcode here. A bulk delete asked once before its
        ' loop and passes askConfirmation False.
        If askConfirmation AndAlso My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm
            If passcodeDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If

        Dim deleteQuery As String = String.Empty
        deleteQuery += "DELETE FROM ReminderRegister WHERE Id = @Id"

        Using connection As New SqlCeConnection(connectionString) : connection.Open()

            Dim SerialExcTransaction As SqlCeTransaction
            ' The delete runs in a transaction so that a failure can be rolled back before
            ' anything is kept.
            SerialExcTransaction = connection.BeginTransaction

            Using command As New SqlCeCommand

                With command
                    .Transaction = SerialExcTransaction : .Connection = connection : .CommandType = CommandType.Text : .CommandText = deleteQuery

                    .Parameters.AddWithValue("@Id", reminderId)

                    Try

                        .ExecuteNonQuery()
                        ' CommitMode.Immediate flushes the change to the database file at commit
                        ' time.
                        SerialExcTransaction.Commit(CommitMode.Immediate)
                        ' Set only after the commit has succeeded.
                        lastDeleteDone = True

                        connection.Close() : SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()

                        If askConfirmation Then
                            MessageBox.Show(String.Format("'{0}' Reminder Deleted Successfully!!", reminderMessage), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Reloads only for a single delete. The bulk loop reloads once after
                            ' all rows are done.
                            LoadReminders()
                        End If

                        DatabaseLogging.LogEvent(String.Format("'{0}' reminder deleted successfully", reminderMessage), "User", "Reminder Delete")

                    Catch ex As Exception

                        'Roll back
                        Try : SerialExcTransaction.Rollback()
                            SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()

                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Reminder Delete RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                        End Try


                        ' Reached after a successful rollback. It closes and disposes the
                        ' resources, tells the user, then logs the first 250 characters of the
                        ' original error.
                        If connection.State = ConnectionState.Open Then : connection.Close()
                        End If

                        SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reminder Delete")

                    End Try

                End With
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Needs the "Delete" right. It acts on the row of the current cell, taking the Id from column
    ''' 6 and the message from column 3.
    ''' </summary>
    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click
        If UserRights.IsAllowed("reminder_management_right", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        End If

        If ReminderGrid.CurrentCell.RowIndex >= 0 Then
            selectedId = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(6).Value.ToString

            DeleteReminder(selectedId, ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(3).Value.ToString, True)

        End If
    End Sub

    ''' <summary>
    ''' Dismissing needs the "Update" right, not "Delete".
    ''' </summary>
    Private Sub DismissMenuItem_Click(sender As Object, e As EventArgs) Handles DismissMenuItem.Click
        If UserRights.IsAllowed("reminder_management_right", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage,
            "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        End If
        If ReminderGrid.CurrentCell.RowIndex >= 0 Then
            selectedId = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(6).Value.ToString
            DismissReminder(selectedId, ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(3).Value.ToString, True)

        End If
    End Sub

    ''' <summary>
    ''' Marks a reminder as dismissed instead of removing it. It follows the same transaction,
    ''' success and rollback pattern as DeleteReminder, but asks for no passcode and sets no result
    ''' flag.
    ''' </summary>
    Private Sub DismissReminder(ByVal reminderId As String, ByVal reminderMessage As String, ByVal askConfirmation As Boolean)

        If askConfirmation Then
            Dim confirmResult As DialogResult = MessageBox.Show(String.Format("Are you sure to dismiss '{0}' reminder?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", reminderMessage), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If confirmResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim updateQuery As String = "UPDATE ReminderRegister SET Dismissed = @Dismissed WHERE Id = @Id"

        Using connection As New SqlCeConnection(connectionString) : connection.Open()

            Dim SerialExcTransaction As SqlCeTransaction
            SerialExcTransaction = connection.BeginTransaction

            Using command As New SqlCeCommand

                With command
                    .Transaction = SerialExcTransaction : .Connection = connection : .CommandType = CommandType.Text : .CommandText = updateQuery

                    With .Parameters
                        ' True is stored as 1, which the "Not Active" query selects with Dismissed
                        ' = 1.
                        .AddWithValue("@Dismissed", True)
                        .AddWithValue("@Id", reminderId)
                    End With

                    Try

                        .ExecuteNonQuery()
                        SerialExcTransaction.Commit(CommitMode.Immediate) : connection.Close() : SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()

                        If askConfirmation Then
                            MessageBox.Show(String.Format("'{0}' Reminder Dismissed Successfully!!", reminderMessage), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            LoadReminders()
                        End If

                        DatabaseLogging.LogEvent(String.Format("'{0}' reminder dismissed successfully", reminderMessage), "User", "Reminder Dismissed")

                    Catch ex As Exception

                        'Roll back
                        Try
                            SerialExcTransaction.Rollback() : SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()

                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Reminder Dismissed RB")

                            MessageBox.Show("Something Wrong Happened!! Try Again",
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                        End Try

                        If connection.State = ConnectionState.Open Then : connection.Close()
                        End If

                        SerialExcTransaction.Dispose() : .Dispose() : connection.Dispose()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reminder Dismissed")

                    End Try

                End With
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' The picker handlers are detached so that setting both dates does not switch the combo to
    ''' index 9 and start two extra loads. Exactly one load runs at the end. Picker values may
    ''' include the current time, but LoadReminders keeps only the date part.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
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
                ' (DayOfWeek + 6) Mod 7 counts the days back to Monday. On Wednesday (3), 9 Mod 7
                ' = 2 days back; on Sunday (0), it is 6 days back.
                FromDatePicker.Value = Now.AddDays(-((DateTime.Now.DayOfWeek + 6) Mod 7))
                ToDatePicker.Value = Now

            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now

            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            Case "This month"
                ' ParseExact needs a two-digit month for "MM", so months 1 to 9 get a leading
                ' zero. Month 3 becomes "03/01/" followed by the year.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now

            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now

            Case "Last month"
                ' In January, the previous month is December of the previous year. Other months
                ' are padded the same way as "This month".
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))

                Else

                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))

                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))

                    End If
                End If
                ' Going back Day + 1 days from today always lands in the previous month. On day
                ' 15, going back 16 days passes the first of the month.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))

            Case "This year"

                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now

        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        ' Without a matching case, the pickers keep their values and the load uses them.
        LoadReminders()
    End Sub

    Private Sub KeywordTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The placeholder shows only for truly empty text; spaces hide it.
        If KeywordTextBox.Text = "" Then
            KeywordPlaceholder.Visible = True
        Else
            KeywordPlaceholder.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change sets the period combo to index 9 with its handler detached, so that the
    ''' period handler does not overwrite the picked dates. The same code is used for the From
    ''' picker.
    ''' </summary>
    Private Sub ToDatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        LoadReminders()
    End Sub

    Private Sub FromDatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        LoadReminders()
    End Sub

    Private Sub KeywordPlaceholder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KeywordPlaceholder.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Typing a keyword does not reload; the keyword takes effect on this click or on any other
    ''' reload.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click
        LoadReminders()
    End Sub

    ''' <summary>
    ''' Needs the "Delete" right. The confirmation and passcode are asked once, then each ticked row
    ''' is deleted through DeleteReminder with askConfirmation False.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(ByVal sender As Object,
ByVal e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("reminder_management_right",
"Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        End If

        Dim confirmResult As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected reminder(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If confirmResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim passcodeDialog As New PasscodeForm
            If passcodeDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If

        ' Moving the current cell ends any check box edit in progress, so the last tick is
        ' committed to Cells(0) before the loop reads it.
        ReminderGrid.CurrentCell = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(1)
        ReminderGrid.ClearSelection()
        Dim processedCount As Integer = 0
        Dim reminderId As String = String.Empty

        For Each gridRow As DataGridViewRow In ReminderGrid.Rows

            ' Convert.ToBoolean turns a null cell into False, so rows never ticked are skipped.
            If Convert.ToBoolean(gridRow.Cells(0).Value) Then
                reminderId = gridRow.Cells(6).Value.ToString
                DeleteReminder(reminderId, gridRow.Cells(3).Value.ToString, False)
                ' Counts only the rows whose delete was committed.
                If lastDeleteDone Then processedCount += 1

            End If
        Next

        ' When the count is zero, the prompt asks the user to select rows.
        If processedCount > 0 Then
            MessageBox.Show(processedCount & " reminder(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LoadReminders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.",
                            "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Needs the "Update" right, with one confirmation and no passcode step.
    ''' </summary>
    Private Sub DismissLink_LinkClicked(ByVal sender As Object,
ByVal e As LinkLabelLinkClickedEventArgs) Handles DismissLink.LinkClicked
        If UserRights.IsAllowed("reminder_management_right", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        End If
        Dim confirmResult As DialogResult = MessageBox.Show(String.Format("Are you sure to dismiss selected reminder(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If confirmResult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ReminderGrid.CurrentCell = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(1)
        ReminderGrid.ClearSelection()

        Dim processedCount As Integer = 0
        Dim reminderId As String = String.Empty
        For Each gridRow As DataGridViewRow In ReminderGrid.Rows
            If Convert.ToBoolean(gridRow.Cells(0).Value) Then
                reminderId = gridRow.Cells(6).Value.ToString
                DismissReminder(reminderId, gridRow.Cells(3).Value.ToString, False)
                ' Counts each ticked row passed to DismissReminder.
                processedCount += 1
            End If
        Next

        If processedCount > 0 Then
            MessageBox.Show(processedCount & " reminder(s) dismissed successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

            LoadReminders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.",
        "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The check box handler is detached because ToggleSelectAll sets the box itself. With the
    ''' handler attached, that change would toggle the rows back at once.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(ByVal sender As Object,
ByVal e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        ReminderGrid.CurrentCell = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(1)
        ReminderGrid.ClearSelection()

        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ToggleSelectAll()

        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Flips between ticking and clearing every row, using the "SelectAll" cell (column 0). The
    ''' check box and allSelected are kept equal to the rows' state.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim rowIndex As Integer = 0
        If allSelected = False Then
            While rowIndex < ReminderGrid.RowCount
                ReminderGrid.Rows(rowIndex).Cells("SelectAll").Value = True

                rowIndex = rowIndex + 1
            End While
            allSelected = True
            SelectAllCheckBox.Checked = True
        Else
            While rowIndex < ReminderGrid.RowCount
                ReminderGrid.Rows(rowIndex).Cells("SelectAll").Value = False
                rowIndex = rowIndex + 1
            End While
            SelectAllCheckBox.Checked = False
            allSelected = False
        End If
    End Sub

    ''' <summary>
    ''' When the user clicks the box, ToggleSelectAll sets Checked to the value it already has.
    ''' CheckedChanged therefore does not fire again.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ReminderGrid.CurrentCell = ReminderGrid.Rows(ReminderGrid.CurrentCell.RowIndex).Cells(1)
        ReminderGrid.ClearSelection()

        ToggleSelectAll()
    End Sub

    Private Sub ReminderGrid_CellFormatting(
 ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles ReminderGrid.CellFormatting

        ' The bound grid row index matches the index into DefaultView. Rows outside the table are
        ' skipped.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= reminderTable.Rows.Count - 1 Then
            Dim rowView As DataRowView = reminderTable.DefaultView(e.RowIndex)

            Select Case rowView("Status").ToString
                Case "ACTIVE"
                    ' Green for "ACTIVE" and red for "NOT ACTIVE" in the Status column (8).
                    ' Repeat1 (9) turns orange-red only for "YES".
                    ReminderGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Green

                Case "NOT ACTIVE"
                    ReminderGrid.Rows(e.RowIndex).Cells(8).Style.ForeColor = Color.Red

            End Select

            If rowView("Repeat1").ToString = "YES" Then
                ReminderGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs the "Add" right. It reloads after the modal dialog closes, whatever the dialog's
    ''' result.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        If UserRights.IsAllowed("reminder_management_right", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage,
"User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        End If

        Dim reminderDialog As New ReminderForm
        reminderDialog.ShowDialog()

        LoadReminders()

    End Sub

End Class
