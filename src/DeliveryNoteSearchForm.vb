' Lists delivery notes from a SQL Server Compact database, filtered by a date range, a note type
' and an optional keyword, and lets the user open, print, convert, delete, merge or export them.
' RefreshNotes copies the control values into form fields and starts LoadWorker. DoWork builds the
' query and fills dt off the UI thread, and RunWorkerCompleted binds dt to the grid and shows the
' total. stringExportID holds the Id of the row last acted on and is handed to other forms through
' DashboardForm.DocumentNumber. Several handlers are detached while controls are set from code, so
' that one change does not set off extra refreshes or select-all toggles.
Imports System.Globalization
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports OfficeOpenXml

Public Class DeliveryNoteSearchForm
    Dim DefaultDBconStr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by Delete_Invoice, which opens it for one deletion transaction and closes it
    ''' afterwards. Loading uses its own connection on each run.
    ''' </summary>
    Dim DefaultDBcon As New SqlCeConnection(DefaultDBconStr)
    ''' <summary>
    ''' The latest query result. DoWork replaces it on the worker thread, and the completion handler
    ''' and the Excel export then read it on the UI thread.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Id from hidden grid column 12 of the row last clicked or acted on. The Details, Print and
    ''' Convert menu items read it.
    ''' </summary>
    Friend stringExportID As String = String.Empty
    Friend _lastNoteNo As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing while a worker is busy. The completion handler then closes the form
    ''' instead of binding results.
    ''' </summary>
    Dim stopsearch As Boolean = False
    ''' <summary>
    ''' varSearch through varToDate are snapshots taken on the UI thread by RefreshNotes, so DoWork
    ''' never reads controls from the background thread.
    ''' </summary>
    Dim varSearch As String = String.Empty
    Dim varFilter As String = String.Empty
    Dim varFromDate As Date
    Dim varToDate As Date
    ''' <summary>
    ''' Select-all toggle state: True after SelectAllValues has checked every row, False after it
    ''' has cleared them.
    ''' </summary>
    Dim select_all_unselect As Boolean = False
    ''' <summary>
    ''' Result flag of the last Delete_Invoice call. The bulk delete reads it after each call to
    ''' count successes.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False
    ''' <summary>
    ''' When True, the Excel button does nothing. Shown sets it in the restricted admin mode.
    ''' </summary>
    Dim in_export_to_excel As Boolean = False

    ''' <summary>
    ''' Closes the form when the user lacks View rights. Otherwise it sets up the filters so that
    ''' one load runs, started through the period selector.
    ''' </summary>
    Private Sub frmcustomers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("delivery_note", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        DeliveryGrid.RowTemplate.Height = 35
        MessagePanel.Visible = False
        ' Detached so that setting the type index does not refresh. The load comes from the period
        ' handler instead, which runs when its index changes.
        RemoveHandler TypeFilterComboBox.SelectedIndexChanged, AddressOf cmbfiltertype_SelectedIndexChanged
        TypeFilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler TypeFilterComboBox.SelectedIndexChanged, AddressOf cmbfiltertype_SelectedIndexChanged
        ' In Point of Sale mode the convert and merge actions are hidden, so they cannot be
        ' reached from the menu or the link.
        If DashboardForm.BusinessType = "Point of Sale" Then
            ConvertMenuItem.Visible = False
            MergeInvoiceLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on the LoadWorker thread. It picks one of eight query texts (keyword or not, times
    ''' three named types plus any other filter value), runs it with date and keyword parameters,
    ''' and leaves the rows in dt. Each query orders newest first, breaking ties by descending Id.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim SQL As String = String.Empty
        ' With no keyword, only the register table is queried, so each note comes back as exactly
        ' one row.
        If varSearch = String.Empty Then
            Select Case varFilter
                Case "GST"
                    SQL = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ShippingDate, Id " & _
                            "from DeliveryNoteRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'GST' " &
                            "Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    SQL = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ShippingDate, Id " & _
                            "from DeliveryNoteRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Non GST' " &
                            "Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    SQL = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ShippingDate, Id " & _
                            "from DeliveryNoteRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Bill of Supply' " &
                            "Order By TranDate Desc, Id Desc"
                ' Any filter value other than the three named types applies no NoteType condition,
                ' so notes of every type are listed.
                Case Else
                    SQL = "SELECT NoteType, NoteNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ShippingDate, Id " & _
                            "from DeliveryNoteRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate " &
                            "Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With a keyword, the register is joined to its line items so that item names and
            ' descriptions can match. A note with several matching lines comes back once per line,
            ' and the loop below removes these repeats.
            Select Case varFilter
                Case "GST"
                    SQL = "SELECT DR.NoteType, DR.NoteNo, DR.TranDate, DR.MobileNo, DR.ClientName, DR.State, DR.Address, DR.ClientGSTIN, DR.TotalAmount, DR.ShippingDate, DR.Id " & _
                            "from DeliveryNoteRegister AS DR, DeliveryNoteParticulars AS DP WHERE DR.Id = DP.NoteTranId and " &
                            "DR.Deleted = 0 and DR.TranDate >= @FromDate and DR.TranDate < @ToDate and DR.NoteType = 'GST' and ("
                Case "Non GST"
                    SQL = "SELECT DR.NoteType, DR.NoteNo, DR.TranDate, DR.MobileNo, DR.ClientName, DR.State, DR.Address, DR.ClientGSTIN, DR.TotalAmount, DR.ShippingDate, DR.Id " & _
                            "from DeliveryNoteRegister AS DR, DeliveryNoteParticulars AS DP WHERE DR.Id = DP.NoteTranId and " &
                            "DR.Deleted = 0 and DR.TranDate >= @FromDate and DR.TranDate < @ToDate and DR.NoteType = 'Non GST' and ("
                Case "Bill of Supply"
                    SQL = "SELECT DR.NoteType, DR.NoteNo, DR.TranDate, DR.MobileNo, DR.ClientName, DR.State, DR.Address, DR.ClientGSTIN, DR.TotalAmount, DR.ShippingDate, DR.Id " & _
                            "from DeliveryNoteRegister AS DR, DeliveryNoteParticulars AS DP WHERE DR.Id = DP.NoteTranId and " &
                            "DR.Deleted = 0 and DR.TranDate >= @FromDate and DR.TranDate < @ToDate and DR.NoteType = 'Bill of Supply' and ("
                Case Else
                    SQL = "SELECT DR.NoteType, DR.NoteNo, DR.TranDate, DR.MobileNo, DR.ClientName, DR.State, DR.Address, DR.ClientGSTIN, DR.TotalAmount, DR.ShippingDate, DR.Id " & _
                            "from DeliveryNoteRegister AS DR, DeliveryNoteParticulars AS DP WHERE DR.Id = DP.NoteTranId and " &
                            "DR.Deleted = 0 and DR.TranDate >= @FromDate and DR.TranDate < @ToDate and ("
            End Select
            ' Closes the parenthesis opened in each case above, so the keyword only has to match
            ' one of the seven columns while the date and type conditions still apply.
            SQL = SQL & "DR.NoteNo like @SearchWord or DR.ClientName like @SearchWord or DR.Address like @SearchWord or " &
                    "DR.MobileNo like @SearchWord or DP.ItemName like @SearchWord or DP.Description like @SearchWord or " &
                    "DR.Remarks like @SearchWord) Order By DR.TranDate Desc, DR.Id Desc"
        End If
        Using DefaultDBcon1 As New SqlCeConnection(DefaultDBconStr)
            Using DefaultDBcmd As New SqlCeCommand(SQL, DefaultDBcon1)
                With DefaultDBcmd
                    .Parameters.AddWithValue("FromDate", varFromDate)
                    ' Adding one day and comparing with < makes the To date inclusive. For a To
                    ' date of the 10th, the bound is midnight at the start of the 11th, so a note
                    ' at 18:30 on the 10th is listed.
                    .Parameters.AddWithValue("ToDate", varToDate.AddDays(1))
                    ' Wrapped in % wildcards for a contains-match, for example "abc" becomes
                    ' "%abc%". It is added even when the query has no keyword clause.
                    .Parameters.AddWithValue("@SearchWord", "%" & varSearch & "%")
                End With
                Using sda As New SqlCeDataAdapter(DefaultDBcmd)
                    ' A new table on each run. The grid keeps showing the old one until the
                    ' completion handler rebinds it.
                    dt = New DataTable
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        'Remove Multiple Line item Rows
        If varSearch <> String.Empty Then
            ' Removes repeated rows for one note. Rows of the same Id share a TranDate, so the
            ' ORDER BY puts them next to each other, and comparing each row with the one after it
            ' is enough.
            Dim str_lastid As String = String.Empty
            ' Walks backwards so that RemoveAt only shifts rows that were already visited. For Ids
            ' [9, 9, 7] at indexes 0 to 2: index 2 stores 7, index 1 stores 9, and index 0 equals
            ' 9 and is removed, leaving [9, 7].
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If str_lastid = String.Empty Then
                    str_lastid = dt.Rows(i)("Id")
                ElseIf str_lastid = dt.Rows(i)("Id").ToString Then
                    dt.Rows.RemoveAt(i)
                Else
                    str_lastid = dt.Rows(i)("Id").ToString
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Completes a load on the UI thread. If a close is pending, it closes the form. On error, it
    ''' only reports. Otherwise it binds the grid, shows or hides the list controls depending on the
    ''' row count, and writes the total.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        If stopsearch = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            stopsearch = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        If e.Error IsNot Nothing Then
            ' RefreshNotes detached this handler, so each path here that returns to normal use
            ' attaches it again, or the header checkbox would stop working.
            AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Gives grid column 10 the Indian culture, so numbers formatted there use Indian digit
        ' grouping.
        DeliveryGrid.Columns(10).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DeliveryGrid.DataSource = dt
        DeliveryGrid.ClearSelection()
        ' Column 12 holds the note Id that clicks and actions read. It stays in the grid but is
        ' hidden.
        DeliveryGrid.Columns(12).Visible = False
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DeliveryGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
            MergeInvoiceLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            DeliveryGrid.Visible = True
            SelectCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
            MergeInvoiceLink.Visible = True
        End If
        AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        ' SUM over an empty table gives DBNull, which becomes "0" and then 0D. IIf evaluates both
        ' branches, so Compute runs twice.
        Dim TotalValue As Decimal = CDec(IIf(IsDBNull(dt.Compute("SUM(TotalAmount)", "")), "0", dt.Compute("SUM(TotalAmount)", "")))
        ' N2 with en-IN gives two decimals and lakh grouping, for example 1234567.5 shows as
        ' "12,34,567.50".
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & TotalValue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Starts a load unless one is already running, in which case it warns and does nothing. It
    ''' detaches the header checkbox handler before unchecking it, so SelectAllValues does not run,
    ''' and resets the toggle to match.
    ''' </summary>
    Friend Sub RefreshNotes()
        If LoadWorker.IsBusy <> True Then
            varFilter = TypeFilterComboBox.SelectedItem
            RemoveHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
            SelectCheckBox.Checked = False
            select_all_unselect = False
            ' .Date drops the time of day, so the range starts at midnight and DoWork's +1 day
            ' bound is exact.
            varFromDate = FromDatePicker.Value.Date
            varToDate = ToDatePicker.Value.Date
            If Trim(SearchBox.Text) = "" Then
                varSearch = String.Empty
            Else
                ' The keyword is trimmed, so a box of spaces counts as no keyword and uses the
                ' plain register query.
                varSearch = Trim(SearchBox.Text)
            End If
            LoadingImage.Visible = True : NoRecordsImage.Visible = False : DeliveryGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Writes 1-based row numbers into column 1 as rows paint, so numbering follows the displayed
    ''' order after sorting. It writes only when the value differs, so that a repaint does not set
    ''' the cell again.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DeliveryGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(DeliveryGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(DeliveryGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DeliveryGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' On a data row, opens the context menu near the mouse, except for clicks on the checkbox
    ''' column 0, and records the row's Id for the menu items.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DeliveryGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Converts the screen position of the mouse to a point relative to the form by
            ' subtracting the form's location, with small fixed offsets.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim pos As New Point(x, y)
            If e.ColumnIndex <> 0 Then
                GridContextMenu.Show(Me, pos)
            End If
            stringExportID = DeliveryGrid.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Checks Add rights, then opens the note editor with no Id remembered, marking this form as
    ''' the caller.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If UserRights.IsAllowed("delivery_note", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The default form instance is shown only when it is not already visible, so a second
        ' click does not reopen it while the editor is open.
        If DeliveryNoteForm.Visible = False Then
            DashboardForm.CallerForm = "Delivery Note Search"
            stringExportID = String.Empty
            DeliveryNoteForm.Show(Me)
        End If
    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys.Next is the Page Down key. It moves focus into the grid, and Escape closes the
        ' form.
        If e.KeyCode = Keys.Next Then
            DeliveryGrid.Focus()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the list and returns focus to the search box. Friend, so it can be called from
    ''' elsewhere in the project.
    ''' </summary>
    Friend Sub FocusSearch()
        RefreshNotes()
        SearchBox.Focus()
    End Sub

    Private Sub Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub
        ' Drops the result table and disposes the form once no worker is running.
        dt = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the note whose Id the last cell click recorded.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If DeliveryNoteForm.Visible = False Then
            DashboardForm.DocumentNumber = stringExportID
            DashboardForm.CallerForm = "Delivery Note Search"
            DeliveryNoteForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the current row's note and is marked handled so that the grid does not move down
    ''' a row. Delete removes the current row's note after a confirmation.
    ''' </summary>
    Private Sub DeliveryGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles DeliveryGrid.KeyDown
        If e.KeyCode = Keys.Enter AndAlso DeliveryGrid.CurrentCell.RowIndex >= 0 Then
            If DeliveryNoteForm.Visible = False Then
                stringExportID = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DashboardForm.CallerForm = "Delivery Note Search"
                DashboardForm.DocumentNumber = stringExportID
                DeliveryNoteForm.Show(Me)
            End If
            e.Handled = True
        End If
        If e.KeyCode = Keys.Delete AndAlso DeliveryGrid.CurrentCell.RowIndex >= 0 Then
            stringExportID = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            Delete_Invoice(stringExportID, DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Deletes one note's register row, line items and subtotals in a single transaction, and rolls
    ''' back if any step fails. lastDeleteDone is cleared first, so any early exit, including denied
    ''' rights or a declined prompt, counts as not deleted. With ConfirmAlert False, the caller owns
    ''' the prompt, the passcode, the message and the refresh.
    ''' </summary>
    Private Sub Delete_Invoice(ID As String, IssuedTo As String, ConfirmAlert As Boolean)
        lastDeleteDone = False
        If UserRights.IsAllowed("delivery_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If ConfirmAlert = True Then
            Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to delete delivery note issued to '{0}'?" &
                                                                          Environment.NewLine & Environment.NewLine & "Warning : " &
                                                                          "You won't be able to undo this change.", IssuedTo),
                                                            "User Confirmation", MessageBoxButtons.YesNo,
                                                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = Windows.Forms.DialogResult.No Then Exit Sub
            ' A passcode dialog is needed only when an approval code is set. Anything other than
            ' OK cancels the deletion.
            If DashboardForm.ApprovalCode <> String.Empty Then
                Dim pwdform As New PasscodeForm
                If pwdform.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            End If
        End If
        'Delete Invoice
        DefaultDBcon.Open()
        ' All three deletions below share this transaction, so a note is never left with only some
        ' of its rows removed.
        Dim mntrans As SqlCeTransaction = DefaultDBcon.BeginTransaction
        Using DefaultDBcmd3 As New SqlCeCommand()
            With DefaultDBcmd3
                .Transaction = mntrans
                .Connection = DefaultDBcon
                .CommandType = CommandType.Text
                .CommandText = "Delete from DeliveryNoteRegister WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", ID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' If rollback itself fails, the error is logged and reported and the
                        ' method returns.
                        mntrans.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Del Note Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If DefaultDBcon.State = ConnectionState.Open Then DefaultDBcon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Delete")
                    Exit Sub
                End Try
            End With
        End Using
        Using DefaultDBcmd3 As New SqlCeCommand()
            With DefaultDBcmd3
                .Transaction = mntrans
                .Connection = DefaultDBcon
                .CommandType = CommandType.Text
                ' Line items are linked through NoteTranId, the same key the keyword search joins
                ' on.
                .CommandText = "Delete from DeliveryNoteParticulars WHERE NoteTranId = @Id"
                .Parameters.AddWithValue("@Id", ID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        mntrans.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Del Note Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If DefaultDBcon.State = ConnectionState.Open Then DefaultDBcon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Delete 2")
                    Exit Sub
                End Try
            End With
        End Using
        Using DefaultDBcmd3 As New SqlCeCommand()
            With DefaultDBcmd3
                .Transaction = mntrans
                .Connection = DefaultDBcon
                .CommandType = CommandType.Text
                .CommandText = "Delete from DeliveryNoteSubTotals WHERE NoteTranId = @Id"
                .Parameters.AddWithValue("@Id", ID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        mntrans.Rollback()
                    Catch exx As Exception
                        DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Del Note Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If DefaultDBcon.State = ConnectionState.Open Then DefaultDBcon.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Del Note Delete 3")
                    Exit Sub
                End Try
            End With
        End Using
        ' CommitMode.Immediate writes the change to the database file at commit, not on a later
        ' flush.
        mntrans.Commit(CommitMode.Immediate)
        ' Set only after a successful commit, so the bulk delete counts only notes that were
        ' really removed.
        lastDeleteDone = True
        If DefaultDBcon.State = ConnectionState.Open Then DefaultDBcon.Close()
        DatabaseLogging.LogEvent(String.Format("Delivery note issued to '{0}' deleted successfully", IssuedTo), "User", "Del Note Delete")
        ' Only single deletions report and reload here. The bulk delete does both once after its
        ' loop.
        If ConfirmAlert = True Then
            MessageBox.Show(String.Format("Delivery Note Issued To '{0}' Deleted Successfully!!", IssuedTo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshNotes()
        End If
    End Sub

    ''' <summary>
    ''' Opens the current row's note on a double-click anywhere except the checkbox column.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DeliveryGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If DeliveryGrid.CurrentCell.RowIndex >= 0 Then
                If DeliveryNoteForm.Visible = False Then
                    stringExportID = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Delivery Note Search"
                    DashboardForm.DocumentNumber = stringExportID
                    DeliveryNoteForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Context-menu delete uses the current cell's row, which the cell click that opened the menu
    ''' also selects.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If DeliveryGrid.CurrentCell.RowIndex >= 0 Then
            stringExportID = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            Delete_Invoice(stringExportID, DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' In admin mode without the export role, the grid allows only single-cell selection with
    ''' clipboard copy turned off, and the Excel button is disabled through in_export_to_excel.
    ''' </summary>
    Private Sub frmsearchdeliverychallan_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then
            DeliveryGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            DeliveryGrid.MultiSelect = False
            DeliveryGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            in_export_to_excel = True
            ToolTips.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
        End If
        SearchBox.Focus()
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshNotes()
    End Sub

    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchBox.KeyDown
        ' Enter in the search box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Cancels a close requested while a worker runs, asks the worker to stop and disables the
    ''' form. DoWork does not check CancellationPending, so the load runs to the end, and the
    ''' completion handler then sees stopsearch and closes.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy Or SearchWorker.IsBusy Then
            stopsearch = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
                Exit Sub
            End If
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green status panel with the message and starts the timer, whose first tick hides it
    ''' again.
    ''' </summary>
    Public Sub ShowStatusMessage(message As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = message
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Passes the remembered Id and the document type to the print preview form, shown if not
    ''' already visible.
    ''' </summary>
    Private Sub PrintMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        DashboardForm.DocumentType = "DELIVERY NOTE"
        DashboardForm.DocumentNumber = stringExportID
        Me.Cursor = Cursors.WaitCursor
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the invoice form for the business type in convert mode with the remembered Id, then
    ''' closes this form. Other business types do nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ConvertMenuItem.Click
        Select Case DashboardForm.BusinessType
            Case "General"
                If InvoiceForm2.Visible = False Then
                    DashboardForm.DocumentNumber = stringExportID
                    DashboardForm.CallerForm = "Convert Delivery Note"
                    InvoiceForm2.Show(DashboardForm)
                    Me.Close()
                End If
            Case "Professional"
                If InvoiceForm.Visible = False Then
                    DashboardForm.DocumentNumber = stringExportID
                    DashboardForm.CallerForm = "Convert Delivery Note"
                    InvoiceForm.Show(DashboardForm)
                    Me.Close()
                End If
        End Select
    End Sub

    Private Sub cmbperiodselect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' Both picker handlers are detached so that setting the two dates neither runs two
        ' refreshes nor switches the period to the manual index. One refresh runs at the end.
        RemoveHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged
        RemoveHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Days since Monday: (DayOfWeek + 6) Mod 7 gives 6 for Sunday (0) and 2 for
                ' Wednesday (3), so the range starts on Monday.
                FromDatePicker.Value = Now.AddDays(-((DateTime.Now.DayOfWeek + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' ParseExact with "MM" needs two digits, so months below 10 get a leading zero,
                ' for example "03/01/" followed by the year.
                If Now.Month < 10 Then
                    FromDatePicker.Value = DateTime.ParseExact(("0" & Now.Month) + "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January, last month is December of the previous year.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = DateTime.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        ' Subtraction binds tighter than &, so Now.Month - 1 is worked out first.
                        ' Month 5 gives "0" & 4, that is "04".
                        FromDatePicker.Value = DateTime.ParseExact(("0" & Now.Month - 1) + "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = DateTime.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Subtracting Day + 1 days always lands in the previous month, for example the
                ' 15th minus 16 days. The end date is then the last day of that month as given by
                ' AppUtilities.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select
        AddHandler FromDatePicker.ValueChanged, AddressOf dtpfrom_ValueChanged
        AddHandler ToDatePicker.ValueChanged, AddressOf dtpto_ValueChanged
        RefreshNotes()
    End Sub

    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles SearchBox.TextChanged
        If SearchBox.Text = "" Then
            SearchPlaceholderLabel.Visible = True
        Else
            SearchPlaceholderLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change moves the period selector to index 9 with its handler detached, so the
    ''' preset does not overwrite the chosen date. Then it reloads.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        RefreshNotes()
    End Sub

    Private Sub dtpto_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        RefreshNotes()
    End Sub

    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles SearchPlaceholderLabel.Click
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Reloads for the new type and returns focus to the search box.
    ''' </summary>
    Private Sub cmbfiltertype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeFilterComboBox.SelectedIndexChanged
        RefreshNotes()
        SearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Deletes every checked row after one confirmation and one passcode check. Each note is
    ''' deleted in its own transaction through Delete_Invoice without prompts. Rights are also
    ''' checked again on every call.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If UserRights.IsAllowed("delivery_note", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected delivery note(s)?" &
                                                                      Environment.NewLine & Environment.NewLine & "Warning : " &
                                                                      "You won't be able to undo this change. It may also leads " &
                                                                      "to data corruption if this data is in use.", String.Empty),
                                                        "User Confirmation", MessageBoxButtons.YesNo,
                                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer = Windows.Forms.DialogResult.No Then Exit Sub
        If DashboardForm.ApprovalCode <> String.Empty Then
            Dim pwdform As New PasscodeForm
            If pwdform.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End If
        ' Moving the current cell to column 1 ends any checkbox edit still in progress, so the
        ' loop reads committed values from column 0.
        DeliveryGrid.CurrentCell = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(1)
        DeliveryGrid.ClearSelection()
        Dim intcount As Integer = 0
        Dim testselect As String = String.Empty
        For Each row As DataGridViewRow In DeliveryGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                testselect = row.Cells(12).Value.ToString
                Delete_Invoice(testselect, row.Cells(5).Value.ToString, False)
                If lastDeleteDone Then intcount = intcount + 1
            End If
        Next
        ' A count of zero shows the select-records warning, both when nothing was checked and when
        ' every deletion failed.
        If intcount > 0 Then
            MessageBox.Show(intcount & " delivery note(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshNotes()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Passes all checked notes to a new invoice as a comma list of Ids. It stops before opening
    ''' anything if the checked notes have different types in column 2. Blocked in admin mode.
    ''' </summary>
    Private Sub LinkMergedInvoice_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles MergeInvoiceLink.LinkClicked
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to merge selected delivery note(s) and create new invoice?", String.Empty),
                                                        "User Confirmation", MessageBoxButtons.YesNo,
                                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If answer = Windows.Forms.DialogResult.No Then Exit Sub
        DeliveryGrid.CurrentCell = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(1)
        DeliveryGrid.ClearSelection()
        Dim intcount As Integer = 0
        Dim testselect As String = String.Empty
        Dim testselect_type As String = String.Empty
        For Each row As DataGridViewRow In DeliveryGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) Then
                ' Builds a comma list of Ids with a trailing comma, for example "12,15,". It is
                ' handed on through DashboardForm.DocumentNumber.
                testselect = testselect & row.Cells(12).Value.ToString & ","
                ' The type of the first checked row becomes the reference. For checked rows of
                ' types GST, GST and Non GST, the third row raises the warning and nothing is
                ' opened.
                If testselect_type <> row.Cells(2).Value.ToString And testselect_type <> String.Empty Then
                    MessageBox.Show("Oops!! You can merge delivery note(s) of same type only.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                testselect_type = row.Cells(2).Value.ToString
                intcount = intcount + 1
            End If
        Next
        ' As with Convert, only the General and Professional business types open an invoice form,
        ' and this form closes after handing over the Ids.
        Select Case DashboardForm.BusinessType
            Case "General"
                If InvoiceForm2.Visible = False Then
                    DashboardForm.DocumentNumber = testselect
                    DashboardForm.CallerForm = "Delivery Note Merged Invoice"
                    InvoiceForm2.Show(DashboardForm)
                    Me.Close()
                End If
            Case "Professional"
                If InvoiceForm.Visible = False Then
                    DashboardForm.DocumentNumber = testselect
                    DashboardForm.CallerForm = "Delivery Note Merged Invoice"
                    InvoiceForm.Show(DashboardForm)
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Toggles every row's checkbox. The header checkbox handler is detached while SelectAllValues
    ''' sets its state, so the toggle does not run a second time.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        DeliveryGrid.CurrentCell = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(1)
        DeliveryGrid.ClearSelection()
        RemoveHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
        SelectAllValues()
        AddHandler SelectCheckBox.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Flips all rows between checked and unchecked based on select_all_unselect, then syncs the
    ''' header checkbox and the flag to the new state.
    ''' </summary>
    Private Sub SelectAllValues()
        Dim i As Integer = 0
        If select_all_unselect = True Then
            While i < DeliveryGrid.RowCount
                DeliveryGrid.Rows(i).Cells("SelectAll").Value = False
                i += 1
            End While
            SelectCheckBox.Checked = False
            select_all_unselect = False
        Else
            While i < DeliveryGrid.RowCount
                DeliveryGrid.Rows(i).Cells("SelectAll").Value = True
                i += 1
            End While
            select_all_unselect = True
            SelectCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the current cell off the checkbox column to end any open edit, then toggles all rows.
    ''' SelectAllValues sets Checked to the value it already has, which raises no further event.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles SelectCheckBox.CheckedChanged
        DeliveryGrid.CurrentCell = DeliveryGrid.Rows(DeliveryGrid.CurrentCell.RowIndex).Cells(1)
        DeliveryGrid.ClearSelection()
        SelectAllValues()
    End Sub

    ''' <summary>
    ''' Exports the displayed rows to an .xlsx file with EPPlus. It copies the current view,
    ''' replaces Id with a 1-based SNo column, orders the columns to match the headers A to K,
    ''' formats them, and opens the saved file. Nothing happens when in_export_to_excel is True.
    ''' </summary>
    Private Sub Export2Excel_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If in_export_to_excel = False Then
            Dim ResAction As DialogResult = MessageBox.Show("Are you sure to export data in excel format?",
                                                    "User Confirmation", MessageBoxButtons.YesNo,
                                                     MessageBoxIcon.Question)
            If ResAction = Windows.Forms.DialogResult.No Then Exit Sub
            Dim dt As New DataTable
            ' The local dt shadows the field, and Me.dt is the loaded table. ToTable makes a copy,
            ' so the column changes below leave the grid's data untouched.
            dt = Me.dt.DefaultView.ToTable
            dt.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
            dt.Columns.Remove("Id")
            Dim count As Integer = 0
            ' countno is a String, and VB converts it for the + 1, so rows are numbered "1", "2"
            ' and so on.
            Dim countno As String = 1
            For Each row As DataRow In dt.Rows
                dt.Rows(count)("SNo") = countno
                countno = countno + 1
                count = count + 1
            Next
            count = 0
            ' After these calls the sheet columns are A SNo, D TranDate, J TotalAmount and K
            ' ShippingDate. The formats and header captions below depend on this order.
            dt.Columns("NoteType").SetOrdinal(1)
            dt.Columns("NoteNo").SetOrdinal(2)
            dt.Columns("TranDate").SetOrdinal(3)
            dt.Columns("ClientName").SetOrdinal(4)
            dt.Columns("MobileNo").SetOrdinal(5)
            dt.Columns("Address").SetOrdinal(6)
            dt.Columns("ClientGSTIN").SetOrdinal(7)
            dt.Columns("State").SetOrdinal(8)
            dt.Columns("TotalAmount").SetOrdinal(9)
            dt.Columns("ShippingDate").SetOrdinal(10)
            Try
                Dim p As New ExcelPackage
                Dim allworksheet As ExcelWorksheet = p.Workbook.Worksheets.Add("Delivery Notes")
                ' Writes the table from A1 with the column names as row 1. The captions below then
                ' replace those names.
                allworksheet.Cells("A1").LoadFromDataTable(dt, True)
                allworksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                allworksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                allworksheet.Column(11).Style.Numberformat.Format = "dd-MMM-yy"
                allworksheet.Column(10).Style.Numberformat.Format = "0.00"
                allworksheet.Column(1).Width = 15
                allworksheet.Column(2).Width = 15
                allworksheet.Column(3).Width = 15
                allworksheet.Column(4).Width = 15
                allworksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                allworksheet.Column(5).Width = 40
                allworksheet.Column(6).Width = 15
                allworksheet.Column(7).Width = 40
                allworksheet.Column(8).Width = 15
                allworksheet.Column(9).Width = 15
                allworksheet.Column(10).Width = 25
                allworksheet.Column(11).Width = 15
                allworksheet.Cells("A1").Value = "SNo."
                allworksheet.Cells("B1").Value = "Type"
                allworksheet.Cells("C1").Value = "Note No."
                allworksheet.Cells("D1").Value = "Date"
                allworksheet.Cells("E1").Value = "Customer Name"
                allworksheet.Cells("F1").Value = "Contact No."
                allworksheet.Cells("G1").Value = "Address"
                allworksheet.Cells("H1").Value = "GSTIN"
                allworksheet.Cells("I1").Value = "State"
                allworksheet.Cells("J1").Value = "Total Amount"
                allworksheet.Cells("K1").Value = "Shipping Date"
                ' A1:XFD1 covers the whole first row, XFD being the last column in the xlsx
                ' format.
                Dim headerRange As ExcelRange = allworksheet.Cells("A1:XFD1")
                With headerRange
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With
                Dim saveFileDialog As New SaveFileDialog
                ' The suggested file name uses the loaded date range as dd_MM_yyyy, for example
                ' Delivery_Notes_ followed by the from date, _to_ and the to date.
                Dim date_of_export_from As String = Format(varFromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim date_of_export_to As String = Format(varToDate, "dd-MM-yyyy").Replace("-", "_")
                saveFileDialog.FileName = "Delivery_Notes_" & date_of_export_from & "_to_" & date_of_export_to
                saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog.FilterIndex = 1
                If (saveFileDialog.ShowDialog() = DialogResult.OK) Then
                    ' File.Create makes or empties the file first, and WriteAllBytes then writes
                    ' the package. Process.Start opens it with the program associated with .xlsx.
                    Dim fs As FileStream = File.Create(saveFileDialog.FileName)
                    fs.Close()
                    File.WriteAllBytes(saveFileDialog.FileName, p.GetAsByteArray())
                    fs.Dispose()
                    Me.Cursor = Cursors.Default
                    Process.Start(saveFileDialog.FileName)
                End If
                Me.Cursor = Cursors.Default
                headerRange.Dispose()
                allworksheet.Dispose()
                p.Dispose()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                ' Any failure while building or saving the workbook shows a shared generic error
                ' message, and the cursor is reset.
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
