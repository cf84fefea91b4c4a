' Runs the sale invoice search screen: it loads matching invoices from the SQL Server Compact
' database on a background worker, binds them to a grid, and lets the user open, delete or mark
' invoices paid, one at a time or for all ticked rows. Filter, period, date and keyword controls
' all lead into RefreshSearch, which copies their values into fields and starts GridLoadWorker.
' Background_Search builds the query and reworks the rows in dtQuotationList, and
' Background_Search_Completed binds that table and reattaches the select-all handler.
' DeleteInvoice and MarkInvoicePaid share one form-level connection, work inside a transaction and
' report through _lastActionSucceeded, so the batch link handlers can count results. Handlers are
' detached and reattached around changes made in code, so those changes do not start extra
' searches.
Imports System.Data.SqlServerCe

Public Class SaleHistoryForm
    ''' <summary>
    ''' Used both by the worker to open its own connection and by the shared connection below.
    ''' </summary>
    Dim provider As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by DeleteInvoice and MarkInvoicePaid, which close it if it was left open, reopen it,
    ''' and close it again after a commit or after a rolled-back step.
    ''' </summary>
    Dim sqlconn As SqlCeConnection = New SqlCeConnection(provider)
    ''' <summary>
    ''' Result of the latest search. The worker replaces it with a new table, the completed handler
    ''' binds it to InvoiceGrid, and CellFormatting reads it through its DefaultView.
    ''' </summary>
    Dim dtQuotationList As New DataTable
    ''' <summary>
    ''' Id of the invoice last picked through the grid; the Details menu passes it to the preview
    ''' form.
    ''' </summary>
    Friend _selectedInvoiceId As String = String.Empty
    Friend _lastSelectedId As String = String.Empty
    ''' <summary>
    ''' Set when the user closes the form while a worker is busy; Background_Search_Completed then
    ''' closes the form once the search has finished.
    ''' </summary>
    Private _closeRequested As Boolean = False
    Private _pendingAction As String = String.Empty
    ''' <summary>
    ''' Copied from the dashboard's DocumentType on load. The value "UNPAID INVOICE" switches the
    ''' worker's status filter, and the field is cleared after the first successful search.
    ''' </summary>
    Private _recordAction As String = String.Empty
    ''' <summary>
    ''' _filter, _keyword and the two dates are snapshots that RefreshSearch takes on the UI thread,
    ''' so the worker never reads controls from its own thread.
    ''' </summary>
    Dim _filter As String = String.Empty
    Dim _keyword As String = String.Empty
    Dim _fromDate As Date
    Dim _toDate As Date
    ''' <summary>
    ''' Read during Load, so a caller must set it before the form is first shown.
    ''' </summary>
    Friend _darkTheme As Boolean = False
    ''' <summary>
    ''' Mirrors SelectAllCheckBox; ToggleSelectAll uses it to decide which way to flip every row, so
    ''' the flag and the box must change together.
    ''' </summary>
    Private _allSelected As Boolean = False
    ''' <summary>
    ''' Written by DeleteInvoice and MarkInvoicePaid: False on entry and True only after commit, so
    ''' the batch loops can count how many invoices succeeded.
    ''' </summary>
    Private _lastActionSucceeded As Boolean = False

    ''' <summary>
    ''' Applies the theme and reads one-shot hand-off values from the dashboard form, then sets the
    ''' filter, period and dates according to the request that opened the form. Each branch starts
    ''' the first search, either by calling RefreshSearch directly or through the change event of a
    ''' control it sets.
    ''' </summary>
    Private Sub Search_Sale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        '' SET ROW HEIGHT
        InvoiceGrid.RowTemplate.Height = 35

        ' CallerForm is consumed and cleared here, so it applies to this opening only.
        If My.Forms.DashboardForm.CallerForm <> String.Empty Then
            _pendingAction = My.Forms.DashboardForm.CallerForm
            My.Forms.DashboardForm.CallerForm = String.Empty
        End If

        ' Taken before the Select below clears DocumentType, so the worker can still tell which
        ' request opened the form.
        If My.Forms.DashboardForm.DocumentType <> String.Empty Then _recordAction = My.Forms.DashboardForm.DocumentType

        If _darkTheme Then
            '' ADJUST DARK THEME
            SearchButton.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
            Me.BackColor = Color.DarkGray
            InvoiceGrid.BackgroundColor = Color.DarkGray
            InvoiceGrid.DefaultCellStyle.BackColor = Color.Silver
            InvoiceGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        End If

        Select Case My.Forms.DashboardForm.DocumentType
            Case "Dashboard Search"
                ' The three handlers are detached while the filter, period and start date are set,
                ' so these assignments do not each start a search. A single RefreshSearch runs
                ' after the handlers are reattached.
                RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed
                RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed
                RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDate_Changed

                FilterComboBox.SelectedIndex = 0 '' ALL
                PeriodComboBox.SelectedIndex = 9 '' CUSTOM
                ' The start date comes from the first recorded transaction, so under the Custom
                ' period the dashboard keyword search covers all history up to the To date.
                FromDatePicker.Value = AppUtilities.GetFirstTransactionDate("INVOICE DASHBOARD SEARCH")
                SearchTextBox.Text = My.Forms.DashboardForm.DocumentNumber '' SET SEARCH KEYWORD

                '' RESET
                My.Forms.DashboardForm.DocumentType = String.Empty
                ' Cleared so that reopening the form does not repeat the dashboard search.
                My.Forms.DashboardForm.DocumentNumber = String.Empty

                AddHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed
                AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed
                AddHandler FromDatePicker.ValueChanged, AddressOf FromDate_Changed

                RefreshSearch()
            Case "UNPAID INVOICE"
                ' Only the filter handler is detached here. Setting FromDatePicker below still
                ' raises FromDate_Changed whenever the value changes, which switches the period to
                ' Custom and runs the search.
                RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed

                FilterComboBox.SelectedIndex = 2 '' UNPAID INVOICE ONLY
                FromDatePicker.Value = AppUtilities.GetFirstTransactionDate("INVOICE") '' SET INVOICE PERIOD ONLY
                My.Forms.DashboardForm.DocumentType = String.Empty

                AddHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed
            ' The period is set to index 3 with its handler attached. When the index changes,
            ' PeriodSelect_Changed fills both dates and starts the initial search.
            Case Else
                RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed

                FilterComboBox.SelectedIndex = 0 '' ALL
                PeriodComboBox.SelectedIndex = 3 '' LAST 7 DAYS

                AddHandler FilterComboBox.SelectedIndexChanged, AddressOf Filter_Changed
        End Select

    End Sub

    ''' <summary>
    ''' Runs on GridLoadWorker's thread. It chooses one of twelve query texts from whether a keyword
    ''' is present and from _filter, fills a fresh DataTable, then removes repeated invoices,
    ''' normalises Status and drops rows by status filter. Results go only into dtQuotationList; the
    ''' grid is bound in Background_Search_Completed.
    ''' </summary>
    Private Sub Background_Search(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles GridLoadWorker.DoWork
        Dim sFROM As String = String.Empty
        Dim sWordTest As String = _keyword
        ' Without a keyword only SaleInvoices is read, giving one row per invoice. Every variant
        ' keeps rows that are not deleted, have a RestroBillType and fall inside the date range,
        ' newest first.
        If sWordTest = String.Empty Then
            '' SALE
            Select Case _filter
                ' GST, Non GST and Bill of Supply filter on InvoiceType, while Dine-in and Take
                ' Away filter on RestroBillType. Any other filter value, including Paid and
                ' Unpaid, adds no type condition here.
                Case "GST"
                    sFROM = "SELECT " _
                        & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                        & "from SaleInvoices where NOT RestroBillType IS NULL and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'GST' " _
                        & "Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    sFROM = "SELECT " _
                        & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                        & "from SaleInvoices where NOT RestroBillType IS NULL and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'Non GST' " _
                        & "Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    sFROM = "SELECT " _
                        & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                        & "from SaleInvoices where NOT RestroBillType IS NULL and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'Bill of Supply' " _
                        & "Order By TranDate Desc, Id Desc"
                Case "Dine-in"
                    sFROM = "SELECT " _
                        & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                        & "from SaleInvoices where NOT RestroBillType IS NULL and RestroBillType = 'Dine-in' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate " _
                        & "Order By TranDate Desc, Id Desc"
                Case "Take Away"
                    sFROM = "SELECT " _
                       & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                       & "from SaleInvoices where NOT RestroBillType IS NULL and RestroBillType = 'Take Away' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate " _
                       & "Order By TranDate Desc, Id Desc"
                Case Else
                    sFROM = "SELECT " _
                        & "InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, MobileNo, Address, TotalAmount, Id, ShowStatus, Status, CreatedOn " _
                        & "from SaleInvoices where NOT RestroBillType IS NULL and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate " _
                        & "Order By TranDate Desc, Id Desc"
            End Select
        Else
            '' SALE
            Select Case _filter
                ' With a keyword, invoices are joined to their line items, so the word can match
                ' item name, description or serial number as well as header fields. An invoice
                ' with several matching lines comes back once per line, and an invoice with no
                ' line items cannot match.
                Case "GST"
                    sFROM = "SELECT " _
                          & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                          & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                          & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'GST' " _
                          & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                          & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                          & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                          & "or SP.SerialNo like @SearchWord) " _
                          & "Order By SR.TranDate Desc, SR.Id Desc"
                Case "Non GST"
                    sFROM = "SELECT " _
                        & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                        & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                        & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'Non GST' " _
                        & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                        & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                        & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                        & "or SP.SerialNo like @SearchWord) " _
                        & "Order By SR.TranDate Desc, SR.Id Desc"
                Case "Bill of Supply"
                    sFROM = "SELECT " _
                        & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                        & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                        & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'Bill of Supply' " _
                        & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                        & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                        & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                        & "or SP.SerialNo like @SearchWord) " _
                        & "Order By SR.TranDate Desc, SR.Id Desc"
                Case "Dine-in"
                    sFROM = "SELECT " _
                        & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                        & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                        & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.RestroBillType = 'Dine-in' and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate " _
                        & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                        & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                        & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                        & "or SP.SerialNo like @SearchWord) " _
                        & "Order By SR.TranDate Desc, SR.Id Desc"
                Case "Take Away"
                    sFROM = "SELECT " _
                        & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                        & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                        & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.RestroBillType = 'Take Away' and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate " _
                        & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                        & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                        & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                        & "or SP.SerialNo like @SearchWord) " _
                        & "Order By SR.TranDate Desc, SR.Id Desc"
                Case Else
                    sFROM = "SELECT " _
                        & "SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.RestroBillType, SR.ClientName, SR.MobileNo, SR.Address, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn " _
                        & "from SaleInvoices AS SR, SaleInvoiceParticulars AS SP " _
                        & "WHERE SR.Id = SP.InvTranId and NOT SR.RestroBillType IS NULL and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate " _
                        & "and (SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord " _
                        & "or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord " _
                        & "or SP.ItemName like @SearchWord or SP.Description like @SearchWord " _
                        & "or SP.SerialNo like @SearchWord) " _
                        & "Order By SR.TranDate Desc, SR.Id Desc"
            End Select
        End If
        ' A separate connection is opened inside this method because the form's shared connection
        ' is used on the UI thread by delete and mark-paid.
        Using cnn As New SqlCeConnection(provider)
            Using cmd As SqlCeCommand = New SqlCeCommand(sFROM, cnn)
                With cmd.Parameters
                    .AddWithValue("FromDate", _fromDate)
                    .AddWithValue("ToDate", _toDate)
                    ' The keyword is wrapped in %, so LIKE matches it anywhere in a field: "tea"
                    ' matches both "sweet tea" and "teapot".
                    .AddWithValue("@SearchWord", "%" & _keyword & "%")
                End With

                Using da As New SqlCeDataAdapter(cmd)
                    ' A new table is assigned rather than the old one cleared, so the table still
                    ' bound to the grid is not changed from this thread.
                    dtQuotationList = New DataTable
                    da.Fill(dtQuotationList)
                End Using
            End Using
        End Using

        ' Join rows for the same invoice sit next to each other because the query orders by
        ' TranDate and then Id, so comparing each row's Id with the one after it catches every
        ' repeat. The loop runs backwards so that RemoveAt does not shift rows still to be
        ' visited. Example: Ids 9, 9, 7 give LastId 7, then 9, then a match that removes the first
        ' 9, leaving 9 and 7.
        If _keyword <> String.Empty Then
            '' SELECT NON DUPLICATE ITEMS
            Dim LastId As String = String.Empty
            For i = dtQuotationList.Rows.Count - 1 To 0 Step -1
                If LastId = String.Empty Then
                    LastId = dtQuotationList.Rows(i).Item("Id")
                ElseIf LastId = dtQuotationList.Rows(i).Item("Id").ToString Then
                    '' REJECT THIS ROW
                    dtQuotationList.Rows.RemoveAt(i)
                Else
                    LastId = dtQuotationList.Rows(i).Item("Id").ToString
                End If
            Next

        End If

        ' Invoices with ShowStatus off get a blank Status. PARTIAL is folded into UNPAID, so the
        ' filters below and the cell colouring treat a partly paid invoice as unpaid.
        Dim vRowIndex As Integer = 0
        For Each drPending As DataRow In dtQuotationList.Rows
            If CBool(drPending.Item("ShowStatus")) = False Then
                dtQuotationList.Rows(vRowIndex).Item("Status") = ""
            Else
                If dtQuotationList.Rows(vRowIndex).Item("Status") = "UNPAID" OrElse dtQuotationList.Rows(vRowIndex).Item("Status") = "PARTIAL" Then
                    dtQuotationList.Rows(vRowIndex).Item("Status") = "UNPAID"
                End If
            End If
            vRowIndex = vRowIndex + 1
        Next

        '' APPLY STATUS FILTER
        If _recordAction <> "UNPAID INVOICE" Then
            ' Paid removes rows whose status is null, UNPAID or starts with OVERDUE, and Unpaid
            ' removes null, PAID and OVERDUE rows. AcceptChanges commits the table's pending row
            ' changes before the table is bound.
            Select Case _filter
                Case "Paid"
                    AppUtilities.DeleteFilteredRows(Me.dtQuotationList, "Status IS NULL or Status = 'UNPAID' OR Status like 'OVERDUE%'")
                    Me.dtQuotationList.AcceptChanges()
                Case "Unpaid"
                    AppUtilities.DeleteFilteredRows(Me.dtQuotationList, "Status IS NULL or Status = 'PAID' OR Status like 'OVERDUE%'")
                    Me.dtQuotationList.AcceptChanges()
            End Select
        Else
            ' When the form is opened for unpaid invoices, the filter combo's choice is ignored
            ' here and only PAID and null-status rows are removed.
            AppUtilities.DeleteFilteredRows(Me.dtQuotationList, "Status IS NULL or Status = 'PAID'")
            Me.dtQuotationList.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker ends. It either completes a close deferred by
    ''' Search_Form_Closing, reports a failure, or binds dtQuotationList, switches the empty-state
    ''' controls and shows the total. Every path except the close reattaches the select-all handler
    ''' that RefreshSearch detached.
    ''' </summary>
    Private Sub Background_Search_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles GridLoadWorker.RunWorkerCompleted
        '' FORM CLOSED WHILE LOADING - CLOSE NOW
        If _closeRequested Then
            ' Close raises FormClosing again. GridLoadWorker has finished by then, so that handler
            ' no longer cancels the close on its account.
            Me.Close()
            _closeRequested = False
            Exit Sub
        End If

        ' e.Error carries any exception thrown in Background_Search. The grid stays hidden because
        ' RefreshSearch hid it before the search started.
        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            DatabaseLogging.LogEvent(e.Error.Message, "Error", "Invoice Search")
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '' RESET RECORD ACTION
        _recordAction = String.Empty

        '' HIDE LOADING
        LoadingImage.Visible = False
        '' SET DATASOURCE TO GRID
        InvoiceGrid.DataSource = dtQuotationList
        ' Binding selects the first row; clearing the selection means no row looks picked until
        ' the user clicks one.
        InvoiceGrid.ClearSelection()
        '' HIDE IDs
        InvoiceGrid.Columns.Item(10).Visible = False
        InvoiceGrid.Columns.Item(11).Visible = False
        '' FORMAT
        If dtQuotationList.Rows.Count <= 0 Then
            '' NO RECORD FOUND
            NoRecordsImage.Visible = True
            InvoiceGrid.Visible = False

            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
            PaidLink.Visible = False
        Else
            '' HIDE NO RECORD FOUND
            NoRecordsImage.Visible = False
            InvoiceGrid.Visible = True

            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
            PaidLink.Visible = True
        End If

        ' Indian digit grouping for the amount column: 123456.5 shows as 1,23,456.50 under an N2
        ' format.
        InvoiceGrid.Columns.Item(9).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        ' Reattached only at this point so that the checkbox reset done in RefreshSearch did not
        ' toggle every row.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ' SUM over an empty table yields DBNull, so the fallback "0" becomes 0. With amounts
        ' 100.50 and 250, the label shows the currency symbol followed by 350.50.
        Dim TotalQt As Decimal = IIf(IsDBNull(dtQuotationList.Compute("SUM(TotalAmount)", "")), "0", dtQuotationList.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & TotalQt.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Single entry point for every search. It snapshots the filter, dates and trimmed keyword into
    ''' fields, resets the select-all state with its handler detached, shows the loading image and
    ''' starts the worker. A request made while the worker is running is refused with a message
    ''' rather than queued.
    ''' </summary>
    Friend Sub RefreshSearch()
        If GridLoadWorker.IsBusy <> True Then
            '' SET SELECTED ITEM
            _filter = FilterComboBox.SelectedItem

            ' Detached so that unticking the box does not run ToggleSelectAll over rows that are
            ' about to be replaced; Background_Search_Completed reattaches it.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            _allSelected = False

            ' .Date drops the time part, so both bounds are midnight values.
            _fromDate = FromDatePicker.Value.Date
            _toDate = ToDatePicker.Value.Date
            ' A keyword made only of spaces counts as none and selects the query without the
            ' line-item join.
            If Trim(SearchTextBox.Text) = "" Then
                _keyword = String.Empty
            Else
                _keyword = Trim(SearchTextBox.Text)
            End If

            '' SHOW LOADING
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            InvoiceGrid.Visible = False
            '' SEARCH INVOICE
            GridLoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based row number into column 1 just before each row paints, so row index 0 shows
    ''' 1. The comparison skips setting an unchanged value, since each set changes the cell and
    ''' requests another paint.
    ''' </summary>
    Private Sub InvoiceGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles InvoiceGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(InvoiceGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then InvoiceGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Takes the clicked row's id and decides whether Mark Paid is offered: only when the row's
    ''' ShowStatus is true and its Status is not PAID. The menu opens at the mouse position measured
    ''' from the form's location, except for clicks in checkbox column 0, so ticking rows does not
    ''' pop it up.
    ''' </summary>
    Private Sub InvoiceGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles InvoiceGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim MouseLocation As New Point(MousePosition.X - Location.X - 5, MousePosition.Y - Location.Y - 23)
            '' RESET
            If InvoiceGrid.Rows(e.RowIndex).Cells(11).Value.ToString = "True" Then
                If InvoiceGrid.Rows(e.RowIndex).Cells(12).Value.ToString = "PAID" Then
                    MarkPaidMenuItem.Visible = False
                Else
                    MarkPaidMenuItem.Visible = True
                End If

            Else
                MarkPaidMenuItem.Visible = False
            End If

            If e.ColumnIndex <> 0 Then
                GridContextMenu.Show(Me, MouseLocation)
            End If

            '' SET SELECTED INVOICE ID
            _selectedInvoiceId = InvoiceGrid.Rows(e.RowIndex).Cells(10).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form, which is deferred if a search is running. PageDown moves focus to
    ''' the grid.
    ''' </summary>
    Private Sub Search_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.PageDown Then
            InvoiceGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns a named period into From and To dates. The date handlers are detached while both
    ''' pickers are set, because otherwise each assignment would switch the period back to Custom
    ''' and start its own search. One RefreshSearch runs at the end, and Custom or any unlisted item
    ''' leaves the pickers unchanged.
    ''' </summary>
    Private Sub PeriodSelect_Changed(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDate_Changed
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDate_Changed

        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Weeks start on Monday. DayOfWeek counts Sunday as 0, so Sunday goes back 6 days,
                ' while Wednesday (3) goes back 1 - 3 = -2 days to Monday.
                If System.DateTime.Now.DayOfWeek = DayOfWeek.Sunday Then
                    FromDatePicker.Value = Now.AddDays(-6)
                Else
                    FromDatePicker.Value = Now.AddDays(1 - System.DateTime.Now.DayOfWeek)
                End If
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' ParseExact with MM needs two digits, hence the padded month: month 4 gives
                ' "04/01/" plus the year, read with US month-first order.
                If Now.Month < 10 Then
                    FromDatePicker.Value = System.DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = System.DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If

                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' January rolls back to December of the previous year. Other months use the month
                ' minus one, padded when it is below 10.
                If Now.Month - 1 = 0 Then
                    FromDatePicker.Value = System.DateTime.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ElseIf Now.Month - 1 < 10 Then
                    FromDatePicker.Value = System.DateTime.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = System.DateTime.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If

                ' Going back Day + 1 days always lands in the previous month: Day days reaches
                ' that month's last day and one more gives the day before it. That date is then
                ' handed on to get the month's end.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))

            Case "This year"
                FromDatePicker.Value = System.DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDate_Changed
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDate_Changed

        RefreshSearch()

    End Sub

    ''' <summary>
    ''' The hint label shows only while the box is empty, so it works as placeholder text.
    ''' </summary>
    Private Sub SearchTextBox_TextChanged(sender As Object, e As EventArgs) Handles SearchTextBox.TextChanged
        If SearchTextBox.Text = "" Then
            SearchHintLabel.Visible = True
        Else
            SearchHintLabel.Visible = False
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RefreshSearch()
    End Sub

    ''' <summary>
    ''' A hand-picked end date turns the period into Custom. The period handler is detached for that
    ''' change; otherwise PeriodSelect_Changed would start a second search while this one is busy.
    ''' </summary>
    Private Sub ToDate_Changed(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed

        PeriodComboBox.SelectedIndex = 9 '' CUSTOM

        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed

        RefreshSearch()
    End Sub

    ''' <summary>
    ''' Same as ToDate_Changed, for the start date.
    ''' </summary>
    Private Sub FromDate_Changed(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed

        '' CUSTOM
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodSelect_Changed

        RefreshSearch()
    End Sub

    ''' <summary>
    ''' The hint lies over the search box, so a click on it passes focus to the box.
    ''' </summary>
    Private Sub SearchHint_Click(sender As Object, e As EventArgs) Handles SearchHintLabel.Click
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' A filter change searches at once and returns focus to the search box so the user can keep
    ''' typing.
    ''' </summary>
    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        RefreshSearch()

        ' MASK SEARCH WORD FOCUSED
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Opens the print preview for the last clicked row. The id is set before Show, and an already
    ''' visible preview is left alone, so only one preview is open at a time.
    ''' </summary>
    Private Sub MenuOpen_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        If Not My.Forms.InvoicePrintPreview.Visible Then
            My.Forms.InvoicePrintPreview._saleInvoiceId = _selectedInvoiceId
            My.Forms.InvoicePrintPreview.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter opens the current row the way the Details menu does; marking the key handled stops the
    ''' grid from also moving to the next row. Delete removes the current row after confirmation.
    ''' </summary>
    Private Sub InvoiceGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles InvoiceGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.InvoiceGrid.CurrentCell.RowIndex >= 0 Then
                _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
                Me.Cursor = Cursors.WaitCursor
                If Not My.Forms.InvoicePrintPreview.Visible Then
                    My.Forms.InvoicePrintPreview._saleInvoiceId = _selectedInvoiceId
                    My.Forms.InvoicePrintPreview.Show(Me)
                End If
                Me.Cursor = Cursors.Default
                e.Handled = True
            End If


        ElseIf e.KeyCode = Keys.Delete Then
            If Me.InvoiceGrid.CurrentCell.RowIndex >= 0 Then
                _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
                DeleteInvoice(_selectedInvoiceId, String.Empty, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes one invoice and every record tied to it in one transaction: header, line items,
    ''' subtotals, earned and spent points, the spent-points account adjustment and its ledger
    ''' entry, stock movements, the sale's ledger entry, the ledger entries of its payments, staff
    ''' commission and payments. With confirm True it asks the user, plus a passcode when an
    ''' approval code is set, then reports and refreshes. With False it runs silently for batch use,
    ''' and the rights check runs either way.
    ''' </summary>
    Private Sub DeleteInvoice(ByVal id As String, ByVal note As String, ByVal confirm As Boolean)
        _lastActionSucceeded = False
        ' CHECK ACCESS RIGHTS
        If UserRights.IsAllowed("invoice", "Delete") <> True Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If confirm Then
            If MessageBox.Show(String.Format("Are you sure to delete selected invoice?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", note), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                ' Admin login Check if user is not admin
                If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                    '' ASK ADMINISTRATOR PASSWORD
                    Dim xDLog As New PasscodeForm()
                    ' The passcode is asked only when the session holds an approval code.
                    If xDLog.ShowDialog() <> DialogResult.OK Then
                        '' ABANDON PROCESS
                        Exit Sub
                    End If
                End If
            End If
        End If
        '' PROCESS DELETE
        Dim xlid As String = id, XStockTrackerId As String = String.Empty

        ' The shared connection is reset so that each delete starts with a fresh open and a new
        ' transaction.
        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        sqlconn.Open()
        ' The three reads below run before any delete because the links they collect live in rows
        ' this method removes: StockTrackerId in SaleInvoices, payment ids in PaymentRegister and
        ' AccountAdjId in SpentPoints.
        Dim sqlTrans = sqlconn.BeginTransaction
        '' GET STOCKTrackerID
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Select StockTrackerId from SaleInvoices where ID = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Using reader As SqlCeDataReader = command.ExecuteReader
                ' When no row is found there is no stock link, and the id stays as initialised.
                If reader.Read Then
                    If Not reader("StockTrackerId") Is DBNull.Value Then
                        XStockTrackerId = reader("StockTrackerId").ToString
                    End If
                End If
            End Using

        End Using

        '' GET IDs of PaymentRegister
        Dim XPaymentsIDs As New DataTable
        ' Every payment id is kept, one row each, so that its ledger entry can be deleted later.
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Select Id from PaymentRegister where InvoiceTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Using da As New SqlCeDataAdapter(command)
                da.Fill(XPaymentsIDs)
            End Using
        End Using

        '' GET AccountAdjID
        Dim XAccountAdjId As String = String.Empty
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Select AccountAdjId from SpentPoints where InvTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            ' Only the adjustment of the first SpentPoints row is read.
            Using reader As SqlCeDataReader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("AccountAdjId") Is DBNull.Value Then
                        XAccountAdjId = reader("AccountAdjId").ToString
                    End If
                End If
            End Using

        End Using

        '' DELETE
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SaleInvoices WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            ' Every step follows one pattern. On failure it rolls back, closes the connection,
            ' shows a generic error, logs the first 250 characters and leaves with
            ' _lastActionSucceeded still False. If the rollback itself fails, it logs that failure
            ' instead and leaves.
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete")
                Exit Sub
            End Try
        End Using

        '' SALE INVOICE PARTICULARS
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SaleInvoiceParticulars WHERE InvTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 2")
                Exit Sub
            End Try
        End Using

        '' SALE INVOICE SUBTOTALS
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SaleInvoiceSubTotals WHERE InvoiceTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3")
                Exit Sub
            End Try
        End Using

        '' REMOVED POINTS EARNED
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PointsEarned WHERE TranType = 'SALE' and DocTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 3.1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.1")
                Exit Sub
            End Try
        End Using

        '' REMOVED SPENT POINTS
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from SpentPoints WHERE InvTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 3.2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.2")
                Exit Sub
            End Try
        End Using

        '' REMOVE ACCOUNT ADJUSTMENT
        If XAccountAdjId <> String.Empty Then
            ' Runs only when spent points referred to an adjustment: the adjustment row is deleted
            ' first, then its ledger entry of type Adjustments.
            Using command As New SqlCeCommand
                With command
                    .Transaction = sqlTrans
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = "Delete from AccountAdjustments where Id = @Id"
                    .Parameters.AddWithValue("@Id", XAccountAdjId)
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch q As Exception
                        DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 3.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    '' CLOSE CONNECTION
                    If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.3")
                    Exit Sub
                End Try
            End Using

            Using command As New SqlCeCommand
                With command
                    .Transaction = sqlTrans
                    .Connection = sqlconn
                    .CommandType = CommandType.Text
                    .CommandText = "Delete from AccountRegister where TranId = @Id and TranType = @TranType"
                    With .Parameters
                        .AddWithValue("@Id", XAccountAdjId)
                        .AddWithValue("@TranType", "Adjustments")
                    End With
                End With

                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch q As Exception
                        DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 3.4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    '' CLOSE CONNECTION
                    If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 3.4")
                    Exit Sub
                End Try
            End Using
        End If

        ' Stock movements are linked by the tracker id read at the start, not by the invoice id.
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from ItemRegister WHERE StockTrackerId = @Id"
                .Parameters.AddWithValue("@Id", XStockTrackerId)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 4")
                Exit Sub
            End Try
        End Using

        ' The sale's own ledger entry, found by invoice id with TranType Sale.
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                With .Parameters
                    .AddWithValue("@Id", xlid)
                    .AddWithValue("@TranType", "Sale")
                End With
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 5 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 5")
                Exit Sub
            End Try
        End Using

        '' DELETE ACCOUNT REGISTER FOR PAYMENTS
        If XPaymentsIDs.Rows.Count > 0 Then
            ' One delete per payment id, each removing that payment's ledger entry of type
            ' Payments. A failure on any one of them rolls back the whole invoice.
            For Each xrr As DataRow In XPaymentsIDs.Rows
                Using command As New SqlCeCommand
                    With command
                        .Transaction = sqlTrans
                        .Connection = sqlconn
                        .CommandType = CommandType.Text
                        .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                        With .Parameters
                            .AddWithValue("@Id", xrr.Item("Id").ToString)
                            .AddWithValue("@TranType", "Payments")
                        End With
                    End With

                    Try
                        command.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch q As Exception
                            DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        '' CLOSE CONNECTION
                        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 6")
                        Exit Sub
                    End Try
                End Using
            Next

        End If

        '' DELETE COMMISSION
        Using command As New SqlCeCommand
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from StaffCommissions WHERE InvTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 7 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 7")
                Exit Sub
            End Try
        End Using

        '' PAYMENT REGISTER
        Using command As New SqlCeCommand
            ' Payments are deleted last, after their ledger entries were removed using the ids
            ' read at the start.
            With command
                .Transaction = sqlTrans
                .Connection = sqlconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PaymentRegister WHERE InvoiceTranId = @Id"
                .Parameters.AddWithValue("@Id", xlid)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch q As Exception
                    DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Invoice Delete 8 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                '' CLOSE CONNECTION
                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Delete 8")
                Exit Sub
            End Try
        End Using

        ' CommitMode.Immediate writes the committed changes to the database file at once instead
        ' of leaving them for a later flush.
        sqlTrans.Commit(CommitMode.Immediate)
        _lastActionSucceeded = True

        '' CLOSE CONNECTION
        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()

        '' LOGGED
        DatabaseLogging.LogEvent(String.Format("Invoice Id '{0}' deleted successfully", id), "User", "Invoice Delete")

        ' Batch callers pass False and show one message, one refresh and one dashboard update
        ' after their loop.
        If confirm Then
            MessageBox.Show(String.Format("Invoice Deleted Successfully!!", note), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshSearch()
            ' RELOAD INVOICES
            My.Forms.DashboardForm.RefreshSummary()
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the current row the same way Enter does.
    ''' </summary>
    Private Sub InvoiceGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles InvoiceGrid.CellDoubleClick
        If Me.InvoiceGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
            Me.Cursor = Cursors.WaitCursor
            If Not My.Forms.InvoicePrintPreview.Visible Then
                My.Forms.InvoicePrintPreview._saleInvoiceId = _selectedInvoiceId
                My.Forms.InvoicePrintPreview.Show(Me)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The context-menu delete uses the grid's current row rather than _selectedInvoiceId.
    ''' </summary>
    Private Sub GView_DeleteClick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If Me.InvoiceGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
            DeleteInvoice(_selectedInvoiceId, String.Empty, True)
        End If
    End Sub

    ''' <summary>
    ''' Puts focus in the search box once the form is visible.
    ''' </summary>
    Private Sub Search_Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SearchTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the search through the button.
    ''' </summary>
    Private Sub SearchTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a worker is busy, the close is cancelled, the form is disabled and cancellation is
    ''' requested. Background_Search_Completed closes the form when the search returns, after its
    ''' query has run to the end.
    ''' </summary>
    Private Sub Search_Form_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If GridLoadWorker.IsBusy Or SearchWorker.IsBusy Then
            _closeRequested = True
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
    ''' Colours the Status cell red for UNPAID, green for PAID and orange-red for any status
    ''' containing OVERDUE. Rows are read through the table's DefaultView, which a bound grid also
    ''' uses for sorting, so e.RowIndex points to the same record after a column sort.
    ''' </summary>
    Private Sub InvoiceGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles InvoiceGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dtQuotationList.Rows.Count - 1 Then
            Dim oRowView As DataRowView = dtQuotationList.DefaultView(e.RowIndex)

            Select Case oRowView("Status").ToString
                Case "UNPAID"
                    InvoiceGrid.Rows(e.RowIndex).Cells(12).Style.ForeColor = Color.Red
                Case "PAID"
                    InvoiceGrid.Rows(e.RowIndex).Cells(12).Style.ForeColor = Color.Green
            End Select

            If oRowView("Status").ToString.Contains("OVERDUE") Then
                InvoiceGrid.Rows(e.RowIndex).Cells(12).Style.ForeColor = Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the grid's current row paid, with confirmation.
    ''' </summary>
    Private Sub MenuMarkPaid_Click(sender As Object, e As EventArgs) Handles MarkPaidMenuItem.Click
        If Me.InvoiceGrid.CurrentCell.RowIndex >= 0 Then
            _selectedInvoiceId = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(10).Value.ToString
            MarkInvoicePaid(_selectedInvoiceId, String.Empty, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets one invoice's Status to PAID and stamps UpdatedBy and UpdatedOn inside a transaction on
    ''' the shared connection; no ledger entry is written, as the prompt tells the user. confirm
    ''' works as in DeleteInvoice: the prompt, message and refresh happen only when it is True,
    ''' while the rights check always runs.
    ''' </summary>
    Private Sub MarkInvoicePaid(ByVal id As String, ByVal note As String, ByVal confirm As Boolean)
        _lastActionSucceeded = False
        ' CHECK ACCESS RIGHTS
        If UserRights.IsAllowed("invoice", "Update") <> True Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If confirm Then
            If MessageBox.Show(String.Format("Are you sure to mark selected invoice as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. This will only mark invoice as paid and do not add any new account entry in ledger (if applicable).", note), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        '' PROCESS UPDATE
        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
        sqlconn.Open()
        Dim sqlTrans = sqlconn.BeginTransaction
        Dim xsql As String = String.Empty
        '' UPDATE INVOICE STATUS AS PAID
        Using wbcon As New SqlCeConnection(provider)
            Using wbcommand = New SqlCeCommand
                With wbcommand
                    .Transaction = sqlTrans
                    .Connection = sqlconn
                    .CommandType = CommandType.Text

                    ' UpdatedBy gets the company name from Defaults, and UpdatedOn gets the local
                    ' time.
                    xsql = "UPDATE SaleInvoices SET Status = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
                    .CommandText = xsql

                    With .Parameters
                        .AddWithValue("@Id", id)
                        .AddWithValue("@Status", "PAID")
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                End With

                Try
                    wbcommand.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch q As Exception
                        DatabaseLogging.LogEvent(q.ToString.Substring(0, 250), "Error", "Mark Invoice 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    '' CLOSE CONNECTION
                    If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark Invoice 1")
                    Exit Sub
                End Try
            End Using
        End Using

        sqlTrans.Commit(CommitMode.Immediate)
        _lastActionSucceeded = True
        '' CLOSE CONNECTION
        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()


        '' LOGGED
        DatabaseLogging.LogEvent(String.Format("Invoice marked paid successfully, ID : {1}", note, id), "User", "Mark Invoice")

        If confirm Then
            MessageBox.Show(String.Format("Sale Invoice Marked 'PAID' Successfully!!", note), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshSearch()
        End If
    End Sub

    ''' <summary>
    ''' Batch delete of ticked rows. Rights, confirmation and passcode are checked once, then
    ''' DeleteInvoice runs for each ticked row with confirm False, and one message and refresh
    ''' follow the loop.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        ' CHECK ACCESS RIGHTS
        If UserRights.IsAllowed("invoice", "Delete") <> True Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete selected invoice(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else
            If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
                '' ASK ADMINISTRATOR PASSWORD
                Dim xDLog As New PasscodeForm()
                If xDLog.ShowDialog() <> DialogResult.OK Then
                    '' ABANDON PROCESS
                    Exit Sub
                End If
            End If
        End If

        ' Moving the current cell away from the checkbox column ends its edit, so a tick the user
        ' has just made is committed before the loop reads column 0.
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        '' PROCESS DELETE
        Dim xc As Integer = 0, xok As Integer = 0, xid As String = String.Empty
        ' The grid is rebound only by RefreshSearch after the loop, so its rows stay in place
        ' while the invoices behind them are deleted. Example: with 5 ticked rows and 1 failure,
        ' xc ends at 5 and xok at 4, and the message reports 4.
        For Each row As DataGridViewRow In InvoiceGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                xid = row.Cells(10).Value.ToString
                '' PROCESS DELETE
                DeleteInvoice(xid, String.Empty, False)
                If _lastActionSucceeded Then xok = xok + 1
                xc = xc + 1
            End If
        Next

        If xc > 0 Then
            MessageBox.Show(xok & " invoice(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshSearch()
            ' RELOAD INVOICES
            My.Forms.DashboardForm.RefreshSummary()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Batch mark-paid, built like the batch delete but without the passcode step.
    ''' </summary>
    Private Sub linkMarkPaid_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PaidLink.LinkClicked
        ' CHECK ACCESS RIGHTS
        If UserRights.IsAllowed("invoice", "Update") <> True Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to mark selected invoice(s) as 'PAID'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. This will only mark invoice as paid and do not add any new account entry in ledger (if applicable).", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        '' PROCESS UPDATE
        Dim xc As Integer = 0, xok As Integer = 0, xid As String = String.Empty
        For Each row As DataGridViewRow In InvoiceGrid.Rows
            If Convert.ToBoolean(row.Cells(0).Value) = True Then
                xid = row.Cells(10).Value.ToString
                '' PROCESS UPDATE
                MarkInvoicePaid(xid, String.Empty, False)
                If _lastActionSucceeded Then xok = xok + 1
                xc = xc + 1
            End If
        Next

        If xc > 0 Then
            MessageBox.Show(xok & " invoice(s) marked 'PAID' successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshSearch()
            ' RELOAD INVOICES
            My.Forms.DashboardForm.RefreshSummary()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Flips all ticks from the link. The checkbox handler is detached so that ToggleSelectAll's
    ''' own change to SelectAllCheckBox does not call it a second time and flip everything back.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()

        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        ToggleSelectAll()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Sets every row's SelectAll cell to the opposite of _allSelected, then brings the checkbox
    ''' and the flag into line. Example: with _allSelected False and 20 rows, all 20 become ticked
    ''' and the box shows checked.
    ''' </summary>
    Private Sub ToggleSelectAll()
        Dim i As Integer = 0
        If _allSelected Then
            Do While i < InvoiceGrid.RowCount
                InvoiceGrid.Rows(i).Cells.Item("SelectAll").Value = False
                i = i + 1
            Loop
            SelectAllCheckBox.Checked = False
            _allSelected = False
        Else
            Do While i < InvoiceGrid.RowCount
                InvoiceGrid.Rows(i).Cells.Item("SelectAll").Value = True
                i = i + 1
            Loop
            _allSelected = True
            SelectAllCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' By the time this runs the user has already changed the box, so ToggleSelectAll sets Checked
    ''' to the value it already holds and no further event is raised. This relies on _allSelected
    ''' matching the box before the click.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        InvoiceGrid.CurrentCell = InvoiceGrid.Rows(InvoiceGrid.CurrentCell.RowIndex).Cells(1)
        InvoiceGrid.ClearSelection()
        ToggleSelectAll()
    End Sub
End Class
