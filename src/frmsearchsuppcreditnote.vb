' Shows supplier credit notes from a SQL Server Compact database, filtered by note type, date
' range and an optional keyword, and lets the user open, delete or export them. Every filter
' change funnels into call_search, which copies the control values into fields on the UI thread
' and starts BackgroundLoadGrid. DoWork fills dt from those fields, and RunWorkerCompleted binds
' dt to the grid and shows the total. Deletion goes through delete_user, which removes a note and
' its dependent rows in one transaction on the shared Scon connection, either for a single row
' with confirmation or for each ticked row in a batch. A close requested during a load waits until
' the worker ends, and the Excel export reshapes a copy of dt into a fixed eleven-column sheet.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports OfficeOpenXml
Imports System.IO
Imports System.Globalization

Public Class frmsearchsuppcreditnote
    ''' <summary>
    ''' Shared by the background query, which opens its own connection from it, and by Scon.
    ''' </summary>
    Dim Constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only delete_user uses this connection; it opens it for each delete and closes it on each
    ''' exit path once the transaction has begun.
    ''' </summary>
    Dim Scon As New SqlCeConnection(Constr)

    ''' <summary>
    ''' Result of the last search. DoWork writes it on the worker thread, and the UI reads it only
    ''' after RunWorkerCompleted. It is also the source for the Excel export.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Id of the note last clicked or acted on, read from grid cell 12; btnadd clears it for a new
    ''' entry.
    ''' </summary>
    Friend eid As String = String.Empty
    Friend ename As String = String.Empty
    ''' <summary>
    ''' Set when a close is requested during a load, so RunWorkerCompleted finishes the close
    ''' instead of binding results.
    ''' </summary>
    Dim cancelDataFetching As Boolean = False
    ''' <summary>
    ''' This field, searchtype and the two dates are copied from controls in call_search, so DoWork
    ''' never reads controls from the worker thread.
    ''' </summary>
    Dim searchwordDb As String = String.Empty
    Dim searchtype As String = String.Empty
    Dim fromdateDb As Date
    Dim todateDb As Date
    ''' <summary>
    ''' True means exporting is blocked. The Shown handler sets it when an admin session lacks the
    ''' export role, and btnexcel_Click checks it first.
    ''' </summary>
    Dim excelValidLicense As Boolean = False
    ''' <summary>
    ''' Tracks whether all rows are currently ticked. It mirrors chkselect.Checked, and
    ''' SelectAllRecords toggles on it.
    ''' </summary>
    Dim selectAllEvent As Boolean = False
    ''' <summary>
    ''' Outcome of the latest delete_user call: cleared at its start and set only after commit, so
    ''' the batch delete can count successes.
    ''' </summary>
    Dim lastDeleteOk As Boolean = False

    Private Sub frmsearchsuppcreditnote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the executable's own icon for the window.
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)


        ' Without View rights the form closes before any query runs.
        If Not UserRights.IsAllowed("purchase_credit_note", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If


        'Setting the column
        DataGridView1.RowTemplate.Height = 35

        PanelMessage.Visible = False

        'Select records
        RemoveHandler cmbfilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        ' The filter index is set with its handler detached, so no search fires here.
        cmbfilter.SelectedIndex = 0
        ' This assignment fires cmbperiodselect_SelectedIndexChanged through its Handles clause;
        ' that handler sets the dates and runs the first search.
        cmbperiodselect.SelectedIndex = 3
        AddHandler cmbfilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Picks one of eight queries from searchtype and whether a keyword is present, runs it on a
    ''' fresh connection, and leaves the rows in dt. When a keyword is used, it also strips the
    ''' duplicate rows caused by the join.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim sql As String = String.Empty
        ' Without a keyword only the note header table is read, and SupplierName is the name
        ' stored on the note itself. The three named types add a NoteType test; any other filter
        ' value lists all credit notes.
        If searchwordDb = String.Empty Then
            Select Case searchtype
                Case "GST"
                    sql = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, GSTIN, State, TotalAmount, Id from SuppCrDrNotes where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'GST' and TranType = 'CREDIT NOTE' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    sql = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, GSTIN, State, TotalAmount, Id from SuppCrDrNotes where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Non GST' and TranType = 'CREDIT NOTE' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    sql = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, GSTIN, State, TotalAmount, Id from SuppCrDrNotes where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and NoteType = 'Bill of Supply' and TranType = 'CREDIT NOTE' Order By TranDate Desc, Id Desc"
                Case Else
                    sql = "SELECT NoteType, NoteNo, TranDate, PurchaseBillNo, SupplierName, MobileNo, Address, GSTIN, State, TotalAmount, Id from SuppCrDrNotes where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and TranType = 'CREDIT NOTE' Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With a keyword, notes are joined to their particulars. A note matches if its
            ' supplier's company name, number, address or remarks, or any undeleted item name or
            ' description, contains the word. The inner join drops notes that have no live
            ' particulars. SupplierName here comes from SupplierRegister and is null when the
            ' supplier id finds no match.
            Select Case searchtype
                Case "GST"
                    sql = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'GST' and P.TranType = 'CREDIT NOTE' and (" &
                         "S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Non GST"
                    sql = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'Non GST' and P.TranType = 'CREDIT NOTE' and (" &
                         "S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Bill of Supply"
                    sql = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.NoteType = 'Bill of Supply' and P.TranType = 'CREDIT NOTE' and (" &
                         "S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case Else
                    sql = "SELECT P.NoteType, P.NoteNo, P.TranDate, P.PurchaseBillNo, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.GSTIN, P.State, P.TotalAmount, P.Id from SuppCrDrNoteParticulars PP, SuppCrDrNotes P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.NoteTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.TranType = 'CREDIT NOTE' and (" &
                         "S.CompanyName like @SearchWord or P.NoteNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
            End Select

        End If


        Using con As New SqlCeConnection(Constr)
            Using cmd As New SqlCeCommand(sql, con)
                With cmd
                    ' Parameters are bound by name; @SearchWord is added even when the chosen
                    ' query does not use it.
                    .Parameters.AddWithValue("FromDate", fromdateDb)
                    ' The upper bound is the day after the to-date, compared with <, so any time
                    ' on the last day is included: a range ending on the 10th keeps everything
                    ' before midnight starting the 11th. fromdateDb was already cut to midnight in
                    ' call_search.
                    .Parameters.AddWithValue("ToDate", todateDb.AddDays(1))
                    ' Wrapping the word in % turns LIKE into a contains test, so 'pipe' matches
                    ' 'PVC pipe 20mm'.
                    .Parameters.AddWithValue("@SearchWord", "%" & searchwordDb & "%")
                End With
                Using sda As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    sda.Fill(dt)
                End Using
            End Using
        End Using

        ' The join returns one row per matching particular. Rows are sorted by TranDate and then
        ' Id, so rows of the same note sit next to each other, and comparing each row with its
        ' neighbour is enough. A note with Id 42 and three matching items arrives as three
        ' adjacent rows, and only the last of them survives the backward pass.
        If searchwordDb <> String.Empty Then
            'loop through each row
            Dim NumBefore As String = String.Empty
            'We count backwards because we're deleting rows as we progress. If you
            'count upwards you'll find you'll miss a duplicate because all the numbers
            'shuffle up by 1 again.
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                'If numbers are the same delete the duplucate, else set
                'the variable for the next row check
                If NumBefore = String.Empty Then
                    NumBefore = dt.Rows(i).Item("Id")
                ElseIf NumBefore = dt.Rows(i).Item("Id").ToString Then
                    dt.Rows.RemoveAt(i)
                Else
                    NumBefore = dt.Rows(i).Item("Id").ToString
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, so this is where dt reaches the grid.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        ' A close was requested mid-load, so the form is re-enabled and closed now. The worker is
        ' no longer busy at this point, so FormClosing lets the close through.
        If cancelDataFetching = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            cancelDataFetching = False
            Exit Sub
        End If

        ImageLoading.Visible = False
        ' On a query failure the grid stays hidden, and the select-all handler detached in
        ' call_search is reattached before returning.
        If e.Error IsNot Nothing Then
            AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Column 11 is formatted with Indian culture. Column 12's value is what the open and
        ' delete actions pass as the note id; it is hidden but still read from row cells.
        DataGridView1.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = dt
        DataGridView1.ClearSelection()
        DataGridView1.Columns(12).Visible = False

        ' An empty result hides the grid and the selection and delete links and shows the
        ' no-records image.
        If dt.Rows.Count <= 0 Then
            'No record found

            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            chkselect.Visible = False
            LinkSelect.Visible = False
            LinkDelete.Visible = False
        Else
            'Record Exist

            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
            chkselect.Visible = True
            LinkSelect.Visible = True
            LinkDelete.Visible = True
        End If

        ' Reattached here because call_search detached it before starting the load.
        AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged

        Dim SUM As Decimal
        ' Compute returns DBNull when dt has no rows, so zero is used. With en-IN grouping, a sum
        ' of 1234567.5 prints as 12,34,567.50.
        SUM = IIf(IsDBNull(dt.Compute("SUM(TotalAmount)", "")), "0", dt.Compute("SUM(TotalAmount)", ""))
        lbltotal.Text = "Total : " & Defaults.CurrencySymbol & " " & SUM.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Single entry point for refreshing the list: the filter controls, the search button, FocusTxt
    ''' and the deletes all call it. A call made while a load is running is refused with a message
    ''' rather than queued.
    ''' </summary>
    Friend Sub call_search()
        If BackgroundLoadGrid.IsBusy <> True Then
            ' Control values are copied into fields here, on the UI thread, because DoWork reads
            ' those fields from the worker thread.
            searchtype = CType(cmbfilter.SelectedItem, String)
            ' The select-all box is unticked with its handler detached, so the reset does not run
            ' SelectAllRecords over the old rows.
            RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
            chkselect.Checked = False
            selectAllEvent = False

            fromdateDb = dtpfrom.Value.Date
            todateDb = dtpto.Value.Date

            ' A keyword of only spaces counts as empty, which selects the header-only queries in
            ' DoWork.
            If Trim(txtkeyword.Text) = "" Then
                searchwordDb = String.Empty
            Else
                searchwordDb = Trim(txtkeyword.Text)
            End If

            'Show Loading
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False

            'Run DoWork Method
            BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Writes a running number, the row index plus one, into cell 1 of each row as it is painted.
    ''' The value is written only when it differs, so the repaint caused by the write does not
    ''' rewrite it again. The numbers always follow display position.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        'Change Rowheader value
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView1.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(1).Value = (e.RowIndex + 1)
        End If
    End Sub

    ''' <summary>
    ''' A click in any column except the tick box in column 0 pops up the row menu near the mouse;
    ''' the fixed offsets turn the mouse's screen position into coordinates relative to the form.
    ''' The menu does not block, so eid is set right after Show and is in place before Details or
    ''' Delete can be chosen.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then
            Dim X As Integer
            Dim Y As Integer
            X = MousePosition.X - Me.Location.X - 5
            Y = MousePosition.Y - Me.Location.Y - 23
            Dim menupos As New Point(X, Y)
            If e.ColumnIndex <> 0 Then
                ContextMenuStrip1.Show(Me, menupos)
            End If
            eid = DataGridView1.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Needs Add rights, and opens the credit note form for a new entry only when that form is not
    ''' already showing. eid is cleared, and CallerForm is set to this window's label.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If Not UserRights.IsAllowed("purchase_credit_note", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If SupplierCreditNoteForm.Visible = False Then
            ''New Entry
            DashboardForm.CallerForm = "Supplier Credit Note Search"
            eid = String.Empty
            SupplierCreditNoteForm.Show(Me)

        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        call_search()

    End Sub

    ''' <summary>
    ''' Escape closes the window, and Page Down moves focus into the grid. Marking the key handled
    ''' stops any further processing of it.
    ''' </summary>
    Private Sub frmsearchsuppcreditnote_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            'Call close function 
            Me.Close()
            'set flag to avoid system beep
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets other code refresh this list and put the caret back in the keyword box.
    ''' </summary>
    Friend Sub FocusTxt()
        call_search()
        txtkeyword.Focus()
    End Sub

    ''' <summary>
    ''' During a load it leaves the form intact, because FormClosing cancels that close and the
    ''' completed handler closes the form again once the worker ends. Otherwise the table is
    ''' released and the form disposed.
    ''' </summary>
    Private Sub frmsearchsuppcreditnote_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If BackgroundLoadGrid.IsBusy Then Exit Sub
        dt = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the note last clicked (eid from CellClick) unless the credit note form is already
    ''' showing; DocumentNumber carries the id.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsToolStripMenuItem.Click
        If SupplierCreditNoteForm.Visible = False Then
            DashboardForm.CallerForm = "Supplier Credit Note Search"
            DashboardForm.DocumentNumber = eid
            SupplierCreditNoteForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the current row's note, the same as a double-click. Delete removes the row
    ''' through delete_user with confirmation, naming the row's cell 6 value in the prompt.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If SupplierCreditNoteForm.Visible = False Then
                    eid = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Supplier Credit Note Search"
                    DashboardForm.DocumentNumber = eid
                    SupplierCreditNoteForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                eid = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(12).Value.ToString
                delete_user(eid, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one note by id; wkey is used only in messages and the log. The header, particulars,
    ''' subtotals, AccountRegister entries and TCSRegister entries are removed inside one
    ''' transaction on Scon. The commit happens only after all five deletes succeed, and any failure
    ''' rolls back the lot and exits. The batch caller passes wshowmsg False, having confirmed once,
    ''' and refreshes after its loop.
    ''' </summary>
    Private Sub delete_user(ByVal wid As String, ByVal wkey As String, ByVal wshowmsg As Boolean)
        ' Cleared first, so each early exit, including a refused permission or a No answer, reads
        ' as a failed delete to the batch caller.
        lastDeleteOk = False
        'Check user permission
        If Not UserRights.IsAllowed("purchase_credit_note", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' With wshowmsg False no prompts appear. Otherwise the user must not answer No (which is
        ' the default button), and when an approval code is configured, the passcode dialog must
        ' also return OK.
        If Not wshowmsg OrElse (MessageBox.Show(String.Format("Are you sure to delete supplier credit note issued by '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", wkey), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No AndAlso (DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK)) Then

            Dim sql As String
            Dim NoteNo As String = String.Empty

            ' Each command below is bound to this one transaction, so the read and all five
            ' deletes succeed or fail as a unit.
            Scon.Open()
            Dim sqlTrans As SqlCeTransaction
            sqlTrans = Scon.BeginTransaction()

            sql = String.Empty
            ' Reads the note number into NoteNo; a missing row leaves it empty and is not treated
            ' as an error.
            sql = "Select NoteNo from SuppCrDrNotes where ID = @Id"
            Try
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = sqlTrans
                        .Connection = Scon
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Id", wid)
                    End With
                    Using sdr As SqlCeDataReader = cmd.ExecuteReader()
                        If sdr.Read Then
                            If sdr("NoteNo") IsNot DBNull.Value Then NoteNo = sdr("NoteNo").ToString
                        End If
                    End Using
                End Using
            Catch ex As Exception
                ' A failed read rolls back, ignoring any rollback error, closes the connection and
                ' stops before anything is deleted.
                Try
                    sqlTrans.Rollback()
                Catch
                End Try
                If Scon.State = ConnectionState.Open Then
                    Scon.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try


            ' The header row goes first. The dependent rows below are keyed by NoteTranId or
            ' TranId, each matched against the same id.
            sql = "Delete from SuppCrDrNotes WHERE Id = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTrans
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", wid)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' A delete failure rolls back everything done so far in this transaction.
                        ' If the rollback itself throws, that error is logged in place of the
                        ' original and the method leaves at once. Otherwise the original error is
                        ' logged under a tag naming the step.
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            If Scon.State = ConnectionState.Open Then
                                Scon.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Scon.State = ConnectionState.Open Then
                            Scon.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Line items of the note.
            sql = "Delete from SuppCrDrNoteParticulars WHERE NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTrans
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", wid)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            If Scon.State = ConnectionState.Open Then
                                Scon.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Delete 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Scon.State = ConnectionState.Open Then
                            Scon.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 2")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Subtotal rows of the note.
            sql = "Delete from SuppCrDrNoteSubTotals WHERE NoteTranId = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTrans
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", wid)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            If Scon.State = ConnectionState.Open Then
                                Scon.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Delete 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Scon.State = ConnectionState.Open Then
                            Scon.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 3")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Ledger entries for this note, matched on both the id and the transaction type text.
            sql = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTrans
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", wid)
                    .Parameters.AddWithValue("@TranType", "Supplier Credit Note")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            If Scon.State = ConnectionState.Open Then
                                Scon.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "CR Delete 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Scon.State = ConnectionState.Open Then
                            Scon.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CR Delete 5")
                        Exit Sub
                    End Try
                End With
            End Using

            ' TCS entries, matched on an upper-case type literal written into the query.
            sql = "Delete from TCSRegister where TranId = @Id and TranType = 'SUPPLIER CREDIT NOTE'"
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTrans
                    .Connection = Scon
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Parameters.AddWithValue("@Id", wid)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch ex1 As Exception
                            If Scon.State = ConnectionState.Open Then
                                Scon.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Cr Delete 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Scon.State = ConnectionState.Open Then
                            Scon.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cr Delete 8")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Reached only after all five deletes. Immediate mode makes SQL Server Compact flush
            ' the change to the database file before returning.
            sqlTrans.Commit(CommitMode.Immediate)
            ' Set before the connection is closed and the log is written, so the batch caller
            ' counts this note even when wshowmsg is False.
            lastDeleteOk = True

            If Scon.State = ConnectionState.Open Then
                Scon.Close()
            End If
            DatabaseLogging.LogEvent(String.Format("Credit note issued to '{0}' deleted successfully", wkey), "User", "Credit Note Delete")
            ' Single deletes refresh the list here. Batch deletes leave the refresh to
            ' LinkDelete_LinkClicked, so the grid rows it is looping over stay in place.
            If wshowmsg Then
                MessageBox.Show(String.Format("Credit Note Issued To '{0}' Deleted Successfully!!", wkey), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                call_search()
            End If

        End If

    End Sub
    ''' <summary>
    ''' A double-click outside the tick box column opens the current row's note, unless the credit
    ''' note form is already open.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If SupplierCreditNoteForm.Visible = False Then
                    eid = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Supplier Credit Note Search"
                    DashboardForm.DocumentNumber = eid
                    SupplierCreditNoteForm.Show(Me)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Context-menu delete of the current row, with confirmation.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If DataGridView1.CurrentCell.RowIndex >= 0 Then
            eid = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(12).Value.ToString
            delete_user(eid, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtkeyword.KeyDown
        ' Enter in the keyword box runs the search through the button.
        If e.KeyCode = Keys.Enter Then
            btnsearch.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' If a load is running, the close is cancelled and the form disabled until the worker ends.
    ''' DoWork does not poll CancellationPending, so CancelAsync only records the request. The query
    ''' runs to completion, and RunWorkerCompleted, seeing cancelDataFetching, closes the form.
    ''' </summary>
    Private Sub frmsearchsuppcreditnote_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'IF Threads IS Still Runnning Then
        'Send A Cancel Notice
        If BackgroundLoadGrid.IsBusy Then
            cancelDataFetching = True
            If BackgroundLoadGrid.IsBusy Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Public, so other code can post a green notice here. It is hidden on the timer's first tick,
    ''' because the tick handler also stops the timer.
    ''' </summary>
    Public Sub showmessage(ByVal str As String)
        PanelMessage.Visible = True
        PanelMessage.BackColor = Color.LightGreen
        lblmsg.ForeColor = Color.Black
        lblmsg.Text = str
        TimerMessage.Enabled = True
    End Sub
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles TimerMessage.Tick
        PanelMessage.Visible = False
        TimerMessage.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets both date pickers for the chosen preset with their ValueChanged handlers detached.
    ''' Those handlers would move the preset to index 9 and launch a search for each date set, so
    ''' one search runs at the end instead. Any other item leaves the dates unchanged but still
    ''' searches.
    ''' </summary>
    Private Sub cmbperiodselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbperiodselect.SelectedIndexChanged
        RemoveHandler dtpto.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler dtpfrom.ValueChanged, AddressOf dtpfrom_ValueChanged
        Select Case cmbperiodselect.SelectedItem
            Case "Today"
                dtpfrom.Value = Now
                dtpto.Value = Now
            Case "Yesterday"
                dtpfrom.Value = AppUtilities.AddDaysTo(Now, -1)
                dtpto.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Days since Monday: (DayOfWeek + 6) Mod 7 maps Sunday 0 to 6, Monday 1 to 0 and
                ' Wednesday 3 to 2, so the range starts on the Monday of the current week.
                dtpfrom.Value = Now.AddDays(-((CInt(DateTime.Now.DayOfWeek) + 6) Mod 7))
                dtpto.Value = Now
            Case "Last 7 days"
                dtpfrom.Value = AppUtilities.AddDaysTo(Now, -7)
                dtpto.Value = Now
            Case "Last 14 days"
                dtpfrom.Value = AppUtilities.AddDaysTo(Now, -14)
                dtpto.Value = Now
            Case "This month"
                'first date
                If Now.Month < 10 Then
                    dtpfrom.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    dtpfrom.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                dtpto.Value = Now
            Case "Last 30 days"
                dtpfrom.Value = AppUtilities.AddDaysTo(Now, -30)
                dtpto.Value = Now
            Case "Last month"
                'first date
                If Now.Month - 1 = 0 Then
                    dtpfrom.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        dtpfrom.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        dtpfrom.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If

                End If
                ' Now minus (Day + 1) days always falls in the previous month. Subtracting Day
                ' reaches that month's last day, and one more day stays inside it because every
                ' month has at least 28 days. On the 15th, for example, this goes 16 days back.
                dtpto.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(0 - (Now.Day + 1)))
            Case "This year"
                dtpfrom.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                dtpto.Value = Now
        End Select

        AddHandler dtpto.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler dtpfrom.ValueChanged, AddressOf dtpfrom_ValueChanged
        call_search()

    End Sub


    ''' <summary>
    ''' lblmask acts as a placeholder over the empty keyword box, and clicking it focuses the box.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles txtkeyword.TextChanged
        If txtkeyword.Text = "" Then
            lblmask.Visible = True
        Else
            lblmask.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A manual date change moves the preset combo to index 9 with its handler detached, so the
    ''' preset logic does not overwrite the date just picked; then it searches.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(sender As Object, e As EventArgs) Handles dtpfrom.ValueChanged
        RemoveHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        cmbperiodselect.SelectedIndex = 9
        AddHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        call_search()
    End Sub

    ''' <summary>
    ''' Same as the from-date handler, for the end date.
    ''' </summary>
    Private Sub dtpto_ValueChanged(sender As Object, e As EventArgs) Handles dtpto.ValueChanged
        RemoveHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        cmbperiodselect.SelectedIndex = 9
        AddHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        call_search()
    End Sub

    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles lblmask.Click
        txtkeyword.Focus()
    End Sub

    ''' <summary>
    ''' Changing the note type searches again and puts the caret back in the keyword box.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfilter.SelectedIndexChanged
        call_search()
        txtkeyword.Focus()
    End Sub

    ''' <summary>
    ''' Deletes each ticked row after one confirmation and one passcode check. It calls delete_user
    ''' with wshowmsg False for each row and counts the calls whose lastDeleteOk comes back True.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDelete.LinkClicked

        If Not UserRights.IsAllowed("purchase_credit_note", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected supplier credit note(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then

            If DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then

                ' Moving the current cell off column 0 ends any pending edit in the tick box, so
                ' its value counts in the loop below.
                DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)

                DataGridView1.ClearSelection()
                Dim deletecount As Integer = 0
                eid = String.Empty
                For Each row As DataGridViewRow In DataGridView1.Rows
                    Dim isSelected As Boolean = Convert.ToBoolean(row.Cells(0).Value)
                    If isSelected Then
                        'row is selected perform deleting here
                        eid = row.Cells(12).Value.ToString
                        delete_user(eid, row.Cells(6).Value.ToString, False)
                        ' Zero successes, whether nothing was ticked or each delete failed, gives
                        ' the warning below instead of a refresh.
                        If lastDeleteOk Then deletecount = deletecount + 1
                    End If
                Next
                If deletecount > 0 Then
                    MessageBox.Show(deletecount & " supplier credit note(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    call_search()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles ticks on all rows with the checkbox handler detached. SelectAllRecords sets
    ''' chkselect itself, which would otherwise re-enter through chkselect_CheckedChanged.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelect.LinkClicked
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()

        'remove handles
        RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        SelectAllRecords()
        'check hanle
        AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' Flips every row's SelectAll cell according to selectAllEvent, then updates selectAllEvent
    ''' and chkselect so both match the new state.
    ''' </summary>
    Private Sub SelectAllRecords()
        Dim rowcount As Integer = 0
        If selectAllEvent Then
            While (rowcount < DataGridView1.RowCount())
                DataGridView1.Rows(rowcount).Cells("SelectAll").Value = False
                rowcount = rowcount + 1
            End While
            chkselect.Checked = False
            selectAllEvent = False
        Else
            While (rowcount < DataGridView1.RowCount())
                DataGridView1.Rows(rowcount).Cells("SelectAll").Value = True
                rowcount = rowcount + 1
            End While
            selectAllEvent = True
            chkselect.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' When the user clicks chkselect, SelectAllRecords sets Checked to the value it already has,
    ''' so the event does not fire again. For example, ticking with selectAllEvent False ticks all
    ''' rows and sets Checked True, which is unchanged.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles chkselect.CheckedChanged
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        SelectAllRecords()
    End Sub

    ''' <summary>
    ''' Exports the rows in dt to an .xlsx file through OfficeOpenXml and opens it. A copy of dt
    ''' gains a leading SNo column and loses Id, so sheet columns A to K are SNo, type, number,
    ''' date, purchase bill, supplier, mobile, address, GSTIN, state and total.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles btnexcel.Click
        ' True when the Shown handler has blocked exporting for this session.
        If excelValidLicense Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If


        Dim GridTable As New DataTable

        'insert column
        GridTable = dt.DefaultView.ToTable


        ' SNo is inserted at position 0 and filled with 1, 2, 3 in the row order of dt's default
        ' view.
        GridTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        GridTable.Columns.Remove("Id")

        Dim rowCount As Integer = 0
        Dim serial As String = 1
        'Loop through table
        For Each row As DataRow In GridTable.Rows
            GridTable.Rows(rowCount)("SNo") = serial
            serial = serial + 1
            rowCount = rowCount + 1
        Next
        rowCount = 0

        ' Fixing each ordinal keeps the columns in the order that the header labels and number
        ' formats below expect.
        GridTable.Columns("NoteType").SetOrdinal(1)
        GridTable.Columns("NoteNo").SetOrdinal(2)
        GridTable.Columns("TranDate").SetOrdinal(3)
        GridTable.Columns("PurchaseBillNo").SetOrdinal(4)
        GridTable.Columns("SupplierName").SetOrdinal(5)
        GridTable.Columns("MobileNo").SetOrdinal(6)
        GridTable.Columns("Address").SetOrdinal(7)
        GridTable.Columns("State").SetOrdinal(9)
        GridTable.Columns("GSTIN").SetOrdinal(8)
        GridTable.Columns("TotalAmount").SetOrdinal(10)

        Try

            Dim xlPackage As New ExcelPackage()
            'create worksheet with the name 
            Dim worksheet As ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Supplier Credit Notes")
            ' load the table starting from cell A1 the headers are in the table
            worksheet.Cells("A1").LoadFromDataTable(GridTable, True)
            worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

            'formatting
            worksheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
            ' Column 11 (K) is TotalAmount; column 4 (D) above is TranDate in day-month-year form.
            worksheet.Column(11).Style.Numberformat.Format = "0.00"

            'column widths
            worksheet.Column(1).Width = 15
            worksheet.Column(2).Width = 15
            worksheet.Column(3).Width = 15
            worksheet.Column(4).Width = 15
            worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            worksheet.Column(5).Width = 15
            worksheet.Column(6).Width = 40
            worksheet.Column(7).Width = 15
            worksheet.Column(8).Width = 40
            worksheet.Column(9).Width = 25
            worksheet.Column(10).Width = 25
            worksheet.Column(11).Width = 15

            ' The header row loaded from the column names is overwritten with display labels.
            worksheet.Cells("A1").Value = "SNo."
            worksheet.Cells("B1").Value = "Type"
            worksheet.Cells("C1").Value = "Note No."
            worksheet.Cells("D1").Value = "Date"
            worksheet.Cells("E1").Value = "Purchase Bill"
            worksheet.Cells("F1").Value = "Supplier Name"
            worksheet.Cells("G1").Value = "Contact No."
            worksheet.Cells("H1").Value = "Address"
            worksheet.Cells("I1").Value = "GSTIN"
            worksheet.Cells("J1").Value = "State"
            worksheet.Cells("K1").Value = "Total Amount"

            ' Styles the whole first row, up to XFD, the last column a sheet can have.
            Dim headerCells As ExcelRange = worksheet.Cells("A1: XFD1")
            headerCells.Style.Font.Bold = True
            headerCells.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            headerCells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            headerCells.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            headerCells.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            Dim saveFileDialog1 As New SaveFileDialog()
            ' The suggested file name carries the searched range in dd_MM_yyyy form.
            Dim fromdate1 As String = Format(fromdateDb, "dd-MM-yyyy").Replace("-", "_")
            Dim todate1 As String = Format(todateDb, "dd-MM-yyyy").Replace("-", "_")
            saveFileDialog1.FileName = "Supplier_Credit_Notes_" & fromdate1 & "_to_" & todate1

            ' Show the FileDialog.
            saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            If (saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' Save document
                Dim stream As FileStream = File.Create(saveFileDialog1.FileName)
                stream.Close()
                ' File.Create makes or truncates the file, WriteAllBytes then writes the package,
                ' and the saved file is opened in its associated application.
                File.WriteAllBytes(saveFileDialog1.FileName, xlPackage.GetAsByteArray())
                stream.Dispose()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            headerCells.Dispose()
            worksheet.Dispose()
            xlPackage.Dispose()

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' Any failure while building or saving shows a generic message and resets the cursor.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, getting data out of the grid is restricted:
    ''' selection drops to single cells, clipboard copy is disabled, and export is blocked through
    ''' excelValidLicense.
    ''' </summary>
    Private Sub frmsearchsuppcreditnote_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                excelValidLicense = True
                ToolTip1.SetToolTip(btnexcel, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
