' Lists discount schemes from a SQL Server CE database, filtered by scheme type or by
' active/expired state and by a keyword, and lets the user open, delete or export them.
' apply_filters copies the filter and keyword into fields, hides the grid and starts LoadWorker;
' DoWork builds and runs the query into tblsearch and recomputes each row's status, and
' RunWorkerCompleted binds the table, sets visibility and writes the counts. A single delete
' removes a scheme and its mapped items in one transaction; the bulk delete calls the same routine
' once per ticked row and reloads once at the end. Closing while a load is running is put off
' until the load completes.
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class DiscountSchemeSearchForm
    ''' <summary>
    ''' connstring is used both by the worker's own short-lived connection and by connection1, which
    ''' only Delete uses, opening it for each delete.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim connection1 As New SqlCeConnection(connstring)

    ''' <summary>
    ''' Set from the grid's column 8 (the Id) on click, double-click, Enter and Delete, and handed
    ''' to the details form through DashboardForm.DocumentNumber; AddButton clears it before opening
    ''' the same form.
    ''' </summary>
    Public _selectedId As String = String.Empty
    Public _selectedCode As String = String.Empty

    'For Search
    Dim search_word As String = String.Empty
    ''' <summary>
    ''' Holds the combo box's selected item text. DoWork and the post-fill filter compare it with
    ''' fixed strings, and any text that matches none of them gets the unfiltered query.
    ''' </summary>
    Dim SchemeFilter As String = String.Empty
    ''' <summary>
    ''' Replaced with a new table on every load by the worker thread, then read on the UI thread by
    ''' the grid handlers, the counts and the export.
    ''' </summary>
    Dim tblsearch As DataTable

    ''' <summary>
    ''' Set by FormClosing when the user closes during a load; RunWorkerCompleted checks it and
    ''' closes the form instead of binding results.
    ''' </summary>
    Dim close_form As Boolean = False
    Dim from_date As Date
    Dim to_date As Date

    ''' <summary>
    ''' Set in the Shown handler when exporting is not allowed; while it is True, ExcelButton does
    ''' nothing.
    ''' </summary>
    Dim app_lock As Boolean = False

    ''' <summary>
    ''' Records whether the last check_all call ticked every row, so the next call unticks them all;
    ''' apply_filters resets it to False after each reload.
    ''' </summary>
    Dim check_box_clicked As Boolean = False
    ''' <summary>
    ''' Delete sets this to False on entry and to True only after the commit, so the bulk delete can
    ''' count the deletes that actually succeeded.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub DiscountSchemeSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("discount_schemes_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        MessagePanel.Visible = False
        ' Setting SelectedIndex would otherwise raise the handler and start a load; apply_filters
        ' below would then find the worker busy and show the busy warning.
        RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
        FilterComboBox.SelectedIndex = 0
        AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged

        apply_filters()

    End Sub

    Private Sub LoadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim i As Integer
        Dim query As String = String.Empty

        ' An empty keyword uses a complete query. Otherwise each branch leaves an open parenthesis
        ' that the keyword clause appended after the Select closes.
        If search_word = String.Empty Then
            '------------------------------------Search ---------------------------------------------
            Select Case SchemeFilter
                Case "Buy X Get X Free"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Buy X Get X Free' Order By TranDate Desc, Id Desc"

                Case "Amount"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Amount' Order By TranDate Desc, Id Desc"

                Case "Percent"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Percent' Order By TranDate Desc, Id Desc"

                Case "Expired"

                    ' Expired and Active compare EndDate with today's date at midnight. The status
                    ' pass after the fill compares with the current time, and the Select below
                    ' drops rows whose status disagrees with the filter.
                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and EndDate <= @TodayDate Order By TranDate Desc, Id Desc"

                Case "Active"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and EndDate > @TodayDate Order By TranDate Desc, Id Desc"

                Case Else

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 Order By TranDate Desc, Id Desc"
            End Select
        Else
            '------------------------------------Search ---------------------------------------------
            Select Case SchemeFilter
                Case "Buy X Get X Free"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Buy X Get X Free' and ("

                Case "Amount"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Amount' and ("

                Case "Percent"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and SchemeType = 'Percent' and ("

                Case "Expired"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and EndDate <= @TodayDate and ("

                Case "Active"

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and EndDate > @TodayDate and ("

                Case Else

                    query = "SELECT Status, StartDate, EndDate, SchemeType, SchemeName, TranDate, Id from DiscountSchemes WHERE Deleted = 0 and ("
            End Select
            ' The keyword is matched as a substring of the type, name or remarks; one parameter
            ' serves all three LIKE tests.
            query = query & "SchemeType like @SearchWord or SchemeName like @SearchWord or Remarks like @SearchWord) Order By TranDate Desc, Id Desc"
        End If

        Using cn As New SqlCeConnection(connstring)
            Using cmd As New SqlCeCommand(query, cn)
                ' Both parameters are added for every query; the queries that do not reference one
                ' of them simply leave it unused.
                cmd.Parameters.AddWithValue("TodayDate", Now.Date)
                ' Wrapping the keyword in % turns LIKE into a contains test, so "fest" matches
                ' "Summer Fest Offer". Any % or _ typed by the user keeps its wildcard meaning.
                cmd.Parameters.AddWithValue("@SearchWord", "%" & search_word & "%")
                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table is filled rather than the bound one being cleared. The grid
                    ' keeps showing its old table, hidden, until RunWorkerCompleted rebinds it.
                    tblsearch = New DataTable
                    da.Fill(tblsearch)
                End Using
            End Using
        End Using

        ' The stored Status is overwritten in memory from EndDate against the current date and
        ' time. An EndDate equal to Now counts as ACTIVE, because only a strictly earlier date is
        ' EXPIRED.
        i = 0
        For Each dw As DataRow In tblsearch.Rows

            If CDate(tblsearch.Rows(i).Item("EndDate")) < Now Then
                tblsearch.Rows(i).Item("Status") = "EXPIRED"
            Else
                tblsearch.Rows(i).Item("Status") = "ACTIVE"
            End If
            i = i + 1

        Next

        ' This refines the date split made by SQL. A scheme ending today at 18:00 passes the
        ' Active query's EndDate > today test, but at 19:00 it is marked EXPIRED above and removed
        ' here.
        Select Case SchemeFilter
            Case "Active"

                '------------------------------To filer ACTIVE AND EXPIRED status in case of Filter-------------------------
                AppUtilities.DeleteFilteredRows(tblsearch, "Status = 'EXPIRED'")
                tblsearch.AcceptChanges()

            Case "Expired"
                AppUtilities.DeleteFilteredRows(tblsearch, "Status = 'ACTIVE'")
                tblsearch.AcceptChanges()
                '--------------------------------------------------------------------------------------------------
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. On success it binds tblsearch, hides the Id column and
    ''' fills the three count labels; on error it leaves the grid hidden.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        Dim d1 As Integer

        ' close_form is set when closing was put off while a worker was busy. The form closes here
        ' instead of binding the results, enabled first, since Mono does not close a disabled form.
        If close_form = True Then
            Me.Enabled = True
            Me.Close()
            close_form = False
            Exit Sub
        End If

        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            ' apply_filters detached this handler before the load; both the error path and the
            ' success path attach it again exactly once, so it is never attached twice.
            AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LoadingImage.Visible = False
        DataGrid.RowTemplate.Height = 35

        DataGrid.DataSource = tblsearch
        DataGrid.ClearSelection()
        ' Column 8 is the Id. It stays in the grid because the click, double-click, key and delete
        ' handlers read it from there.
        DataGrid.Columns(8).Visible = False


        ' With no rows, the select-all controls and the delete link are hidden along with the
        ' grid, so bulk actions cannot run on an empty list.
        If tblsearch.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DataGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            DataGrid.Visible = True
            SelectCheckBox.Visible = True
            SelectLink.Visible = True
            DeleteLink.Visible = True
        End If

        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged

        ' The counts are taken after the post-fill filter. With the Active filter, every expired
        ' row has already been removed, so Expired shows 0 and Total equals Active.
        d1 = IIf(IsDBNull(tblsearch.Compute("Count(Id)", "Status = 'ACTIVE'")), "0", tblsearch.Compute("Count(Id)", "Status = 'ACTIVE'"))
        ActiveLabel.Text = "Active : " & d1

        d1 = IIf(IsDBNull(tblsearch.Compute("Count(Id)", "")), "0", tblsearch.Compute("Count(Id)", ""))
        TotalLabel.Text = "Total : " & d1

        d1 = IIf(IsDBNull(tblsearch.Compute("Count(Id)", "Status = 'EXPIRED'")), "0", tblsearch.Compute("Count(Id)", "Status = 'EXPIRED'"))
        ExpiredLabel.Text = "Expired : " & d1
    End Sub

    Private Sub FilterComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterComboBox.SelectedIndexChanged
        apply_filters()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' This is the single entry point for every reload: load, filter change, search button, deletes
    ''' and load_data. It copies the UI state into fields on the UI thread, because DoWork reads
    ''' only those fields. A second request while a load is running is refused with a warning rather
    ''' than queued.
    ''' </summary>
    Friend Sub apply_filters()
        If LoadWorker.IsBusy <> True Then

            SchemeFilter = FilterComboBox.SelectedItem
            ' The handler is detached so that unticking the select-all box does not run check_all.
            ' RunWorkerCompleted attaches it again.
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
            SelectCheckBox.Checked = False
            check_box_clicked = False

            ' A keyword made only of spaces is treated as empty, so no LIKE clause is added.
            If Trim(KeywordTextBox.Text) = "" Then
                search_word = String.Empty
            Else
                search_word = Trim(KeywordTextBox.Text)
            End If

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid stays hidden until RunWorkerCompleted shows either the grid or the
            ' no-records image.
            DataGrid.Visible = False

            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub DataGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Serial numbers are not part of the data. They are written at paint time from the
            ' display position, so they stay 1, 2, 3... after the grid is sorted.
            ' Set only when it differs: each set repaints the row, which paints it again.
            If Not Object.Equals(DataGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub DiscountSchemeSearchForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DataGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is the tick box, so clicking it only toggles the tick and opens no menu;
    ''' _selectedId is still set for any column.
    ''' </summary>
    Private Sub DataGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellClick
        If e.RowIndex >= 0 Then

            ' The menu position is computed relative to the form from the screen mouse position
            ' and the form's location.
            Dim pos_x As Integer = MousePosition.X - Me.Location.X - 5
            Dim pos_y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pos As Point = New Point(pos_x, pos_y)

            If e.ColumnIndex <> 0 Then
                ContextMenu.Show(Me, pos)
            End If

            '------------------------------Get Sch. ID-------------------------------
            _selectedId = DataGrid.Rows(e.RowIndex).Cells(8).Value.ToString
            '------------------------------------------------------------------------

        End If

    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        apply_filters()
    End Sub

    ''' <summary>
    ''' When a load is running, FormClosing cancels the close, so nothing is released here; the
    ''' close is retried from RunWorkerCompleted once the load ends.
    ''' </summary>
    Private Sub DiscountSchemeSearchForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If LoadWorker.IsBusy = False Then
            tblsearch = Nothing
            MyBase.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The details form reads the scheme Id set by the most recent click, because
    ''' DataGrid_CellClick updates _selectedId before the menu item can be chosen.
    ''' </summary>
    Private Sub DetailsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        ' Only one details form is open at a time. The scheme Id is passed to it through
        ' DashboardForm.DocumentNumber.
        If AddDiscountSchemeForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedId
            AddDiscountSchemeForm.Show(Me)
        End If
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click

        If UserRights.IsAllowed("discount_schemes_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If AddDiscountSchemeForm.Visible = False Then
            _selectedId = String.Empty
            AddDiscountSchemeForm.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' The status is read through DefaultView by display index, so the colour follows the row after
    ''' the grid is sorted. The bounds check keeps indexes beyond the table's rows, such as a
    ''' new-row placeholder, from being looked up.
    ''' </summary>
    Private Sub DataGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGrid.CellFormatting
        If e.RowIndex >= 0 Then
            If e.RowIndex <= tblsearch.Rows.Count - 1 Then
                Select Case tblsearch.DefaultView(e.RowIndex)("Status").ToString
                    Case "ACTIVE"
                        DataGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Green

                    Case "EXPIRED"
                        DataGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red

                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' The close is cancelled and the form disabled while the load runs. CancelAsync is only a
    ''' request and DoWork never reads it, so the query finishes and RunWorkerCompleted then
    ''' performs the close.
    ''' </summary>
    Private Sub DiscountSchemeSearchForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If LoadWorker.IsBusy = True Then
            close_form = True
            If LoadWorker.IsBusy Then
                If LoadWorker.WorkerSupportsCancellation Then LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the details of the current row; double-clicks on the tick-box column are ignored so
    ''' that ticking a row quickly does not open it.
    ''' </summary>
    Private Sub DataGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellDoubleClick
        If Not e.ColumnIndex = 0 Then
            If Not DataGrid.CurrentCell.RowIndex < 0 Then
                If AddDiscountSchemeForm.Visible = False Then
                    _selectedId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedId
                    AddDiscountSchemeForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the details of the current row, and Delete deletes it with confirmation. Column
    ''' 6 supplies the scheme name shown in the messages, and column 8 supplies the Id.
    ''' </summary>
    Private Sub DataGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGrid.KeyDown

        'Show Edit Form
        If e.KeyCode = Keys.Enter Then
            If DataGrid.CurrentCell.RowIndex >= 0 Then
                If AddDiscountSchemeForm.Visible = False Then
                    _selectedId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                    DashboardForm.DocumentNumber = _selectedId
                    AddDiscountSchemeForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If

        'Delete Entry
        If e.KeyCode = Keys.Delete Then
            If DataGrid.CurrentCell.RowIndex >= 0 Then
                _selectedId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
                Delete(_selectedId, DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If


    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        If DataGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(8).Value.ToString
            Delete(_selectedId, DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' b_continue True is the single-row path: ask for confirmation, require the approval passcode
    ''' when one is set, report success and reload. False is used by the bulk delete, which has
    ''' already confirmed and reports a single total. The scheme row and its SchemeMappedItems rows
    ''' are deleted in one transaction, so a failure in either rolls back both.
    ''' </summary>
    Private Sub Delete(ByVal comp_id As String, ByVal p_name As String, ByVal b_continue As Boolean)
        lastDeleteDone = False

        If UserRights.IsAllowed("discount_schemes_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim msgresult As Integer
        Dim result As DialogResult
        Dim trans As SqlCeTransaction

        If b_continue = True Then

            msgresult = MessageBox.Show(String.Format("Are you sure to delete selected scheme '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", p_name), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If msgresult = DialogResult.No Then
                Exit Sub
            End If

            'For Master Approval
            If DashboardForm.ApprovalCode = String.Empty Then
            Else
                result = New PasscodeForm().ShowDialog
                If result <> DialogResult.OK Then
                    Exit Sub
                End If
            End If
        End If

        ' The form-level connection is opened for each delete and closed after the commit or after
        ' a rollback.
        connection1.Open()
        trans = connection1.BeginTransaction

        Using command As New SqlCeCommand()
            command.Transaction = trans
            command.Connection = connection1
            command.CommandType = CommandType.Text
            command.CommandText = "Delete from DiscountSchemes WHERE Id = @Id"

            command.Parameters.AddWithValue("@Id", comp_id)

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Disc Sch Del RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection1.State = ConnectionState.Open Then connection1.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Disc Sch Del")
                Exit Sub
            End Try
        End Using

        Using command As New SqlCeCommand()
            command.Transaction = trans
            command.Connection = connection1
            command.CommandType = CommandType.Text
            command.CommandText = "Delete from SchemeMappedItems WHERE SchemeId = @Id"

            command.Parameters.AddWithValue("@Id", comp_id)

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Disc Sch Del 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If connection1.State = ConnectionState.Open Then connection1.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Disc Sch Del 2")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate makes SQL CE flush the commit to the database file at once rather
        ' than deferring the write.
        trans.Commit(CommitMode.Immediate)
        lastDeleteDone = True
        If connection1.State = ConnectionState.Open Then connection1.Close()

        DatabaseLogging.LogEvent(String.Format("Discount scheme '{0}' deleted successfully", p_name), "User", "Disc Sch Del")
        ' The bulk path suppresses the per-row message and reload, so a delete of ten rows reloads
        ' once instead of ten times.
        If b_continue = True Then
            MessageBox.Show(String.Format("Discount Scheme '{0}' Deleted Successfully!!", p_name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            apply_filters()
        End If
    End Sub

    ''' <summary>
    ''' Rights, confirmation and passcode are checked once for the whole batch, then Delete runs
    ''' with b_continue False for each ticked row. With three rows ticked and the second failing,
    ''' the message reports 2 and the list is reloaded once. If no rows were ticked or every delete
    ''' failed, i stays 0 and the "select records first" warning is shown instead.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        If UserRights.IsAllowed("discount_schemes_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim msgresult As Integer
        Dim result As DialogResult

        msgresult = MessageBox.Show(String.Format("Are you sure to delete selected discount scheme(s)?" & Environment.NewLine & Environment.NewLine & _
        "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msgresult <> DialogResult.No Then
            If DashboardForm.ApprovalCode = String.Empty Then
            Else
                result = New PasscodeForm().ShowDialog
                If result <> DialogResult.OK Then
                    Exit Sub
                End If
            End If
            Dim i As Integer
            Dim selected_no As String
            ' Moving the current cell to column 1 ends any in-progress edit of a tick box, so the
            ' latest tick is in Cells(0).Value before the loop reads it.
            DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
            DataGrid.ClearSelection()

            i = 0
            selected_no = String.Empty
            ' Each ticked row is deleted in its own transaction, so earlier rows stay deleted even
            ' if a later one fails. i counts only the deletes that were committed.
            For Each row As DataGridViewRow In DataGrid.Rows
                If Convert.ToBoolean(row.Cells(0).Value) Then
                    selected_no = row.Cells(8).Value.ToString
                    Delete(selected_no, row.Cells(6).Value.ToString, False)
                    If lastDeleteDone Then i = i + 1
                End If
            Next

            If i > 0 Then
                MessageBox.Show(i & " discount scheme(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                apply_filters()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The handler is detached because check_all sets SelectCheckBox.Checked. Left attached, that
    ''' change would call check_all a second time and undo the toggle.
    ''' </summary>
    Private Sub SelectLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectLink.LinkClicked
        DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
        DataGrid.ClearSelection()
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
        '-----for select and unselect functionality while multiselect mode is unable---
        check_all()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf SelectCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' This toggles all rows based on check_box_clicked, not on the checkbox's current state. The
    ''' first call ticks every row and sets the flag; the next call unticks every row and clears it.
    ''' </summary>
    Private Sub check_all()
        Dim i As Integer
        i = 0

        If check_box_clicked = True Then

            Do While i < DataGrid.RowCount

                DataGrid.Rows(i).Cells("SelectAll").Value = False
                i = i + 1

            Loop
            SelectCheckBox.Checked = False
            check_box_clicked = False

        Else

            Do While i < DataGrid.RowCount

                DataGrid.Rows(i).Cells("SelectAll").Value = True
                i = i + 1

            Loop
            check_box_clicked = True
            SelectCheckBox.Checked = True

        End If
    End Sub

    ''' <summary>
    ''' After a user click, check_all sets Checked to the value the click already gave it, so no
    ''' further CheckedChanged event fires and check_all runs once.
    ''' </summary>
    Private Sub SelectCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectCheckBox.CheckedChanged

        DataGrid.CurrentCell = DataGrid.Rows(DataGrid.CurrentCell.RowIndex).Cells(1)
        DataGrid.ClearSelection()
        '-----for select and unselect functionality while multiselect mode is unable---
        check_all()

    End Sub

    ''' <summary>
    ''' The mask label is shown only when the text is exactly empty; a text of spaces hides it, even
    ''' though the search treats such text as empty.
    ''' </summary>
    Private Sub KeywordTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeywordTextBox.TextChanged
        If KeywordTextBox.Text = "" Then
            MaskLabel.Visible = True
        Else
            MaskLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the current view of tblsearch: DefaultView keeps the grid's sort order and the
    ''' computed ACTIVE/EXPIRED status. It adds a serial column, drops Id and writes the columns in
    ''' a fixed order A to G.
    ''' </summary>
    Private Sub ExcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelButton.Click

        If app_lock = False Then

            If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then

                Dim exptable As New DataTable

                exptable = tblsearch.DefaultView.ToTable
                exptable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
                exptable.Columns.Remove("Id")
                Dim ik As Integer = 0
                ' ki is a String, so ki + 1 converts "1" to a number, adds 1, and stores "2" back
                ' as text.
                Dim ki As String = 1
                For Each dwr As DataRow In exptable.Rows
                    exptable.Rows(ik)("SNo") = ki
                    ki = ki + 1
                    ik = ik + 1
                Next

                ik = 0
                ' After these moves the columns are SNo, Status, StartDate, EndDate, SchemeType,
                ' SchemeName, TranDate. That is why columns 3, 4 and 7 (C, D and G) get the date
                ' format below.
                exptable.Columns("Status").SetOrdinal(1)
                exptable.Columns("StartDate").SetOrdinal(2)
                exptable.Columns("EndDate").SetOrdinal(3)
                exptable.Columns("SchemeType").SetOrdinal(4)
                exptable.Columns("SchemeName").SetOrdinal(5)
                exptable.Columns("TranDate").SetOrdinal(6)

                Try

                    Dim excelpackage As New ExcelPackage
                    Dim worksheet As ExcelWorksheet = excelpackage.Workbook.Worksheets.Add("Discount Schemes")

                    worksheet.Cells("A1").LoadFromDataTable(exptable, True)
                    worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    worksheet.Column(3).Style.Numberformat.Format = "dd-MMM-yy"
                    worksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    worksheet.Column(7).Style.Numberformat.Format = "dd-MMM-yy"
                    worksheet.Column(1).Width = 15
                    worksheet.Column(2).Width = 15
                    worksheet.Column(3).Width = 15
                    worksheet.Column(4).Width = 20
                    worksheet.Column(5).Width = 30
                    worksheet.Column(6).Width = 15
                    worksheet.Column(7).Width = 15

                    ' LoadFromDataTable writes the column names as headers; they are then replaced
                    ' with readable titles in the same A to G order.
                    worksheet.Cells("A1").Value = "SNo."
                    worksheet.Cells("B1").Value = "Status"
                    worksheet.Cells("C1").Value = "Start Date"
                    worksheet.Cells("D1").Value = "End Date"
                    worksheet.Cells("E1").Value = "Scheme Type"
                    worksheet.Cells("F1").Value = "Scheme Name"
                    worksheet.Cells("G1").Value = "Created On"

                    Dim border As ExcelRange = worksheet.Cells("A1:G1")
                    border.Style.Font.Bold = True

                    border.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    border.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    border.Style.Fill.PatternType = ExcelFillStyle.Solid
                    border.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    Dim savefiledialog As New SaveFileDialog
                    ' The file name takes from_date and to_date in day-month-year form with the
                    ' dashes turned into underscores.
                    Dim d1 As String = Format(from_date, "dd-MM-yyyy").Replace("-", "_")
                    Dim d2 As String = Format(to_date, "dd-MM-yyyy").Replace("-", "_")
                    savefiledialog.FileName = "Discount_Schemes_" & d1 & "_to_" & d2
                    savefiledialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    savefiledialog.FilterIndex = 1
                    If savefiledialog.ShowDialog = DialogResult.OK Then
                        ' The file is created empty and closed, then overwritten with the package
                        ' bytes. Process.Start then opens it in whatever program is associated
                        ' with .xlsx.
                        Dim stream As FileStream = File.Create(savefiledialog.FileName)
                        stream.Close()
                        File.WriteAllBytes(savefiledialog.FileName, excelpackage.GetAsByteArray)
                        stream.Dispose()
                        Me.Cursor = Cursors.Default
                        Process.Start(savefiledialog.FileName)
                    End If

                    Me.Cursor = Cursors.Default

                    border.Dispose()

                    worksheet.Dispose()
                    excelpackage.Dispose()

                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows a green message banner that MessageTimer hides on its first tick, after which the
    ''' timer turns itself off.
    ''' </summary>
    Friend Sub showmessage(ByVal x As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = x

        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageTimer.Tick

        MessagePanel.Visible = False
        MessageTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' Reloads the list using the current filter and keyword, then returns focus to the keyword
    ''' box.
    ''' </summary>
    Friend Sub load_data()
        apply_filters()
        KeywordTextBox.Focus()
    End Sub


    ''' <summary>
    ''' Enter in the keyword box runs the search through the button, so it follows the same path as
    ''' a click.
    ''' </summary>
    Private Sub KeywordTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the "report.export" role, copying from the grid is disabled, selection
    ''' is limited to a single cell, and app_lock blocks the Excel export. These limits are applied
    ''' on Shown, after the first load has been started.
    ''' </summary>
    Private Sub DiscountSchemeSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGrid.MultiSelect = False
                DataGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                app_lock = True
                ToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
