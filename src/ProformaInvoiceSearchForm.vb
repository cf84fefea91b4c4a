' Lists proforma invoices from a SQL Server Compact database and lets the user open, convert,
' print, close, delete or export them to Excel. Results are filtered by a date range, by invoice
' type or status, and by an optional keyword. RefreshInvoices copies the filter controls into
' fields and starts GridLoadWorker. Its DoWork builds invoiceTable off the UI thread, and
' RunWorkerCompleted binds that table, hides helper columns and fills the totals. Date, period and
' status controls all lead into RefreshInvoices, with handlers detached while one control sets
' another so each change loads once. Record changes run on the shared conn field inside a
' transaction, and a finished single delete or close calls RefreshInvoices again.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class ProformaInvoiceSearchForm
    ''' <summary>
    ''' The connection string is read once per form instance. The grid loader opens its own
    ''' connection from it, while deletes and status updates use the conn field below.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection for DeleteProformaInvoice and MarkProformaInvoiceAsClose. Each opens it at
    ''' the start and closes it after commit, and calling Open on an already open connection throws,
    ''' so the two must not run at the same time.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstring)

    ''' <summary>
    ''' GridLoadWorker fills this on its background thread, and the UI reads it only after
    ''' RunWorkerCompleted. It is bound directly as the grid's data source, so its DefaultView order
    ''' is the grid's row order.
    ''' </summary>
    Dim invoiceTable As DataTable

    ''' <summary>
    ''' Id of the invoice last picked by click, Enter, Delete or a menu item. The context menu
    ''' actions and printing read this value instead of the current row.
    ''' </summary>
    Friend _selectedInvoiceId As String = String.Empty
    Friend uniqueid As String = String.Empty
    ''' <summary>
    ''' FormClosing sets this when a close is requested while a worker runs. RunWorkerCompleted then
    ''' finishes the close instead of binding the results.
    ''' </summary>
    Dim stopcount As Boolean = False

    ' Search Criteria Variables
    Dim searchword As String = String.Empty
    ''' <summary>
    ''' Holds the status combo text. GST, Non GST and Bill of Supply narrow the SQL query itself,
    ''' while Open, Closed and Overdue are applied to the rows after they are loaded.
    ''' </summary>
    Dim filter As String = String.Empty
    ''' <summary>
    ''' Date range copied by RefreshInvoices so the worker thread never reads the date pickers. The
    ''' export file name also uses it.
    ''' </summary>
    Dim searchdatefrom As DateTime
    Dim searchdateto As DateTime

    ''' <summary>
    ''' True when admin mode lacks the report.export role, in which case ExportButton_Click returns
    ''' at once.
    ''' </summary>
    Dim exportdisabled As Boolean = False
    ''' <summary>
    ''' Tracks whether select-all last checked every row. SelectUnselectAll flips it, and
    ''' RefreshInvoices resets it because a reload brings back unchecked rows.
    ''' </summary>
    Dim selectcount As Boolean = False
    ''' <summary>
    ''' Result of the most recent DeleteProformaInvoice call, reset at its start. The bulk delete
    ''' reads it to count only deletes that committed.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False

    Private Sub ProformaInvoiceSearchForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Uses the executable's own icon as the window icon.
        Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)


        ' Without View rights the form closes before any loading, and Exit Sub keeps the setup
        ' below from running.
        If Not UserRights.IsAllowed("proforma_invoice", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        InvoiceGrid.RowTemplate.Height = 35

        MessagePanel.Visible = False
        ' The status handler is detached while its index is set, so that change starts no load.
        ' Setting PeriodComboBox next raises its handler, which fills the dates and runs the
        ' single first RefreshInvoices.
        RemoveHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged
        StatusFilterComboBox.SelectedIndex = 0
        PeriodComboBox.SelectedIndex = 3
        AddHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged

        ' Converting to an invoice is not offered for the Point of Sale business type. CellClick
        ' applies the same rule each time it shows the menu.
        If DashboardForm.BusinessType = "Point of Sale" Then
            ConvertMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on a background thread and touches no controls. It builds the query from the snapshot
    ''' fields, fills invoiceTable, removes duplicate rows produced by keyword joins, derives Status
    ''' and then applies the status filters.
    ''' </summary>
    Private Sub GridLoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles GridLoadWorker.DoWork

        Dim selectcommand As String = String.Empty

        ' Load Data into DataGrid
        If searchword = String.Empty Then
            ' Without a keyword only the register table is queried. The TranDate >= FromDate and <
            ' ToDate test, with ToDate pushed one day ahead below, covers whole days.
            Select Case filter
                Case "GST"
                    ' Each type case differs from the others only in the InvoiceType test. Any
                    ' other filter text, including Open, Closed and Overdue, falls to Case Else
                    ' with no type test.
                    selectcommand = "SELECT InvoiceType, PerformaInvNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PerformaInvoiceRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and InvoiceType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    selectcommand = "SELECT InvoiceType, PerformaInvNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PerformaInvoiceRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and InvoiceType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    selectcommand = "SELECT InvoiceType, PerformaInvNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PerformaInvoiceRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and InvoiceType = 'Bill of Supply' Order By TranDate Desc, Id Desc"

                Case Else
                    selectcommand = "SELECT InvoiceType, PerformaInvNo, TranDate, MobileNo, ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PerformaInvoiceRegister where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With a keyword the register is joined to its particulars so that item names and
            ' descriptions can match. Each string ends with an open parenthesis, which the keyword
            ' clause appended below closes.
            Select Case filter
                Case "GST"
                    selectcommand = "SELECT PR.InvoiceType, PR.PerformaInvNo, PR.TranDate, PR.MobileNo, PR.ClientName, PR.State, PR.Address, PR.ClientGSTIN, PR.TotalAmount, PR.ValidTill, PR.Id, PR.isClosed, PR.ShowStatus from PerformaInvoiceRegister AS PR, PerformaInvParticulars AS PP WHERE PR.Id = PP.PInvTranId and PR.Deleted = 0 and PR.TranDate >= @FromDate and PR.TranDate < @ToDate and PR.InvoiceType = 'GST' and ("
                Case "Non GST"
                    selectcommand = "SELECT PR.InvoiceType, PR.PerformaInvNo, PR.TranDate, PR.MobileNo, PR.ClientName, PR.State, PR.Address, PR.ClientGSTIN, PR.TotalAmount, PR.ValidTill, PR.Id, PR.isClosed, PR.ShowStatus from PerformaInvoiceRegister AS PR, PerformaInvParticulars AS PP WHERE PR.Id = PP.PInvTranId and PR.Deleted = 0 and PR.TranDate >= @FromDate and PR.TranDate < @ToDate and PR.InvoiceType = 'Non GST' and ("
                Case "Bill of Supply"
                    selectcommand = "SELECT PR.InvoiceType, PR.PerformaInvNo, PR.TranDate, PR.MobileNo, PR.ClientName, PR.State, PR.Address, PR.ClientGSTIN, PR.TotalAmount, PR.ValidTill, PR.Id, PR.isClosed, PR.ShowStatus from PerformaInvoiceRegister AS PR, PerformaInvParticulars AS PP WHERE PR.Id = PP.PInvTranId and PR.Deleted = 0 and PR.TranDate >= @FromDate and PR.TranDate < @ToDate and PR.InvoiceType = 'Bill of Supply' and ("
                Case Else
                    selectcommand = "SELECT PR.InvoiceType, PR.PerformaInvNo, PR.TranDate, PR.MobileNo, PR.ClientName, PR.State, PR.Address, PR.ClientGSTIN, PR.TotalAmount, PR.ValidTill, PR.Id, PR.isClosed, PR.ShowStatus from PerformaInvoiceRegister AS PR, PerformaInvParticulars AS PP WHERE PR.Id = PP.PInvTranId and PR.Deleted = 0 and PR.TranDate >= @FromDate and PR.TranDate < @ToDate and ("
            End Select

            ' Seven LIKE tests share one parameter. An invoice that matches through several
            ' particulars comes back once per matching particular, and the loop further down
            ' collapses those rows.
            selectcommand &= "PR.PerformaInvNo like @SearchWord or PR.ClientName like @SearchWord or PR.Address like @SearchWord or PR.MobileNo like @SearchWord or PP.ItemName like @SearchWord or PP.Description like @SearchWord or PR.Remarks like @SearchWord) Order By PR.TranDate, PR.Id Desc"
        End If

        Using connection As New SqlCeConnection(connstring)
            Using command As New SqlCeCommand(selectcommand, connection)
                With command
                    ' FromDate is the From picker's date at midnight, so the whole first day is
                    ' included.
                    .Parameters.AddWithValue("FromDate", searchdatefrom)

                    ' Searched according to entire day irrespective of hours and minutes (Tip quotation issued on 07 Jan searched on 07 Jan shows now)
                    .Parameters.AddWithValue("ToDate", searchdateto.AddDays(1))
                    ' The keyword is wrapped in % so it matches anywhere in a column; 'pipe'
                    ' becomes '%pipe%'. The parameter is added even when the query has no keyword
                    ' clause.
                    .Parameters.AddWithValue("@SearchWord", "%" + searchword + "%")
                End With
                Using adapter As New SqlCeDataAdapter(command)
                    ' GET ALL PROFORMA INVOICES AS PER SEARCH CRITERIA
                    invoiceTable = New DataTable
                    adapter.Fill(invoiceTable)
                End Using
            End Using
        End Using

        ' DETERMINE STATUS COLUMN
        If Not invoiceTable.Columns.Contains("Status") Then
            ' Status is a derived column that does not exist in the database. It stays DBNull for
            ' rows whose ShowStatus is false.
            invoiceTable.Columns.Add("Status", GetType(String))
        End If

        ' The keyword query orders by TranDate then Id, so rows for one invoice sit next to each
        ' other. Walking from the end and removing each row whose Id equals the one just seen
        ' keeps one row per invoice. For Ids 7, 7, 5 the walk meets 5, then 7, which is kept, then
        ' 7 again, which is removed.
        If searchword <> String.Empty Then
            Dim checkuniqueid As String = String.Empty
            ' Search Words are there, must remove duplicate
            For i = invoiceTable.Rows.Count - 1 To 0 Step -1
                If checkuniqueid = String.Empty Then
                    checkuniqueid = invoiceTable.Rows(i)("Id")
                Else
                    If checkuniqueid = invoiceTable.Rows(i)("Id").ToString Then
                        invoiceTable.Rows.RemoveAt(i)
                    Else
                        checkuniqueid = invoiceTable.Rows(i)("Id").ToString
                    End If
                End If
            Next
        End If

        ' countrow follows the For Each position so the row can be written by index. Row and
        ' invoiceTable.Rows(countrow) are the same row.
        Dim countrow As Integer = 0
        For Each Row As DataRow In invoiceTable.Rows
            ' Rows with ShowStatus false get no status, and every status filter below drops them
            ' through 'Status IS NULL'.
            If (CBool(Row("ShowStatus"))) Then

                If (CBool(Row("isClosed"))) Then
                    invoiceTable.Rows(countrow)("Status") = "CLOSED"
                Else

                    ' A row is overdue only when ValidTill is before today's date, so an invoice
                    ' valid till today is still OPEN. The day count uses the current time:
                    ' ValidTill at midnight four days ago, seen at 14:00, gives 4 days 14 hours
                    ' and shows as 'OVERDUE (4 days)'.
                    If (CDate(Row("ValidTill"))) < (Now.Date) Then
                        invoiceTable.Rows(countrow)("Status") = "OVERDUE (" & CStr((Now - CDate(invoiceTable.Rows(countrow)("ValidTill"))).Days) & " days)"
                    Else
                        invoiceTable.Rows(countrow)("Status") = "OPEN"
                    End If

                End If

            End If
            countrow = countrow + 1
        Next

        ' Status filters run on the loaded rows because Status is derived here.
        ' AppUtilities.DeleteFilteredRows receives the condition for rows to drop, and
        ' AcceptChanges then commits any rows it marked deleted so the grid and the counts no
        ' longer see them.
        Select Case filter
            Case "Open"
                AppUtilities.DeleteFilteredRows(invoiceTable, "Status IS NULL or Status = 'CLOSED' OR Status like 'OVERDUE%'")
                invoiceTable.AcceptChanges()

            Case "Closed"
                AppUtilities.DeleteFilteredRows(invoiceTable, "Status IS NULL or Status = 'OPEN' OR Status like 'OVERDUE%'")
                invoiceTable.AcceptChanges()

            Case "Overdue"
                ' Remove Closed
                AppUtilities.DeleteFilteredRows(invoiceTable, "Status IS NULL or Status = 'CLOSED' OR Status = 'OPEN'")
                invoiceTable.AcceptChanges()

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it finished, threw an error or the form
    ''' asked to close.
    ''' </summary>
    Private Sub GridLoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles GridLoadWorker.RunWorkerCompleted

        If stopcount Then
            ' Exit Button Clicked
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            stopcount = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' RefreshInvoices detached the select-all handler. It is reattached on both the error path
        ' and the success path so that each detach is matched once.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Column 11 of the grid is formatted with the en-IN culture, the same culture used for the
        ' total label.
        InvoiceGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ' Binding to the DataTable shows its DefaultView, so a column-header sort reorders that
        ' view. CellFormatting and the export read the view for this reason.
        InvoiceGrid.DataSource = invoiceTable
        InvoiceGrid.ClearSelection()

        ' These columns, which binding adds after the designer columns, are hidden by name, like
        ' the Cells("Id") and Cells("Status") reads elsewhere.
        InvoiceGrid.Columns("isClosed").Visible = False
        InvoiceGrid.Columns("ShowStatus").Visible = False
        InvoiceGrid.Columns("Id").Visible = False

        ' An empty result replaces the grid with the no-records image and hides the selection and
        ' delete links.
        If invoiceTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            InvoiceGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            InvoiceGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If

        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ' SUM over no rows yields DBNull, which IIf turns into 0. IIf evaluates both branches, so
        ' Compute runs twice here and in each count below. Amounts print with en-IN grouping, so
        ' 1234567.5 shows as 12,34,567.50.
        Dim totalamount As Decimal = CDec(IIf(IsDBNull(invoiceTable.Compute("SUM(TotalAmount)", "")), "0", invoiceTable.Compute("SUM(TotalAmount)", "")))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & totalamount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' Counts are taken after the status filter, so with Closed selected only the closed count
        ' can be non-zero.
        Dim totaltrans As Integer = CInt(IIf(IsDBNull(invoiceTable.Compute("Count(Id)", "Status = 'CLOSED'")), "0", invoiceTable.Compute("Count(Id)", "Status = 'CLOSED'")))
        ClosedCountLabel.Text = "Closed : " & totaltrans

        totaltrans = CInt(IIf(IsDBNull(invoiceTable.Compute("Count(Id)", "Status = 'OPEN'")), "0", invoiceTable.Compute("Count(Id)", "Status = 'OPEN'")))
        OpenCountLabel.Text = "Open : " & totaltrans

        ' LIKE 'OVERDUE%' is needed because each overdue status carries its day count.
        totaltrans = CInt(IIf(IsDBNull(invoiceTable.Compute("Count(Id)", "Status like 'OVERDUE%'")), "0", invoiceTable.Compute("Count(Id)", "Status like 'OVERDUE%'")))
        OverdueCountLabel.Text = "Overdue : " & totaltrans

    End Sub

    ''' <summary>
    ''' This is the only entry point for loading. A call made while the worker runs is refused with
    ''' a message rather than queued.
    ''' </summary>
    Friend Sub RefreshInvoices()

        If Not GridLoadWorker.IsBusy Then
            ' CONDITION FILTER
            filter = CStr(StatusFilterComboBox.SelectedItem)

            ' Unchecking select-all here must not run SelectUnselectAll on the old rows. The
            ' handler stays detached until RunWorkerCompleted reattaches it.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            selectcount = False

            ' BACKGROUND WORKER SEARCH
            searchdatefrom = FromDatePicker.Value.Date
            searchdateto = ToDatePicker.Value.Date

            ' Define Search Word
            If Trim(KeywordTextBox.Text) = "" Then
                searchword = String.Empty
            Else
                searchword = Trim(KeywordTextBox.Text)
            End If

            ' The grid stays hidden and the loading image shows until RunWorkerCompleted decides
            ' between the grid and the no-records image.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            InvoiceGrid.Visible = False
            GridLoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based serial into cell 1 of each row as it paints, so the serials follow display
    ''' order even after a sort. The value is written only when it differs, which avoids a write on
    ''' every repaint.
    ''' </summary>
    Private Sub InvoiceGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles InvoiceGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(InvoiceGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(InvoiceGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then InvoiceGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A click on a data row records the row's Id. Outside column 0 it also opens the context menu
    ''' at the pointer, with items shown according to the row's status.
    ''' </summary>
    Private Sub InvoiceGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles InvoiceGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Context menu offset from mouse position
            Dim horizontaloffset As Integer = (MousePosition.X - Me.Location.X) - 5
            Dim verticaloffset As Integer = (MousePosition.Y - Me.Location.Y) - 23

            ' Display Context Menu
            Dim menuLocation As New System.Drawing.Point(horizontaloffset, verticaloffset)

            ' Proforma invoice closed hide convert to invoice / mark closed buttons
            If InvoiceGrid.Rows(e.RowIndex).Cells("Status").Value.ToString = "CLOSED" Then

                ConvertMenuItem.Visible = False
                MarkClosedMenuItem.Visible = False

            Else

                ConvertMenuItem.Visible = (DashboardForm.BusinessType <> "Point of Sale")
                MarkClosedMenuItem.Visible = True
            End If

            ' Clicks in column 0 record the Id but show no menu.
            If e.ColumnIndex <> 0 Then
                InvoiceContextMenu.Show(Me, menuLocation)
            End If
            _selectedInvoiceId = InvoiceGrid.Rows(e.RowIndex).Cells("Id").Value.ToString
        End If
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        If Not UserRights.IsAllowed("proforma_invoice", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A new invoice starts with no selected Id. The caller name travels through DashboardForm,
        ' so it is set before Show.
        If Not ProformaInvoiceForm.Visible Then
            DashboardForm.CallerForm = "Proforma Invoice Search"
            _selectedInvoiceId = String.Empty
            ProformaInvoiceForm.Show(Me)
        End If


    End Sub

    Private Sub ProformaInvoiceSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Page Down moves focus into the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            InvoiceGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the current criteria, then puts the cursor in the keyword box.
    ''' </summary>
    Friend Sub FocusSearch()
        RefreshInvoices()
        KeywordTextBox.Focus()
    End Sub

    Private Sub ProformaInvoiceSearchForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If GridLoadWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub
        ' The table is released and the form disposed only once no worker is running.
        invoiceTable = Nothing
        MyBase.Dispose()

    End Sub

    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        If Not ProformaInvoiceForm.Visible Then
            ' The Id and caller travel through DashboardForm and must be set before Show.
            DashboardForm.DocumentNumber = _selectedInvoiceId
            DashboardForm.CallerForm = "Proforma Invoice Search"

            ProformaInvoiceForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Opens the invoice form that matches the business type, passing the proforma Id through
    ''' DashboardForm. That form is owned by DashboardForm rather than this form, which then closes.
    ''' Other business types do nothing.
    ''' </summary>
    Private Sub ConvertMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertMenuItem.Click

        Select Case DashboardForm.BusinessType
            Case "General"

                ' CHECK IF CONVERSION FORM IS ALREADY VISIBLE
                If InvoiceForm2.Visible Then
                    Exit Sub
                End If

                DashboardForm.DocumentNumber = _selectedInvoiceId
                DashboardForm.CallerForm = "Convert Proforma Invoice"
                InvoiceForm2.Show(DashboardForm)
                Me.Close()
                Exit Sub

            Case "Professional"
                If Not InvoiceForm.Visible Then
                    DashboardForm.DocumentNumber = _selectedInvoiceId
                    DashboardForm.CallerForm = "Convert Proforma Invoice"
                    InvoiceForm.Show(DashboardForm)
                    Me.Close()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Enter opens the current row, like a double-click does. Delete removes the row after
    ''' DeleteProformaInvoice's confirmation and passcode steps.
    ''' </summary>
    Private Sub InvoiceGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles InvoiceGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If InvoiceGrid.CurrentCell.RowIndex >= 0 Then
                If Not ProformaInvoiceForm.Visible Then
                    _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString
                    DashboardForm.CallerForm = "Proforma Invoice Search"
                    DashboardForm.DocumentNumber = _selectedInvoiceId
                    ProformaInvoiceForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            If InvoiceGrid.CurrentCell.RowIndex >= 0 Then
                _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString
                ' Cell 6's text is used only as the client name in the prompts and the log entry.
                DeleteProformaInvoice(_selectedInvoiceId, InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    ' PERFORMA INVOICE DELETE
    Private Sub DeleteProformaInvoice(regid As String, clientname As String, showsuccess As Boolean)
        ' Reset first so every early exit leaves it False; only a committed delete sets it True.
        ' With showsuccess False, as in the bulk delete, the caller handles confirmation,
        ' passcode, success message and refresh, but the rights check still runs for each row.
        lastDeleteDone = False

        If Not UserRights.IsAllowed("proforma_invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' startup check 
        If showsuccess Then
            If MessageBox.Show(String.Format("Are you sure to delete proforma invoice issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", clientname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            End If
        End If

        ' ASK FOR PASSWORD FOR DELETE (A BULK DELETE ASKED ONCE BEFORE ITS LOOP)
        If showsuccess AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' PROCEED
        Dim command As SqlCeCommand
        conn.Open()

        ' START A TRANSACTION
        Dim transaction As SqlCeTransaction
        ' The three deletes below share one transaction, so a failure in any of them rolls back
        ' the ones already run.
        transaction = conn.BeginTransaction()

        ' DELETE RECORD FROM PERFORMA INVOICE REGISTER
        command = New SqlCeCommand
        command.Transaction = transaction
        command.Connection = conn
        command.CommandType = CommandType.Text
        ' The register row is deleted first, then its particulars, then its subtotal rows, all
        ' matched on the same Id.
        command.CommandText = "Delete from PerformaInvoiceRegister WHERE Id = @Id"
        command.Parameters.AddWithValue("@Id", regid)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            Try
                transaction.Rollback()
            Catch ex2 As Exception
                ' A failed rollback is logged under its own tag ending in RB. Only the first 250
                ' characters of the exception text are logged.
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Invoice Delete RB")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Invoice Delete")
            Exit Sub
        End Try

        ' DELETE RECORD FROM PERFORMA INVOICE PARTICULARS
        command = New SqlCeCommand
        command.Transaction = transaction
        command.Connection = conn
        command.CommandType = CommandType.Text
        command.CommandText = "Delete from PerformaInvParticulars WHERE PInvTranId = @Id"
        command.Parameters.AddWithValue("@Id", regid)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            Try
                transaction.Rollback()
            Catch ex2 As Exception
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Invoice Delete 2 RB")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Invoice Delete 2")
            Exit Sub
        End Try

        ' DELETE RECORDS FROM SUB TOTAL TAX DETAILS
        command = New SqlCeCommand
        command.Transaction = transaction
        command.Connection = conn
        command.CommandType = CommandType.Text
        ' Subtotal rows are keyed by PerInvTranId, while the particulars table uses PInvTranId.
        command.CommandText = "Delete from PerformaInvoiceSubTotals WHERE PerInvTranId = @Id"
        command.Parameters.AddWithValue("@Id", regid)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            Try
                transaction.Rollback()
            Catch ex2 As Exception
                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Performa Invoice Delete 3 RB")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Performa Invoice Delete 3")
            Exit Sub
        End Try

        ' COMMIT ALL DELETE TRANSACTION TO DATABASE.
        transaction.Commit(CommitMode.Immediate)
        lastDeleteDone = True
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' A log entry is written for every committed delete, whether bulk or single.
        DatabaseLogging.LogEvent(String.Format("Proforma Invoice issued to '{0}' deleted successfully", clientname), "User", "Performa Invoice Delete")
        ' Only a single delete shows its own message and reloads. The bulk caller reports one
        ' total and reloads once.
        If showsuccess Then
            MessageBox.Show(String.Format("Proforma Invoice Issued To '{0}' Deleted Successfully!!", clientname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshInvoices()
        End If
    End Sub

    ''' <summary>
    ''' A double-click outside column 0 opens the details form for the current row. Nothing happens
    ''' while that form is already open.
    ''' </summary>
    Private Sub InvoiceGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles InvoiceGrid.CellDoubleClick
        If e.ColumnIndex <> 0 Then
            If InvoiceGrid.CurrentCell.RowIndex >= 0 Then
                If Not ProformaInvoiceForm.Visible Then
                    _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString
                    DashboardForm.CallerForm = "Proforma Invoice Search"
                    DashboardForm.DocumentNumber = _selectedInvoiceId
                    ProformaInvoiceForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If InvoiceGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString
            ' The grid's current row, which the click on that row has just set, supplies both the
            ' Id and the client name.
            DeleteProformaInvoice(_selectedInvoiceId, InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub MarkClosedMenuItem_Click(sender As Object, e As EventArgs) Handles MarkClosedMenuItem.Click
        If InvoiceGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells("Id").Value.ToString
            MarkProformaInvoiceAsClose(_selectedInvoiceId, InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    ' MARK AS CLOSE FUNCTION
    Private Sub MarkProformaInvoiceAsClose(regid As String, clientname As String, showsuccess As Boolean)

        ' Closing requires Update rights and, unlike delete, has no passcode step. One transaction
        ' on conn sets isClosed, sets the updating user field to Defaults.CompanyName and records
        ' the current time.
        If Not UserRights.IsAllowed("proforma_invoice", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If showsuccess Then
            ' Only the menu path passes showsuccess True, so the confirmation appears for each use
            ' from the grid.
            If MessageBox.Show(String.Format("Are you sure to mark selected proforma invoice created for '{0}' as '" & "CLOSED" & "'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", clientname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            End If
        End If

        conn.Open()
        ' START A TRANSACTION
        Dim transaction As SqlCeTransaction
        transaction = conn.BeginTransaction()

        ' UPDATE PERFORMA INVOICE REGISTER
        Dim query As String = String.Empty

        query = "UPDATE PerformaInvoiceRegister SET isClosed = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using New SqlCeConnection(connstring)
            Using command As New SqlCeCommand
                With command
                    .Transaction = transaction
                    .Connection = conn
                    .CommandType = CommandType.Text
                    .CommandText = query
                    .Parameters.AddWithValue("@Id", regid)
                    ' DoWork turns isClosed True into the CLOSED status on the next load.
                    .Parameters.AddWithValue("@Status", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' The parameter is typed DateTime explicitly and holds the current local time.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                End With
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Mark PInv 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark PInv 1")
                    Exit Sub
                End Try
            End Using
        End Using

        ' COMMIT TRANSACTION TO DATABASE.
        transaction.Commit(CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' The log entry records both the client name and the Id of the closed invoice.
        DatabaseLogging.LogEvent(String.Format("Proforma invoice created for '{0}' marked closed successfully, ID : {1}", clientname, regid), "User", "Mark PInv")
        If showsuccess Then
            MessageBox.Show(String.Format("Proforma Invoice Created For '{0}' Marked 'CLOSED' Successfully!!", clientname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshInvoices()
        End If
    End Sub

    Private Sub ProformaInvoiceSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Runs after the form is first displayed. In admin mode without the report.export role, it
        ' limits the grid to single-cell selection, turns off clipboard copy and blocks export.
        If AccessControl.IsAdminMode Then
            ' Disable Select multiple and other functions
            If Not AccessControl.IsRoleValid("report.export") Then
                InvoiceGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                InvoiceGrid.MultiSelect = False
                InvoiceGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                exportdisabled = True
                HintToolTip.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If

        End If

        KeywordTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the same path as the Search button.
    ''' </summary>
    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A close while a worker runs is cancelled and the form disabled, and stopcount tells
    ''' RunWorkerCompleted to re-enable and close it once the load ends. CancelAsync only sets a
    ''' request flag that DoWork does not read, so the close waits for the load to finish.
    ''' </summary>
    Private Sub ProformaInvoiceSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' CHECK WHETHER BACKGROUND PROCESS IS STILL RUNNING
        If (GridLoadWorker.IsBusy Or SearchWorker.IsBusy) Then
            stopcount = True
            If GridLoadWorker.IsBusy Then
                GridLoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a green message panel until MessageTimer's next tick hides it and stops the timer.
    ''' </summary>
    Public Sub ShowMessage(ByVal message As String)
        MessagePanel.Visible = True

        MessagePanel.BackColor = System.Drawing.Color.LightGreen
        MessageLabel.ForeColor = Color.Black

        MessageLabel.Text = message
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub PrintExportMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportMenuItem.Click

        ' The document type and number travel through DashboardForm and must be set before
        ' PrintPreviewForm2 is shown. A preview that is already visible is left as it is.
        DashboardForm.DocumentType = "PROFORMA INVOICE"
        DashboardForm.DocumentNumber = _selectedInvoiceId

        Me.Cursor = Cursors.WaitCursor
        If Not PrintPreviewForm2.Visible Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the status from DefaultView at the same index because the grid shows that view, so the
    ''' colours stay correct after a header sort. OPEN is green, CLOSED is red and any OVERDUE text
    ''' is dark orange; rows without a status keep the default colour.
    ''' </summary>
    Private Sub InvoiceGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles InvoiceGrid.CellFormatting
        If e.RowIndex >= 0 Then
            If e.RowIndex <= invoiceTable.Rows.Count - 1 Then
                Dim Row As DataRowView = invoiceTable.DefaultView(e.RowIndex)
                Select Case Row("Status").ToString
                    Case "OPEN"
                        InvoiceGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.Green

                    Case "CLOSED"
                        InvoiceGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.Red

                End Select

                ' Overdue is checked by Contains because its text includes the day count, which an
                ' exact Case match cannot cover.
                If Row("Status").ToString.Contains("OVERDUE") Then
                    InvoiceGrid.Rows(e.RowIndex).Cells("Status").Style.ForeColor = Color.DarkOrange
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Each period sets both pickers. Their handlers are detached so those changes neither switch
    ''' the period to custom nor start a load each, and one RefreshInvoices runs at the end.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged

        ' prevent feedback loop by temporarily removing handlers
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                ' The pickers keep the time part of Now, and RefreshInvoices later takes only the
                ' date.
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now

            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)

            Case "This week"
                ' Counts days back to Monday. (DayOfWeek + 6) Mod 7 maps Monday (1) to 0,
                ' Wednesday (3) to 2 and Sunday (0) to 6.
                FromDatePicker.Value = Now.AddDays(-((CInt(System.DateTime.Now.DayOfWeek) + 6) Mod 7)) ' First day of the week
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now

            ' CHANGE HERE FOR PROBLEM IN DATE CONVERSION 
            Case "This month"
                ' ParseExact with MM needs two digits, so months below 10 get a leading zero;
                ' month 3 gives '03/01/' followed by the year. The en-US culture makes '/' match
                ' its date separator.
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
                ' In January the previous month is December of the year before.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back the current day count plus one day always lands in the previous
                ' month; on the 15th it goes back 16 days. That date is passed to
                ' AppUtilities.GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))


            Case "This year"
                ' The year range starts on the first of January of the current year and runs to
                ' today.
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now

        End Select

        ' return handlers in good working condition
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        RefreshInvoices()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The placeholder label shows only while the box is empty, and clicking it moves focus
        ' into the box.
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    ' Change period selection to custom
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' Any manual date change sets the period combo to custom (index 9) with its handler
        ' detached, so the period logic does not overwrite the chosen dates. The form then
        ' reloads.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshInvoices()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshInvoices()
    End Sub

    Private Sub SearchMaskLabel_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshInvoices()
    End Sub

    ''' <summary>
    ''' Changing the status reloads at once and returns focus to the keyword box.
    ''' </summary>
    Private Sub StatusFilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        RefreshInvoices()
        KeywordTextBox.Focus()
    End Sub

    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        ' For a bulk delete, one rights check, one confirmation and one passcode prompt cover all
        ' ticked rows. Each row is then deleted in its own transaction through
        ' DeleteProformaInvoice with showsuccess False.
        If Not UserRights.IsAllowed("proforma_invoice", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected proforma invoice(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' ASK FOR PASSWORD FOR DELETE
        If DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog <> DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' PROCESS
        Dim selectedcount As Integer = 0
        Dim selectedkeyid As String = String.Empty
        ' Moving the current cell to column 1 ends any check-box edit in progress, so the last
        ' tick is stored in the cell before the loop reads column 0.
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        ' Select all checked boxes
        Dim gridRow As DataGridViewRow
        For Each gridRow In InvoiceGrid.Rows
            ' Column 0 holds the row's check mark, and only ticked rows are deleted.
            If Convert.ToBoolean((gridRow.Cells(0).Value)) Then
                selectedkeyid = gridRow.Cells("Id").Value.ToString
                DeleteProformaInvoice(selectedkeyid, gridRow.Cells(6).Value.ToString, False)
                ' Rows that were refused or failed leave lastDeleteDone False and are not counted.
                If lastDeleteDone Then selectedcount += 1
            End If
        Next

        ' The grid reloads once after the loop. When nothing was deleted, including when every
        ' ticked row failed, the select-first message is shown instead.
        If selectedcount > 0 Then
            MessageBox.Show(selectedcount & " proforma invoice(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshInvoices()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs the same toggle as ticking the box, but detaches the box's handler first.
    ''' SelectUnselectAll sets SelectAllCheckBox.Checked, and without the detach the toggle would
    ''' run a second time.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked

        ' DUMMY SELECT A cELL TO CLEAR ALL FOCUS TO AVOID RANGE SELECT CONVERSION TO EXCEL 
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        ' Select all checked boxes
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectUnselectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

    End Sub

    ''' <summary>
    ''' Toggles every row's SelectAll cell according to selectcount, not the box's state, and leaves
    ''' the box showing the new state. After a reload selectcount is False, so the next toggle
    ''' checks all rows.
    ''' </summary>
    Private Sub SelectUnselectAll()
        Dim i As Integer = 0
        If selectcount Then
            While i < InvoiceGrid.RowCount
                InvoiceGrid.Rows(i).Cells("SelectAll").Value = False
                i = i + 1
            End While
            SelectAllCheckBox.Checked = False
            selectcount = False
        Else
            While i < InvoiceGrid.RowCount
                InvoiceGrid.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            selectcount = True
            SelectAllCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' A user tick flips Checked, and SelectUnselectAll then sets Checked to that same value. While
    ''' selectcount and the box agree, no second event is raised.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        ' DUMMY SELECT A cELL TO CLEAR ALL FOCUS TO AVOID RANGE SELECT CONVERSION TO EXCEL 
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        SelectUnselectAll()

    End Sub

    ''' <summary>
    ''' Exports the grid's current view, in its sort order, to an .xlsx file the user chooses, then
    ''' opens that file.
    ''' </summary>
    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        ' DISABLE EXPORT FOR LITE EDITION USERS

        If exportdisabled Then
            Exit Sub
        End If

        ' PRINT MESSAGE
        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then Exit Sub

        Dim exportTable As New DataTable
        ' ToTable copies the view into a new table, so the column changes below leave invoiceTable
        ' and the grid untouched.
        exportTable = invoiceTable.DefaultView.ToTable

        ' Add Column to Data Table
        exportTable.Columns.Add("SNo", GetType(String)).SetOrdinal(0)  ' ADDS COLUMN AT THE BEGINING OF THE TABLE

        exportTable.Columns.Remove("Id")
        exportTable.Columns.Remove("isClosed")

        exportTable.Columns.Remove("ShowStatus")

        Dim countrow As Integer = 0
        Dim srno As String = CStr(1)

        For Each Row As DataRow In exportTable.Rows
            exportTable.Rows(countrow)("SNo") = srno
            ' srno is a String. VB adds it as a number and stores the result back as text, so '1'
            ' becomes '2'.
            srno = srno + 1
            countrow = countrow + 1
        Next

        ' REARRANGE COLUMNS IN EXCEL
        countrow = 0

        ' Swaping Columns Positions
        exportTable.Columns("Status").SetOrdinal(1)
        exportTable.Columns("InvoiceType").SetOrdinal(2)
        exportTable.Columns("PerformaInvNo").SetOrdinal(3)
        exportTable.Columns("TranDate").SetOrdinal(4)
        exportTable.Columns("ClientName").SetOrdinal(5)
        exportTable.Columns("MobileNo").SetOrdinal(6)
        exportTable.Columns("Address").SetOrdinal(7)
        exportTable.Columns("ClientGSTIN").SetOrdinal(8)
        exportTable.Columns("State").SetOrdinal(9)
        exportTable.Columns("TotalAmount").SetOrdinal(10)
        exportTable.Columns("ValidTill").SetOrdinal(11)

        ' EXPORT TO EXCEL
        Try
            Dim tracExcel As New ExcelPackage
            Dim worksheet As ExcelWorksheet = tracExcel.Workbook.Worksheets.Add("Proforma Invoices")
            Dim rng As ExcelRange

            With worksheet
                ' LoadFromDataTable with headers writes the column names in row 1 and the data
                ' from row 2 on. The header texts are replaced further down.
                .Cells("A1").LoadFromDataTable(exportTable, True)
                .Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                ' Column numbers are 1-based: 5 is E (TranDate), 12 is L (ValidTill) and 11 is K
                ' (TotalAmount).
                .Column(5).Style.Numberformat.Format = "dd-MMM-yy" 'Fifth column is Invoice Date
                .Column(12).Style.Numberformat.Format = "dd-MMM-yy" 'Twelfth column is Valid Till
                .Column(11).Style.Numberformat.Format = "0.00" 'Numbers have 2 decimals

                .Column(1).Width = 15
                .Column(2).Width = 15
                .Column(3).Width = 15
                .Column(4).Width = 15
                .Column(5).Width = 15
                ' The date column is left-aligned to match the text columns next to it.
                .Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                .Column(6).Width = 40
                .Column(7).Width = 15
                .Column(8).Width = 40
                .Column(9).Width = 15
                .Column(10).Width = 25
                .Column(11).Width = 15
                .Column(12).Width = 15

                .Cells("A1").Value = "SNo."
                .Cells("B1").Value = "Status"
                .Cells("C1").Value = "Type"
                .Cells("D1").Value = "P. Invoice No."
                .Cells("E1").Value = "Date"
                .Cells("F1").Value = "Customer Name"
                .Cells("G1").Value = "Contact No."
                .Cells("H1").Value = "Address"
                .Cells("I1").Value = "GSTIN"
                .Cells("J1").Value = "State"
                .Cells("K1").Value = "Total Amount"
                .Cells("L1").Value = "Valid Till"

                ' HEADER ROW STYLE
                rng = worksheet.Cells("A1:XFD1")
                rng.Style.Font.Bold = True
                rng.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                rng.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                rng.Style.Fill.PatternType = ExcelFillStyle.Solid
                rng.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            End With

            ' ************** SHOW DIALOG TO SEND EXPORTED FILE TO USER ****************
            Dim SaveFileDialog1 As New SaveFileDialog

            ' MODIFY FILE NAME
            Dim tridatefrom As String = Format(searchdatefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim tridateto As String = Format(searchdateto, "dd-MM-yyyy").Replace("-", "_")

            Dim vSet As String = "Proforma_Invoices" & "_" & tridatefrom & "_to_" & tridateto

            SaveFileDialog1.FileName = vSet

            SaveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' SAVE FILE FIRST
                Dim strm As System.IO.FileStream = System.IO.File.Create(SaveFileDialog1.FileName)
                strm.Close()
                System.IO.File.WriteAllBytes(SaveFileDialog1.FileName, tracExcel.GetAsByteArray)
                strm.Dispose()
                Cursor = Cursors.Default
                Process.Start(SaveFileDialog1.FileName)
            End If

            Cursor = Cursors.Default
            rng.Dispose()
            worksheet.Dispose()
            tracExcel.Dispose()
        Catch ex As Exception
            ' Any failure while building or saving the workbook shows InvoicePrinter2's generic
            ' error message.
            Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Cursor = Cursors.Default

    End Sub

End Class
