' Lists sales invoices for a date range in a grid, with an optional type filter, keyword search
' and payment-status filter. OnFormLoad reads the hand-off values that DashboardForm leaves in
' CallerForm, DocumentType and DocumentNumber, and presets the filter controls. RefreshInvoices
' copies the control values into fields and starts LoadGridWorker. RunInvoiceQuery runs on the
' worker: it fills dt, removes duplicate invoices, rewrites Status and drops rows that fail the
' status filter. OnQueryCompleted then binds dt and updates the totals, and the grid's click and
' key handlers open, print-mark or delete the selected invoice by the id in column 11.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceListForm
    Inherits Form

    Friend WithEvents ConvertToDeliveryNoteMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents LinkCancel As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Written by RunInvoiceQuery on the worker thread and read by OnQueryCompleted on the UI
    ''' thread, so it must not be touched while LoadGridWorker is busy.
    ''' </summary>
    Private dt As DataTable

    ''' <summary>
    ''' Holds the DashboardForm DocumentType seen at load. It is cleared after the first successful
    ''' query, so the "UNPAID INVOICE" status rule applies to that first load only.
    ''' </summary>
    Private _openMode As String
    ''' <summary>
    ''' Snapshot of FilterComboBox2's item, taken in RefreshInvoices. It holds both invoice types
    ''' ("GST", "Non GST", "Bill of Supply") and payment states ("Paid", "Unpaid", "Overdue").
    ''' </summary>
    Private _filterType As String
#If False Then
    Private _itemFilter As String
