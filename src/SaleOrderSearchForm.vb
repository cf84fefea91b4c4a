' Lists sale orders in a grid, filtered by date range, type or status and keyword, and lets the
' user open, print, convert, delete or export them to Excel. ReloadOrders copies the filter
' controls into fields and starts LoadWorker. LoadWorker queries SaleOrderRegister on a background
' thread into the shared table dt, derives a Status text for each row and drops rows the status
' filter excludes. The completion handler binds dt to OrdersGrid and fills the totals. Grid clicks
' and keys put the chosen order's Id into _selectedOrderId and pass it through DashboardForm's
' DocumentNumber and CallerForm to the editor, print preview or invoice forms. Deleting goes
' through deletedata, which removes an order from three tables in one transaction.
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class SaleOrderSearchForm
    Dim constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-lifetime connection used only by deletedata, which opens and closes it around each
    ''' delete; LoadWorker builds its own connection instead.
    ''' </summary>
    Dim con As New SqlCeConnection(constr)
    ''' <summary>
    ''' Result table written by LoadWorker on its background thread and read on the UI thread by the
    ''' grid, CellFormatting, the totals and the Excel export; each load replaces it with a new
    ''' table.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Id of the order last clicked or keyed in the grid, read from hidden column 13; AddButton
    ''' empties it before opening the editor.
    ''' </summary>
    Friend _selectedOrderId As String = String.Empty
    Friend qnobl As String = String.Empty
    ''' <summary>
    ''' Set when the form is asked to close while a worker runs, so the worker's completion handler
    ''' closes the form instead of binding results.
    ''' </summary>
    Dim isclosing As Boolean = False

    ''' <summary>
    ''' srcwrd, tpsel and the two dates are copies of the filter controls taken in ReloadOrders, so
    ''' DoWork reads fields rather than controls from its worker thread.
    ''' </summary>
    Dim srcwrd As String = String.Empty
    Dim tpsel As String = String.Empty
    Dim selectedFromDate As DateTime
    Dim selectedToDate As DateTime
    ''' <summary>
    ''' Set in Shown for admin mode without the report.export role; ExcelButton then returns without
    ''' exporting.
    ''' </summary>
    Dim lite_version_restriction As Boolean = False
    ''' <summary>
    ''' Tracks whether all rows are ticked, so UpdateGrid knows whether the next toggle ticks or
    ''' clears them; reset to False on each reload.
    ''' </summary>
    Dim pb1loaded As Boolean = False
    ''' <summary>
    ''' Outcome of the latest deletedata call, read by the bulk delete loop to count successes.
    ''' </summary>
    Dim lastDeleteOk As Boolean = False

    Private Sub SaleOrderSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without the View right the form closes before any filter is set or data is loaded.
        If Not UserRights.IsAllowed("sale_order", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        OrdersGrid.RowTemplate.Height = 35
        MessagePanel.Visible = False
        ' The status combo's handler is detached so setting its index does not start a load of its
        ' own. Setting PeriodCombo to index 3 then fires PeriodCombo_SelectedIndexChanged, which
        ' fills both date pickers and starts the first load.
        RemoveHandler StatusFilterCombo.SelectedIndexChanged, AddressOf StatusFilterCombo_SelectedIndexChanged
        StatusFilterCombo.SelectedIndex = 0
        PeriodCombo.SelectedIndex = 3
        AddHandler StatusFilterCombo.SelectedIndexChanged, AddressOf StatusFilterCombo_SelectedIndexChanged

        ' Conversion to an invoice is hidden for this business type; CellClick applies the same
        ' rule each time the menu opens.
        If DashboardForm.BusinessType = "Point of Sale" Then
            Me.ConvertMenuItem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on LoadWorker's thread and reads only the snapshot fields. Picks one of eight queries:
    ''' without a keyword it reads SaleOrderRegister alone; with one it joins SaleOrderParticulars
    ''' so item names and descriptions can match too. tpsel narrows by OrderType only for the three
    ''' type names. Any other value, including the status choices, takes Case Else and is narrowed
    ''' further down once statuses are derived.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork
        Dim query As String = String.Empty

        If srcwrd = String.Empty Then

            Select Case tpsel

                Case "GST"
                    query = "SELECT OrderType, OrderNo, TranDate, MobileNo, " &
                 "ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, " &
                 "isClosed, ShowStatus from SaleOrderRegister " &
                 "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'GST' " &
                "Order By TranDate Desc, Id Desc"

                Case "Non GST"
                    query = "SELECT OrderType, OrderNo, TranDate, MobileNo, " &
                 "ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, " &
                 "isClosed, ShowStatus from SaleOrderRegister " &
                 "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'Non GST' " &
                "Order By TranDate Desc, Id Desc"

                Case "Bill of Supply"
                    query = "SELECT OrderType, OrderNo, TranDate, MobileNo, " &
                 "ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, " &
                 "isClosed, ShowStatus from SaleOrderRegister " &
                 "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'Bill of Supply' " &
                "Order By TranDate Desc, Id Desc"

                Case Else
                    query = "SELECT OrderType, OrderNo, TranDate, MobileNo, " &
                 "ClientName, State, Address, ClientGSTIN, TotalAmount, ValidTill, Id, " &
                 "isClosed, ShowStatus from SaleOrderRegister " &
                 "where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate " &
                "Order By TranDate Desc, Id Desc"
            End Select
        Else
            'Search Query
            Select Case tpsel

                Case "GST"
                    ' The join yields one row per matching particular, so one order can come back
                    ' several times; the loop after the fill removes the repeats.
                    query = "SELECT SO.OrderType, SO.OrderNo, SO.TranDate, SO.MobileNo, SO.ClientName, SO.State, SO.Address, " &
                "SO.ClientGSTIN, SO.TotalAmount, SO.ValidTill, " &
                "SO.Id, SO.isClosed, SO.ShowStatus from SaleOrderRegister AS SO, SaleOrderParticulars AS SP " &
                "WHERE SO.Id = SP.OrderTranId and SO.Deleted = 0 and SO.TranDate >= @FromDate and " &
                "SO.TranDate < @ToDate and SO.OrderType = 'GST' and " &
                "(SO.OrderNo like @SearchWord or SO.Address like @SearchWord or SO.ClientName like @SearchWord or SO.MobileNo like @SearchWord or " &
                "SP.ItemName like @SearchWord or SP.Description like @SearchWord or SO.Remarks like @SearchWord) " &
                "Order By SO.TranDate Desc, SO.Id Desc"

                Case "Non GST"
                    query = "SELECT SO.OrderType, SO.OrderNo, SO.TranDate, SO.MobileNo, SO.ClientName, SO.State, SO.Address, " &
                "SO.ClientGSTIN, SO.TotalAmount, SO.ValidTill, " &
                "SO.Id, SO.isClosed, SO.ShowStatus from SaleOrderRegister AS SO, SaleOrderParticulars AS SP " &
                "WHERE SO.Id = SP.OrderTranId and SO.Deleted = 0 and SO.TranDate >= @FromDate and " &
                "SO.TranDate < @ToDate and SO.OrderType = 'Non GST' and " &
                "(SO.OrderNo like @SearchWord or SO.Address like @SearchWord or SO.ClientName like @SearchWord or SO.MobileNo like @SearchWord or " &
                "SP.ItemName like @SearchWord or SP.Description like @SearchWord or SO.Remarks like @SearchWord) " &
                "Order By SO.TranDate Desc, SO.Id Desc"

                Case "Bill of Supply"
                    query = "SELECT SO.OrderType, SO.OrderNo, SO.TranDate, SO.MobileNo, SO.ClientName, SO.State, SO.Address, " &
                "SO.ClientGSTIN, SO.TotalAmount, SO.ValidTill, " &
                "SO.Id, SO.isClosed, SO.ShowStatus from SaleOrderRegister AS SO, SaleOrderParticulars AS SP " &
                "WHERE SO.Id = SP.OrderTranId and SO.Deleted = 0 and SO.TranDate >= @FromDate and " &
                "SO.TranDate < @ToDate and SO.OrderType = 'Bill of Supply' and " &
                "(SO.OrderNo like @SearchWord or SO.Address like @SearchWord or SO.ClientName like @SearchWord or SO.MobileNo like @SearchWord or " &
                "SP.ItemName like @SearchWord or SP.Description like @SearchWord or SO.Remarks like @SearchWord) " &
                "Order By SO.TranDate Desc, SO.Id Desc"

                Case Else
                    query = "SELECT SO.OrderType, SO.OrderNo, SO.TranDate, SO.MobileNo, SO.ClientName, SO.State, SO.Address, " &
                "SO.ClientGSTIN, SO.TotalAmount, SO.ValidTill, " &
                "SO.Id, SO.isClosed, SO.ShowStatus from SaleOrderRegister AS SO, SaleOrderParticulars AS SP " &
                "WHERE SO.Id = SP.OrderTranId and SO.Deleted = 0 and SO.TranDate >= @FromDate and " &
                "SO.TranDate < @ToDate and " &
                "(SO.OrderNo like @SearchWord or SO.Address like @SearchWord or SO.ClientName like @SearchWord or SO.MobileNo like @SearchWord or " &
                "SP.ItemName like @SearchWord or SP.Description like @SearchWord or SO.Remarks like @SearchWord) " &
                "Order By SO.TranDate Desc, SO.Id Desc"
            End Select

        End If

        ' A separate connection per load, opened and closed by the adapter during Fill, so the
        ' worker never touches con while deletedata may be using it.
        Using con As New SqlCeConnection(constr)
            Using cmd1 As SqlCeCommand = New SqlCeCommand(query, con)
                With cmd1
                    ' From is inclusive, and To is moved one day later and compared with <, so the
                    ' whole last day is included: a To of the 10th gives TranDate before midnight
                    ' starting the 11th.
                    .Parameters.AddWithValue("FromDate", selectedFromDate)
                    .Parameters.AddWithValue("ToDate", selectedToDate.AddDays(1))
                    ' Wrapped in % for a contains match, so "pen" becomes "%pen%" and matches
                    ' anywhere in the compared columns.
                    .Parameters.AddWithValue("@SearchWord", "%" & srcwrd & "%")
                End With
                Using sda1 As SqlCeDataAdapter = New SqlCeDataAdapter(cmd1)
                    dt = New DataTable
                    sda1.Fill(dt)
                End Using
            End Using
        End Using

        ' Status is not a database column; it is added here and filled below from ShowStatus,
        ' isClosed and ValidTill.
        If Not dt.Columns.Contains("Status") Then
            dt.Columns.Add("Status", GetType(String))
        End If

        'Vital for search keyword
        If srcwrd <> String.Empty Then
            'Remove Duplicate items if keyword exist in sale order and particulars
            Dim CompId As String = String.Empty
            ' Walks from the bottom and compares each Id with the last one kept. The sort ends in
            ' Id Desc and one order shares one TranDate, so repeats of an order sit next to each
            ' other: Ids 9, 9, 7, 7, 7 leave one 9 and one 7. Going backwards keeps the indexes of
            ' unvisited rows valid while RemoveAt shrinks the table.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If CompId = String.Empty Then
                    CompId = dt.Rows(i).Item("Id")
                Else
                    If CompId = dt.Rows(i).Item("Id").ToString Then
                        dt.Rows.RemoveAt(i)
                    Else
                        CompId = dt.Rows(i).Item("Id").ToString
                    End If
                End If
            Next
        End If

        ' ri runs alongside the For Each so each row is written through its index.
        Dim ri As Integer = 0
        'Set the status
        For Each dr As DataRow In dt.Rows
            ' Rows with ShowStatus false keep a null Status, show no status text and are removed
            ' by each of the three status filters below.
            If CBool(dr.Item("ShowStatus")) Then
                If CBool(dr.Item("isClosed")) Then
                    dt.Rows(ri).Item("Status") = "CLOSED"
                Else
                    Dim datevalid As Date = dr.Item("ValidTill")
                    ' Overdue only when ValidTill is before today's date, so a ValidTill of today
                    ' is still OPEN. Days is whole days from ValidTill to the current time:
                    ' ValidTill three days back at midnight, read mid-afternoon, gives 3.
                    If datevalid < Now.Date Then
                        dt.Rows(ri).Item("Status") = "OVERDUE (" & (Now - CDate(dt.Rows(ri).Item("ValidTill"))).Days & " days)"
                    Else
                        dt.Rows(ri).Item("Status") = "OPEN"
                    End If
                End If
            End If
            ri = ri + 1
        Next

        ' Status choices are applied here, after statuses exist, by passing
        ' AppUtilities.DeleteFilteredRows a filter that matches each row outside the chosen
        ' status. AcceptChanges then makes the deletions final so the grid and the counts no
        ' longer see those rows.
        Select Case tpsel
            Case "Open"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'CLOSED' OR Status like 'OVERDUE%'")
                dt.AcceptChanges()
            Case "Closed"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'OPEN' OR Status like 'OVERDUE%'")
                dt.AcceptChanges()
            Case "Overdue"
                AppUtilities.DeleteFilteredRows(dt, "Status IS NULL or Status = 'CLOSED' OR Status = 'OPEN'")
                dt.AcceptChanges()
        End Select

    End Sub


    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes, whether it succeeded or threw.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' A close was deferred by FormClosing while the worker ran; the form is re-enabled and
        ' closed without binding the results.
        If isclosing = True Then
            Me.Enabled = True
            Me.Close()
            isclosing = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' On failure the grid keeps its previous rows, but the select-all handler detached in
        ' ReloadOrders is still reattached.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Column 11 shows amounts formatted with Indian digit grouping.
        Me.OrdersGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        OrdersGrid.DataSource = dt

        OrdersGrid.ClearSelection()

        ' Columns 13 to 15 are hidden; column 13 is still read for the order Id by the click, key
        ' and delete handlers.
        OrdersGrid.Columns(13).Visible = False
        OrdersGrid.Columns(14).Visible = False
        OrdersGrid.Columns(15).Visible = False

        ' An empty result swaps the grid and its selection links for the no-records image.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            OrdersGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
        Else
            NoRecordsImage.Visible = False
            OrdersGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
        End If

        ' Reattached here rather than in ReloadOrders, so clearing the select-all checkbox before
        ' the load does not tick or untick rows.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        ' SUM over no rows is DBNull, hence the fallback to 0. The counts use the derived Status,
        ' so rows with a null Status fall into none of the three counts.
        Dim totsum As Decimal = IIf(IsDBNull(dt.Compute("SUM(TotalAmount)", "")) = True, "0", dt.Compute("SUM(TotalAmount)", ""))
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & totsum.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim qsum As Integer = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'CLOSED'")) = True, "0", dt.Compute("Count(Id)", "Status = 'CLOSED'"))
        ClosedCountLabel.Text = "Closed : " & qsum
        qsum = IIf(IsDBNull(dt.Compute("Count(Id)", "Status = 'OPEN'")) = True, "0", dt.Compute("Count(Id)", "Status = 'OPEN'"))
        OpenCountLabel.Text = "Open : " & qsum
        qsum = IIf(IsDBNull(dt.Compute("Count(Id)", "Status like 'OVERDUE%'")) = True, "0", dt.Compute("Count(Id)", "Status like 'OVERDUE%'"))
        OverdueCountLabel.Text = "Overdue : " & qsum

    End Sub

    ''' <summary>
    ''' Entry point for every refresh. While a load is running it only warns. Otherwise it resets
    ''' the select-all state, copies the filters into fields for DoWork, shows the loading image and
    ''' starts LoadWorker.
    ''' </summary>
    Friend Sub ReloadOrders()
        If LoadWorker.IsBusy = False Then
            tpsel = StatusFilterCombo.SelectedItem
            ' Detached so clearing the checkbox does not call UpdateGrid on rows about to be
            ' replaced; RunWorkerCompleted reattaches it.
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            SelectAllCheckBox.Checked = False
            pb1loaded = False
            ' .Date drops the time of day, so DoWork's range starts at midnight of the From day.
            selectedFromDate = FromDatePicker.Value.Date
            selectedToDate = ToDatePicker.Value.Date
            If Trim(KeywordTextBox.Text) = "" Then
                srcwrd = String.Empty
            Else
                srcwrd = Trim(KeywordTextBox.Text)
            End If

            ' The grid stays hidden while loading; RunWorkerCompleted shows either it or the
            ' no-records image.
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            Me.OrdersGrid.Visible = False

            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Private Sub OrdersGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles OrdersGrid.RowPrePaint
        If e.RowIndex < 0 Then Exit Sub
        ' Serial numbers are written while painting, from the display position, so they stay 1, 2,
        ' 3 ... after the grid is sorted.
        ' Set only when it differs: each set repaints the row, which paints it again.
        If Not Object.Equals(OrdersGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then OrdersGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
    End Sub


    Private Sub OrdersGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles OrdersGrid.CellClick
        ' Header clicks give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        Else
            ' Turns the cursor's screen point into form coordinates, shifted by 5 and 23 pixels,
            ' because the menu below is shown relative to the form.
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim myMenuPosition As Point = New Point(x, y)

            ' Cell 2 holds Status; a closed order cannot be converted.
            If (OrdersGrid.Rows(e.RowIndex).Cells(2).Value.ToString = "CLOSED") Then
                ConvertMenuItem.Visible = False
            Else
                ConvertMenuItem.Visible = (DashboardForm.BusinessType <> "Point of Sale")
            End If

            ' Column 0 is the selection checkbox, so clicks there tick the row without opening the
            ' menu.
            If e.ColumnIndex <> 0 Then
                GridContextMenu.Show(Me, myMenuPosition)
            End If

            ' Stored for the context menu actions, which all act on this Id.
            _selectedOrderId = OrdersGrid.Rows(e.RowIndex).Cells(13).Value.ToString

        End If
    End Sub

    ''' <summary>
    ''' Checks the Add right, then opens the order editor with no order selected, marking this form
    ''' as the caller.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        If Not UserRights.IsAllowed("sale_order", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If SaleOrderForm.Visible = False Then
            DashboardForm.CallerForm = "Sale Order Search"
            _selectedOrderId = String.Empty
            SaleOrderForm.Show(Me)
        End If
    End Sub

    Private Sub SaleOrderSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; PageDown moves focus from the search box to the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            OrdersGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the current filters and puts the cursor back in the keyword box.
    ''' </summary>
    Friend Sub ResetAndFocusSearch()
        ReloadOrders()
        KeywordTextBox.Focus()
    End Sub

    Private Sub SaleOrderSearchForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Skipped while either worker runs; otherwise the result table is released with the form.
        If LoadWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub
        dt = Nothing
        MyBase.Dispose()
    End Sub

    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click

        ' Opens the editor for the order chosen in CellClick, passing its Id through
        ' DashboardForm.DocumentNumber.
        If SaleOrderForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedOrderId
            DashboardForm.CallerForm = "Sale Order Search"
            SaleOrderForm.Show(Me)
        End If

    End Sub

    ''' <summary>
    ''' Hands the order to the invoice form that matches the business type, marked as a conversion
    ''' through CallerForm, then closes this form. Other business types do nothing. The invoice form
    ''' is owned by DashboardForm, so it stays open after this form closes.
    ''' </summary>
    Private Sub ConvertMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertMenuItem.Click
        Select Case DashboardForm.BusinessType
            Case "General"
                If InvoiceForm2.Visible = False Then
                    DashboardForm.DocumentNumber = _selectedOrderId
                    DashboardForm.CallerForm = "Convert Sale Order"
                    InvoiceForm2.Show(DashboardForm)
                    Me.Close()
                    Exit Sub
                End If
            Case "Professional"
                If InvoiceForm.Visible = False Then
                    DashboardForm.DocumentNumber = _selectedOrderId
                    DashboardForm.CallerForm = "Convert Sale Order"
                    InvoiceForm.Show(DashboardForm)
                    Me.Close()
                End If
        End Select
    End Sub


    Private Sub OrdersGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles OrdersGrid.KeyDown
        ' Enter opens the current row's order, like a double click; Delete removes it through the
        ' single-delete prompts in deletedata.
        If e.KeyCode = Keys.Enter Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                If SaleOrderForm.Visible = False Then
                    _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(13).Value.ToString
                    DashboardForm.CallerForm = "Sale Order Search"
                    DashboardForm.DocumentNumber = _selectedOrderId
                    SaleOrderForm.Show(Me)
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(13).Value.ToString
                ' Cell 6 supplies the client name used in the confirmation and log text.
                deletedata(_selectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes one order from SaleOrderRegister, SaleOrderParticulars and SaleOrderSubTotals inside
    ''' one transaction on the shared connection. ShowMsg True is the single-delete path: it
    ''' confirms, asks the passcode when an approval code is set, reports and reloads. The bulk path
    ''' passes False and reads lastDeleteOk, which becomes True only after the commit.
    ''' </summary>
    Private Sub deletedata(ByVal id As String, cname As String, ShowMsg As Boolean)
        ' Cleared first so each early exit (no right, declined, passcode refused, failure) counts
        ' as not deleted.
        lastDeleteOk = False
        If Not UserRights.IsAllowed("sale_order", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If ShowMsg Then
            ' Button2 is the default, so pressing Enter answers No.
            Dim result = MessageBox.Show(String.Format("Are you sure to delete sale order issued to '{0}'?" + Environment.NewLine + Environment.NewLine +
                                     "Warning : You won't be able to undo this change.", cname), "User Confirmation",
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If result = DialogResult.No Then Exit Sub
        End If

        ' The passcode is asked only on a single delete. A bulk delete asked once at the
        ' list-level prompt.
        If ShowMsg AndAlso Not DashboardForm.ApprovalCode = String.Empty Then
            Dim SecWin As New PasscodeForm
            If Not SecWin.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim mytransaction As SqlCeTransaction

        ' The three deletes below share this transaction, so a failure in any of them rolls back
        ' the earlier ones and no table loses rows on its own.
        con.Open()
        mytransaction = con.BeginTransaction()
        Using command As New SqlCeCommand()
            With command
                .Transaction = mytransaction
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = "Delete from SaleOrderRegister WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", id)
            End With

            ' On failure: roll back, close the connection, tell the user and log. If the rollback
            ' itself throws, the connection is closed and that error is logged instead.
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    mytransaction.Rollback()
                Catch eex As Exception
                    con.Close()
                    DatabaseLogging.LogEvent(eex.ToString.Substring(0, 250), "Error", "Sale Order Delete RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Delete")
                Exit Sub
            End Try
        End Using

        Using command As New SqlCeCommand()
            With command
                .Transaction = mytransaction
                .Connection = con
                .CommandType = CommandType.Text
                ' Child lines are matched on OrderTranId, which holds the register's Id.
                .CommandText = "Delete from SaleOrderParticulars WHERE OrderTranId = @Id"
                .Parameters.AddWithValue("@Id", id)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    mytransaction.Rollback()
                Catch eex As Exception
                    con.Close()
                    DatabaseLogging.LogEvent(eex.ToString.Substring(0, 250), "Error", "Sale Order Delete 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Delete 2")
                Exit Sub
            End Try
        End Using

        Using command As New SqlCeCommand()
            With command
                .Transaction = mytransaction
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = "Delete from SaleOrderSubTotals WHERE OrderTranId = @Id"
                .Parameters.AddWithValue("@Id", id)
            End With

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    mytransaction.Rollback()
                Catch eex As Exception
                    con.Close()
                    DatabaseLogging.LogEvent(eex.ToString.Substring(0, 250), "Error", "Sale Order Delete 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Sale Order Delete 3")
                Exit Sub
            End Try
        End Using

        ' Immediate commit mode writes the changes through to the database file before returning.
        mytransaction.Commit(CommitMode.Immediate)
        lastDeleteOk = True

        If con.State = ConnectionState.Open Then
            con.Close()
        End If

        ' Logged for bulk deletes too; only the message box and the reload are limited to the
        ' single-delete path.
        DatabaseLogging.LogEvent(String.Format("Sale order issued to '{0}' deleted successfully", cname), "User", "Sale Order Delete")
        If ShowMsg Then
            MessageBox.Show(String.Format("Sale Order Issued To '{0}' Deleted Successfully!!", cname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ReloadOrders()
        End If

    End Sub

    Private Sub OrdersGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles OrdersGrid.CellDoubleClick
        ' A double click outside the checkbox column opens the current row's order in the editor.
        If e.ColumnIndex <> 0 Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                If SaleOrderForm.Visible = False Then
                    _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(13).Value.ToString
                    DashboardForm.CallerForm = "Sale Order Search"
                    DashboardForm.DocumentNumber = _selectedOrderId
                    SaleOrderForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' The context menu delete acts on the grid's current row.
        If OrdersGrid.CurrentCell.RowIndex >= 0 Then
            _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(13).Value.ToString
            deletedata(_selectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    Private Sub SaleOrderSearchForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Admin mode without the report.export role limits copying: one cell at a time, clipboard
        ' off, and the Excel export switched off through lite_version_restriction.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            OrdersGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            OrdersGrid.MultiSelect = False
            OrdersGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            lite_version_restriction = True
            ToolTips.SetToolTip(Me.ExcelButton, "This feature is not available in the Lite Edition.")
        End If
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the search.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub SaleOrderSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close during a load is cancelled and the form disabled; isclosing makes the completion
        ' handler close it once the worker ends. SearchWorker gets the same treatment.
        If LoadWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            isclosing = True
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

    ''' <summary>
    ''' Shows a green banner with msg until MessageTimer's next tick hides it; public, so other
    ''' forms can report back here.
    ''' </summary>
    Public Sub ShowSuccessMessage(ByVal msg As String)
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = msg
        MessageTimer.Enabled = True
    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub

    Private Sub PrintMenuItem_Click(sender As Object, e As EventArgs) Handles PrintMenuItem.Click
        ' The print preview reads the document type and order Id from DashboardForm; the wait
        ' cursor covers its opening.
        DashboardForm.DocumentType = "SALE ORDER"
        DashboardForm.DocumentNumber = _selectedOrderId
        Me.Cursor = Cursors.WaitCursor
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Colours the Status cell: green for OPEN, red for CLOSED, dark orange for any OVERDUE text; a
    ''' null Status keeps the default. The grid is bound to dt through its DefaultView, which the
    ''' grid's sorting also reorders, so view row e.RowIndex is the displayed row.
    ''' </summary>
    Private Sub OrdersGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles OrdersGrid.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            Dim rowview As DataRowView = dt.DefaultView(e.RowIndex)
            Dim rowvalue As String = rowview.Item("Status").ToString

            Select Case rowvalue
                Case "OPEN"
                    OrdersGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Green
                Case "CLOSED"
                    OrdersGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
            End Select

            If rowview.Item("Status").ToString.Contains("OVERDUE") Then
                OrdersGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.DarkOrange
            End If

        End If
    End Sub

    Private Sub PeriodCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodCombo.SelectedIndexChanged
        ' Both pickers' handlers are detached so setting them neither switches the combo to its
        ' custom entry nor starts extra loads; one ReloadOrders runs at the end.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        Select Case PeriodCombo.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' DayOfWeek counts Sunday as 0, so adding 6 and taking mod 7 gives days since
                ' Monday: Monday 0, Wednesday 2, Sunday 6.
                Dim daysSinceMonday As Integer = (CInt(DateTime.Now.DayOfWeek) + 6) Mod 7
                FromDatePicker.Value = Now.AddDays(-daysSinceMonday)
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' The month is zero-padded to fit the MM pattern: month 4 gives "04/01/" plus the
                ' year, the first of the current month.
                If Now.Month < 10 Then
                    FromDatePicker.Value = DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the year before.
                If (Now.Month - 1) = 0 Then
                    FromDatePicker.Value = DateTime.ParseExact("12/01/" & (Now.Year - 1), "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If (Now.Month - 1) < 10 Then
                        FromDatePicker.Value = DateTime.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = DateTime.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Stepping back Day + 1 days lands in the previous month: on the 15th it steps
                ' back 16 days, to one day before that month's end. That date goes to
                ' AppUtilities.GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select

        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        ReloadOrders()
    End Sub


    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The hint label acts as a placeholder and is shown only while the box is empty.
        If KeywordTextBox.Text = "" Then
            KeywordHint.Visible = True
        Else
            KeywordHint.Visible = False
        End If
    End Sub

    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' A hand-picked date switches PeriodCombo to index 9 with its handler detached, so no
        ' preset is applied over the picked date, then reloads.
        RemoveHandler PeriodCombo.SelectedIndexChanged, AddressOf PeriodCombo_SelectedIndexChanged
        PeriodCombo.SelectedIndex = 9
        AddHandler PeriodCombo.SelectedIndexChanged, AddressOf PeriodCombo_SelectedIndexChanged
        ReloadOrders()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodCombo.SelectedIndexChanged, AddressOf PeriodCombo_SelectedIndexChanged
        PeriodCombo.SelectedIndex = 9
        AddHandler PeriodCombo.SelectedIndexChanged, AddressOf PeriodCombo_SelectedIndexChanged
        ReloadOrders()
    End Sub

    Private Sub KeywordHint_Click(sender As Object, e As EventArgs) Handles KeywordHint.Click
        ' Clicking the placeholder hint focuses the box beneath it.
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ReloadOrders()
    End Sub

    Private Sub StatusFilterCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterCombo.SelectedIndexChanged
        ' A status or type change reloads and returns focus to the keyword box.
        ReloadOrders()
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Bulk delete of each ticked row. Rights, confirmation and passcode are checked once here, so
    ''' deletedata is called with ShowMsg False.
    ''' </summary>
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        If Not UserRights.IsAllowed("sale_order", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim result = MessageBox.Show(String.Format("Are you sure to delete selected sale order(s)?" + Environment.NewLine + Environment.NewLine +
                                     "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty),
                                     "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If result = DialogResult.No Then Exit Sub

        If Not DashboardForm.ApprovalCode = String.Empty Then
            Dim SecWin As New PasscodeForm
            If Not SecWin.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' Moving the current cell off the checkbox column ends any checkbox edit in progress, so
        ' the last tick is committed before the values are read.
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()

        Dim tocount As Integer = 0
        Dim delcount As Integer = 0
        Dim campid As String = String.Empty

        For Each dgRow As DataGridViewRow In OrdersGrid.Rows
            If Convert.ToBoolean(dgRow.Cells(0).Value) Then
                campid = dgRow.Cells(13).Value.ToString
                deletedata(campid, dgRow.Cells(6).Value.ToString, False)
                ' tocount counts ticked rows and delcount successful deletes: five ticked with one
                ' failure reports "4 of 5".
                If lastDeleteOk Then delcount = delcount + 1
                tocount = tocount + 1
            End If
        Next

        If tocount > 0 Then
            MessageBox.Show(delcount & " of " & tocount & " sale order(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' One reload after the loop, since the bulk path skips deletedata's own reload.
            ReloadOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Toggles all ticks from the link. The checkbox handler is detached so UpdateGrid's own change
    ''' to SelectAllCheckBox does not toggle the rows back.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        UpdateGrid()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Ticks each row's SelectAll cell when pb1loaded is False and clears them otherwise, keeping
    ''' SelectAllCheckBox and pb1loaded in step with the result.
    ''' </summary>
    Private Sub UpdateGrid()
        Dim i As Integer = 0
        If pb1loaded = False Then
            Do While i < OrdersGrid.RowCount
                OrdersGrid.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            Loop
            pb1loaded = True
            SelectAllCheckBox.Checked = True
        Else
            Do While i < OrdersGrid.RowCount
                OrdersGrid.Rows(i).Cells("SelectAll").Value = False
                i = i + 1
            Loop
            SelectAllCheckBox.Checked = False
            pb1loaded = False
        End If
    End Sub

    ''' <summary>
    ''' When the user ticks the box, pb1loaded is False, so UpdateGrid ticks all rows and sets
    ''' Checked to True again. That raises no second event because the value is unchanged. Unticking
    ''' runs the reverse.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        UpdateGrid()
    End Sub

    ''' <summary>
    ''' Exports the rows as shown to an .xlsx file the user picks, then opens it.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        If lite_version_restriction = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation",
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim exportData As New DataTable
        ' DefaultView.ToTable keeps the grid's current sort order and leaves dt untouched.
        exportData = dt.DefaultView.ToTable()

        ' SNo is put first and filled 1, 2, 3 ... in row order; the hidden Id, isClosed and
        ' ShowStatus columns are dropped.
        exportData.Columns.Add("SNo", GetType([String])).SetOrdinal(0)
        exportData.Columns.Remove("Id")
        exportData.Columns.Remove("isClosed")
        exportData.Columns.Remove("ShowStatus")

        Dim i As Integer = 0
        Dim tamo As String = 1
        For Each dr As DataRow In exportData.Rows
            exportData.Rows(i).Item("SNo") = tamo
            tamo = tamo + 1
            i = i + 1
        Next
        i = 0


        ' Fixes the column order so the worksheet column numbers below line up: TranDate is column
        ' 5 (E), TotalAmount 11 (K) and ValidTill 12 (L).
        exportData.Columns("Status").SetOrdinal(1)
        exportData.Columns("OrderType").SetOrdinal(2)
        exportData.Columns("OrderNo").SetOrdinal(3)
        exportData.Columns("TranDate").SetOrdinal(4)
        exportData.Columns("ClientName").SetOrdinal(5)
        exportData.Columns("MobileNo").SetOrdinal(6)
        exportData.Columns("Address").SetOrdinal(7)
        exportData.Columns("State").SetOrdinal(8)
        exportData.Columns("ClientGSTIN").SetOrdinal(9)
        exportData.Columns("TotalAmount").SetOrdinal(10)
        exportData.Columns("ValidTill").SetOrdinal(11)

        Try
            Dim excel = New ExcelPackage()
            Dim worksheet = excel.Workbook.Worksheets.Add("Sale Orders")
            ' True writes the DataTable's column names as row 1; they are overwritten with
            ' readable captions further down.
            worksheet.Cells("A1").LoadFromDataTable(exportData, True)
            worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            ' Both date columns show as day, short month name and two-digit year; amounts get two
            ' decimals.
            worksheet.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
            worksheet.Column(12).Style.Numberformat.Format = "dd-MMM-yy"
            worksheet.Column(11).Style.Numberformat.Format = "0.00"

            worksheet.Column(1).Width = 15
            worksheet.Column(2).Width = 15
            worksheet.Column(3).Width = 15
            worksheet.Column(4).Width = 15
            worksheet.Column(5).Width = 15
            worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            worksheet.Column(6).Width = 40
            worksheet.Column(7).Width = 15
            worksheet.Column(8).Width = 40
            worksheet.Column(9).Width = 15
            worksheet.Column(10).Width = 25
            worksheet.Column(11).Width = 15
            worksheet.Column(12).Width = 15

            worksheet.Cells("A1").Value = "SNo."
            worksheet.Cells("B1").Value = "Status"
            worksheet.Cells("C1").Value = "Type"
            worksheet.Cells("D1").Value = "Order No."
            worksheet.Cells("E1").Value = "Date"
            worksheet.Cells("F1").Value = "Customer Name"
            worksheet.Cells("G1").Value = "Contact No."
            worksheet.Cells("H1").Value = "Address"
            worksheet.Cells("I1").Value = "State"
            worksheet.Cells("J1").Value = "GSTIN"
            worksheet.Cells("K1").Value = "Total Amount"
            worksheet.Cells("L1").Value = "Valid Till"

            Dim HeaderCells As ExcelRange = worksheet.Cells("A1:L1")
            HeaderCells.Style.Font.Bold = True
            HeaderCells.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            HeaderCells.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            HeaderCells.Style.Fill.PatternType = ExcelFillStyle.Solid
            HeaderCells.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            Dim SaveFileDialog1 As New SaveFileDialog()
            ' The date range goes into the default file name as dd_MM_yyyy, with the dashes
            ' swapped for underscores.
            Dim dtsf As String = String.Format("{0:dd-MM-yyyy}", selectedFromDate)
            Dim dtst As String = String.Format("{0:dd-MM-yyyy}", selectedToDate)
            dtsf = dtsf.Replace("-", "_")
            dtst = dtst.Replace("-", "_")

            SaveFileDialog1.FileName = "Sale_Orders_" & dtsf & "_to_" & dtst
            SaveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFileDialog1.FilterIndex = 1
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim fs As System.IO.FileStream = System.IO.File.Create(SaveFileDialog1.FileName)
                fs.Close()
                System.IO.File.WriteAllBytes(SaveFileDialog1.FileName, excel.GetAsByteArray)
                fs.Dispose()
                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with the program associated with .xlsx files.
                Process.Start(SaveFileDialog1.FileName)
            End If

            Me.Cursor = Cursors.Default
            HeaderCells.Dispose()
            worksheet.Dispose()
            excel.Dispose()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


End Class