#End If


    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The view right is checked before any control is set up, so a denied user gets the
        ' message and the form closes without ever querying.
        If Not UserRights.IsAllowed("invoice", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Return
        End If

        MessagePanel.Visible = False
        ResultsGrid.RowTemplate.Height = 35


        ' Picks the label prefix for the serial field from the configured SerialLabel, with "S/N
        ' :" for any value not listed.
        Select Case Defaults.SerialLabel
            Case "Part No"
                _periodKey = "Part No. :"
            Case "Barcode"
                _periodKey = "Barcode :"

            Case "Batch No"
                _periodKey = "Batch No. :"

            Case Else
                _periodKey = "S/N :"

        End Select


        ' CallerForm is consumed once: it is copied and then reset so a later opening of this form
        ' does not inherit it.
        If My.Forms.DashboardForm.CallerForm <> String.Empty Then
            _callerMode = My.Forms.DashboardForm.CallerForm
            My.Forms.DashboardForm.CallerForm = String.Empty
        End If
        If My.Forms.DashboardForm.DocumentType <> String.Empty Then _openMode = My.Forms.DashboardForm.DocumentType

        ' Forms opened from the point-of-sale flow, or in a point-of-sale business, hide the
        ' clone, convert and add actions.
        If _callerMode = "PoS" OrElse My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
            CreateInvoiceCloneMenuItem2.Visible = False
            ConvertToDeliveryNoteMenuItem2.Visible = False
            AddButton.Visible = False
            CenterToScreen()
        End If

        Select Case My.Forms.DashboardForm.DocumentType
            ' All three filter handlers are detached while the controls are preset, so the presets
            ' do not trigger their handlers. The dashboard hand-off values are then cleared, the
            ' handlers are reattached and one explicit refresh runs with the keyword in place.
            Case "Dashboard Search"
                RemoveHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
                RemoveHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
                RemoveHandler FromDatePicker2.ValueChanged, AddressOf HandleFromDateChanged

                FilterComboBox2.SelectedIndex = 0
                PeriodComboBox2.SelectedIndex = 9
                FromDatePicker2.Value = AppUtilities.GetFirstTransactionDate("INVOICE DASHBOARD SEARCH")
                KeywordTextBox.Text = My.Forms.DashboardForm.DocumentNumber

                My.Forms.DashboardForm.DocumentType = String.Empty
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                AddHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
                AddHandler PeriodComboBox2.SelectedIndexChanged, AddressOf HandleDateRangeChanged
                AddHandler FromDatePicker2.ValueChanged, AddressOf HandleFromDateChanged
                RefreshInvoices()

            ' Only the filter handler is detached here, so setting FromDatePicker2 still reaches
            ' HandleFromDateChanged. DocumentType stays in _openMode for the status rule in
            ' RunInvoiceQuery.
            Case "OVERDUE INVOICE"
                RemoveHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
                FilterComboBox2.SelectedIndex = 3
                FromDatePicker2.Value = AppUtilities.GetFirstTransactionDate("INVOICE")
                My.Forms.DashboardForm.DocumentType = String.Empty
                AddHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged

            Case "UNPAID INVOICE"
                RemoveHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
                FilterComboBox2.SelectedIndex = 2
                FromDatePicker2.Value = AppUtilities.GetFirstTransactionDate("INVOICE")
                My.Forms.DashboardForm.DocumentType = String.Empty
                AddHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged

            ' Here DashboardForm.DocumentType is not cleared; only the default filter and period
            ' indexes are set.
            Case Else
                RemoveHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
                FilterComboBox2.SelectedIndex = 0
                PeriodComboBox2.SelectedIndex = 3
                AddHandler FilterComboBox2.SelectedIndexChanged, AddressOf HandleFilterChanged
        End Select
    End Sub

    Private Sub RunInvoiceQuery(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork

        Dim sql As String = String.Empty
        ' With no keyword, the query reads SaleInvoices alone, and the type filter adds an
        ' InvoiceType condition. Any other _filterType value, including the payment-state ones,
        ' selects no type.
        If _itemFilter = String.Empty Then
            Select Case _filterType
                Case "GST"
                    sql = "SELECT InvoiceType, InvoiceNo, TranDate, ClientName, MobileNo, Address, ClientState, ClientGSTIN, TotalAmount, Id, ShowStatus, Status, CreatedOn, DueDate from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    sql = "SELECT InvoiceType, InvoiceNo, TranDate, ClientName, MobileNo, Address, ClientState, ClientGSTIN, TotalAmount, Id, ShowStatus, Status, CreatedOn, DueDate from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    sql = "SELECT InvoiceType, InvoiceNo, TranDate, ClientName, MobileNo, Address, ClientState, ClientGSTIN, TotalAmount, Id, ShowStatus, Status, CreatedOn, DueDate from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and InvoiceType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    sql = "SELECT InvoiceType, InvoiceNo, TranDate, ClientName, MobileNo, Address, ClientState, ClientGSTIN, TotalAmount, Id, ShowStatus, Status, CreatedOn, DueDate from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With a keyword, the query joins SaleInvoiceParticulars, so one invoice yields a row
            ' per matching line item. Each branch ends with an open parenthesis that the OR list
            ' on the next statement closes.
            Select Case _filterType
                Case "GST"
                    sql = "SELECT SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.ClientName, SR.MobileNo, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn, SR.DueDate from SaleInvoices AS SR, SaleInvoiceParticulars AS SP WHERE SR.Id = SP.InvTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'GST' and ("
                Case "Non GST"
                    sql = "SELECT SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.ClientName, SR.MobileNo, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn, SR.DueDate from SaleInvoices AS SR, SaleInvoiceParticulars AS SP WHERE SR.Id = SP.InvTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'Non GST' and ("
                Case "Bill of Supply"
                    sql = "SELECT SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.ClientName, SR.MobileNo, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn, SR.DueDate from SaleInvoices AS SR, SaleInvoiceParticulars AS SP WHERE SR.Id = SP.InvTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.InvoiceType = 'Bill of Supply' and ("
                Case Else
                    sql = "SELECT SR.InvoiceType, SR.InvoiceNo, SR.TranDate, SR.ClientName, SR.MobileNo, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.ShowStatus, SR.Status, SR.CreatedOn, SR.DueDate from SaleInvoices AS SR, SaleInvoiceParticulars AS SP WHERE SR.Id = SP.InvTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and ("

            End Select
            sql += "SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.Address like @SearchWord or SR.InvoiceNo like @SearchWord or SR.Remarks like @SearchWord or SP.ItemName like @SearchWord or SP.Description like @SearchWord or SP.SerialNo like @SearchWord) Order By SR.TranDate Desc, SR.Id Desc"

        End If

        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(sql, connection)
                With command
                    .Parameters.AddWithValue("FromDate", _fromDate)
                    .Parameters.AddWithValue("ToDate", _toDate)
                    ' The keyword is wrapped in % wildcards, so "abc" matches any field containing
                    ' abc. The parameter is added even when the SQL does not use it.
                    .Parameters.AddWithValue("@SearchWord", "%" + _itemFilter + "%")
                End With
                Using adapter As New SqlCeDataAdapter(command)
                    dt = New DataTable
                    adapter.Fill(dt)
                End Using
            End Using
        End Using


        ' The join can return the same invoice several times. Because rows are ordered by TranDate
        ' then Id, both descending, copies of one invoice sit next to each other. Walking
        ' backwards keeps indexes valid after RemoveAt. Example: Ids 9, 9, 7 → i=2 keeps 7, i=1
        ' keeps 9, i=0 removes the second 9.
        If _itemFilter <> String.Empty Then
            Dim lastId As String = String.Empty
            For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                If lastId = String.Empty Then
                    lastId = dt.Rows(i)("Id")
                Else
                    If lastId = dt.Rows(i)("Id").ToString Then
                        dt.Rows.RemoveAt(i)
                    Else
                        lastId = dt.Rows(i)("Id").ToString
                    End If
                End If
            Next
        End If


        ' iCount tracks the same row as dr, so dt.Rows(iCount) is the current row.
        Dim iCount As Integer = 0
        For Each dr As DataRow In dt.Rows
            ' Invoices with ShowStatus false get a null Status, which every status filter below
            ' treats as excluded and which none of the Paid/Unpaid/Overdue counts include.
            If Not CBool(dr("ShowStatus")) Then
                dt.Rows(iCount)("Status") = System.DBNull.Value

            ElseIf dt.Rows(iCount)("Status") = "UNPAID" OrElse dt.Rows(iCount)("Status") = "PARTIAL" Then
                If dt.Rows(iCount)("DueDate") Is System.DBNull.Value Then
                    dt.Rows(iCount)("Status") = "UNPAID"
                Else
                    ' TimeSpan.Days keeps whole days only. Example: due 10.6 days ago gives
                    ' "OVERDUE (10 days)". A due date earlier today gives "OVERDUE (0 days)".
                    If CDate(dt.Rows(iCount)("DueDate")) < Now Then
                        dt.Rows(iCount)("Status") = "OVERDUE (" & CStr((Now - CDate(dt.Rows(iCount)("DueDate"))).Days) & " days)"
                    Else
                        dt.Rows(iCount)("Status") = "UNPAID"
                    End If
                End If
            End If
            iCount = iCount + 1
        Next

        ' Each filter deletes the rows that do not fit its state. "Paid" keeps rows whose Status
        ' is not null, UNPAID or OVERDUE…, so PAID remains. In the dashboard's "UNPAID INVOICE"
        ' mode, both UNPAID and OVERDUE rows are kept whatever the filter is.
        If _openMode <> "UNPAID INVOICE" Then
            Select Case _filterType
                Case "Paid"
                    AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'UNPAID' OR Status like 'OVERDUE%'")
                    ' AcceptChanges commits pending row changes, which removes any rows left in
                    ' the Deleted state before the table is bound.
                    dt.AcceptChanges()
                Case "Unpaid"
                    AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'PAID' OR Status like 'OVERDUE%'")
                    dt.AcceptChanges()

                Case "Overdue"
                    AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'PAID' OR Status = 'UNPAID'")
                    dt.AcceptChanges()
            End Select
        Else
            AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'PAID'")
            dt.AcceptChanges()
        End If
    End Sub

    Private Sub OnQueryCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' Set by OnFormClosing when a close was requested during a query. The form now closes
        ' instead of binding results.
        If _closeAfterPrint = True Then
            Me.Close()
            _closeAfterPrint = False
            Return
        End If
        ' On error, the select-all handler is reattached here as well, since RefreshInvoices
        ' removed it before starting.
        If e.Error IsNot Nothing Then
            LoadingImage2.Visible = False
            AddHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        _openMode = String.Empty
        LoadingImage2.Visible = False

        ' Column 11's numbers are formatted with Indian grouping, e.g. 1234567.5 shows as
        ' 12,34,567.50 under N2.
        ResultsGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.DataSource = dt
        ResultsGrid.ClearSelection()

        ResultsGrid.Columns(12).Visible = False
        ResultsGrid.Columns(11).Visible = False

        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            SelectCheckBox2.Visible = False
            SelectLink2.Visible = False
            DeleteLink2.Visible = False
            PaidLink.Visible = False
            LinkPrint.Visible = False

        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
            SelectCheckBox2.Visible = True
            SelectLink2.Visible = True
            DeleteLink2.Visible = True
            PaidLink.Visible = True
            LinkPrint.Visible = True

        End If

        AddHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
        ' SUM over an empty table yields DBNull, so "0" is used and converted to Decimal.
        Dim Amt As Decimal = IIf(IsDBNull(dt.Compute("SUM(TotalAmount)", "")), "0", dt.Compute("SUM(TotalAmount)", ""))
        TotalLabel2.Text = "Total : " & Defaults.CurrencySymbol & " " & Amt.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' The same variable is reused for the three counts. OVERDUE rows carry a day count, so
        ' they are matched with LIKE 'OVERDUE%'.
        Dim UnpaidOR As Integer = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'PAID'")), "0", dt.Compute("Count(Id)", "Status = 'PAID'"))
        PaidLabel2.Text = "Paid : " & UnpaidOR

        UnpaidOR = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'UNPAID'")), "0", dt.Compute("Count(Id)", "Status = 'UNPAID'"))
        UnpaidLabel.Text = "Unpaid : " & UnpaidOR

        UnpaidOR = IIf(IsDBNull(dt.Compute("Count(Id)", "Status like 'OVERDUE%'")), "0", dt.Compute("Count(Id)", "Status like 'OVERDUE%'"))
        OverdueLabel2.Text = "Overdue : " & UnpaidOR
    End Sub


    ''' <summary>
    ''' Callers must go through here rather than start LoadGridWorker directly. It refuses to start
    ''' while a query runs and copies control values into fields on the UI thread, because the
    ''' worker reads only those fields.
    ''' </summary>
    Friend Sub RefreshInvoices()
        If LoadGridWorker.IsBusy <> True Then
            _filterType = FilterComboBox2.SelectedItem
            ' The select-all handler is detached so unchecking the box does not fire it.
            ' OnQueryCompleted reattaches it.
            RemoveHandler SelectCheckBox2.CheckedChanged, AddressOf HandleSelectAllChecked
            SelectCheckBox2.Checked = False
            _allSelected = False
            ' Only the date parts are kept, so the range compares whole days from FromDate to
            ' ToDate inclusive.
            _fromDate = FromDatePicker2.Value.Date
            _toDate = ToDatePicker2.Value.Date
            If Trim(KeywordTextBox.Text) = "" Then
                _itemFilter = String.Empty
            Else
                _itemFilter = Trim(KeywordTextBox.Text)
            End If
            LoadingImage2.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Writes a 1-based row number into cell 1 before each row paints, e.g. row index 0 shows 1.
    ''' The value is written only when it differs, so a row that already shows its number is not set
    ''' again.
    ''' </summary>
    Private Sub OnRowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub OnCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The menu point is the mouse position made relative to the form's location, minus
            ' fixed offsets.
            Dim pX As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim pY As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(pX, pY)
            ' "Mark as paid" is offered only when cell 12 reads "True" and cell 13 is not "PAID".
            If ResultsGrid.Rows(e.RowIndex).Cells(12).Value.ToString = "True" Then
                If ResultsGrid.Rows(e.RowIndex).Cells(13).Value.ToString = "PAID" Then
                    MarkAsPaidMenuItem.Visible = False
                Else
                    MarkAsPaidMenuItem.Visible = True
                End If
            Else
                MarkAsPaidMenuItem.Visible = False
            End If
            ' Clicks in column 0 update the selection but do not open the context menu. The id is
            ' stored in either case for the menu actions.
            If e.ColumnIndex <> 0 Then ContextMenu.Show(Me, p)
            _selectedInvoiceId = ResultsGrid.Rows(e.RowIndex).Cells(11).Value.ToString
        End If
    End Sub

    Private Sub OnAddInvoiceClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        If Not UserRights.IsAllowed("invoice", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If


        ' An empty id is handed over through DashboardForm.DocumentNumber before the invoice form
        ' opens. No BusinessType other than "General" or "Professional" opens a form here.
        _selectedInvoiceId = String.Empty
        My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
        Select Case My.Forms.DashboardForm.BusinessType
            Case "General"
                If Not My.Forms.InvoiceForm2.Visible Then
                    My.Forms.DashboardForm.CallerForm = "Invoice Search"
                    My.Forms.InvoiceForm2.Show(Me)
                End If
            Case "Professional"
                If Not My.Forms.InvoiceForm.Visible Then
                    My.Forms.DashboardForm.CallerForm = "Invoice Search"
                    My.Forms.InvoiceForm.Show(Me)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Escape closes the form and PageDown moves focus into the grid.
    ''' </summary>
    Private Overloads Sub OnKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            ResultsGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Friend Sub ReloadInvoices()
        RefreshInvoices()
    End Sub

    ''' <summary>
    ''' Closing is refused while PrintPanel is visible. While a query runs, the close is deferred:
    ''' the flag makes OnQueryCompleted call Close once the worker finishes.
    ''' </summary>
    Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If PrintPanel.Visible = True Then
            e.Cancel = True
            MessageBox.Show("Please cancel printing command before closing this window.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If LoadGridWorker.IsBusy Then
            e.Cancel = True
            _closeAfterPrint = True
            Return
        End If
        ' When the owner is the form named "frmpos", focus returns to BillingForm2.
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmpos" Then My.Forms.BillingForm2.Focus()
        End If
        dt = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the id stored by OnCellClick. In point-of-sale mode every path loads the invoice into
    ''' BillingForm2, focuses it and closes this form. BillingForm2 is shown with DashboardForm as
    ''' owner when it is not already visible, or when this form was not opened from PoS.
    ''' </summary>
    Private Sub OnSelectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        If My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
            If _callerMode = "PoS" Then
                If My.Forms.BillingForm2.Visible Then
                    My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                    My.Forms.BillingForm2.Focus()
                    Me.Close()
                Else
                    My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                    My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                    My.Forms.BillingForm2.Focus()
                    Me.Close()
                End If
            Else
                My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                My.Forms.BillingForm2.Focus()
                Me.Close()
            End If
        Else
            ' For the other business types, the id and caller are handed over through
            ' DashboardForm, and the invoice form opens with this form as owner only if it is not
            ' already visible.
            Select Case My.Forms.DashboardForm.BusinessType
                Case "General"
                    If Not My.Forms.InvoiceForm2.Visible Then
                        My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                        My.Forms.DashboardForm.CallerForm = "Invoice Search"
                        My.Forms.InvoiceForm2.Show(Me)
                    End If

                Case "Professional"
                    If Not My.Forms.InvoiceForm.Visible Then
                        My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                        My.Forms.DashboardForm.CallerForm = "Invoice Search"
                        My.Forms.InvoiceForm.Show(Me)
                    End If
            End Select
        End If
    End Sub

    Private Sub OnGridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ResultsGrid.KeyDown
        ' Enter acts like the Details menu item, but takes the id from the current row rather than
        ' the last clicked one. Only this key marks the event handled.
        If e.KeyCode = Keys.Return Then
            If ResultsGrid.CurrentCell.RowIndex >= 0 Then
                If My.Forms.DashboardForm.BusinessType = "Point of Sale" Then
                    _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                    If _callerMode = "PoS" Then
                        If My.Forms.BillingForm2.Visible Then
                            My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                            My.Forms.BillingForm2.Focus()
                            Me.Close()
                        Else
                            My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                            My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                            My.Forms.BillingForm2.Focus()
                            Me.Close()
                        End If
                    Else
                        My.Forms.BillingForm2.Show(My.Forms.DashboardForm)
                        My.Forms.BillingForm2.LoadInvoice(_selectedInvoiceId)
                        My.Forms.BillingForm2.Focus()
                        Me.Close()
                    End If
                Else
                    Select Case My.Forms.DashboardForm.BusinessType
                        Case "General"
                            If Not My.Forms.InvoiceForm2.Visible Then
                                _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                                My.Forms.DashboardForm.CallerForm = "Invoice Search"
                                My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                                My.Forms.InvoiceForm2.Show(Me)
                            End If

                        Case "Professional"
                            If Not My.Forms.InvoiceForm.Visible Then
                                _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                                My.Forms.DashboardForm.CallerForm = "Invoice Search"
                                My.Forms.DashboardForm.DocumentNumber = _selectedInvoiceId
                                My.Forms.InvoiceForm.Show(Me)
                            End If
                    End Select
                End If
                e.Handled = True
            End If
        End If

        ' Delete passes the current row's id and its cell 5 text to DeleteInvoice.
        If e.KeyCode = Keys.Delete Then
            If ResultsGrid.CurrentCell.RowIndex >= 0 Then
                _selectedInvoiceId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(11).Value.ToString
                DeleteInvoice(_selectedInvoiceId, ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
            End If
        End If
    End Sub

End Class
